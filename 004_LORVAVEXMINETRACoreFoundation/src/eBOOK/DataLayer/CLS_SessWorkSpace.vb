Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer
    ''' <summary>
    ''' A user's session of a report workspace (table dbSESS_WS): the report, the query and the
    ''' answers and filters the user gave, so the workspace can be rebuilt as it was.
    ''' </summary>
    Public Class CLS_SessWorkSpace

        Private Shared ReadOnly Columns As String() = {"WSREPORT_ID", "USER_INI", "CHAIN", "SQLSTATEMENT", "ACTUAL_PROMPTS", "FILTER_SELECTION", "ADITIONAL_INFO1", "ADITIONAL_INFO2", "ADITIONAL_INFO3"}

        Public Property Id As Integer
        Public Property WsReport_Id As Integer
        Public Property User_Ini As String
        Public Property Chain As String
        Public Property SqlStatement As String
        Public Property Actual_Prompts As String
        Public Property Filter_Selection As String
        Public Property Aditional_Info1 As String
        Public Property Aditional_Info2 As String
        Public Property Aditional_Info3 As String

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the session with this Id; it stays empty when there is none.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            Dim Found As List(Of CLS_SessWorkSpace) = FindBy(New CLS_SessWorkSpace With {.Id = Id})
            If Id > 0 AndAlso Found.Count > 0 Then Found(0).CopyTo(Me)
        End Sub

        Private Sub CopyTo(ByVal Target As CLS_SessWorkSpace)
            Target.Id = Id : Target.WsReport_Id = WsReport_Id : Target.User_Ini = User_Ini : Target.Chain = Chain
            Target.SqlStatement = SqlStatement : Target.Actual_Prompts = Actual_Prompts : Target.Filter_Selection = Filter_Selection
            Target.Aditional_Info1 = Aditional_Info1 : Target.Aditional_Info2 = Aditional_Info2 : Target.Aditional_Info3 = Aditional_Info3
        End Sub

        Private Function Values() As Object()
            Return {WsReport_Id, User_Ini, Chain, SqlStatement, Actual_Prompts, Filter_Selection, Aditional_Info1, Aditional_Info2, Aditional_Info3}
        End Function

        Private Shared Function NewCommand(ByVal Sql As String) As SqlCommand
            Return New SqlCommand(Sql, New SqlConnection([GLOBAL].CONFIG.SystemConnectionString))
        End Function

        Private Function Run(ByVal Sql As String) As Integer
            Dim Cmd As SqlCommand = NewCommand(Sql)
            Dim Value As Object() = Values()
            For i As Integer = 0 To Columns.Length - 1
                Cmd.Parameters.AddWithValue("@" & Columns(i), If(Value(i), ""))
            Next
            Cmd.Parameters.AddWithValue("@ID", Id)
            Using Cmd.Connection
                Cmd.Connection.Open()
                Return CInt(Cmd.ExecuteScalar())
            End Using
        End Function

        ''' <summary>
        ''' Stores a new session; returns its Id, which is also kept in Id.
        ''' </summary>
        Public Function Insert() As Integer
            Id = Run(String.Format("insert into dbSESS_WS ({0}) values (@{1}); select SCOPE_IDENTITY()", String.Join(", ", Columns), String.Join(", @", Columns)))
            Return Id
        End Function

        ''' <summary>
        ''' Rewrites the session with this Id; returns the number of rows changed.
        ''' </summary>
        Public Function Update() As Integer
            Return Run(String.Format("update dbSESS_WS set {0} where ID = @ID; select @@ROWCOUNT", String.Join(", ", Columns.Select(Function(c) c & " = @" & c))))
        End Function

        ''' <summary>
        ''' The sessions that match every value set in Filter (an Id or report of 0 and a text of
        ''' Nothing do not filter).
        ''' </summary>
        Public Shared Function FindBy(ByVal Filter As CLS_SessWorkSpace) As List(Of CLS_SessWorkSpace)
            Dim Cmd As SqlCommand = NewCommand("")
            Dim Where As New List(Of String) From {"1 = 1"}
            If Filter.Id <> 0 Then Where.Add("ID = @ID") : Cmd.Parameters.AddWithValue("@ID", Filter.Id)
            Dim Value As Object() = Filter.Values()
            For i As Integer = 0 To Columns.Length - 1
                If Value(i) Is Nothing OrElse (i = 0 AndAlso CInt(Value(i)) = 0) Then Continue For
                Where.Add(Columns(i) & " = @" & Columns(i))
                Cmd.Parameters.AddWithValue("@" & Columns(i), Value(i))
            Next
            Cmd.CommandText = "select * from dbSESS_WS where " & String.Join(" and ", Where)
            Dim dt As New DataTable
            Call New SqlDataAdapter(Cmd).Fill(dt)
            Dim Result As New List(Of CLS_SessWorkSpace)
            For Each Row As DataRow In dt.Rows
                Result.Add(New CLS_SessWorkSpace With {
                    .Id = CInt(Row("ID")), .WsReport_Id = If(IsDBNull(Row("WSREPORT_ID")), 0, CInt(Row("WSREPORT_ID"))),
                    .User_Ini = Row("USER_INI").ToString, .Chain = Row("CHAIN").ToString, .SqlStatement = Row("SQLSTATEMENT").ToString,
                    .Actual_Prompts = Row("ACTUAL_PROMPTS").ToString, .Filter_Selection = Row("FILTER_SELECTION").ToString,
                    .Aditional_Info1 = Row("ADITIONAL_INFO1").ToString, .Aditional_Info2 = Row("ADITIONAL_INFO2").ToString,
                    .Aditional_Info3 = Row("ADITIONAL_INFO3").ToString})
            Next
            Return Result
        End Function

    End Class
End Namespace
