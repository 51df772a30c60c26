' Loads the movement-type list used as the data source of simple help lists. It resolves the
' book's physical header table through CLS_MAESTRA, then queries it with the system connection
' string. Errors are written to the console and rethrown with the method name added.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer.InternalBooks
    Public Class CLS_TipoMovimientosDAL
#Region " Constantes "
        Public Const BookName As String = "eTipoMovimiento"
        ''' <summary>
        ''' Same text as BookName; only this constant is passed to GetHeaderTableName.
        ''' </summary>
        Public Const HeaderTableName As String = "eTipoMovimiento"
#End Region

#Region " Metodos Generados "

        ''' <summary>
        ''' retorna un datatable con la informacion relevante y necesaria para usarse 
        ''' como datasource de ayudas simples
        ''' </summary>
        ''' <returns>un datatable con un esquema: Id, Descripcion</returns>
        Public Function GetSimpleHelpTable() As DataTable
            Try
                ' settings del objeto maestra
                Dim oMaestra As New DataLayer.CLS_MAESTRA
                ' Set before resolving the table name, so the lookup uses the same connection
                ' string as the query below.
                oMaestra.ConnectionString = CONFIG.SystemConnectionString
                Dim tableName = oMaestra.GetHeaderTableName(HeaderTableName)
                ' Rows with num_doc of zero or less are left out, and columns are aliased to the
                ' Id and Descripcion schema.
                Dim sqlQuery = String.Format("select {0} as Id, {1} as Descripcion From {2} where num_doc > 0 ;",
                                                                                                           "Num_Doc",
                                                                                                           "Descripcion",
                                                                                                           tableName)
                Return SqlHelper.ExecuteDatatable(sqlQuery, CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_TipoMovimientosDAL.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(msg)
                ' Only the prefixed message is kept; the original exception is not attached as
                ' inner exception.
                Throw New Exception(msg)
            End Try
        End Function

#End Region

    End Class
End Namespace
