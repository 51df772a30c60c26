Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Namespace Welravia.BusinessLayer
''' <summary>
''' Business wrapper for option types. CLS_MENU.CreateMenuOption searches it by OptionType and uses
''' the first result's Id as ItemType.
''' </summary>
Public Class CLS_OptionType
#Region "Atributos"
    Private m_OptionTypeDAL As CLS_EXEC02
    Private m_ConnectionString As String
#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Cadena de conexión a la base de datos
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            ' The value is stored locally and also pushed to the data layer. The string
            ' constructor sets only the data layer, so this getter then returns Nothing until the
            ' property is set.
            m_ConnectionString = value
            If Not m_OptionTypeDAL Is Nothing Then
                m_OptionTypeDAL.ConnectionString = m_ConnectionString
            End If
        End Set
    End Property
#End Region


#Region "Constructores"
    ''' <summary>
    ''' Constructor por default
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_OptionTypeDAL = New CLS_EXEC02
    End Sub
    ''' <summary>
    ''' Constructor utilizarlo para indicar la cadena de conexión. 
    ''' </summary>
    ''' <param name="ConnectionString">Cadena de conexión a utilizar.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ConnectionString As String)
        m_OptionTypeDAL = New CLS_EXEC02(ConnectionString)
    End Sub

#End Region

    Public Function GetEntityObject(ByVal Id As Integer) As CLS_OptionTypeInfo
        Return m_OptionTypeDAL.GetEntityObject(Id)
    End Function

    Public Function GetEntityObject(ByVal OptionType As String) As CLS_OptionTypeInfo
        Return m_OptionTypeDAL.GetEntityObject(OptionType)
    End Function

    Public Function GetId(ByVal OptionType As String) As Integer
        Return m_OptionTypeDAL.GetId(OptionType)
    End Function

    ''' <summary>
    ''' Obtener el listado completo de tipos de opciones del sistema
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetOptionTypeTable() As DataTable
        Return m_OptionTypeDAL.GetOptionTypeTable
    End Function

    Public Function Save(ByVal ExeConfig As CLS_OptionTypeInfo) As Integer
        Try
            ' A Nothing argument is rejected with an exception instead of being passed to the data
            ' layer.
            If Not ExeConfig Is Nothing Then
                ' Id 0 inserts; any other value updates the existing type.
                If ExeConfig.Id = 0 Then
                    Return m_OptionTypeDAL.Insert(ExeConfig)
                Else
                    Return m_OptionTypeDAL.Update(ExeConfig)
                End If
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_OptionType.Save: {0}", ex.Message)
            Console.WriteLine(Msg)
            ' The null-argument exception above also leaves through this handler, prefixed with
            ' the class and method name.
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Buscar los tipos de opciones del sistema que cumplan la condición proporcionada.
    ''' </summary>
    ''' <param name="ExeConfig">Objeto con la condición necesaria a ser buscada</param>
    ''' <returns>Listado de tipos de objetos que cumplen con la condición proporcionada.</returns>
    ''' <remarks></remarks>
    Public Function FindBy(ByVal ExeConfig As EntityObjects.CLS_OptionTypeInfo) As List(Of CLS_OptionTypeInfo)
        Return m_OptionTypeDAL.FindBy(ExeConfig)
    End Function

End Class
End Namespace
