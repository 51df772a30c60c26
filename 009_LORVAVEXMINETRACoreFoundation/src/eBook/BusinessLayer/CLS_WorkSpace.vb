' Links a workspace's book, its report and a per-user copy of its table. Loading by id reads the
' book's header table name and switches TableName to the per-user copy when one exists. It then
' takes the report id and SQL from the first report linked to the book. Save creates or refreshes
' the book and its field template from a SQL statement's schema before saving the report.
' ReBuildTable regenerates both table copies, Delete removes the book and then the report, and
' session info and the book object load on first read and are cached.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.BusinessLayer

    Public Class CLS_WorkSpace
        ''' <summary>
        ''' After GetData this holds the first matching report or, when none matched, the filter
        ''' object built for the search.
        ''' </summary>
        Private m_WsReport As CLS_CONF_REPORTES
        Private m_WsBook As CLS_Conf_Bloq
        Private m_Id As Integer
        Private m_ReportId As Integer
        Private m_TableName As String = ""
        ''' <summary>
        ''' Holds the base table name; TableName may instead carry the user's initials suffix, and
        ''' ReBuildTable derives both names from this one.
        ''' </summary>
        Private m_OriginalWSTableName As String = ""
        Private m_SqlStatment As String = ""
        Private m_SessionWorkSpaceInfo As CLS_SessionWorkSpace

        Public Property Id As Integer
            Get
                Return m_Id
            End Get
            Set(value As Integer)
                m_Id = value
            End Set
        End Property
        Public Property ReportId As Integer
            Get
                Return m_ReportId
            End Get
            Set(value As Integer)
                m_ReportId = value
            End Set
        End Property
        Public Property TableName As String
            Get
                Return m_TableName
            End Get
            Set(value As String)
                m_TableName = value
            End Set
        End Property
        Public Property OriginalWSTableName As String
            Get
                Return m_OriginalWSTableName
            End Get
            Set(value As String)
                m_OriginalWSTableName = value
            End Set
        End Property
        Public Property SqlStatement As String
            Get
                Return m_SqlStatment
            End Get
            Set(value As String)
                m_SqlStatment = value
            End Set
        End Property
        ''' <summary>
        ''' The first read looks up the session by ReportId and the user's initials, so ReportId
        ''' must be set before then. The lookup never returns Nothing, so the result is cached, and
        ''' setting Nothing forces a new lookup on the next read.
        ''' </summary>
        Public Property SessionWorkSpaceInfo As CLS_SessionWorkSpace
            Get
                'If SessionWorkSpaceInfo was not set, try to load it.
                If m_SessionWorkSpaceInfo Is Nothing Then m_SessionWorkSpaceInfo = GetSessionWorkSpaceInfo()
                Return m_SessionWorkSpaceInfo
            End Get
            Set(value As CLS_SessionWorkSpace)
                m_SessionWorkSpaceInfo = value
            End Set
        End Property

        ''' <summary>
        ''' The workspace's book (its header table is TAB_ENC); read on first use for Id.
        ''' </summary>
        Public ReadOnly Property Book As CLS_BLOQUE
            Get
                ' Created once Id is positive and then cached, so changing Id afterwards does not
                ' replace the loaded book; with Id 0 or less it returns Nothing.
                If m_Book Is Nothing AndAlso Me.Id > 0 Then m_Book = New CLS_BLOQUE(Me.Id)
                Return m_Book
            End Get
        End Property
        Private m_Book As CLS_BLOQUE

        Public Sub New()
            'nothing
        End Sub

        Public Sub New(ByVal Id As Integer)
            GetData(Id)
        End Sub

        ''' <summary>
        ''' If GetBook returns Nothing, the object keeps its defaults: Id 0, empty names and no
        ''' report.
        ''' </summary>
        Private Sub GetData(ByVal Id As Integer)
            Try
                Dim iBOOK As New CLS_Conf_Bloq
                Dim iBookConf As CLS_BookInfo = iBOOK.GetBook(Id)
                With iBookConf
                    If iBookConf IsNot Nothing Then
                        Me.Id = .Id() 'Se asigna el Id del libro.
                        TableName = .HeaderTableName
                        OriginalWSTableName = .HeaderTableName
                        ' Example: with header dbENC12 and initials ABC, when dbENC12_ABC exists
                        ' TableName becomes dbENC12_ABC while OriginalWSTableName stays dbENC12.
                        If SQLDisconectedSchema.TableExists(Me.TableName & "_" & gUsuario.Iniciales, CONFIG.SystemConnectionString) Then Me.TableName &= "_" & gUsuario.Iniciales
                        'Get the report definition:
                        m_WsReport = New CLS_Report With {.Tablero = Me.Id}
                        ' The search filters on Tablero equal to the book id and uses only the
                        ' first match; with no match ReportId stays 0 and SqlStatement stays
                        ' empty.
                        Dim iWsReport As List(Of CLS_CONF_REPORTES) = CLS_CONF_REPORTES.FindBy(m_WsReport)
                        If iWsReport IsNot Nothing AndAlso iWsReport.Count > 0 Then
                            m_WsReport = iWsReport(0)
                            With m_WsReport
                                Me.ReportId = .Id
                                Me.SqlStatement = .SentenciaSql
                            End With
                        End If
                    End If
                End With
            Catch ex As Exception
                Dim iMsg As String = String.Concat("CLS_WorkSpace.GetData: ", ex.Message)
                Console.WriteLine(iMsg)
                Throw New Exception(iMsg)
            End Try
        End Sub

        ''' <summary>
        ''' Works only from WorkspaceId, read as a report id, and ignores this instance's fields. It
        ''' never returns False: a missing report, a book id of zero or less, or a book not flagged
        ''' as a workspace each throw. The book is deleted first, then the report.
        ''' </summary>
        Public Function Delete(ByVal WorkspaceId As Integer) As Boolean
            Dim iBalReports As New CLS_ReportBAL
            Dim iReport As CLS_ReportInfo = iBalReports.GetReport(WorkspaceId)
            If iReport IsNot Nothing AndAlso iReport.BookWorkSpaceId > 0 Then
                Dim iBalBooks As New CLS_Book
                Dim iBook As CLS_BookInfo = iBalBooks.GetBook(iReport.BookWorkSpaceId)
                If iBook IsNot Nothing AndAlso iBook.IsWorkSpace Then
                    'Delete the Book WorkSpace.
                    iBalBooks.DeleteLogic(iReport.BookWorkSpaceId)
                    'Delete the Report info.
                    iBalReports.DeleteLogic(WorkspaceId)
                    Return True
                Else
                    Throw New Exception(String.Format("No fue posible encontrar el book [{0}] del workspace [{1}].", iReport.BookWorkSpaceId, WorkspaceId))
                End If
            Else
                Throw New Exception(String.Format("No encontré el workspace con el id [{0}].", WorkspaceId))
            End If
        End Function

        ''' <summary>
        ''' Needs OriginalWSTableName set by GetData or Save. With dbENC12 and initials ABC, it
        ''' rebuilds dbENC12_ABC and then dbENC12 from the same statement.
        ''' </summary>
        Public Sub ReBuildTable(ByVal SqlStatement As String)
            Try
                'Primero se genera la tabla que tiene el sufijo de las iniciales del usuario.
                Dim iTableName As String = String.Concat(Me.OriginalWSTableName, "_", gUsuario.Iniciales)
                DataLayer.CLS_WorkSpace.ReBuildTable(SqlStatement, iTableName)
                'Después se genera la tabla original del workspace.
                DataLayer.CLS_WorkSpace.ReBuildTable(SqlStatement, Me.OriginalWSTableName)
            Catch ex As Exception
                Dim iMsg As String = String.Concat("CLS_WorkSpace.ReBuildTable: ", ex.Message)
                Console.WriteLine(iMsg)
                Throw New Exception(iMsg)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the report save result. On the new-workspace path ReportInfo gets its book id
        ''' and report type before it is saved, so the book must be created first for the report to
        ''' store its id.
        ''' </summary>
        Public Function Save(ByVal ReportInfo As CLS_ReportInfo, ByVal ReportQuestions As List(Of CLS_ReportQuestionInfo), ByVal SQLStatement As String) As Integer
            If ReportInfo IsNot Nothing Then
                'Save the WorkSpace information into Books and Reports business modules.
                With ReportInfo
                    If .BookWorkSpaceId <= 0 Then
                        '***********************************************************************************************
                        'Esta es la creación del espacio de trabajo desde la opción [Procesos dinámicos].
                        '***********************************************************************************************
                        Dim iBalBook As New CLS_Book 'Libro que corresponderá al workspace.
                        If String.IsNullOrEmpty(Me.OriginalWSTableName) Then
                            Dim iConfBloq As New CLS_Conf_Bloq
                            ' Example: a next available book id of 57 gives dbENC57, used as both
                            ' the base and the current table name.
                            Me.OriginalWSTableName = String.Format("dbENC{0}", iConfBloq.GetNextAvailableBookId)
                            Me.TableName = Me.OriginalWSTableName
                        End If
                        If String.IsNullOrEmpty(SQLStatement) Then SQLStatement = ReportInfo.SQLStatement
                        ' This table exists only while the statement's schema is read into a field
                        ' collection; it is dropped before the book is created and rebuilt at the
                        ' end.
                        DataLayer.CLS_WorkSpace.BuildTable(SQLStatement, Me.OriginalWSTableName)
                        'Se genera la estructura de la tabla del workspace en base al [SQLStatement].
                        Dim iWsTableSchema As DataTable = SqlHelper.GetSchemaTable(SQLStatement, CONFIG.SystemConnectionString)
                        Dim iWsFieldsCol As CLS_Template_Field_Collection = CLS_Template_Fields.GetFieldCollection(iWsTableSchema)
                        'Drop the table created.
                        SqlHelper.DropTable(Me.OriginalWSTableName, CONFIG.SystemConnectionString)
                        'Crear el libro.
                        Dim iExists As Boolean = False
                        Dim iBook As New CLS_BookInfo With {.Name = String.Format("WS{0}", ReportInfo.Name), .Description = ReportInfo.Description, .IsWorkSpace = True, .HeaderTableName = Me.OriginalWSTableName}
                        Dim iTemplate As New CLS_Template With {.Description = iBook.Name, .TemplateType = CLS_TemplateInfo.eType.WorkSpace, .Fields = iWsFieldsCol}
                        ' The id returned for the new book becomes the report's BookWorkSpaceId,
                        ' which links the two.
                        .BookWorkSpaceId = iBalBook.VerifyBookStruct(iBook, iTemplate, iExists)
                        'Update the Report type, set it to WorkSpace.
                        .ReportType = CLS_ReportInfo.eReportType.WorkSpace
                        'Construir la tabla.
                        DataLayer.CLS_WorkSpace.ReBuildTable(SQLStatement, Me.OriginalWSTableName) 'Se genera la estructura de la tabla del workspace en base al [SQLStatement].
                    Else
                        '***********************************************************************************************
                        'Esto es cuando se documenta uno de los workspaces creados!.
                        '***********************************************************************************************
                        Dim iBalBooks As New CLS_Book
                        Dim iBook As CLS_BookInfo = iBalBooks.GetBook(.BookWorkSpaceId)
                        If String.IsNullOrEmpty(SQLStatement) Then SQLStatement = ReportInfo.SQLStatement
                        ' Here the table is rebuilt first and kept; its name comes from the stored
                        ' book, not from this instance.
                        DataLayer.CLS_WorkSpace.ReBuildTable(SQLStatement, iBook.HeaderTableName)
                        'Get the FieldCollection information.
                        Dim iWsTableSchema As DataTable = SqlHelper.GetSchemaTable(SQLStatement, CONFIG.SystemConnectionString)
                        Dim iWsFields As CLS_Template_Field_Collection = CLS_Template_Fields.GetFieldCollection(iWsTableSchema)
                        'Validate the Reserved Field Names.
                        Dim iReservedFields As New List(Of CLS_Template_Fields)
                        For Each iField As CLS_Template_Fields In iWsFields
                            If DataLayer.CLS_Book.isReservedName(iField.FieldName) Then iReservedFields.Add(iField)
                        Next
                        For Each iField As CLS_Template_Fields In iReservedFields
                            iWsFields.Remove(iField)
                        Next
                        'Generar la estructura.
                        Dim iTemplate As New CLS_Template(iBook.TemplateId)
                        iTemplate.Fields = iWsFields
                        Dim iExists As Boolean = False
                        iBalBooks.VerifyBookStruct(iBook, iTemplate, iExists)
                    End If
                End With
            Else
                Throw New Exception("No recibí la información del reporte.")
            End If
            'Guardar la estructura de preguntas del reporte.
            Dim iBalReports As New CLS_ReportBAL
            Return iBalReports.Save(ReportInfo, ReportQuestions)
        End Function

        ''' <summary>
        ''' When no session matches ReportId and the user's initials, an empty CLS_SessionWorkSpace
        ''' is returned instead of Nothing.
        ''' </summary>
        Public Function GetSessionWorkSpaceInfo() As CLS_SessionWorkSpace
            Try
                Dim iSessionWorkSpaceRef As New CLS_SessionWorkSpace With {.ReportId = ReportId, .UserInitials = gUsuario.Iniciales}
                Dim iSessionList As List(Of CLS_SessionWorkSpace) = CLS_SessionWorkSpace.FindBy(iSessionWorkSpaceRef)
                If iSessionList IsNot Nothing AndAlso iSessionList.Count > 0 Then
                    Return iSessionList(0)
                Else
                    Return New CLS_SessionWorkSpace
                End If
            Catch ex As Exception
                Dim iMsg As String = String.Concat("CLS_WorkSpace.GetSessionWorkSpaceInfo: ", ex.Message)
                Console.WriteLine(iMsg)
                Throw New Exception(iMsg)
            End Try
        End Function

        ''' <summary>
        ''' The columns of the workspace table, without rows; Nothing when the table does not exist.
        ''' </summary>
        Public Function getTableStruct() As DataTable
            ' An empty TableName skips the existence check; the name checked and queried is
            ' TableName, which may be the user's suffixed copy.
            If Me.TableName <> String.Empty AndAlso ModFunciones.chkifTableExists(Me.TableName) Then
                ' This query uses the book connection string, while the other methods here use the
                ' system connection string.
                Return SqlHelper.ExecuteDatatable("select * from " & Me.TableName & " where 1 > 2;", CONFIG.CONN_STRING_BOOK)
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Ignores instance state and only forwards to the data layer.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return DataLayer.CLS_WorkSpace.GetSimpleHelpTable
        End Function

        Public Shared Function GetWorkSpacesAvailable() As DataTable
            Return DataLayer.CLS_WorkSpace.GetWorkSpacesAvailable
        End Function
    End Class

End Namespace
