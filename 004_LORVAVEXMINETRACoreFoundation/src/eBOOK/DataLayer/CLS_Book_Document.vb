' Holds one database table's rows in a DataTable, filled and saved through a CLS_DATA data
' adapter, so a book document can be loaded by num_doc and written back. Construction reads only
' the schema. Setting Num_Doc rewrites the adapter's select with that number plus the optional
' PredefinedFilter and refills the table, so the filter must be set first. Update saves changes.
' For a header table, the first Update replaces the insert command with a script that takes
' num_doc from dbconf_bloq.fol_act under lock and increments it. GetCve_Enc then reads back
' cve_enc for the first row's num_doc.
Imports System.Data.SqlClient
Imports SpreadsheetGear

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess


Namespace eBOOK.DataLayer

Public Class CLS_Book_Document

#Region "Private Objects"
    Dim m_da                As CLS_DATA
    Dim m_TableName         As String
    Dim m_InsertModified    As Boolean      ' Al ejecutar el insert, el store procedure del insert es modificado para obtener el siguiente folio de supervisión 
    Dim m_ConnectionString  As String
    Dim m_dtDocument        As DataTable
    Dim m_num_doc           As Integer
    ''' <summary>
    ''' A raw SQL condition appended after "and" in the num_doc select; empty means no extra
    ''' condition.
    ''' </summary>
    Dim m_PredefinedFilter  As String = ""
#End Region

