' Keeps SQL trigger definitions as rows of a book and installs them in a database. Save turns a
' CLS_TriggersSQL_Info into field values and inserts or updates through eBOOK.DataLayer.Functions.
' GetEntityObjects reads one row back by id from the book's header table. UpdateSQLBDD_Trigger
' drops any existing trigger of the same name and runs the stored script. All of these use
' ConnectionString, which falls back to the system connection string when unset, so a single
' instance reads the book and installs the trigger against the same database.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports FieldType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType
Imports FieldNames = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_TriggersSQL_Info.FieldNames

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book of the SQL triggers the program installs on book tables: each row keeps the
    ''' trigger's name, its table (BookNameTrigger), its events and its CREATE TRIGGER script;
    ''' UpdateSQLBDD_Trigger puts the stored script into the database.
    ''' </summary>
    Public Class CLS_TriggersSQL_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "TriggersSQL"
        Public Const m_BookDescription As String = "Triggers de SQL"
        Public Const m_Version As String = "4.2.8.1"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Nothing or an empty string both count as unset; the getter then supplies the default.
        ''' </summary>
        Private m_ConnectionString As String

        ''' <summary>
        ''' The system database unless set.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                ' Because the check is IsNullOrEmpty, setting "" also restores the system
                ' database.
                If String.IsNullOrEmpty(m_ConnectionString) Then Return LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(FieldNames.Code, "Clave", "TEXTO", 1, 0))
            tfc.Add(HeaderField(FieldNames.Name, "Nombre", "TEXTO", 2, 1))
            tfc.Add(HeaderField(FieldNames.Description, "Descripción", "TEXTO", 3, 2))
            tfc.Add(HeaderField(FieldNames.BookNameTrigger, "Tabla", "TEXTO", 0, 3))
            tfc.Add(HeaderField(FieldNames.IsTriggerInserted, "Al insertar", "NUMERO", 0, 4))
            tfc.Add(HeaderField(FieldNames.IsTriggerUpdated, "Al actualizar", "NUMERO", 0, 5))
            tfc.Add(HeaderField(FieldNames.IsTriggerDeleted, "Al borrar", "NUMERO", 0, 6))
            ' The script field is built separately so its Length can be raised to 4000 before it
            ' joins the collection. The other fields keep whatever length HeaderField gives.
            Dim Script As CLS_Template_Fields = HeaderField(FieldNames.TriggerScript, "Script", "TEXTO", 0, 7)
            Script.Length = 4000
            tfc.Add(Script)
            Return tfc
        End Function

        ''' <summary>
        ''' Adds the trigger (Id 0) or rewrites it; returns its id.
        ''' </summary>
        Public Function Save(ByVal TriggerInfo As CLS_TriggersSQL_Info) As Integer
            Dim Values As New List(Of CLS_FieldValues)
            With TriggerInfo
                ' If(x, "") turns Nothing into an empty string for each text field, so a partly
                ' filled Info still saves.
                Values.Add(New CLS_FieldValues(FieldNames.Name, If(.Name, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(FieldNames.Description, If(.Description, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(FieldNames.Code, If(.Code, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(FieldNames.TriggerScript, If(.TriggerScript, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(FieldNames.BookNameTrigger, If(.BookNameTrigger, ""), FieldType.Texto))
                ' The three event flags are stored as NUMERO text through CStr, so 1 becomes "1".
                Values.Add(New CLS_FieldValues(FieldNames.IsTriggerInserted, CStr(.IsTriggerInserted), FieldType.Numero))
                Values.Add(New CLS_FieldValues(FieldNames.IsTriggerUpdated, CStr(.IsTriggerUpdated), FieldType.Numero))
                Values.Add(New CLS_FieldValues(FieldNames.IsTriggerDeleted, CStr(.IsTriggerDeleted), FieldType.Numero))
                ' Only an Id of exactly 0 inserts, and InsertinBook's result is returned without
                ' being stored in TriggerInfo.Id. Any other Id, negatives included, goes to
                ' UpdateinBook.
                If .Id = 0 Then Return eBOOK.DataLayer.Functions.InsertinBook(m_BookName, Values, Nothing, ConnectionString)
                eBOOK.DataLayer.Functions.UpdateinBook(m_BookName, Values, Nothing, .Id, ConnectionString)
                Return .Id
            End With
        End Function

        Public Function GetEntityObjects(ByVal Id As Integer) As CLS_TriggersSQL_Info
            Dim TableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(m_BookName, ConnectionString)
            ' A single equals filter on Id, with the id passed as text.
            Dim Filter As New CLS_GENERAL_FILTER(CLS_GENERAL_FILTER.JoinFilterOperator.JoinFilter_AND, FieldNames.Id, CLS_GENERAL_FILTER.Comparators.Comparator_Equals, CStr(Id))
            Dim dt As DataTable = eBOOK.DataLayer.Functions.GetSimpleQueryTable(Nothing, TableName, {Filter}, ConnectionString)
            ' A missing table or zero rows gives Nothing, so callers must check the result before
            ' using it.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing
            Dim Row As DataRow = dt.Rows(0)
            ' Text fields use ToString, so DBNull becomes an empty string. The flags go through
            ' Val, so an empty or non-numeric value becomes 0 instead of throwing. Id uses CInt
            ' directly.
            Return New CLS_TriggersSQL_Info With {
                .Id = CInt(Row(FieldNames.Id)),
                .Name = Row(FieldNames.Name).ToString(),
                .Description = Row(FieldNames.Description).ToString(),
                .Code = Row(FieldNames.Code).ToString(),
                .TriggerScript = Row(FieldNames.TriggerScript).ToString(),
                .BookNameTrigger = Row(FieldNames.BookNameTrigger).ToString(),
                .IsTriggerInserted = CInt(Val(Row(FieldNames.IsTriggerInserted).ToString())),
                .IsTriggerUpdated = CInt(Val(Row(FieldNames.IsTriggerUpdated).ToString())),
                .IsTriggerDeleted = CInt(Val(Row(FieldNames.IsTriggerDeleted).ToString()))}
        End Function

        ''' <summary>
        ''' Replaces the trigger of that name in the database with the stored script.
        ''' </summary>
        Public Sub UpdateSQLBDD_Trigger(ByVal TriggerInfo As CLS_TriggersSQL_Info)
            ' A missing or blank script is rejected before anything is dropped, so the existing
            ' trigger stays in place.
            If TriggerInfo Is Nothing OrElse String.IsNullOrWhiteSpace(TriggerInfo.TriggerScript) Then Throw New Exception("CLS_TriggersSQL_BAL.UpdateSQLBDD_Trigger: No recibí el script del trigger.")
            ' In sysobjects, xtype 'TR' marks triggers. Single quotes in the name are doubled so
            ' it stays inside the string literal.
            Dim Exists As Object = SqlHelper.ExecuteScalar(String.Format("select count(*) from sysobjects where name = '{0}' and xtype = 'TR'", TriggerInfo.Name.Replace("'", "''")), ConnectionString)
            ' Inside the brackets, ] is doubled. Dropping first lets a CREATE TRIGGER script with
            ' the same name run without a clash. The check uses TriggerInfo.Name, so a script that
            ' creates a differently named trigger leaves the old one in place.
            If CInt(Exists) > 0 Then SqlHelper.ExecuteNonQuery(String.Format("drop trigger [{0}]", TriggerInfo.Name.Replace("]", "]]")), ConnectionString)
            ' The script runs as given, in a call separate from the drop. If it fails after the
            ' drop, the database is left without that trigger.
            SqlHelper.ExecuteNonQuery(TriggerInfo.TriggerScript, ConnectionString)
        End Sub

#Region "IBook members"
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property
        ''' <summary>
        ''' Returns a fresh eight-field collection, including the 4000-long script field, on each
        ''' call.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class
End Namespace
