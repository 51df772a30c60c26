' Maps the integrator-screen settings of eIntegratorConfig to CLS_IntegratorConfig_Info and back.
' Column names come from the Names alias of the entity's FieldNames. GetEntityObject(Row) is the
' one reader used by both lookups, and GetFieldValues is the one writer used by Insert and Update.
' The boolean members are stored as numbers, so a change to how they are read or written must be
' made in both places.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info.FieldNames

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book eIntegratorConfig: one row per integrator screen, found by
    ''' its Id (NUM_DOC) or its Key.
    ''' </summary>
    Public Class CLS_IntegratorConfig_DAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "eIntegratorConfig"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_IntegratorConfig_Info
            ' The boolean members are read with Flag, while GetFieldValues writes them as the
            ' numbers 1 and 0.
            Return New CLS_IntegratorConfig_Info With {
                .Id = Number(Row, Names.Id),
                .Key = Text(Row, Names.Key),
                .Name = Text(Row, Names.Name),
                .Description = Text(Row, Names.Description),
                .ShowEmailButton = Flag(Row, Names.ShowEmailButton),
                .SummaryTypeNum = Flag(Row, Names.SummaryTypeNum),
                .UseSchedule = Flag(Row, Names.UseSchedule),
                .BookName = Text(Row, Names.BookName),
                .ViewKey = Text(Row, Names.ViewKey),
                .ScheduleKey = Text(Row, Names.ScheduleKey),
                .AddProcessId = Number(Row, Names.AddProcessId),
                .EditProcessId = Number(Row, Names.EditProcessId),
                .DeleteProcessId = Number(Row, Names.DeleteProcessId)}
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_IntegratorConfig_Info
            Dim Row As DataRow = FirstRow(SelectRows("NUM_DOC = @ID", "@ID", Id))
            ' Returns Nothing when no row has that NUM_DOC.
            Return If(Row Is Nothing, Nothing, GetEntityObject(Row))
        End Function

        Public Function GetEntityObject(ByVal Key As String) As CLS_IntegratorConfig_Info
            ' KEY is a reserved word in T-SQL, so the column is bracketed here and in
            ' GetSimpleReport.
            Dim Row As DataRow = FirstRow(SelectRows("[Key] = @KEY", "@KEY", Key))
            Return If(Row Is Nothing, Nothing, GetEntityObject(Row))
        End Function

        Private Function GetFieldValues(ByVal Info As CLS_IntegratorConfig_Info) As List(Of CLS_FieldValues)
            With Info
                ' Key is the only member written as Clave. The booleans become 1 or 0 Numero
                ' values, and Id stays out because Update passes it separately.
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(Names.Key, .Key, ModEnums.FieldType.Clave),
                    New CLS_FieldValues(Names.Name, .Name, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.Description, .Description, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.ShowEmailButton, If(.ShowEmailButton, 1, 0), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.SummaryTypeNum, If(.SummaryTypeNum, 1, 0), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.UseSchedule, If(.UseSchedule, 1, 0), ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.BookName, .BookName, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.ViewKey, .ViewKey, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.ScheduleKey, .ScheduleKey, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(Names.AddProcessId, .AddProcessId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.EditProcessId, .EditProcessId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(Names.DeleteProcessId, .DeleteProcessId, ModEnums.FieldType.Numero)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_IntegratorConfig_Info) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_IntegratorConfig_Info) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        Public Function GetSimpleReport() As DataTable
            ' Returns the raw NUM_DOC column without the Id alias used by the other help tables,
            ' and skips rows with NUM_DOC of zero or below.
            Return Query(String.Format("select NUM_DOC, [Key], Name, Description, BookName from [{0}] where NUM_DOC > 0 order by [Key]", HeaderTableName()))
        End Function

    End Class
End Namespace
