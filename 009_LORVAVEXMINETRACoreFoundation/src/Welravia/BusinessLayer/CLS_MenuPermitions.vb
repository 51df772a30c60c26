Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Namespace Welravia.BusinessLayer
''' <summary>
''' Business wrapper over the menu permission data layer; every call is passed straight through.
''' </summary>
Public Class CLS_MenuPermitions
    ''' <summary>
    ''' Created when the field is initialised, so the ConnectionString setter needs no null check.
    ''' </summary>
    Private m_PermitionDAO As New DataLayer.CLS_MenuPermitions

    Public Property ConnectionString() As String
        Get
            Return m_PermitionDAO.ConnectionString

        End Get
        Set(ByVal value As String)
            m_PermitionDAO.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Guarda la autorización de un elemento del menú para el usaurio proporcionado en la DB
    ''' </summary>
    ''' <param name="Initials">Iniciales del usaurio</param>
    ''' <param name="ItemId">Id del elemento que se va a guardar.</param>
    ''' <param name="Permition">Indica true => active false => inacive</param>
    ''' <returns>Resultados false en este momento no hay flujo de errores</returns>
    ''' <remarks></remarks>
    Public Function SaveMenuPermition(ByVal Initials As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean

        ' Permission records are keyed by user initials plus item id; Permition True grants the
        ' item and False revokes it.
        Return m_PermitionDAO.SaveMenuPermition(Initials, ItemId, Permition)
    End Function
    ''' <summary>
    ''' Guarda la autorización de un elemento del menú para el puesto proporcionado
    ''' </summary>
    ''' <param name="PositionCode"></param>
    ''' <param name="ItemId"></param>
    ''' <param name="Permition"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SavePositionMenuPermition(ByVal PositionCode As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
        Return m_PermitionDAO.SavePositionMenuPermition(PositionCode, ItemId, Permition)
    End Function
    ''' <summary>
    ''' Guarda la autorización de un elemento del menú para el grupo proporcionado.
    ''' </summary>
    ''' <param name="GroupCode"></param>
    ''' <param name="ItemId"></param>
    ''' <param name="Permition"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SaveGroupMenuPermition(ByVal GroupCode As String, ByVal ItemId As Integer, ByVal Permition As Boolean) As Boolean
        Return m_PermitionDAO.SaveGroupMenuPermition(GroupCode, ItemId, Permition)
    End Function

    Public Function GetMenuPermitionsByUser(ByVal Initials As String) As DataTable
        Return m_PermitionDAO.GetMenuPermitionsByUser(Initials)
    End Function
    Public Function GetMenuPermitionByPositionCode(ByVal PositionCode As String) As DataTable
        Return m_PermitionDAO.GetMenuPermitionByPositionCode(PositionCode)
    End Function
    Public Function GetMenuPermitionByGroupCode(ByVal GroupCode As String) As DataTable
        Return m_PermitionDAO.GetMenuPermitionByGroupCode(GroupCode)
    End Function


    ''' <summary>
    ''' CLS_MENU.HasPermision filters this table by the ID_ITEM/ID_ITEM2/ID_ITEM3 and
    ''' Permiso/Permiso2/Permiso3 columns, so the returned schema must keep them.
    ''' </summary>
    Public Function GetAllUserPermitions(ByVal Initials As String, ByVal PositionCode As String, ByVal GroupCode As String) As DataTable
        Return m_PermitionDAO.GetAllUserPermitions(Initials, PositionCode, GroupCode)
    End Function
    Public Function ActivateMenuForUser(ByVal Initials As String) As Boolean
        Return m_PermitionDAO.ActivateMenuForUser(Initials)
    End Function

End Class
End Namespace