#Region "Public Interfaz"
    Public Sub New(ByVal TableName As String)
        ' Uses the system connection string from [GLOBAL].CONFIG.
        Inicialize(TableName, [GLOBAL].CONFIG.SystemConnectionString)
    End Sub
    Public Sub New(ByVal TableName As String, ByVal ConnectionString As String)
        Inicialize(TableName, ConnectionString)
    End Sub
    Public Property dtDocument As DataTable
        Get
            Return m_dtDocument
        End Get
        Set(value As DataTable)
            m_dtDocument = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only: assigning it reloads dtDocument right away.
    ''' </summary>
    Public WriteOnly Property Num_Doc As Integer
        Set(value As Integer)
            m_num_doc = value
            Call SetNumDocTo(value)
        End Set
    End Property

    Public WriteOnly Property PredefinedFilter As String
        Set(value As String)
            m_PredefinedFilter = value
        End Set
    End Property

    ''' <summary>
    ''' Calling it again replaces both the adapter and the table, so any DataTable obtained earlier
    ''' from dtDocument stops being the one that is filled and saved.
    ''' </summary>
    Public Sub Inicialize(ByVal TableName As String, ByVal ConnectionString As String)
        '
        ' Constructor de la Clase
        '
        m_ConnectionString = ConnectionString
        m_da = New CLS_DATA(ConnectionString)
        m_dtDocument = New DataTable(TableName)
        m_TableName = TableName.Trim
        '
        ' Obtiene el esquema
        '
        Call Schema()

    End Sub

    Public Sub Schema()
        '
        ' Si la tabla es nula o un String vacío, entonces no obtiene el diseño
        '
        Try
            ' A blank name leaves the table without columns, so Update and GetCve_Enc later do
            ' nothing.
            If m_TableName IsNot Nothing AndAlso m_TableName.Trim() <> "" Then
                '
                ' Genera el select
                '
                Call m_da.SetDataAdapter_("select * from " & m_TableName)
                '
                ' Obtiene el esquema
                '
                Call m_da.DataAdapter.FillSchema(m_dtDocument, SchemaType.Mapped)
                ' DefaultValue holds a single Guid; each row made with NewRow gets its own RowGuid
                ' from Document_TableNewRow.
                If m_dtDocument IsNot Nothing AndAlso m_dtDocument.Columns.Contains("RowGuid") Then m_dtDocument.Columns("RowGuid").DefaultValue = Guid.NewGuid
                ' The handler is bound to this DataTable instance only; a table assigned through
                ' dtDocument does not get it.
                If m_dtDocument IsNot Nothing Then AddHandler m_dtDocument.TableNewRow, AddressOf Document_TableNewRow
            End If
        Catch ex As Exception
            Dim exMessage As String = "CLS_Book_Document.Schema: " & ex.Message
            Console.WriteLine(exMessage)
            Throw New Exception(exMessage)
        End Try
    End Sub
    ''' <summary>
    ''' Overrides the shared DefaultValue so each row created with NewRow gets its own Guid.
    ''' </summary>
    Private Sub Document_TableNewRow(ByVal sender As Object, ByVal e As DataTableNewRowEventArgs)
        If e.Row.Table.Columns.Contains("RowGuid") Then e.Row("RowGuid") = Guid.NewGuid
    End Sub
    ''' <summary>
    ''' Example: table "enc_x", Num_Doc 12 and filter "estatus = 'A'" give "select * from enc_x
    ''' where num_doc = 12 and estatus = 'A'".
    ''' </summary>
    Private Sub SetNumDocTo(ByVal Num_Doc As Integer)
        Try
            If m_TableName IsNot Nothing AndAlso m_TableName.Trim() <> "" AndAlso m_dtDocument IsNot Nothing Then
                '
                ' Cambia el select
                '
                m_da.DataAdapter.SelectCommand.CommandText = String.Format("select * from {0} where num_doc = {1}{2}", m_TableName, Num_Doc, IIf(m_PredefinedFilter.Trim <> "", " and " & m_PredefinedFilter, ""))
                '
                ' Obtiene los registros
                '
                Call m_dtDocument.Clear()
                ' Clear comes first so rows from an earlier num_doc do not remain mixed with the
                ' new ones.
                Call m_da.DataAdapter.Fill(m_dtDocument)
                If m_dtDocument IsNot Nothing AndAlso m_dtDocument.Columns.Contains("RowGuid") Then m_dtDocument.Columns("RowGuid").DefaultValue = Guid.NewGuid
                ' Marks the loaded rows as Unchanged so Update only sends edits made afterwards.
                m_dtDocument.AcceptChanges()
            End If
        Catch ex As Exception
            Dim exMessage As String = "CLS_Book_Document.SetNumDocTo: " & ex.Message
            Console.WriteLine(exMessage)
            Throw New Exception(exMessage)
        End Try
    End Sub


    ''' <summary>
    ''' Returns 0 whenever it does not throw. Nothing is sent when the table has no columns or rows.
    ''' </summary>
    Public Function Update(ByVal isHeader As Boolean) As Integer
        Update = 0

        Try
            '
            ' Si el data table no está vacío
            '
            If m_dtDocument IsNot Nothing AndAlso m_dtDocument.Columns.Count > 0 AndAlso m_dtDocument.Rows.Count > 0 Then

                ' The insert command is rewritten at most once per instance, so the folio script
                ' is not wrapped again on later saves.
                If isHeader AndAlso (Not m_InsertModified) Then
                    Call ModifyInsertCommand()
                    m_InsertModified = True
                End If
                ' The adapter issues insert, update or delete for each row according to its
                ' RowState.
                m_da.DataAdapter.Update(m_dtDocument)
            Else
                '
                ' No hay registros que registrar
                '
            End If

        Catch ex As Exception
            Dim exMessage As String = "CLS_Book_Document.Update: " & ex.Message
            Console.WriteLine(exMessage)
            Throw New Exception(exMessage)
        End Try

    End Function

    ''' <summary>
    ''' Requires the adapter's insert command to have parameters whose source columns are NUM_DOC
    ''' and CVE_BLOQ; otherwise the command is left unchanged. Always returns 0.
    ''' </summary>
    Public Function ModifyInsertCommand() As Integer
        Dim num_doc_name As String = ""
        Dim cve_bloq_name As String = ""


        Try
            '
            ' Si el data table no está vacío
            '
            If m_dtDocument IsNot Nothing AndAlso m_dtDocument.Columns.Count > 0 AndAlso m_dtDocument.Rows.Count > 0 Then
                '
                ' Obtiene el nombre del parámetro del campo @num_doc y el de @cve_bloq
                '
                For Each Parm As SqlParameter In m_da.DataAdapter.InsertCommand.Parameters
                    If Parm.SourceColumn.Trim().ToUpper = "NUM_DOC" Then
                        num_doc_name = Parm.ParameterName
                    ElseIf Parm.SourceColumn.Trim().ToUpper = "CVE_BLOQ" Then
                        cve_bloq_name = Parm.ParameterName
                    End If
                Next

                If num_doc_name.Trim <> "" AndAlso cve_bloq_name.Trim <> "" Then
                    Dim NewCommand As SqlCommand = m_da.DataAdapter.InsertCommand
                    ' With updlock and holdlock, concurrent inserts on the same block wait for
                    ' each other. With fol_act = 40, a row gets num_doc 40 and fol_act becomes 41;
                    ' the next row in the same Update gets 41.
                    Dim strScript As String = "begin tran; select " & num_doc_name & " = fol_act from dbconf_bloq with (updlock, holdlock) where cve_bloq = " & cve_bloq_name & ";" & vbCrLf & _
                                              m_da.DataAdapter.InsertCommand.CommandText & vbCrLf & _
                                              "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = " & cve_bloq_name & "; commit tran;"
                    Dim SelectCommand As New SqlCommand

                    SelectCommand.CommandText = strScript
                    SelectCommand.CommandTimeout = NewCommand.CommandTimeout
                    SelectCommand.CommandType = NewCommand.CommandType
                    SelectCommand.Connection = NewCommand.Connection
                    If NewCommand.Parameters.Count > 0 Then
                        For Each Parm As SqlParameter In NewCommand.Parameters
                            Select Case Parm.SourceColumn.Trim().ToUpper
                                Case "NUM_DOC"
                                    ' InputOutput lets the number picked inside the script come
                                    ' back out. With the new command's default UpdatedRowSource,
                                    ' the adapter copies it into the row's num_doc column.
                                    Dim SelectParm As New SqlParameter(Parm.ParameterName, Parm.SqlDbType, Parm.Size, Parm.SourceColumn)
                                    SelectParm.Direction = ParameterDirection.InputOutput
                                    SelectCommand.Parameters.Add(SelectParm)
                                Case Else
                                    ' Parameters are rebuilt with only name, type, size and source
                                    ' column; the adapter fills their values from each row's
                                    ' columns on every insert.
                                    SelectCommand.Parameters.Add(New SqlParameter(Parm.ParameterName, Parm.SqlDbType, Parm.Size, Parm.SourceColumn))
                            End Select
                        Next
                    End If

                    m_da.DataAdapter.InsertCommand = SelectCommand
                    '
                    ' Libera de la memoria el objeto
                    '
                    NewCommand = Nothing
                End If
            End If

            Return 0
        Catch ex As Exception
            Dim exMessage As String = "CLS_Book_Document.ModifyInsertCommand: " & ex.Message
            Console.WriteLine(exMessage)
            Throw New Exception(exMessage)
        End Try


    End Function

    ''' <summary>
    ''' Looks up cve_enc in m_TableName by the first row's NUM_DOC, which after a header Update
    ''' holds the number assigned by the folio script. Returns 0 when there is no CVE_ENC column, no
    ''' row, or a null NUM_DOC.
    ''' </summary>
    Public Function GetCve_Enc() As Integer
        Const _FUNCION = "CLS_Book_Document.GetCve_Enc"

        Try
            If m_dtDocument IsNot Nothing AndAlso m_dtDocument.Columns.Contains("CVE_ENC") AndAlso m_dtDocument.Rows.Count > 0 AndAlso (Not IsDBNull(m_dtDocument.Rows(0)("NUM_DOC"))) Then

                Dim strCommand As String = String.Format("select cve_enc from {0} where num_doc = {1}", m_TableName, m_dtDocument.Rows(0)("NUM_DOC"))

                ' The scalar result is converted to Integer on return.
                Return SqlHelper.ExecuteScalar(strCommand, m_ConnectionString)

            End If
        Catch ex As Exception
            Dim exMessage As String = String.Format(_FUNCION & ": {0}", ex.Message)
            Console.WriteLine(exMessage)
            Throw New Exception(exMessage)
        End Try

    End Function

#End Region

End Class
End Namespace
