' Supplies the list of stored years from the header table of the Anios book as a simple lookup
' table.
Imports System
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports System.Linq
Imports System.Data

Namespace eBOOK.DataLayer.InternalBooks


    Public Class CLS_AniosDAL


#Region "Constantes"

        Public Const BookName As String = "Anios"

#End Region

#Region "Constructores"

        Public Sub New()
        End Sub

#End Region

#Region "Public Methods"


        Public Shared Function GetSimpleHelpTable() As DataTable

            Try
                ' Works only from the global system connection string, not from instance state, so
                ' the method is Shared and the constructor sets nothing.
                Dim strTableName As String = Functions.GetHeaderTableName(BookName, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)


                ' Returns a single NumeroAnio column sorted ascending, leaving out soft-deleted
                ' rows whose num_doc is negative.
                Dim strSQL As String = String.Format("Select {0} FROM {1} WHERE num_doc > 0 ORDER BY {2};", _
                                                     EnumAnios.NumeroAnio.ToString, _
                                                     strTableName, _
                                                     EnumAnios.NumeroAnio.ToString)
                Return SqlHelper.ExecuteDatatable(strSQL, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

            Catch ex As Exception
                Dim mensaje As String = String.Format("CLS__AniosDAL.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(mensaje)
                Throw New Exception(mensaje)
            End Try

        End Function
#End Region

    End Class

End Namespace
