Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Clase para obtener o manipular los datos del libro TiposDeCuenta
    ''' Esta tabla contiene la definicion de los diferentes tipos de cuenta
    ''' en el sistema.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_TiposDeCuentaDAL

        Public Const BookName As String = "TiposDeCuenta"

        ''' <summary>
        ''' Always uses the global system connection string and returns only active rows (num_doc
        ''' &gt; 0). An empty table name is not checked here; the malformed query then fails and
        ''' comes out through the catch with the method-name prefix.
        ''' </summary>
        Public Function GetSimpleHelpTable() As System.Data.DataTable
            Try
                Dim headertable As New CLS_MAESTRA With {.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString}
                Dim headerTableName As String = headertable.GetHeaderTableName(BookName)
                Dim Query As String = String.Format("select {0} as Id, {1} as Tipo, {2} as Descripcion From {3} where num_doc > 0 ;", _
                                             "Num_Doc", "Tipo", "Descripcion", headerTableName)

                Return PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Query, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Dim msg As String = (String.Format("CLS_TiposDeCuenta.GetSimpleHelpTable: {0}", ex.Message))
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

    End Class
End Namespace
