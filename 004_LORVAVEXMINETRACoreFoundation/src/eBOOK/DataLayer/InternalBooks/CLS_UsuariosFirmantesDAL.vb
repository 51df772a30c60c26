Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book iUsuariosFirmantes: the users of each signer group
    ''' (IdGrupo is the NUM_DOC of the group in iGruposFirmantes).
    ''' </summary>
    Public Class CLS_UsuariosFirmantesDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "iUsuariosFirmantes"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_UsuariosFirmantesInfo
            Return New CLS_UsuariosFirmantesInfo With {
                .Id = Number(Row, CLS_UsuariosFirmantesInfo.FieldName.Id),
                .IdUsuario = Number(Row, CLS_UsuariosFirmantesInfo.FieldName.IdUsuario),
                .Iniciales = Text(Row, CLS_UsuariosFirmantesInfo.FieldName.Iniciales),
                .Nombre = Text(Row, CLS_UsuariosFirmantesInfo.FieldName.Nombre),
                .IdGrupo = Number(Row, CLS_UsuariosFirmantesInfo.FieldName.IdGrupo)}
        End Function

        ''' <summary>
        ''' The users of a signer group.
        ''' </summary>
        Public Function GetEntityObjects(ByVal IdGrupo As Integer) As DataTable
            Return SelectRows(CLS_UsuariosFirmantesInfo.FieldName.IdGrupo & " = @GROUP order by NUM_DOC", "@GROUP", IdGrupo)
        End Function

        ''' <summary>
        ''' The user with these initials in the group of that key of the cycle, when that group is
        ''' the last level of the cycle (highest OrdenJerarquico); else Nothing.
        ''' </summary>
        Public Function GetLastUserOfSignJerarquico(ByVal CicloId As Integer, ByVal Iniciales As String, ByVal ClaveNivel As String) As CLS_UsuariosFirmantesInfo
            Dim Groups As String = New CLS_MAESTRA With {.ConnectionString = ConnectionString}.GetHeaderTableName("iGruposFirmantes")
            Dim Sql As String = String.Format("select U.* from [{0}] U inner join [{1}] G on U.IdGrupo = G.NUM_DOC " &
                                              "where U.NUM_DOC > 0 and G.NUM_DOC > 0 and G.CicloId = @CICLO and G.Clave = @CLAVE and U.Iniciales = @INICIALES " &
                                              "and G.OrdenJerarquico = (select max(OrdenJerarquico) from [{1}] where NUM_DOC > 0 and CicloId = @CICLO)", HeaderTableName(), Groups)
            Dim Row As DataRow = FirstRow(Query(Sql, "@CICLO", CicloId, "@CLAVE", ClaveNivel, "@INICIALES", Iniciales))
            Return If(Row Is Nothing, Nothing, GetEntityObject(Row))
        End Function

    End Class
End Namespace
