' Maps one country record in the eCountry book's header table to an object with an Id, a name and
' an abbreviation, and provides its insert, update, search, help-table and seeding operations.
' Instances load themselves: the Id and DataRow constructors call the overridable GetData methods,
' and the Id version fetches the row and hands it to the DataRow version. Column names for the
' name and abbreviation come from the shared NameField and AbbreviationField, so reads, writes and
' queries all follow those two values. Insert and Update pass CLS_FieldValues lists to the book
' layer, while FindBy, GetSimpleHelpTable and VerifyCountryData build SQL against the header table
' resolved from BookName.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data

Imports System.Data.SqlClient
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.DefaultBooks

    ''' <summary>
    ''' Unlike the currency book, the entity and its data access live in one overridable class, so
    ''' derived classes can change loading, insert and update.
    ''' </summary>
    Public Class Country

        Public Const BookName As String = "eCountry"

        ''' <summary>
        ''' Search order (BaseField) of the country fields: the name, then the abbreviation.
        ''' </summary>
        Public Enum eFields
            Name = 1
            Abbreviation = 2
        End Enum

#Region "Propiedades"
        ''' <summary>
        ''' Holds num_doc; stays 0 until loaded or assigned, and FindBy treats 0 as "no Id
        ''' criterion".
        ''' </summary>
        Protected m_Id As Integer
        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(ByVal value As Integer)
                m_Id = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to "" so FindBy can trim and compare it without a null check.
        ''' </summary>
        Protected m_Name04 As String = ""
        Public Property Name04() As String
            Get
                Return m_Name04
            End Get
            Set(ByVal value As String)
                m_Name04 = value
            End Set
        End Property

        Protected m_Abbreviation04 As String = ""
        Public Property Abbreviation04() As String
            Get
                Return m_Abbreviation04
            End Get
            Set(ByVal value As String)
                m_Abbreviation04 = value
            End Set
        End Property
#End Region

