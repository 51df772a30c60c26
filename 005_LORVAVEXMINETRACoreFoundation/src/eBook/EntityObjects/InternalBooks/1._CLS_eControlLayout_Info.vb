' Holds one saved layout for a form as plain data: the form name, layout name, an extra key, the
' layout as XML text and whether it is the default. FieldName gives the stored column name for
' each property.
Namespace eBOOK.EntityObjects.InternalBooks

	Public Class CLS_eControlLayout_Info
		Public Property Id As Integer
		Public Property FormName As String
		Public Property LayoutName As String
		Public Property ExtraKey As String
		Public Property LayoutXml As String
		Public Property IsDefault As Boolean

		Public Class FieldName
			''' <summary>
			''' Id is stored under the column "NUM_DOC", not under its own name.
			''' </summary>
			Public Const Id As String = "NUM_DOC"
			Public Const FormName As String = "FormName"
			Public Const LayoutName As String = "LayoutName"
			Public Const ExtraKey As String = "ExtraKey"
			Public Const LayoutXml As String = "LayoutXml"
			Public Const IsDefault As String = "IsDefault"
		End Class
	End Class

End Namespace
