' Holds one product category record: Id, code, name, description, parent id and active flag. Each
' property reads and writes straight through to a private field, and a nested FieldName class
' gives the stored field name for each property.
#Region "Imports"
Imports System
#End Region

Namespace eBook.EntityObjects.DefaultBooks

	Public Class CLS_ProductCategoryInfo

#Region "Class_Fields"

		Private m_Id As Integer
		Private m_Code As String = ""
		Private m_Name As String = ""
		Private m_Description As String = ""
		''' <summary>
		''' A new category starts with -1 here; the setter accepts any integer, so nothing checks
		''' that the parent exists or differs from Id.
		''' </summary>
		Private m_ParentId As Integer = -1
		''' <summary>
		''' New categories start active.
		''' </summary>
		Private m_IsActive As Boolean = True

#End Region

#Region "Class_Properties"

		Public Property Id As Integer
			Get
				Return m_Id
			End Get
			Set(ByVal Value As Integer)
				m_Id = Value
			End Set
		End Property

		Public Property Code As String
			Get
				Return m_Code
			End Get
			Set(ByVal Value As String)
				m_Code = Value
			End Set
		End Property

		Public Property Name As String
			Get
				Return m_Name
			End Get
			Set(ByVal Value As String)
				m_Name = Value
			End Set
		End Property

		Public Property Description As String
			Get
				Return m_Description
			End Get
			Set(ByVal Value As String)
				m_Description = Value
			End Set
		End Property

		Public Property ParentId As Integer
			Get
				Return m_ParentId
			End Get
			Set(ByVal Value As Integer)
				m_ParentId = Value
			End Set
		End Property

		Public Property IsActive As Boolean
			Get
				Return m_IsActive
			End Get
			Set(ByVal Value As Boolean)
				m_IsActive = Value
			End Set
		End Property

#End Region

#Region "Class_FieldNames"

		Public Class FieldName

			Public Const Id As String = "NUM_DOC"
			Public Const Code As String = "Code01"
			Public Const Name As String = "Name01"
			Public Const Description As String = "Description01"
			''' <summary>
			''' The constant is named Parent, not ParentId, so code looking up this name must use
			''' FieldName.Parent.
			''' </summary>
			Public Const Parent As String = "Parent01"
			Public Const IsActive As String = "IsActive01"

		End Class

#End Region

#Region "Class_Constructors"

#End Region

	End Class

End Namespace
