' Stores the questions of a dashboard as rows of dbCONF_VARIABLESX using plain SQL rather than the
' internal-book helpers, with every statement going through the private Execute method. Insert,
' ClearQuestions and FindBy must all apply the same negation of the dashboard Id. Insert and both
' deletes append a select to their statement and read its single value from the first cell of the
' returned table.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' The variables (questions) of a dashboard. They are kept in dbCONF_VARIABLESX, the table of
    ''' report variables, under the dashboard's Id negated (ID_CONF): a report's variables are under
    ''' its Id, which is positive, so neither sees nor clears the other's.
    ''' </summary>
    Public Class CLS_DashboardQuestionDAL

        ''' <summary>
        ''' The constructor sets this from the global configuration when one is loaded; otherwise it
        ''' stays Nothing and must be assigned before any call.
        ''' </summary>
        Public Property ConnectionString As String

        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing Then ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
        End Sub

        Private Function Execute(ByVal Sql As String, ByVal ParamArray Parameters As Object()) As DataTable
            Using cn As New SqlConnection(ConnectionString)
                Dim da As New SqlDataAdapter(Sql, cn)
                For i As Integer = 0 To Parameters.Length - 2 Step 2
                    da.SelectCommand.Parameters.AddWithValue(CStr(Parameters(i)), If(Parameters(i + 1), ""))
                Next
                Dim dt As New DataTable
                ' Fill opens the closed connection and closes it again when it finishes, and the
                ' Using block then disposes it.
                da.Fill(dt)
                Return dt
            End Using
        End Function

        Public Function Insert(ByVal Question As CLS_DashboardQuestionInfo) As Integer
            With Question
                ' SCOPE_IDENTITY returns the ID created by this insert as a decimal, which CInt
                ' turns into the new question's Id. Example: ReportId 12 is stored as ID_CONF -12.
                Return CInt(Execute("insert into dbCONF_VARIABLESX (VARIABLE, DESCRIPCION, TIPO_DATO, TABLADATO, CAMPO, COMPARATIVO, DEFVALUE, ID_CONF, HELPID, ENVIRONMENTVARIABLE, Obligatorio, SoloLectura, FiltroPadre, AyudaMultiple) " &
                                    "values (@VARIABLE, @DESCRIPCION, @TIPO_DATO, @TABLADATO, @CAMPO, @COMPARATIVO, @DEFVALUE, @ID_CONF, @HELPID, @ENVIRONMENTVARIABLE, @Obligatorio, @SoloLectura, @FiltroPadre, @AyudaMultiple); select SCOPE_IDENTITY()",
                                    "@VARIABLE", .FilterName, "@DESCRIPCION", .FilterPrompt, "@TIPO_DATO", .FieldType, "@TABLADATO", .FieldTable, "@CAMPO", .FieldName,
                                    "@COMPARATIVO", .CompareOperator, "@DEFVALUE", .DefaultValue, "@ID_CONF", -.ReportId, "@HELPID", .HelpId,
                                    "@ENVIRONMENTVARIABLE", .EnvironmentVariable, "@Obligatorio", .Obligatorio, "@SoloLectura", .SoloLectura,
                                    "@FiltroPadre", .FiltroPadre, "@AyudaMultiple", .AyudaMultiple).Rows(0)(0))
            End With
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            ' @@ROWCOUNT gives the number of rows deleted, 0 when no row had that ID.
            Return CInt(Execute("delete from dbCONF_VARIABLESX where ID = @ID; select @@ROWCOUNT", "@ID", Id).Rows(0)(0))
        End Function

        ''' <summary>
        ''' Deletes every variable of the dashboard.
        ''' </summary>
        Public Function ClearQuestions(ByVal Dashboard As CLS_DashboardInfo) As Integer
            ' Returns the number of rows deleted, 0 for a dashboard with no questions.
            Return CInt(Execute("delete from dbCONF_VARIABLESX where ID_CONF = @ID; select @@ROWCOUNT", "@ID", -Dashboard.Id).Rows(0)(0))
        End Function

        ''' <summary>
        ''' The variables of the dashboard Filter.ReportId, in the order they were added.
        ''' </summary>
        Public Function FindBy(ByVal Filter As CLS_DashboardQuestionInfo) As List(Of CLS_DashboardQuestionInfo)
            Dim Result As New List(Of CLS_DashboardQuestionInfo)
            ' Example: dashboard 5 is searched as ID_CONF -5, and ReportId below negates the
            ' stored value back to 5.
            For Each Row As DataRow In Execute("select * from dbCONF_VARIABLESX where ID_CONF = @ID order by ID", "@ID", -Filter.ReportId).Rows
                ' Text columns are read through ToString, which gives "" for DBNull, and are then
                ' trimmed. Number and flag columns check for DBNull first, so a missing HELPID
                ' reads as 0 and a missing Obligatorio as False.
                Result.Add(New CLS_DashboardQuestionInfo With {
                    .Id = CInt(Row("ID")), .ReportId = -CInt(Row("ID_CONF")),
                    .FilterName = Row("VARIABLE").ToString.Trim, .FilterPrompt = Row("DESCRIPCION").ToString.Trim,
                    .FieldType = Row("TIPO_DATO").ToString.Trim, .FieldTable = Row("TABLADATO").ToString.Trim,
                    .FieldName = Row("CAMPO").ToString.Trim, .CompareOperator = Row("COMPARATIVO").ToString.Trim,
                    .DefaultValue = Row("DEFVALUE").ToString.Trim, .FiltroPadre = Row("FiltroPadre").ToString.Trim,
                    .HelpId = If(IsDBNull(Row("HELPID")), 0, CInt(Row("HELPID"))),
                    .EnvironmentVariable = If(IsDBNull(Row("ENVIRONMENTVARIABLE")), 0, CInt(Row("ENVIRONMENTVARIABLE"))),
                    .Obligatorio = Not IsDBNull(Row("Obligatorio")) AndAlso CBool(Row("Obligatorio")),
                    .SoloLectura = Not IsDBNull(Row("SoloLectura")) AndAlso CBool(Row("SoloLectura")),
                    .AyudaMultiple = Not IsDBNull(Row("AyudaMultiple")) AndAlso CBool(Row("AyudaMultiple"))})
            Next
            Return Result
        End Function

    End Class
End Namespace
