' Holds the column mapping used to import a spreadsheet sheet into a book: the sheet name, the
' book name and, per column, an include flag, a name and a type. All of it is read from and
' written to the dbExcelImportConf table, one row per column. The two loading constructors fill
' the parallel arrays in row id order and derive ColumnCode, the positions of the columns flagged
' I. saveConf writes the current arrays back by deleting the book's rows and reinserting them. The
' shared methods work on the template-wide rows stored with cve_bloq 0, and failures are shown in
' a message box.
Imports System.Windows.Forms

Namespace eBook.BusinessLayer
Public Class CLS_EXCEL_IMPORT_CNF
    Private WorkSheetName_ As String
    Private BookName_ As String

    ''' <summary>
    ''' includeColumn_, ColumnName_ and ColumnType_ are parallel: index k describes the k-th
    ''' configuration row. saveConf writes as many rows as includeColumn_ has elements, so the three
    ''' arrays must stay the same length.
    ''' </summary>
    Private includeColumn_ As String()
    Private ColumnName_ As String()
    Private ColumnType_ As String()
    ''' <summary>
    ''' Zero-based indexes into the parallel arrays for the columns flagged I. It stays Nothing when
    ''' no row carries that flag, and after the parameterless constructor.
    ''' </summary>
    Private ColumnCode_ As Integer()
    Private bookCode_ As Integer
    Private templateCode_ As Integer
    Private lastFolio_ As Integer
    Private lastImportDate_ As DateTime
    Private lastFileImported_ As String

    ''' <summary>
    ''' Filled from ULT_IMPORT on load. saveConf does not write this value back; it stores the
    ''' server's getdate() instead.
    ''' </summary>
    Public Property lastImportDate As DateTime
        Get
            Return lastImportDate_
        End Get
        Set(ByVal value As DateTime)
            lastImportDate_ = value
        End Set
    End Property

    Public Property lastFileImported As String
        Get
            Return lastFileImported_
        End Get
        Set(ByVal value As String)
            lastFileImported_ = value
        End Set
    End Property


    Public Property bookCode As Integer
        Get
            Return bookCode_
        End Get
        Set(ByVal value As Integer)
            bookCode_ = value
        End Set
    End Property

    Public Property templateCode As Integer
        Get
            Return templateCode_
        End Get
        Set(ByVal value As Integer)
            templateCode_ = value
        End Set
    End Property


    Public Property WorkSheetName As String
        Get
            Return WorkSheetName_
        End Get
        Set(ByVal value As String)
            WorkSheetName_ = value
        End Set
    End Property

    Public Property BookName As String
        Get
            Return BookName_
        End Get
        Set(ByVal value As String)
            BookName_ = value
        End Set
    End Property


    Public Property IncludeColumn As String()
        Get
            Return includeColumn_
        End Get
        Set(ByVal value As String())
            includeColumn_ = value
        End Set
    End Property

    Public Property ColumnName As String()
        Get
            Return ColumnName_
        End Get
        Set(ByVal value As String())
            ColumnName_ = value
        End Set
    End Property

    Public Property ColumnType As String()
        Get
            Return ColumnType_
        End Get
        Set(ByVal value As String())
            ColumnType_ = value
        End Set
    End Property
    Public Property ColumnCode As Integer()
        Get
            Return ColumnCode_
        End Get
        Set(ByVal value As Integer())
            ColumnCode_ = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults: empty names, one-element arrays holding Nothing, and book and template codes of
    ''' -1.
    ''' </summary>
    Public Sub New()
        WorkSheetName_ = ""
        BookName_ = ""
        ReDim includeColumn_(0)
        ReDim ColumnName_(0)
        ReDim ColumnType_(0)
        bookCode_ = -1
        templateCode_ = -1
        lastFolio_ = 1

    End Sub

    ''' <summary>
    ''' Loads the rows whose book code, template and book name all match. With no match every field
    ''' keeps the defaults set below, so bookCode stays -1.
    ''' </summary>
    Public Sub New(ByVal bookCode As Integer, ByVal templatecode As Integer, ByVal bookname As String)
        ' Objeto utilizado para contener la configuración de importación del libro sobre la hoja respectiva.

        Dim dpt As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Dim strsql As String
        Dim ds As New DataSet("DS2_")
        Dim TotalRows As Integer
        Dim i As Integer
        Dim j As Integer = 0

        WorkSheetName_ = ""
        BookName_ = ""
        ReDim includeColumn_(0)
        ReDim ColumnName_(0)
        ReDim ColumnType_(0)
        bookCode_ = -1
        templateCode_ = -1
        lastFolio_ = 1
        Try
            ' Only the book name is text and so is quote-escaped; the two codes are integers and
            ' go in as digits. ORDER BY id fixes the column order that the array indexes and
            ' ColumnCode rely on.
            strsql = "SELECT * FROM dbExcelImportConf where CVE_BLOQ=" & bookCode & " and ID_DOC=" & templatecode & " and DES_BLOQ='" & EscapeSql(bookname) & "'  ORDER BY id;"
            dpt.SetDataAdapter_(strsql)
            dpt.DataAdapter.Fill(ds, "List")
            TotalRows = ds.Tables("List").Rows.Count
            If TotalRows > 0 Then
                ' Sheet, book name, last import and last file are taken from the first row only;
                ' saveConf writes the same values on every row of one configuration.
                WorkSheetName_ = ds.Tables("List").Rows(0).Item("HOJA_TRABAJO").ToString.Trim()
                BookName_ = ds.Tables("List").Rows(0).Item("DES_BLOQ").ToString.Trim
                bookCode_ = bookCode
                templateCode_ = templatecode
                lastImportDate_ = ds.Tables("List").Rows(0).Item("ULT_IMPORT")
                lastFileImported_ = ds.Tables("List").Rows(0).Item("ULT_ARCHIVO")
                ReDim includeColumn_(TotalRows - 1)
                ReDim ColumnName_(TotalRows - 1)
                ReDim ColumnType_(TotalRows - 1)
                For i = 1 To TotalRows
                    includeColumn_(i - 1) = ds.Tables("List").Rows(i - 1).Item("INC_COL")
                    ColumnName_(i - 1) = ds.Tables("List").Rows(i - 1).Item("NOM_COL")
                    ColumnType_(i - 1) = ds.Tables("List").Rows(i - 1).Item("TIP_COL")
                Next
                j = 0
                For i = 1 To TotalRows
                    If includeColumn_(i - 1) = "I" Then
                        ReDim Preserve ColumnCode_(j)
                        ColumnCode_(j) = i - 1
                        j = j + 1
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error al tratar de inicializar objeto CLS_EXCEL_IMPORT_CNF: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Finds the configuration by template alone. The first query takes the first cve_bloq in
    ''' ascending order used with that template, so rows stored with cve_bloq 0 come before any
    ''' positive book code. The second query loads only that book's rows. With no rows at all the
    ''' constructor returns early with the defaults.
    ''' </summary>
    Public Sub New(ByVal templatecode As Integer)
        ' Objeto utilizado para contener la configuración de importación del libro sobre la hoja respectiva.

        Dim dpt As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Dim strsql As String
        Dim ds As New DataSet("DS2_")
        Dim TotalRows As Integer
        Dim i As Integer
        Dim j As Integer = 0
        Dim bookCode As Integer

        WorkSheetName_ = ""
        BookName_ = ""
        ReDim includeColumn_(0)
        ReDim ColumnName_(0)
        ReDim ColumnType_(0)
        bookCode_ = -1
        templateCode_ = -1
        lastFolio_ = 1
        Try
            strsql = "SELECT * FROM dbExcelImportConf  where ID_DOC=" & templatecode & " ORDER BY cve_bloq,id;"
            dpt.SetDataAdapter_(strsql)
            dpt.DataAdapter.Fill(ds, "List2")
            If ds.Tables("List2").Rows.Count > 0 Then
                ' The column value is converted to Integer here. The same DataSet is then filled
                ' into a second table, List, that holds the chosen book's rows.
                bookCode = ds.Tables("List2").Rows(0).Item("CVE_BLOQ").ToString.Trim()
            Else
                TotalRows = 0
                Exit Sub
            End If
            strsql = "SELECT * FROM dbExcelImportConf  where ID_DOC=" & templatecode & " and cve_bloq=" & bookCode & " ORDER BY id;"
            dpt.SetDataAdapter_(strsql)
            dpt.DataAdapter.Fill(ds, "List")
            TotalRows = ds.Tables("List").Rows.Count
            If TotalRows > 0 Then
                WorkSheetName_ = ds.Tables("List").Rows(0).Item("HOJA_TRABAJO").ToString.Trim()
                BookName_ = ds.Tables("List").Rows(0).Item("DES_BLOQ").ToString.Trim
                bookCode_ = bookCode
                templateCode_ = templatecode
                lastImportDate_ = ds.Tables("List").Rows(0).Item("ULT_IMPORT")
                lastFileImported_ = ds.Tables("List").Rows(0).Item("ULT_ARCHIVO")
                ReDim includeColumn_(TotalRows - 1)
                ReDim ColumnName_(TotalRows - 1)
                ReDim ColumnType_(TotalRows - 1)
                For i = 1 To TotalRows
                    includeColumn_(i - 1) = ds.Tables("List").Rows(i - 1).Item("INC_COL")
                    ColumnName_(i - 1) = ds.Tables("List").Rows(i - 1).Item("NOM_COL")
                    ColumnType_(i - 1) = ds.Tables("List").Rows(i - 1).Item("TIP_COL")
                Next
                j = 0
                For i = 1 To TotalRows
                    If includeColumn_(i - 1) = "I" Then
                        ReDim Preserve ColumnCode_(j)
                        ColumnCode_(j) = i - 1
                        j = j + 1
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error al tratar de inicializar objeto CLS_EXCEL_IMPORT_CNF (2): " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces this book's rows in one batch: it first deletes by book code, template and book
    ''' name, then inserts one row per array element. Each row is stamped with getdate() and the
    ''' current sheet and last-file names. Unlike replaceConfigInfo, this batch runs without an
    ''' explicit transaction.
    ''' </summary>
    Public Sub saveConf()
        ' Utilizado para guardar la configuracion de importación de un libro sobre una pestaña

        Try

            Dim i As Integer
            Dim strsql As String
            Dim rw As Integer
            Dim TotalCol As Integer
            Dim StrSqlIns As String

            strsql = "delete from dbExcelImportConf where cve_bloq=" & bookCode_ & " and id_doc=" & templateCode_ & " and des_bloq='" & EscapeSql(BookName_) & "';"
            StrSqlIns = "insert into dbExcelImportConf (CVE_BLOQ,ID_DOC,HOJA_TRABAJO,DES_BLOQ,ULT_IMPORT,ULT_ARCHIVO,INC_COL,NOM_COL,TIP_COL) values ("

            ' Example: three columns give one delete followed by three insert statements, joined
            ' into a single string and sent with one ExecuteNonQuery.
            TotalCol = includeColumn_.Length
            For i = 1 To TotalCol
                strsql = strsql & StrSqlIns & bookCode_ & "," & templateCode_ & ",'" & EscapeSql(WorkSheetName_) & "','" & EscapeSql(BookName_) & "',getdate(),'" & EscapeSql(lastFileImported_) & "','" & EscapeSql(includeColumn_(i - 1)) & "','" & EscapeSql(ColumnName_(i - 1)) & "','" & EscapeSql(ColumnType_(i - 1)) & "');"
            Next

            rw = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(strsql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            MessageBox.Show("No se pudo Salvar la Configuracion de esta importacion: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the template-wide rows (cve_bloq 0) ordered by id, or Nothing after the error has
    ''' been shown.
    ''' </summary>
    Public Shared Function getConfigInfo(ByVal templateId As Integer) As DataTable
        ' Se utiliza para obtener la configuracion de la plantilla maestra que determinara los titulos de columnas utilizables en una importación.
        ' Debido al enfoque de la actual etapa se deshabilita temporalmente la obtencion de configuracion por libro y se enfocar a la configuración de la plantilla maestra.

        Dim strsql As String
        Dim dt As DataTable

        Try

            strsql = "select * from dbExcelImportConf where cve_bloq=0 and id_doc=" & templateId & " order by id;"
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strsql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Return dt

        Catch ex As Exception
            MessageBox.Show("Error en CLS_EXCEL_IMPORT_CNF.getConfigInfo: " & ex.Message, "Aviso")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns 0 on success and -1 for a Nothing table or any error. Each row of dt must have
    ''' HOJA_TRABAJO, ULT_ARCHIVO, INC_COL, NOM_COL and TIP_COL. Values are trimmed, and the book
    ''' name is stored as an empty string.
    ''' </summary>
    Public Shared Function replaceConfigInfo(ByVal templateId As Integer, ByVal dt As DataTable) As Integer
        Dim i As Integer
        Dim strsql As String
        Dim rw As Integer
        Dim StrSqlIns As String

        Try

            If IsNothing(dt) Then Return -1

            strsql = "delete from dbExcelImportConf where cve_bloq=0 and id_doc=" & templateId & ";"
            StrSqlIns = "insert into dbExcelImportConf (CVE_BLOQ,ID_DOC,HOJA_TRABAJO,DES_BLOQ,ULT_IMPORT,ULT_ARCHIVO,INC_COL,NOM_COL,TIP_COL) values ("

            ' An empty table still runs the delete, leaving the template with no rows.
            For i = 1 To dt.Rows.Count
                strsql = strsql & StrSqlIns & "0," & templateId & ",'" & EscapeSql(dt.Rows(i - 1)("HOJA_TRABAJO").ToString.Trim()) & "','',getdate(),'" & EscapeSql(dt.Rows(i - 1)("ULT_ARCHIVO").ToString.Trim()) & "','" & EscapeSql(dt.Rows(i - 1)("INC_COL").ToString.Trim()) & "','" & EscapeSql(dt.Rows(i - 1)("NOM_COL").ToString.Trim()) & "','" & EscapeSql(dt.Rows(i - 1)("TIP_COL").ToString.Trim()) & "');"
            Next

            ' The delete and the inserts run in one transaction, so a refused insert rolls the
            ' delete back too and the template keeps its rows.
            PROCNASA.DataAccess.SqlHelper.CHKConnections = New PROCNASA.Clases.CLS_CHKConnections
            PROCNASA.DataAccess.SqlHelper.CHKConnections.StartConnectionsAndTransactions()
            rw = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(strsql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            PROCNASA.DataAccess.SqlHelper.CHKConnections.CloseWithCommit()

            Return 0

        Catch ex As Exception
            ' CHKConnections is a shared SqlHelper field, so the rollback is attempted only when a
            ' checker has been assigned to it.
            If PROCNASA.DataAccess.SqlHelper.CHKConnections IsNot Nothing Then PROCNASA.DataAccess.SqlHelper.CHKConnections.CloseWithRollBack()
            MessageBox.Show("Error en CLS_EXCEL_IMPORT_CNF.replaceConfigInfo: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Doubles each single quote, so it's becomes it''s inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function


End Class
End Namespace
