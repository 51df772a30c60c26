' Loads, holds and saves per-column import settings kept in the dbFileVirtualConf table. Each row
' there describes one column, and the rows of one setup share CVE_BLOQ, ID_DOC and DES_BLOQ.
' Either loading constructor runs one SELECT ordered by id. It copies row 0's sheet, name and
' last-import values into scalar fields, and each row's column values into five parallel arrays at
' the same index. saveConf writes those arrays back by deleting the matching rows and inserting
' one row per array element. The two shared functions read and replace, through a DataTable, the
' rows stored with CVE_BLOQ 0 for one ID_DOC, and every failure is shown in a MessageBox rather
' than thrown.
Imports System
Imports Microsoft.VisualBasic

Imports System.data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer


Public Class CLS_FILE_VIRTUAL_CNF_DATA
    Private WorkSheetName_ As String = ""
    Private BookName_ As String = ""
    ''' <summary>
    ''' Index i of includeColumn_, keyColumn_, ColumnName_, ColumnType_ and OriginalName_ always
    ''' describes the same config row. New String(0) {} makes a one-element array holding Nothing,
    ''' so an object that loaded no rows still reports Length 1 here.
    ''' </summary>
    Private includeColumn_() As String = New String(0) {}
    Private keyColumn_() As String
    Private ColumnName_() As String = New String(0) {}
    Private ColumnType_() As String = New String(0) {}
    Private OriginalName_() As String = New String(0) {}
    ''' <summary>
    ''' Positions into the parallel arrays, filled only by the loading constructors; it stays
    ''' Nothing when no rows were found.
    ''' </summary>
    Private ColumnCode_() As Integer
    ''' <summary>
    ''' Stays -1 until a constructor finds rows or a caller sets it; saveConf uses the value as it
    ''' stands in its delete and inserts.
    ''' </summary>
    Private bookCode_ As Integer = -1
    Private templateCode_ As Integer = -1
    Private lastFolio_ As Integer = 1
    ''' <summary>
    ''' Read from ULT_IMPORT on load, but saveConf writes the server's getdate() instead of this
    ''' value.
    ''' </summary>
    Private lastImportDate_ As Date
    Private lastFileImported_ As String

    ''' <summary>
    ''' The settings as they stand: GLOBAL.CONFIG is replaced when another project is opened.
    ''' </summary>
    Private Shared ReadOnly Property CONFIG As CLS_Config99
        Get
            Return LORVAVEX.EVRERA.GLOBAL.CONFIG
        End Get
    End Property

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside '...' in the built SQL, and turns Nothing
    ''' into an empty string; for example O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return If(value, "").Replace("'", "''")
    End Function

    Public Property lastImportDate() As Date
        Get
            lastImportDate = lastImportDate_
        End Get
        Set(ByVal Value As Date)
            lastImportDate_ = Value
        End Set
    End Property

    Public Property lastFileImported() As String
        Get
            lastFileImported = lastFileImported_
        End Get
        Set(ByVal Value As String)
            lastFileImported_ = Value
        End Set
    End Property


    Public Property bookCode() As Integer
        Get
            bookCode = bookCode_
        End Get
        Set(ByVal Value As Integer)
            bookCode_ = Value
        End Set
    End Property


    Public Property templateCode() As Integer
        Get
            templateCode = templateCode_
        End Get
        Set(ByVal Value As Integer)
            templateCode_ = Value
        End Set
    End Property


    Public Property WorkSheetName() As String
        Get
            WorkSheetName = WorkSheetName_
        End Get
        Set(ByVal Value As String)
            WorkSheetName_ = Value
        End Set
    End Property


    Public Property BookName() As String
        Get
            BookName = BookName_
        End Get
        Set(ByVal Value As String)
            BookName_ = Value
        End Set
    End Property


    ''' <summary>
    ''' Arrays are reference types, so this and the other array properties hand out the field's own
    ''' array, and the setters keep the caller's array; changes made on either side alter what
    ''' saveConf writes.
    ''' </summary>
    Public Property IncludeColumn() As String()
        Get
            IncludeColumn = includeColumn_
        End Get
        Set(ByVal Value As String())
            includeColumn_ = Value
        End Set
    End Property


    Public Property KeyColumn() As String()
        Get
            KeyColumn = keyColumn_
        End Get
        Set(ByVal Value As String())
            keyColumn_ = Value
        End Set
    End Property


    Public Property ColumnName() As String()
        Get
            ColumnName = ColumnName_
        End Get
        Set(ByVal Value As String())
            ColumnName_ = Value
        End Set
    End Property


    Public Property OriginalName() As String()
        Get
            OriginalName = OriginalName_
        End Get
        Set(ByVal Value As String())
            OriginalName_ = Value
        End Set
    End Property


    Public Property ColumnType() As String()
        Get
            ColumnType = ColumnType_
        End Get
        Set(ByVal Value As String())
            ColumnType_ = Value
        End Set
    End Property

    Public Property ColumnCode() As Integer()
        Get
            ColumnCode = ColumnCode_
        End Get
        Set(ByVal Value As Integer())
            ColumnCode_ = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves every array at its one-element default and both codes at -1, so the fields must be
    ''' set through the properties before saveConf.
    ''' </summary>
    Public Sub New()
        keyColumn_ = New String(0) {}
    End Sub


    ''' <summary>
    ''' Loads the rows matching all three keys; when none match, the fields keep their defaults and
    ''' no error is shown.
    ''' </summary>
    Public Sub New(ByVal bookCode As Integer, ByVal templatecode As Integer, ByVal bookname As String)
        Dim myData As New CLS_DATA(CONFIG.CONN_STRING_BOOK)
        Dim myDataSet2 As New DataSet("DS2_")
        Dim SQLstring As String, i As Integer, rowCount As Integer
        Dim j As Integer = 0

        keyColumn_ = New String(0) {}

        Try
            SQLstring = "SELECT * FROM dbFileVirtualConf where CVE_BLOQ=" & bookCode & " and ID_DOC=" & templatecode & " and DES_BLOQ='" & SqlText(bookname) & "'  ORDER BY id;"
            myData.SetDataAdapter_(SQLstring)
            myData.DataAdapter.Fill(myDataSet2, "List")
            rowCount = myDataSet2.Tables("List").Rows.Count

            If rowCount > 0 Then

                WorkSheetName_ = myDataSet2.Tables("List").Rows(0)("HOJA_TRABAJO").ToString().Trim()
                BookName_ = myDataSet2.Tables("List").Rows(0)("DES_BLOQ").ToString().Trim()
                Me.bookCode_ = bookCode
                Me.templateCode_ = templatecode
                ' These cells are assigned without a DBNull check, so a NULL in ULT_IMPORT or
                ' ULT_ARCHIVO raises a cast error that lands in the Catch with the arrays still
                ' unfilled.
                Me.lastImportDate_ = myDataSet2.Tables("List").Rows(0)("ULT_IMPORT")
                Me.lastfileImported_ = myDataSet2.Tables("List").Rows(0)("ULT_ARCHIVO")

                ' ReDim discards the one-element defaults and sizes each array to the row count,
                ' so all five stay the same length.
                ReDim includeColumn_(rowCount - 1)
                ReDim ColumnName_(rowCount - 1)
                ReDim ColumnType_(rowCount - 1)
                ReDim keyColumn_(rowCount - 1)
                ReDim OriginalName_(rowCount - 1)

                For i = 1 To rowCount
                    includeColumn_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("INC_COL")
                    ColumnName_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("NOM_COL")
                    ColumnType_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("TIP_COL")
                    keyColumn_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("KEY_COL")
                    OriginalName_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("ORG_COL")
                Next

                ' Every row index is listed here, whatever its INC_COL value; with 3 rows
                ' ColumnCode_ becomes {0, 1, 2}.
                j = 0
                For i = 1 To rowCount
                    ReDim Preserve ColumnCode_(j)
                    ColumnCode_(j) = i - 1
                    j += 1
                Next

            End If

        Catch ex As Exception
            ' The object is kept in whatever state it reached before the error.
            MessageBox.Show("Error al tratar de inicializar objeto CLS_FILE_VIRTUAL_CNF: " & ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Loads by CVE_BLOQ alone and takes ID_DOC from the first row; if several setups share that
    ''' CVE_BLOQ, all their rows are merged into the arrays in id order.
    ''' </summary>
    Public Sub New(ByVal BookId As Integer)
        Dim myData As New CLS_DATA(CONFIG.CONN_STRING_BOOK)
        Dim myDataSet2 As New DataSet("DS2_")
        Dim SQLstring As String, i As Integer, rowCount As Integer
        Dim j As Integer = 0

        keyColumn_ = New String(0) {}

        Try
            SQLstring = "SELECT * FROM dbFileVirtualConf " & _
                        " where cve_bloq=" & BookId & _
                        " ORDER BY id;"

            myData.SetDataAdapter_(SQLstring)
            myData.DataAdapter.Fill(myDataSet2, "List")
            rowCount = myDataSet2.Tables("List").Rows.Count

            If rowCount > 0 Then

                WorkSheetName_ = myDataSet2.Tables("List").Rows(0)("HOJA_TRABAJO").ToString().Trim()
                BookName_ = myDataSet2.Tables("List").Rows(0)("DES_BLOQ").ToString().Trim()
                Me.bookCode_ = BookId
                Me.templateCode_ = myDataSet2.Tables("List").Rows(0)("ID_DOC")
                Me.lastImportDate_ = myDataSet2.Tables("List").Rows(0)("ULT_IMPORT")
                Me.lastfileImported_ = myDataSet2.Tables("List").Rows(0)("ULT_ARCHIVO")

                ReDim includeColumn_(rowCount - 1)
                ReDim ColumnName_(rowCount - 1)
                ReDim ColumnType_(rowCount - 1)
                ReDim keyColumn_(rowCount - 1)
                ReDim OriginalName_(rowCount - 1)

                For i = 1 To rowCount
                    includeColumn_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("INC_COL")
                    ColumnName_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("NOM_COL")
                    ColumnType_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("TIP_COL")
                    keyColumn_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("KEY_COL")
                    OriginalName_(i - 1) = myDataSet2.Tables("List").Rows(i - 1)("ORG_COL")
                Next

                j = 0
                For i = 1 To rowCount
                    If includeColumn_(i - 1) = "I" Then
                        ReDim Preserve ColumnCode_(j)
                        ColumnCode_(j) = i - 1
                        j += 1
                    End If
                Next
            End If

        Catch ex As Exception
            MessageBox.Show("Error al tratar de inicializar objeto CLS_FILE_VIRTUAL_CNF (2): " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces this setup's rows with the current arrays in one batch: the delete uses the three
    ''' keys, and each insert repeats the scalar fields beside one array element.
    ''' </summary>
    Public Sub saveConf()
        Dim SQLstring As String, rowCount As Integer, SQLaux As String
        Dim i As Integer

        Try
            SQLstring = "delete from dbFileVirtualConf where cve_bloq=" & bookCode_ & " and id_doc=" & templateCode_ & " and des_bloq='" & SqlText(BookName_) & "';"
            SQLaux = "insert into dbFileVirtualConf (CVE_BLOQ,ID_DOC,HOJA_TRABAJO,DES_BLOQ,ULT_IMPORT,ULT_ARCHIVO,INC_COL,NOM_COL,TIP_COL,KEY_COL,ORG_COL) values ("

            ' includeColumn_ sets the row count, so the other four arrays must be at least as
            ' long. A shorter one throws while the SQL is still being built, before anything is
            ' deleted. With the default arrays, one row of empty column values is written.
            rowCount = includeColumn_.Length
            For i = 1 To rowCount
                SQLstring &= SQLaux & bookCode_ & "," & templateCode_ & ",'" & SqlText(WorkSheetName_) & "','" & SqlText(BookName_) & "',getdate(),'" & SqlText(lastFileImported_) & "','" & SqlText(includeColumn_(i - 1)) & "','" & SqlText(ColumnName_(i - 1)) & "','" & SqlText(ColumnType_(i - 1)) & "','" & SqlText(keyColumn_(i - 1)) & "','" & SqlText(OriginalName_(i - 1)) & "');"
            Next

            ' The delete and all the inserts go to the server as a single command text.
            rowCount = SqlHelper.ExecuteNonQuery(SQLstring, CONFIG.CONN_STRING_BOOK)
        Catch ex As Exception
            MessageBox.Show("No se pudo Salvar la Configuracion de esta importacion: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the rows stored with CVE_BLOQ 0 for the given ID_DOC, in id order, or Nothing after
    ''' showing the error.
    ''' </summary>
    Public Shared Function getConfigInfo(ByVal templateId As Integer) As DataTable
        Try
            Dim recordConfig As DataTable
            Dim SQLreadString_ As String

            SQLreadString_ = "select * from dbFileVirtualConf where cve_bloq=0 and id_doc=" & templateId & " order by id;"
            recordConfig = SqlHelper.ExecuteDatatable(SQLreadString_, CONFIG.CONN_STRING_BOOK)

            Return recordConfig

        Catch ex As Exception
            MessageBox.Show("Error en CLS_FILE_VIRTUAL_CNF.getConfigInfo: " & ex.Message, "Aviso")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Replaces the CVE_BLOQ 0 rows for templateId with one row per DataTable row and returns 0. It
    ''' returns -1 when dt is Nothing or when the command fails.
    ''' </summary>
    Public Shared Function replaceConfigInfo(ByVal templateId As Integer, ByVal dt As DataTable) As Integer

        Try

            Dim rowCount As Integer, SQLstring As String, SQLaux As String, i As Integer

            If IsNothing(dt) Then
                Return -1
            End If

            ' An empty dt still runs this delete, which leaves no CVE_BLOQ 0 rows for the
            ' template.
            SQLstring = "delete from dbFileVirtualConf where cve_bloq=0 and id_doc=" & templateId & ";"
            ' DES_BLOQ is written as an empty string, and KEY_COL and ORG_COL are not listed, so
            ' they take whatever the table supplies for them.
            SQLaux = "insert into dbFileVirtualConf (CVE_BLOQ,ID_DOC,HOJA_TRABAJO,DES_BLOQ,ULT_IMPORT,ULT_ARCHIVO,INC_COL,NOM_COL,TIP_COL) values ("

            rowCount = dt.Rows.Count
            For i = 1 To rowCount
                ' dt must have the five columns read here. ToString on a DBNull cell gives an
                ' empty string, and each value is trimmed before quoting.
                SQLstring &= SQLaux & "0," & templateId & ",'" & SqlText(dt.Rows(i - 1)("HOJA_TRABAJO").ToString().Trim()) & _
                             "','',getdate(),'" & SqlText(dt.Rows(i - 1)("ULT_ARCHIVO").ToString().Trim()) & "','" & _
                             SqlText(dt.Rows(i - 1)("INC_COL").ToString().Trim()) & "','" & SqlText(dt.Rows(i - 1)("NOM_COL").ToString().Trim()) & _
                             "','" & SqlText(dt.Rows(i - 1)("TIP_COL").ToString().Trim()) & "');"
            Next

            rowCount = SqlHelper.ExecuteNonQuery(SQLstring, CONFIG.CONN_STRING_BOOK)

            replaceConfigInfo = 0

        Catch ex As Exception
            MessageBox.Show("Error en CLS_FILE_VIRTUAL_CNF.replaceConfigInfo: " & ex.Message)
            replaceConfigInfo = -1
        End Try

    End Function


End Class

End Namespace
