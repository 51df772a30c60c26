' Fills the lsvCampos list with read-only field entries that describe the columns of a template's
' virtual book, taking them from one of three sources. It first reads the template's transfer
' configuration. If a row exists and does not mark file use, it reads column metadata from an
' external Oracle or SQL Server database and maps each database type to a field kind. If the row
' marks file use, the columns come from dbFileVirtualConf, which uses one-letter type codes. If
' there is no configuration row, the columns come from the header table named in dbMAESTRA, with
' reserved names skipped. Any exception is reported in a message box instead of being raised to
' the caller.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports bcParser
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports LORVAVEX.MINETRA.CoreFoundation.Extensiones
Imports LORVAVEX.MINETRA.CoreFoundation.Business
Imports LORVAVEX.MINETRA.CoreFoundation.ExtensionOverAction
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.MINETRA.WinForms.helpers

Namespace eBook.Forms
Partial Public Class xEBC100013

    ''' <summary>
    ''' Plantilla is the document id, matched against CVE_DOC and ID_DOC. Items are appended to
    ''' lsvCampos; the list is never cleared here.
    ''' </summary>
    Private Sub CamposVirtual(ByVal Plantilla As Integer)
        Try
            lblEstatus.Text = "Obteniendo campos del book virtual"
            ' Lets the status label repaint before the blocking database calls that follow.
            Application.DoEvents()
            ' The join keeps only transfer rows whose block belongs to this template. Only the
            ' first returned row is used below.
            daConfig.DataAdapter.SelectCommand.CommandText = "SELECT A.* FROM dbCONF_TRANSFVIRTUAL A, DBCONF_BLOQ B WHERE A.UCVE_BLOQ = B.CVE_BLOQ AND B.CVE_DOC = " & Plantilla
            Dim dtTB As New DataTable("ConfigVirtual")
            daConfig.DataAdapter.Fill(dtTB)
            Dim strConn As String, DB As CLS_DATA, dtVwNames As DataTable, row As DataRow, ITEM As CLS_ListViewItem
            Dim dtCampos As DataTable = Nothing, intTipo As Integer, PROTOCOLO, SERVICE_NAME As String, PUERTO, PROVEEDORBD As Integer
            ' With zero configuration rows, control goes to the dbMAESTRA fallback.
            If dtTB.Rows.Count > 0 Then
                If dtTB.Rows(0)("UUSE_FILE").ToString.Trim <> "1" Then
                    ' A DBNull value becomes "" or 0. That makes the Oracle test below fail, so
                    ' the SQL Server branch is used.
                    PROTOCOLO = If(Not IsDBNull(dtTB.Rows(0)("PROTOCOLO")), dtTB.Rows(0)("PROTOCOLO").ToString(), "")
                    PUERTO = If(Not IsDBNull(dtTB.Rows(0)("PUERTO")), CType(dtTB.Rows(0)("PUERTO").ToString(), Integer), 0)
                    SERVICE_NAME = If(Not IsDBNull(dtTB.Rows(0)("SERVICE_NAME")), dtTB.Rows(0)("SERVICE_NAME").ToString(), "")
                    PROVEEDORBD = If(Not IsDBNull(dtTB.Rows(0)("PROVEEDORBD")), CType(dtTB.Rows(0)("PROVEEDORBD").ToString(), Integer), 0)
                    ' Oracle is used only when protocol, a positive port and a service name are
                    ' all set and PROVEEDORBD is 1. For example, PUERTO 1521 with PROVEEDORBD 1
                    ' goes to Oracle, while PROVEEDORBD 0 or PUERTO 0 goes to SQL Server.
                    If Not String.IsNullOrEmpty(PROTOCOLO) AndAlso PUERTO > 0 AndAlso Not String.IsNullOrEmpty(SERVICE_NAME) And PROVEEDORBD = 1 Then
                        ' USERVIDOR is the host in the connect descriptor. The connection timeout
                        ' is 60 seconds.
                        strConn = String.Format("Data Source=(DESCRIPTION=(ADDRESS=(PROTOCOL={0})(HOST={1})(PORT={2}))(CONNECT_DATA=(SERVICE_NAME={3})));User Id = {4}; Password = {5}; Connection Timeout=60; ", dtTB.Rows(0)("PROTOCOLO").ToString(), dtTB.Rows(0)("USERVIDOR").ToString(), dtTB.Rows(0)("PUERTO").ToString(), dtTB.Rows(0)("SERVICE_NAME").ToString(), dtTB.Rows(0)("UUSUARIO").ToString(), dtTB.Rows(0)("UPASSWORD").ToString())
                        Dim cnn As New OracleConnection(strConn)
                        cnn.Open()
                        ' Filtering on OWNER equal to the login user means the listed table must
                        ' belong to that user's schema.
                        Dim ora As New OracleDataAdapter("SELECT * FROM all_tab_columns WHERE OWNER=:pOwner AND TABLE_NAME=:pTabla", cnn)
                        ora.SelectCommand.Parameters.Add(New OracleParameter("pOwner", dtTB.Rows(0)("UUSUARIO").ToString()))
                        ora.SelectCommand.Parameters.Add(New OracleParameter("pTabla", dtTB.Rows(0)("UTABLE").ToString()))
                        Dim ds As New DataSet
                        ora.Fill(ds, "CamposVirtuales")
                        dtCampos = ds.Tables(0)
                        cnn.Close()
                        ' intTipo records which metadata layout dtCampos holds, so the loop reads
                        ' the matching columns: 1 means Oracle and 0 means SQL Server.
                        intTipo = 1
                    Else
                        ' The SQL Server connection uses the same configuration row and adds the
                        ' UDATABASE database name.
                        strConn = "server=" & dtTB.Rows(0)("USERVIDOR").Trim & ";uid=" & dtTB.Rows(0)("UUSUARIO").Trim & ";pwd=" & dtTB.Rows(0)("UPASSWORD").Trim & ";database=" & dtTB.Rows(0)("UDATABASE").Trim
                        DB = New CLS_DATA(strConn)
                        ' Single quotes in the table name are doubled so that the name stays
                        ' inside the string literal.
                        DB.SetDataAdapter_("SELECT * FROM information_schema.columns WHERE TABLE_NAME = '" & Trim(dtTB.Rows(0)("UTABLE")).Replace("'", "''") & "'")
                        dtCampos = New DataTable("CamposVirtuales")
                        DB.DataAdapter.Fill(dtCampos)
                        intTipo = 0
                    End If
                    ' An empty column set adds nothing and shows no message.
                    If dtCampos.Rows.Count > 0 Then
                        For Each row In dtCampos.Rows()
                            ' Every item gets the column name as both Descripcion and Nombre,
                            ' section "E", and is read-only.
                            ITEM = New CLS_ListViewItem(False)
                            ITEM.Descripcion = row("COLUMN_NAME").Trim
                            ITEM.ID_Datos = 0
                            ITEM.Nombre = row("COLUMN_NAME").Trim
                            ITEM.TipoSec = "E"
                            ITEM.ID_Datos = 0
                            ITEM.SoloLectura = "Si"
                            If intTipo = 1 Then
                                Dim int_data_precision, int_data_scale, int_data_length, int_char_col_decl_length As Integer

                                ' Null metadata values become 0, so the comparisons below can run
                                ' without DBNull checks.
                                int_data_precision = If(Not IsDBNull(row("DATA_PRECISION")), CType(row("DATA_PRECISION").ToString(), Integer), 0)
                                int_data_scale = If(Not IsDBNull(row("DATA_SCALE")), CType(row("DATA_SCALE").ToString(), Integer), 0)
                                int_data_length = If(Not IsDBNull(row("DATA_LENGTH")), CType(row("DATA_LENGTH").ToString(), Integer), 0)
                                int_char_col_decl_length = If(Not IsDBNull(row("CHAR_COL_DECL_LENGTH")), CType(row("CHAR_COL_DECL_LENGTH").ToString(), Integer), 0)
                                ' Text columns need a positive declared character length. For
                                ' example, VARCHAR2(50) gives Texto with Longitud 50. A text type
                                ' without that length matches none of the branches, so it keeps
                                ' whatever TipoCampo the item already had.
                                If int_char_col_decl_length > 0 AndAlso (UCase(row("DATA_TYPE")) = "CHAR" Or UCase(row("DATA_TYPE")) = "NCHAR" Or UCase(row("DATA_TYPE")) = "LONG" Or UCase(row("DATA_TYPE")) = "VARCHAR2" Or UCase(row("DATA_TYPE")) = "CLOB" Or UCase(row("DATA_TYPE")) = "XMLTYPE" Or UCase(row("DATA_TYPE")) = "NVARCHAR2") Then
                                    ITEM.TipoCampo = "Texto"
                                    ITEM.Longitud = int_char_col_decl_length
                                ElseIf UCase(row("DATA_TYPE")) = "NUMBER" Or UCase(row("DATA_TYPE")) = "FLOAT" Then
                                    ' NUMBER with precision 3 is handled separately. NUMBER(3,0)
                                    ' becomes SINO with image 5. NUMBER(3,2) gets neither
                                    ' assignment. NUMBER(10,2) becomes Numero.
                                    If UCase(row("DATA_TYPE")) = "NUMBER" AndAlso Not (int_data_precision = 3) Then
                                        ITEM.TipoCampo = "Numero"
                                    End If
                                    If UCase(row("DATA_TYPE")) = "NUMBER" AndAlso (int_data_precision = 3 And int_data_scale = 0) Then
                                        ITEM.TipoCampo = "SINO"
                                        ITEM.ImageIndex = 5
                                    End If
                                    If UCase(row("DATA_TYPE")) = "FLOAT" Then ITEM.TipoCampo = "Numero"
                                ElseIf UCase(row("DATA_TYPE")) = "DATE" Or UCase(row("DATA_TYPE")) = "TIMESTAMP" Then
                                    ITEM.TipoCampo = "Fecha"
                                End If
                            Else
                                If intTipo = 0 Then
                                    ' SQL Server text needs a numeric, positive
                                    ' CHARACTER_MAXIMUM_LENGTH. For example, nvarchar(80) gives
                                    ' Texto with Longitud 80.
                                    If Not IsDBNull(row("CHARACTER_MAXIMUM_LENGTH")) AndAlso IsNumeric(row("CHARACTER_MAXIMUM_LENGTH")) AndAlso CType(row("CHARACTER_MAXIMUM_LENGTH"), Integer) > 0 AndAlso (UCase(row("DATA_TYPE")) = "CHAR" Or UCase(row("DATA_TYPE")) = "VARCHAR" Or UCase(row("DATA_TYPE")) = "NVARCHAR") Then
                                        ITEM.TipoCampo = "Texto"
                                        ITEM.Longitud = CType(row("CHARACTER_MAXIMUM_LENGTH"), Integer)
                                    ElseIf UCase(row("DATA_TYPE")) = "FLOAT" Or UCase(row("DATA_TYPE")) = "INT" Or UCase(row("DATA_TYPE")) = "NUMERIC" Or UCase(row("DATA_TYPE")) = "SMALLINT" Or UCase(row("DATA_TYPE")) = "DECIMAL" Or UCase(row("DATA_TYPE")) = "TINYINT" OrElse UCase(row("DATA_TYPE")) = "BIT" OrElse UCase(row("DATA_TYPE")) = "BIGINT" OrElse UCase(row("DATA_TYPE")) = "MONEY" Then
                                        ITEM.TipoCampo = "Numero"
                                    ElseIf UCase(row("DATA_TYPE")) = "DATETIME" Or UCase(row("DATA_TYPE")) = "SMALLDATETIME" Then
                                        ITEM.TipoCampo = "Fecha"
                                    ElseIf UCase(row("DATA_TYPE")) = "BIT" Then
                                        ITEM.TipoCampo = "SINO"
                                    End If
                                End If
                            End If
                            ' Sets the item's ImageIndex again to 5 after it has been added, for
                            ' Oracle SINO fields.
                            ITEM.addItem(Me.lsvCampos)
                            If intTipo = 1 And ITEM.TipoCampo = "SINO" Then ITEM.ImageIndex = 5

                        Next
                    End If
                Else
                    ' In the file-based path, the column definitions are the rows with inc_col 'I'
                    ' for this document, read through BookConnectionString.
                    Dim strSELECT As String = "select * from dbFileVirtualConf where inc_col='I' and id_doc=" & Plantilla
                    Dim dta As DataTable = SqlHelper.ExecuteDatatable(strSELECT, BookConnectionString)
                    ' The loop runs from 1 to Count and indexes with i - 1. Zero rows adds
                    ' nothing.
                    For i As Integer = 1 To dta.Rows.Count
                        Dim row12 As DataRow = dta.Rows(i - 1)
                        ITEM = New CLS_ListViewItem(False)
                        ITEM.Descripcion = row12("NOM_COL").ToString.Trim
                        ITEM.ID_Datos = 0
                        ITEM.Nombre = row12("NOM_COL").ToString.Trim
                        ITEM.TipoSec = "E"
                        ITEM.ID_Datos = 0
                        ITEM.SoloLectura = "Si"
                        ' The codes map as follows: T is Texto with a fixed Longitud of 1000, C is
                        ' Clave, N is Numero, F is Fecha and B is SINO. Any other code leaves
                        ' TipoCampo unassigned.
                        Dim strTipo As String = row12("TIP_COL").ToString.Trim
                        If strTipo = "T" Then
                            ITEM.TipoCampo = "Texto"
                            ITEM.Longitud = 1000
                        End If
                        If strTipo = "C" Then
                            ITEM.TipoCampo = "Clave"
                        End If
                        If strTipo = "N" Then
                            ITEM.TipoCampo = "Numero"
                        End If
                        If strTipo = "F" Then
                            ITEM.TipoCampo = "Fecha"
                        End If
                        If strTipo = "B" Then
                            ITEM.TipoCampo = "SINO"
                        End If
                        ITEM.addItem(Me.lsvCampos)
                    Next
                End If
            Else
                ' The fallback looks up TAB_ENC, the header table name for the document, through
                ' the same daConfig connection used for the configuration query.
                daConfig.SetDataAdapter_("SELECT TAB_ENC FROM dbMAESTRA WHERE ID_DOC = " & Plantilla)
                dtVwNames = New DataTable("Tab_Enc")
                daConfig.DataAdapter.Fill(dtVwNames)
                If dtVwNames.Rows.Count > 0 Then
                    ' Only the first TAB_ENC row is used. Its quotes are doubled before it goes
                    ' into the literal.
                    daConfig.SetDataAdapter_(String.Format("SELECT * FROM information_schema.columns WHERE TABLE_NAME = '{0}'", dtVwNames.Rows(0)("TAB_ENC").ToString.Trim.Replace("'", "''")))
                    dtCampos = New DataTable("CamposVirtuales")
                    daConfig.DataAdapter.Fill(dtCampos)
                    If dtCampos.Rows.Count > 0 Then
                        For Each row In dtCampos.Rows()
                            ' Only this branch filters columns through isReservedName. Names it
                            ' rejects never reach the list.
                            If Not CoreFoundation.eBook.ModFunciones.isReservedName(row("COLUMN_NAME").ToString.Trim) Then
                                ITEM = New CLS_ListViewItem(False)
                                ITEM.Descripcion = row("COLUMN_NAME").Trim
                                ITEM.ID_Datos = 0
                                ITEM.Nombre = row("COLUMN_NAME").Trim
                                ITEM.TipoSec = "E"
                                ITEM.ID_Datos = 0
                                ITEM.SoloLectura = "Si"
                                If UCase(row("DATA_TYPE")) = "CHAR" Or UCase(row("DATA_TYPE")) = "VARCHAR" Or UCase(row("DATA_TYPE")) = "NVARCHAR" Then
                                    ITEM.TipoCampo = "Texto"
                                    ' Longitud is taken directly from CHARACTER_MAXIMUM_LENGTH.
                                    ' This branch does not check for a null or positive length the
                                    ' way the external SQL Server branch does.
                                    ITEM.Longitud = CType(row("CHARACTER_MAXIMUM_LENGTH"), Integer)
                                ElseIf UCase(row("DATA_TYPE")) = "FLOAT" Or UCase(row("DATA_TYPE")) = "INT" Or UCase(row("DATA_TYPE")) = "NUMERIC" Or UCase(row("DATA_TYPE")) = "SMALLINT" Or UCase(row("DATA_TYPE")) = "DECIMAL" Or UCase(row("DATA_TYPE")) = "TINYINT" Then
                                    ITEM.TipoCampo = "Numero"
                                ElseIf UCase(row("DATA_TYPE")) = "DATETIME" Or UCase(row("DATA_TYPE")) = "SMALLDATETIME" Then
                                    ITEM.TipoCampo = "Fecha"
                                ElseIf UCase(row("DATA_TYPE")) = "BIT" Then
                                    ITEM.TipoCampo = "SINO"
                                End If
                                ITEM.addItem(Me.lsvCampos)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            ' Shows the failing method's name and the message. Items added before the failure stay
            ' in lsvCampos.
            MessageBox.Show(String.Format("Error en la función ({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
