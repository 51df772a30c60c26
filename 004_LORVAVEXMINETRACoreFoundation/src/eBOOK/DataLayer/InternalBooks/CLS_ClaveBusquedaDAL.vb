Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBOOK.DataLayer.InternalBooks
Public Class CLS_ClaveBusquedaDAL

    Public Const BookName As String = "eClaveBusqueda" 'nombre del libro interno
    Public Const HeaderTableName As String = "eClaveBusqueda" 'nombre de la tabla maestra

    Function GetSimpleHelpTable() As DataTable
        'Función que devuelve un datatable con los registros vigentes de la tabla maestra

        Try
            Dim MaestraDal As New CLS_MAESTRA With {.ConnectionString = [GLOBAL].CONFIG.SystemConnectionString}
            Dim TableMaestraName As String = MaestraDal.GetHeaderTableName("eClaveBusqueda")
            'Se obtienen las columnas que pertenecen a la tabla maestra
            Dim query As String = String.Format("SELECT * FROM {0} WHERE num_doc > 0 ;", TableMaestraName)
            Return SqlHelper.ExecuteDatatable(query, [GLOBAL].CONFIG.SystemConnectionString)
        Catch ex As Exception
            Dim mMsg As String = String.Format("CLS_TipoMovimientosDAL.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(mMsg)
            Throw New Exception(mMsg)
        End Try

    End Function


End Class
End Namespace
