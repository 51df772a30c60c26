Imports LORVAVEX.EVRERA.Classes

''' <summary>
''' The permissions of a user, position or group, one CLS_PERMISOS per system (its Sistema holds the
''' system id), as the ABCP screens edit them before saving.
''' </summary>
Public Class CLS_PERMISOS_COLLECTION
    Inherits List(Of CLS_PERMISOS)

    ''' <summary>
    ''' Position of the permissions of the system SystemId, or -1.
    ''' </summary>
    Public Function GetIndexByID_(ByVal SystemId As Integer) As Integer
        Return Me.FindIndex(Function(x) x IsNot Nothing AndAlso IsNumeric(x.Sistema) AndAlso CInt(x.Sistema) = SystemId)
    End Function

    ''' <summary>
    ''' The permissions that a position has in every system; a new user of that position starts from them.
    ''' </summary>
    Public Shared Function GetPuestoPermisosCollection_(ByVal PuestoId As Integer) As CLS_PERMISOS_COLLECTION
        Dim oCollection As New CLS_PERMISOS_COLLECTION
        Dim dtSistemas As DataTable = CLS_SISTEMA.GetAllSistemas_()
        If dtSistemas IsNot Nothing Then
            For Each drSistema As DataRow In dtSistemas.Rows
                oCollection.Add(CLS_PERMISOS.GetPermisosByPuestoAndSystem_(CInt(drSistema("ID")), PuestoId))
            Next
        End If
        Return oCollection
    End Function
End Class
