Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Namespace Welravia.BusinessLayer
''' <summary>
''' Business wrapper for menu option definitions: the file, parameters and type behind a menu item.
''' </summary>
Public Class CLS_MENU_FILE
#Region "Atributos"
    Dim m_FileDAL As DataLayer.CLS_FILE01
    Dim m_ConnectionString As String
#End Region
    ''' <summary>
    ''' Cadena de conexión con la base de datos.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ConnectionString() As String
        Get
            ' Returns the value last set through this property; the string constructor passes its
            ' value only to the data layer.
            Return m_ConnectionString
        End Get
        Set(ByVal value As String)
            m_ConnectionString = value
            If Not m_FileDAL Is Nothing Then
                m_FileDAL.ConnectionString = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Constructor por default
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_FileDAL = New CLS_FILE01
    End Sub
    ''' <summary>
    ''' Constructor utilizarlo para indicar la cadena de conexión. 
    ''' </summary>
    ''' <param name="ConnectionString">Cadena de conexión a utilizar.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ConnectionString As String)
        m_FileDAL = New CLS_FILE01(ConnectionString)
    End Sub
    Public Function GetEntityObject(ByVal Id As Integer, ByVal IncludeFile As Boolean) As CLS_MenuOptionInfo
        Return m_FileDAL.GetEntityObject(Id, IncludeFile)
    End Function
    Public Function Save(ByVal ItemConfig As CLS_MenuOptionInfo) As Integer
        ' Id 0 inserts; any other value updates. Either way the data layer result is returned
        ' unchanged.
        If ItemConfig.Id = 0 Then
            Return m_FileDAL.Insert(ItemConfig)
        Else
            Return m_FileDAL.Update(ItemConfig)
        End If
    End Function
    Public Function FindBy(ByVal ItemConfig As EntityObjects.CLS_MenuOptionInfo, ByVal IncludeFile As Boolean) As List(Of EntityObjects.CLS_MenuOptionInfo)
        Return m_FileDAL.FindBy(ItemConfig, IncludeFile)
    End Function

    ''' <summary>
    ''' Trae la configuración de la opción.
    ''' </summary>
    ''' <param name="MenuId">Id del menú </param>
    ''' <returns>Regresa el objeto con la definición del item de menú.</returns>
    ''' <remarks></remarks>
    Public Function GetMenuOption(ByVal MenuId As Integer) As EntityObjects.CLS_MenuOptionInfo
        Try
            Dim ConfigFind As New CLS_MenuOptionInfo
            ConfigFind.MenuId = MenuId
            ' IncludeFile False skips loading file data; only the first option found for the menu
            ' item is returned.
            Dim Configs As List(Of CLS_MenuOptionInfo) = FindBy(ConfigFind, False)
            If Not Configs Is Nothing AndAlso Configs.Count > 0 Then
                Return Configs.Item(0)
            Else
                ' This not-found exception is caught by the handler below and leaves with the
                ' method name prefixed.
                Throw New Exception("No fue posible encontrar la configuración de esta opción.")
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_MENU_FILE.GetMenuOption: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function
    Public Function GetOptionTable() As DataTable
        Return m_FileDAL.GetOptionTable
    End Function
    Public Function GetOptionTable(ByVal IncludeFileData As Boolean) As DataTable
        Return m_FileDAL.GetOptionTable(IncludeFileData)
    End Function
End Class

End Namespace