#Region "Get Object Data"
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Because GetData is Overridable, a derived class's override runs here before that class's
        ''' own constructor body.
        ''' </summary>
        Public Sub New(ByVal [Id] As Integer)
            GetData(Id)
        End Sub

        Public Sub New(ByVal Row As DataRow)
            GetData(Row)
        End Sub

        ''' <summary>
        ''' Leaves the object at its defaults, without error, when the table name is empty or no row
        ''' has this num_doc.
        ''' </summary>
        Protected Overridable Sub GetData(ByVal [Id] As Integer)
            Try
                Dim TableName As String = Functions.GetHeaderTableName(BookName)
                If TableName Is Nothing = False AndAlso TableName.Trim <> "" Then
                    Dim Query As String = String.Format("select * from {0} where num_doc = {1};", TableName, [Id])
                    Dim Dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)
                    If Dt Is Nothing = False AndAlso Dt.Rows.Count > 0 Then
                        GetData(Dt.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Product.GetData: " & ex.Message)
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' A null num_doc leaves Id unchanged; text columns are trimmed and a null becomes "".
        ''' </summary>
        Protected Overridable Sub GetData(ByVal Row As DataRow)
            Try
                If Row Is Nothing = False Then
                    If IsDBNull(Row("num_doc")) = False Then
                        Id = CInt(Row("num_doc"))
                    End If
                    Name04 = Row(NameField).ToString.Trim
                    Abbreviation04 = Row(AbbreviationField).ToString.Trim
                Else
                    Throw New Exception("No recibí los parámetros correctamente.")
                End If
            Catch ex As Exception
                Dim sMsg As String = "Country.GetData: " & ex.Message
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Sub
#End Region

#Region "Insert Data"
        ''' <summary>
        ''' Shared and writable, not constants: reassigning either changes the columns used by every
        ''' instance and by all queries in this class.
        ''' </summary>
        Public Shared NameField As String = "Name04"
        Public Shared AbbreviationField As String = "Abbreviation04"

        ''' <summary>
        ''' Inserts the name as Texto and the abbreviation as Clave; the Id is not sent. Errors are
        ''' logged and rethrown.
        ''' </summary>
        Public Overridable Function Insert() As Integer
            Try
                Dim Fields As New List(Of CLS_FieldValues)
                Fields.Add(New CLS_FieldValues([NameField], [Name04], ModEnums.FieldType.Texto))
                Fields.Add(New CLS_FieldValues([AbbreviationField], [Abbreviation04], ModEnums.FieldType.Clave))

                Return Functions.InsertinBook(BookName, Fields, Nothing)
            Catch ex As Exception
                Console.WriteLine("Product.insert(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try
        End Function
#End Region

#Region "Update Data"
        ''' <summary>
        ''' Unlike Insert, any exception is logged and reported by returning -1 instead of being
        ''' thrown.
        ''' </summary>
        Public Overridable Function Update() As Integer
            Try
                Dim Fields As New List(Of CLS_FieldValues)
                Fields.Add(New CLS_FieldValues("num_doc", CStr(Id), ModEnums.FieldType.Numero))
                Fields.Add(New CLS_FieldValues([NameField], [Name04], ModEnums.FieldType.Texto))
                Fields.Add(New CLS_FieldValues([AbbreviationField], [Abbreviation04], ModEnums.FieldType.Clave))

                Return Functions.UpdateinBook(BookName, Fields, Nothing, m_Id)
            Catch ex As Exception
                Console.WriteLine("Product.Update(" & ex.TargetSite.Name & "): " & ex.Message)
                Return (-1)
            End Try
        End Function
#End Region

#Region "Find Data"
        ''' <summary>
        ''' Query by example against a new Country: Id non-zero, or a name or abbreviation that is
        ''' not blank after trimming, each add an "and" condition. Example: only Abbreviation04 =
        ''' "mx" gives "Abbreviation04 = 'mx' and num_doc &gt; 0 order by Name04". Returns Nothing
        ''' when the argument is Nothing or nothing matches.
        ''' </summary>
        Public Shared Function FindBy(ByVal Country As Country) As List(Of Country)
            Try
                If Country Is Nothing = False Then
                    Dim TableName As String = Functions.GetHeaderTableName(BookName)
                    If String.IsNullOrEmpty(TableName) = False Then
                        Dim CountryToCompare As New Country
                        Dim ConditionBuilder As New Text.StringBuilder
                        With Country
                            If .Id <> CountryToCompare.Id Then
                                If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                                ConditionBuilder.AppendFormat("{0} = {1}", "num_doc", .Id)
                            End If
                            If .Abbreviation04.Trim.ToUpper <> CountryToCompare.Abbreviation04.Trim.ToUpper Then
                                If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                                ConditionBuilder.AppendFormat("{0} = '{1}'", [AbbreviationField], Funciones.sqlEscape(.Abbreviation04))
                            End If
                            If .Name04.Trim.ToUpper <> CountryToCompare.Name04.Trim.ToUpper Then
                                If ConditionBuilder.ToString.Trim <> "" Then ConditionBuilder.Append(" and ")
                                ConditionBuilder.AppendFormat("{0} = '{1}'", NameField, Funciones.sqlEscape(.Name04))
                            End If
                        End With
                        ' The leading space in the else branch keeps "where" and "num_doc" apart
                        ' when there are no other criteria.
                        If ConditionBuilder.ToString.Trim <> "" Then
                            ConditionBuilder.Append(" and num_doc > 0")
                        Else
                            ConditionBuilder.Append(" num_doc > 0")
                        End If
                        Dim Query As String = String.Format("select * from {0} where {1} order by {2};", TableName, ConditionBuilder.ToString, NameField)
                        Dim dt As DataTable = SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)
                        If dt Is Nothing = False AndAlso dt.Rows.Count > 0 Then
                            Dim List As New List(Of Country)
                            For Each Row As DataRow In dt.Rows
                                ' Rows with null num_doc are skipped so every returned Country has
                                ' a loaded Id.
                                If IsDBNull(Row("num_doc")) = False Then
                                    List.Add(New Country(Row))
                                End If
                            Next
                            Return List
                        End If
                    Else
                        Throw New Exception("Country.FindBy: No encontré la tabla de encabezado")
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Country.FindBy: " & ex.Message)
                Throw ex
            End Try
            Return Nothing
        End Function
#End Region

#Region "HelpBook"
        Public Shared Function GetSimpleHelpTable() As DataTable
            Try
                Dim TableName As String = Functions.GetHeaderTableName(BookName)
                If String.IsNullOrEmpty(TableName) = False Then
                    ' Aliases the columns to Id, Code and Name so the help grid does not depend on
                    ' the physical column names.
                    Dim Query As String = String.Format("select num_doc as Id, {0} as Code, {1} as Name from {2} where num_doc > 0;", AbbreviationField, NameField, TableName)
                    Return SQLDisconectedSchema.ExecuteDatatable(Query, CONFIG.SystemConnectionString)
                Else
                    Throw New Exception("No encontré la tabla de encabezado del book eCountry")
                End If
            Catch ex As Exception
                Dim sMsg As String = "Country.GetSimpleHelpTable: " & ex.Message
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
        End Function
#End Region

#Region "Verificar Datos"
        ''' <summary>
        ''' Seeds one country only while CLS_Book reports no assigned document number, and returns
        ''' whatever SqlHelper.ExecuteNonQuery returns, or 0 when nothing was run.
        ''' </summary>
        Public Shared Function VerifyCountryData() As Integer
            Dim iReturn As Integer = 0
            Try
                Dim LastAssignedValue As Integer = CLS_Book.GetLastAssignedDocumentNumber(BookName)
                If LastAssignedValue = 0 Then
                    Dim CmdCommand As New Text.StringBuilder
                    Dim TableName As String = Functions.GetHeaderTableName(BookName)
                    If TableName Is Nothing = False AndAlso TableName.Trim <> "" Then
                        Dim cmd As String
                        ' Builds the insert prefix up to the open values list, with the book's
                        ' standard values followed by a trailing comma; the next line appends the
                        ' name and closes the statement. Only the name column is filled, so the
                        ' abbreviation is left to the table's default.
                        cmd = String.Format("insert into {0} ({1}, {2}) values (" & CLS_Book.MinetraWrite(CStr((New CLS_Conf_Bloq).GetBookId(BookName))) & ",", TableName, CLS_Book.MinetraVariables(), NameField)
                        CmdCommand.AppendLine(String.Format("{0} '{1}');", cmd.ToString, Funciones.sqlEscape("México")))
                        CmdCommand.AppendLine("set @err = @err + @@error;")
                        ' Copies cve_enc into num_doc so the seeded row passes the num_doc > 0
                        ' filters, then fol_act is moved past the highest cve_enc.
                        CmdCommand.AppendLine(String.Format("update {0} set num_doc = cve_enc;", TableName))
                        CmdCommand.AppendLine("set @err = @err + @@error;")
                        CmdCommand.AppendLine(String.Format("update dbconf_bloq set fol_act = (select max(cve_enc)+1 from {0} where num_doc > 0) where cve_bloq = {1};", TableName, (New CLS_Conf_Bloq).GetBookId(BookName)))
                        CmdCommand.AppendLine("set @err = @err + @@error;")
                        Dim strQuery As New System.Text.StringBuilder
                        ' All statements run in one transaction. Commit or rollback is decided by
                        ' the @@error values accumulated after every statement.
                        strQuery.AppendLine("declare @err int;")
                        strQuery.AppendLine("set @err = 0;")
                        strQuery.AppendLine("begin tran;")
                        strQuery.Append(CmdCommand.ToString)
                        strQuery.AppendLine("if @err = 0")
                        strQuery.AppendLine("commit tran;")
                        strQuery.AppendLine("else")
                        strQuery.AppendLine("rollback tran;")
                        iReturn = SqlHelper.ExecuteNonQuery(strQuery.ToString, CONFIG.SystemConnectionString)
                    End If
                Else
                    iReturn = 0
                End If
            Catch ex As Exception
                Dim sMsg As String = String.Format("Country.VerifyCountryData: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try
            Return iReturn
        End Function
#End Region

    End Class

End Namespace
