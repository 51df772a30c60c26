' Keeps the parameters of stored procedures, each row tied to its procedure through ProcedureId.
' Each row also carries a name, description, types, comparator, default value, help id and the
' mandatory and read-only flags. The row overload of GetEntityObjects maps one live row, and the
' other overloads pick rows through SelectRows conditions: by procedure, by name within a
' procedure, or with no condition at all. GetFieldValues feeds Insert and Update. Delete is
' overridden so that it acts on a whole procedure rather than one parameter.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBOOK.DataLayer.InternalBooks
    ''' <summary>
    ''' Data layer of the internal book ProgramParameters: the parameters of the procedures of the
    ''' ProceduresDb book. A procedure's parameters are found, and deleted, by its Id
    ''' (ProcedureId).
    ''' </summary>
    Public Class CLS_ProgramParametersDAL
        Inherits CLS_InternalBookDAL

        Public Const BookName As String = "ProgramParameters"

        Protected Overrides ReadOnly Property InternalBookName As String
            Get
                Return BookName
            End Get
        End Property

        Public Function GetEntityObjects(ByVal Row As DataRow) As CLS_ProgramParametersInfo
            Dim Info As New CLS_ProgramParametersInfo
            With Info
                .Id = Number(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.Id)
                .ProcedureId = Number(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.ProcedureId)
                .Name = Text(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.Name)
                .Description = Text(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.Description)
                .FieldType = Text(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.FieldType)
                .Comparator = Text(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.Comparator)
                .DefaultValue = Text(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.DefaultValue)
                .Type = Text(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.Type)
                ' EnvironmentVariable and IdHelp read a null column as 0, and the two flags below
                ' read null as False.
                .EnvironmentVariable = Number(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.EnvironmentVariable)
                .IdHelp = Number(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.IdHelp)
                .Mandatory = Flag(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.Mandatory)
                .Read_Only = Flag(Row, CLS_ProgramParametersInfo.DataBaseFieldNames.Read_Only)
            End With
            Return Info
        End Function

        ''' <summary>
        ''' The first parameter of the procedure Id, or Nothing when it has none.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_ProgramParametersInfo
            ' The order by sits at the end of the condition SelectRows builds, so the first row is
            ' the live parameter of the procedure with the lowest NUM_DOC.
            Dim Row As DataRow = FirstRow(SelectRows("ProcedureId = @ID order by NUM_DOC", "@ID", Id))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObjects(Row)
        End Function

        Public Function GetEntityObjects(ByVal Name As String, ByVal ProcedureId As Integer) As CLS_ProgramParametersInfo
            ' No order is given, so if a procedure holds the same name twice, the row returned
            ' first wins.
            Dim Row As DataRow = FirstRow(SelectRows("Name = @NAME and ProcedureId = @ID", "@NAME", Name, "@ID", ProcedureId))
            If Row Is Nothing Then Return Nothing
            Return GetEntityObjects(Row)
        End Function

        Public Function GetEntityObjects() As List(Of CLS_ProgramParametersInfo)
            ' Passing Nothing makes SelectRows add no condition, so every live parameter of every
            ' procedure comes back.
            Return SelectRows(Nothing).Rows.Cast(Of DataRow).Select(Function(r) GetEntityObjects(r)).ToList
        End Function

        ''' <summary>
        ''' The parameters of the procedure Id, in the order they were added.
        ''' </summary>
        Public Function GetEntityObjectsList(ByVal Id As Integer) As List(Of CLS_ProgramParametersInfo)
            ' Same condition and order as the single-row overload, but every row is mapped; a
            ' procedure with no parameters gives an empty list, not Nothing.
            Return SelectRows("ProcedureId = @ID order by NUM_DOC", "@ID", Id).Rows.Cast(Of DataRow).Select(Function(r) GetEntityObjects(r)).ToList
        End Function

        ''' <summary>
        ''' ProcedureId is written along with the others, so Update can move a parameter to another
        ''' procedure; Id is left out and passed separately.
        ''' </summary>
        Private Function GetFieldValues(ByVal Info As CLS_ProgramParametersInfo) As List(Of CLS_FieldValues)
            With Info
                Return New List(Of CLS_FieldValues) From {
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.Name, .Name, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.Description, .Description, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.FieldType, .FieldType, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.Comparator, .Comparator, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.DefaultValue, .DefaultValue, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.ProcedureId, .ProcedureId, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.Type, .Type, ModEnums.FieldType.Texto),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.EnvironmentVariable, .EnvironmentVariable, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.IdHelp, .IdHelp, ModEnums.FieldType.Numero),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.Mandatory, .Mandatory, ModEnums.FieldType.SiNo),
                    New CLS_FieldValues(CLS_ProgramParametersInfo.DataBaseFieldNames.Read_Only, .Read_Only, ModEnums.FieldType.SiNo)}
            End With
        End Function

        Public Function Insert(ByVal Info As CLS_ProgramParametersInfo) As Integer
            Return Functions.InsertinBook(BookName, GetFieldValues(Info), Nothing, ConnectionString)
        End Function

        Public Function Update(ByVal Info As CLS_ProgramParametersInfo) As Integer
            Return Functions.UpdateinBook(BookName, GetFieldValues(Info), Nothing, Info.Id, ConnectionString)
        End Function

        ''' <summary>
        ''' Deletes every parameter of the procedure Id; returns how many.
        ''' </summary>
        Public Overrides Function Delete(ByVal Id As Integer) As Integer
            ' The NUM_DOC > 0 test keeps already deleted rows from flipping back to positive,
            ' which would bring them back to life. Example: a procedure with three live parameters
            ' and one deleted one changes three rows and returns 3.
            Return CInt(Query(String.Format("update [{0}] set NUM_DOC = NUM_DOC * -1 where NUM_DOC > 0 and ProcedureId = @ID; select @@ROWCOUNT", HeaderTableName()), "@ID", Id).Rows(0)(0))
        End Function

        Public Function GetSimpleTableHelp() As DataTable
            ' Help list of all live parameters, with NUM_DOC shown as Id, in no set order.
            Return Query(String.Format("select NUM_DOC as Id, Name, Description, ProcedureId from [{0}] where NUM_DOC > 0", HeaderTableName()))
        End Function

    End Class
End Namespace
