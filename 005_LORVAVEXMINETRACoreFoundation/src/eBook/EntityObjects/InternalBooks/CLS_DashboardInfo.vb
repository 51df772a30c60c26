Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_DashboardInfo

#Region " Propiedades de la clase "

		Private m_Id As Integer
		''' <summary>
		''' Text fields start as empty strings, so a new instance never returns Nothing unless a
		''' caller assigns it.
		''' </summary>
		Private m_Name As String = ""
		Private m_Description As String = ""
		Private m_XMLContent As String = ""
		Private m_XMLName As String = ""

		''' <summary>
		''' New dashboards update by their variables unless this is turned off.
		''' </summary>
		Private m_UpdateByChk As Boolean = True

		''' <summary>Obtiene el tipo de escritorio</summary>
		Private m_DashboardType As eDashboardType

#End Region

#Region " Miembros públicos "

		''' <summary>Obtiene el identificador del escritorio</summary>
		Property Id() As Integer
			Get
				Return m_Id
			End Get
			Set(ByVal value As Integer)
				m_Id = value
			End Set
		End Property

		''' <summary>Obtiene o establece el nombre del escritorio</summary>
		Property Name() As String
			Get
				Return m_Name
			End Get
			Set(ByVal value As String)
				m_Name = value
			End Set
		End Property

		''' <summary>Obtiene o establece la descripción del escritorio</summary>
		Property Description() As String
			Get
				Return m_Description
			End Get
			Set(ByVal Value As String)
				m_Description = Value
			End Set
		End Property

		''' <summary>Obtiene o establece el contenido XML del escritorio</summary>
		Public Property XMLContent() As String
			Get
				Return m_XMLContent
			End Get
			Set(ByVal Value As String)
				m_XMLContent = Value
			End Set
		End Property

		''' <summary>Obtiene o establece el nombre XML del escritorio</summary>
		Property XMLName() As String
			Get
				Return m_XMLName
			End Get
			Set(ByVal Value As String)
				m_XMLName = Value
			End Set
		End Property

		''' <summary>Obtiene o establece si el escritorio se actualiza por medio de las variables</summary>
		Property UpdateByChk() As Boolean
			Get
				Return m_UpdateByChk
			End Get
			Set(ByVal Value As Boolean)
				m_UpdateByChk = Value
			End Set
		End Property

		''' <summary>Obtiene o establece el tipo de escritorio</summary>
		Public Property DashboardType() As eDashboardType
			Get
				Return m_DashboardType
			End Get
			Set(ByVal Value As eDashboardType)
				m_DashboardType = Value
			End Set
		End Property

#End Region

		''' <summary>
		''' Column names for each property, to be kept in step with the database columns.
		''' </summary>
		Class FieldName
			''' <summary>
			''' Id maps to the num_doc column, not to a column named Id.
			''' </summary>
			Public Const Id As String = "num_doc"
			Public Const Name As String = "name"
			Public Const Description As String = "description"
			Public Const XMLContent As String = "XMLContent"
			Public Const XMLName As String = "XMLName"
			Public Const UpdateByChk As String = "UpdateByChk"
			Public Const DashboardType As String = "DashboardType"
		End Class

		''' <summary>
		''' Members take the implicit values 0, 1 and 2, so a new instance is DashboardsDeUsuario
		''' because its field starts at 0.
		''' </summary>
		Public Enum eDashboardType
			DashboardsDeUsuario
			DashboardsDeLosModulos
			DashboardsInternos
			' Other names the callers use; Original is a dashboard saved by a user.
			User = DashboardsDeUsuario
			Original = DashboardsDeUsuario
			TemplateDashboard = DashboardsDeLosModulos
			Internal = DashboardsInternos
		End Enum

	End Class
End Namespace
