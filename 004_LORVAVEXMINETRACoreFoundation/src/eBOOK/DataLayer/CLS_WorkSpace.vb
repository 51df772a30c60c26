Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' The tables of the workspaces: a workspace is a book (dbCONF_BLOQ.areatrabajo = 1) whose header
    ''' table holds the rows of a report's query (dbCONF_REPORTES.tablero is the book).
    ''' </summary>
    Public Class CLS_WorkSpace

        Private Shared ReadOnly Property ConnectionString As String
            Get
                Return [GLOBAL].CONFIG.SystemConnectionString
            End Get
        End Property

        ''' <summary>
        ''' Creates TableName with the columns and rows of SqlStatement.
        ''' </summary>
        Public Shared Sub BuildTable(ByVal SqlStatement As String, ByVal TableName As String)
            SqlHelper.ExecuteNonQuery(String.Format("select * into [{0}] from ({1}) ws", TableName.Replace("]", "]]"), SqlStatement), ConnectionString)
        End Sub

        ''' <summary>
        ''' Drops TableName when it exists and builds it again from SqlStatement.
        ''' </summary>
        Public Shared Sub ReBuildTable(ByVal SqlStatement As String, ByVal TableName As String)
            If SqlHelper.TableExists(TableName, ConnectionString) Then SqlHelper.DropTable(TableName, ConnectionString)
            BuildTable(SqlStatement, TableName)
        End Sub

        ''' <summary>
        ''' The active workspace books: ID (book id) and Nombre.
        ''' </summary>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return SqlHelper.ExecuteDatatable("select cve_bloq as ID, des_bloq as Nombre from dbCONF_BLOQ where areatrabajo = 1 and estatus = 'A' order by des_bloq", ConnectionString)
        End Function

        ''' <summary>
        ''' The active reports that feed a workspace book: Id (report id), Nombre, Book and Tabla.
        ''' </summary>
        Public Shared Function GetWorkSpacesAvailable() As DataTable
            Return SqlHelper.ExecuteDatatable("select r.id as Id, r.nombre as Nombre, b.des_bloq as Book, m.tab_enc as Tabla " &
                                              "from dbCONF_REPORTES r inner join dbCONF_BLOQ b on b.cve_bloq = r.tablero " &
                                              "left outer join dbMAESTRA m on m.cve_bloq = b.cve_bloq " &
                                              "where r.estatus = 'A' and b.estatus = 'A' and b.areatrabajo = 1 order by r.nombre", ConnectionString)
        End Function

    End Class
End Namespace
