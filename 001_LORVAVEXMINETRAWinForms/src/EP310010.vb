' Shows, for the book whose id and name the caller puts in the public fields, where its virtual
' transfer data comes from: either an Excel file and worksheet or a database table on a server. On
' load the form reads the book's transfer configuration, fills the labels of the active source,
' checks that the file exists or that the server accepts a connection, and enables the refresh
' button only when that check passes. The column grid is then filled with the file's column
' settings or the server table's key columns. Choosing update sets a result flag for the caller
' and disposes the form.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client

Public Class EP310010
#Region "Atributos "

    'Variables que almacenan el book, su id y resultado de la ventana
    Public bookName As String = ""
    Public bookId As String = ""
    Public dialogResult1 As Integer = 0

#End Region

    ''' <summary>
    ''' Carga valores de la forma
    ''' </summary>
    Private Sub EP310010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblBookName2.Text = bookName
        lblBookId2.Text = bookId

        FormNameBarStaticItem.Caption = Me.Name

        ' bookId must hold a whole number, because CInt converts the text and the load fails
        ' otherwise.
        loadValues(CInt(bookId))

    End Sub

    Private Sub loadValues(bookId As Integer)
        Dim confTransfVirtual As New CLS_CONF_TRANSFVIRTUAL_LOGIC(bookId)
        Dim sqlConn As New SqlConnection()
        Dim oraConn As New OracleConnection()
        Dim fileSize As Int64
        ' A UseFile value of 1 selects the file source; any other value, including 0, selects the
        ' server source, and the labels of the inactive source are blanked.
        If confTransfVirtual.UseFile = 1 Then
            grpConnectionInfo.Enabled = False
            grpFileInfo.Enabled = True
            lblServerName.Text = ""
            lblDataBaseName.Text = ""
            lblUserName2.Text = ""
            lblTableName2.Text = ""
            lblFileName.Text = confTransfVirtual.FileName.Trim
            lblWorkSheetName.Text = confTransfVirtual.WorkSheet.Trim

            ' If the file is not found, an error mark is set on the file label and refresh stays
            ' disabled, but the column settings are still loaded.
            If Not CLS_EXCEL_SUPPORT_LOGIC.ValidaArchivoExista(lblFileName.Text, fileSize) Then
                DxErrorProvider1.SetError(lblFileName, "No se encuentra archivo")
            Else
                btnRefresh.Enabled = True
            End If
            loadColConf()
        Else
            grpConnectionInfo.Enabled = True
            grpFileInfo.Enabled = False
            lblFileName.Text = ""
            lblWorkSheetName.Text = ""
            lblServerName.Text = confTransfVirtual.UServidor.Trim
            lblDataBaseName.Text = confTransfVirtual.UDatabase.Trim
            lblUserName2.Text = confTransfVirtual.UUsuario.Trim
            lblTableName2.Text = confTransfVirtual.UTable.Trim
            Try
                ' Oracle is used only when protocol and service name are both non-empty and the
                ' port is above zero; for example, an empty service name with port 1521 falls
                ' through to SQL Server.
                If Not String.IsNullOrEmpty(confTransfVirtual.Protocolo) AndAlso Not String.IsNullOrEmpty(confTransfVirtual.Service_Name) AndAlso confTransfVirtual.Puerto > 0 Then
                    oraConn.ConnectionString = String.Format("Data Source=(DESCRIPTION=(ADDRESS=(PROTOCOL={0})(HOST={1})(PORT={2}))(CONNECT_DATA=(SERVICE_NAME={3})));User Id = {4}; Password = {5}; Connection Timeout=60; ", confTransfVirtual.Protocolo, confTransfVirtual.UServidor, confTransfVirtual.Puerto, confTransfVirtual.Service_Name, confTransfVirtual.UUsuario, confTransfVirtual.UPassword)
                    ' The connection is opened and closed at once only to test that it works; any
                    ' failure skips the refresh enable and marks the server label.
                    oraConn.Open()
                    oraConn.Close()
                    btnRefresh.Enabled = True
                Else
                    ' This reads the server, user and database from the labels filled above, so
                    ' those label assignments must come before this line.
                    sqlConn.ConnectionString = "server=" & Me.lblServerName.Text.Trim & ";uid=" & Me.lblUserName2.Text.Trim &
                                    ";pwd=" & confTransfVirtual.UPassword.Trim & ";database=" & Me.lblDataBaseName.Text.Trim
                    sqlConn.Open()
                    sqlConn.Close()
                    btnRefresh.Enabled = True
                End If
            Catch ex As Exception
                DxErrorProvider1.SetError(lblServerName, "No fue posible conectarse al servidor")
            End Try
            loadColConfServer()
        End If
    End Sub

    Private Sub loadColConf()
        Dim i As Integer
        Try
            Dim ColumnsConfig As New CLS_FILE_VIRTUAL_CNF_LOGIC(CInt(bookId))
            ' Clearing the columns first means the file layout and the server layout never mix in
            ' the grid.
            dgCols.Columns.Clear()
            dgCols.Columns.Add("ColumnFolio", "Columna")
            dgCols.Columns.Add("ColumnName", "Nombre Campo")
            dgCols.Columns.Add("ColumnType", "Tipo")
            dgCols.Columns.Add("ColumnInc", "Incluido")
            dgCols.Columns.Add("ColumnKey", "Es Llave")
            ' The loop runs from 1 and reads index i - 1, so an empty column list adds no rows.
            For i = 1 To ColumnsConfig.ColumnName.Length
                Dim row(5) As Object
                row(0) = ColumnsConfig.OriginalName(i - 1).Trim
                row(1) = ColumnsConfig.ColumnName(i - 1)
                row(2) = getColumnType(ColumnsConfig.ColumnType(i - 1))
                ' Only the code "I" shows as included; any other value shows "NO".
                row(3) = IIf(ColumnsConfig.IncludeColumn(i - 1) = "I", "SI", "NO")
                row(4) = IIf(ColumnsConfig.KeyColumn(i - 1) = "SI", "SI", "NO")
                dgCols.Rows.Add(row)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps the one-letter type code to its display name; any code other than N, F, C or T shows
    ''' "???".
    ''' </summary>
    Private Function getColumnType(orgString As String) As String
        getColumnType = "???"
        If orgString = "N" Then
            getColumnType = "Numero"
        ElseIf orgString = "F" Then
            getColumnType = "Fecha"
        ElseIf orgString = "C" Then
            getColumnType = "Clave"
        ElseIf orgString = "T" Then
            getColumnType = "Texto"
        End If
    End Function

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
    End Sub

    Private Sub loadColConfServer()
        Dim i As Integer
        Try
            ' The configuration is read again here from the bookId field, not passed in from
            ' loadValues.
            Dim ColumnsConfig As New CLS_CONF_TRANSFVIRTUAL_LOGIC(CInt(bookId))
            dgCols.Columns.Clear()
            dgCols.Columns.Add("ColumnFolio", "Columna Llave")
            For i = 1 To ColumnsConfig.KeyColNames.Length
                Dim row(1) As Object
                row(0) = ColumnsConfig.KeyColNames(i - 1).Trim
                dgCols.Rows.Add(row)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UpdateBarButtonItem.ItemClick
        ' Setting 1 before disposing lets the caller tell an update request from any other way of
        ' closing the form.
        dialogResult1 = 1
        Me.Dispose()
    End Sub

End Class
