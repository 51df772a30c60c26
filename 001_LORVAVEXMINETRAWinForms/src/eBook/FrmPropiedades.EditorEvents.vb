' Handles the editing events of the field-properties form: F1 shows a fixed help text, while F4 or
' a double-click opens a lookup list and writes the chosen row back into the sender's Text and
' Tag. Leave and LostFocus handlers normalise numbers, enforce lengths and defaults, and validate
' field names. Description boxes regenerate field names as they change. The form edits either a
' header field (Ctrl) or a detail column (Column), and most methods test Ctrl first and fall back
' to Column, so one of the two must be set before these handlers run. Lookups read the system
' database, an external table's schema chosen through Servidor and TipoBD, or an in-memory table.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports Oracle.ManagedDataAccess.Client
Imports LORVAVEX.MINETRA.WinForms.eBook.Delegates
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Delegates
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.Forms
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook

Partial Public Class FrmPropiedades

#Region "Métodos / Functions"

    ''' <summary>
    ''' Lists the active books of the system database (ESTATUS 'A', BLQxMES 'No', FOL_INIT &gt; 0)
    ''' and lets the user pick one. The description goes to Text, the book key CVE_BLOQ to Tag, and
    ''' the template key CVE_DOC to ID_Plantilla of the edited field or column. TextBoxCtrl is
    ''' Object, so Text and Tag are resolved late, at run time. The numeric Tag written here is what
    ''' GetBindingHeaderFieldHelp later requires.
    ''' </summary>
    Private Sub TablaBinding(ByVal TextBoxCtrl As Object)
        Dim cs_ As New CLS_DATA(CONFIG.SystemConnectionString)
        Dim Ds_bloque As New DataSet("Ds_")
        Try
            cs_.SetDataAdapter_("SELECT * FROM dbCONF_BLOQ WHERE ESTATUS = 'A' AND BLQxMES = 'No' AND FOL_INIT > 0")
            cs_.DataAdapter.Fill(Ds_bloque, "Bloques")
            Dim Dr_ As DataRow = ayudaF4x_(Ds_bloque.Tables("Bloques"), TextBoxCtrl.Text, "Ayuda de Books", "DES_BLOQ", "Books", "", "", "", "", "", "")
            If Not Dr_ Is Nothing Then
                ' The trimmed description must be under 45 characters. A 44-character name is
                ' accepted, while one of 45 only raises the warning and leaves the box unchanged.
                If Trim(Dr_("DES_BLOQ")).Length < 45 Then
                    TextBoxCtrl.Text = Dr_("DES_BLOQ").Trim()
                    TextBoxCtrl.Tag = Dr_("CVE_BLOQ")
                    ' A set Ctrl means a header field is being edited; otherwise the template goes
                    ' to the detail column.
                    If Not Ctrl Is Nothing Then
                        Ctrl.ID_Plantilla = Dr_("CVE_DOC")
                    Else
                        Column.ID_Plantilla = Dr_("CVE_DOC")
                    End If
                Else
                    MessageBox.Show("El nombre del book es demasiado largo para poder guardarlo en la base de datos", "Precaución", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                End If
            End If
        Catch ex As Exception
            ' Any exception, including a missing column in the selected row, ends here with a
            ' generic message and no detail.
            MessageBox.Show("Error en cargar la tabla de ayuda", "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub TablaBindingBV(ByVal TextBoxCtrl As Object)
        Try

        Catch ex As Exception
            MessageBox.Show("Error en la función TablaBindingBV(): " & ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Serves the five binding-field boxes. With no external Servidor, F4 lists the fields of the
    ''' bound book's template; with one, it lists the columns of the external table.
    ''' </summary>
    Private Sub txtcampobinding_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnomCampoTXT.KeyDown, txtnomcampoCVE.KeyDown, txtnomcampoNUM.KeyDown, txtnomCampoFHA.KeyDown, SINOImportationFieldNameTextEdit.KeyDown
        If e.KeyCode = Keys.F4 And Servidor = "" Then
            GetBindingHeaderFieldHelp(sender)
        ElseIf e.KeyCode = Keys.F4 And Servidor <> "" Then
            CampoBindingBV(sender)
        ElseIf e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Después de elegir el book relacionado, deberá elegir el campo del book externo que servirá para llenar la información de este campo.")
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one of the five binding-book boxes to carry a numeric Tag, as TablaBinding
    ''' stores. Otherwise it only asks the user to choose the table first.
    ''' </summary>
    Private Sub GetBindingHeaderFieldHelp(Sender As Object)
        Try
            If (txttablabindingCVE.Tag IsNot Nothing AndAlso IsNumeric(txttablabindingCVE.Tag)) OrElse
               (txtTablaBindingTXT.Tag IsNot Nothing AndAlso IsNumeric(txtTablaBindingTXT.Tag)) OrElse
               (txttablabindingNUM.Tag IsNot Nothing AndAlso IsNumeric(txttablabindingNUM.Tag)) OrElse
               (txttablabindingFHA.Tag IsNot Nothing AndAlso IsNumeric(txttablabindingFHA.Tag)) OrElse
               (SINOImportationBookTextEdit.Tag IsNot Nothing AndAlso IsNumeric(SINOImportationBookTextEdit.Tag)) Then
                ' The field type is trimmed and upper-cased before it goes to the field help, so
                ' "Numero " and "NUMERO" arrive the same.
                Dim sTipoCampo As String
                If Ctrl Is Nothing Then
                    sTipoCampo = Column.TipoCampo.Trim().ToUpper()
                Else
                    sTipoCampo = Ctrl.TipoCampo.Trim().ToUpper()
                End If
                ' The five Tags are joined with &, where Nothing counts as an empty string, and
                ' the result is read as one book key. For example, Nothing, 12, Nothing, Nothing,
                ' Nothing becomes "12" and then 12.
                Dim BookInfo As CLS_BookInfo = New CLS_Book().GetBook(CInt(txttablabindingCVE.Tag & txtTablaBindingTXT.Tag & txttablabindingFHA.Tag & txttablabindingNUM.Tag & SINOImportationBookTextEdit.Tag))
                ' The field help receives the sender itself, so the pick lands directly in the box
                ' that raised the event.
                CLS_BasicHelps.FieldHelp(Sender, BookInfo.TemplateId, "E", sTipoCampo, True)
            Else
                MessageBox.Show("Debe especificar la tabla de la cual se importará la información.")
            End If
        Catch ex As Exception
            MessageBox.Show("GetHeaderFieldHelp: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the column names of a table on the external server and writes the chosen name into
    ''' both Text and Tag of the box.
    ''' </summary>
    Private Sub CampoBindingBV(ByVal TextBoxCtrl As Object)
        ' At least one of the five table boxes must hold text, or only the warning at the end is
        ' shown.
        If txttablabindingCVE.Text <> "" Or txtTablaBindingTXT.Text <> "" Or txttablabindingFHA.Text <> "" Or txttablabindingNUM.Text <> "" OrElse SINOImportationBookTextEdit.Text <> "" Then
            ' A "0" in any of the boxes counts as no table chosen; txtNumerico_Leave writes "0"
            ' into a box that is left empty.
            If txttablabindingCVE.Text = "0" Or txtTablaBindingTXT.Text = "0" Or txttablabindingFHA.Text = "0" Or txttablabindingNUM.Text = "0" Or SINOImportationBookTextEdit.Text = "0" Then
                MessageBox.Show("Se necesita especificar el campo Tabla Binding para desplegar la ayuda", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Dim Ds_ As New DataSet("Ds_")
                Dim Dt_ As New DataTable("TabCol")
                Try
                    ' TipoBD selects the provider. The table name is the five boxes joined
                    ' together, since only the box of the current field type is expected to hold
                    ' it.
                    If TipoBD = "SQL" Then
                        ' For SQL Server, the name is quoted with brackets by QuoteTableName, and
                        ' the connection string is assembled from Servidor, Usuario, Password and
                        ' BaseDatos.
                        Dim SqlDa As New SqlDataAdapter("SELECT * FROM " & QuoteTableName(txttablabindingCVE.Text & txttablabindingFHA.Text & txttablabindingNUM.Text & txtTablaBindingTXT.Text & SINOImportationBookTextEdit.Text, "[", "]"), "server=" & Servidor & ";uid=" & Usuario & ";pwd=" & Password & ";database=" & BaseDatos)
                        Ds_.Tables.Add("ColTabla")
                        ' FillSchema reads only the column definitions into ColTabla, so no rows
                        ' of the external table are fetched.
                        SqlDa.FillSchema(Ds_.Tables("ColTabla"), SchemaType.Mapped)
                    ElseIf TipoBD = "ORACLE" Then

                    ElseIf TipoBD = "PROGRESS" Then
                        ' For Progress, the connection goes through an ODBC DSN named by Servidor,
                        ' and the table name is used as typed.
                        Dim OdbcDa As New OdbcDataAdapter("SELECT * FROM " & txttablabindingCVE.Text & txttablabindingFHA.Text & txttablabindingNUM.Text & txtTablaBindingTXT.Text & SINOImportationBookTextEdit.Text, "DSN=" & Servidor & ";DB=" & BaseDatos & ";UID=" & Usuario & ";PWD=" & Password & ";")
                        Ds_.Tables.Add("ColTabla")
                        OdbcDa.FillSchema(Ds_.Tables("ColTabla"), SchemaType.Mapped)
                    End If
                    ' The schema's columns become rows of a one-column table, Columnas, so the
                    ' generic help dialog can list them.
                    Dt_.Columns.Add("Columnas")
                    For Each Col As DataColumn In Ds_.Tables("ColTabla").Columns
                        Dim DrCol As DataRow = Dt_.NewRow()
                        DrCol("Columnas") = Col.ColumnName
                        Dt_.Rows.Add(DrCol)
                    Next
                    Dim frmAyuda As New AyudaF4(Dt_, TextBoxCtrl.Text.Trim(), "Columnas", "Campos", "", "", "", "")
                    frmAyuda.Text = "Campos"
                    frmAyuda.ShowDialog()
                    Dim Dr_ As DataRow = frmAyuda.RowSelected
                    If Not Dr_ Is Nothing Then
                        ' Text and Tag both take the column name, since the external table has no
                        ' separate key for it.
                        TextBoxCtrl.Text = Dr_("Columnas")
                        TextBoxCtrl.Tag = Dr_("Columnas")
                    End If
                Catch ex As Exception
                    MessageBox.Show("Error en cargar la tabla de ayuda: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        Else
            MessageBox.Show("Se necesita especificar el campo Tabla Binding para desplegar la ayuda", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Quotes each dot-separated part of a name with the given delimiters. A part already wrapped
    ''' in them is unwrapped first, and any closing delimiter inside is doubled. For example,
    ''' "dbo.Ventas" becomes "[dbo].[Ventas]", "[dbo].[Ventas]" stays the same, and "a]b" becomes
    ''' "[a]]b]".
    ''' </summary>
    Private Function QuoteTableName(ByVal sName As String, ByVal sOpen As String, ByVal sClose As String) As String
        Dim sParts() As String = sName.Trim().Split("."c)
        For i As Integer = 0 To sParts.Length - 1
            Dim sPart As String = sParts(i).Trim()
            ' The length check keeps a lone "[" from being stripped to a negative length.
            ' Stripping assumes single-character delimiters, because it drops exactly one
            ' character at each end.
            If sPart.Length >= 2 AndAlso sPart.StartsWith(sOpen) AndAlso sPart.EndsWith(sClose) Then
                sPart = sPart.Substring(1, sPart.Length - 2)
            End If
            ' An empty part, such as the middle of "a..b", becomes "[]".
            sParts(i) = sOpen & sPart.Replace(sClose, sClose & sClose) & sClose
        Next
        Return String.Join(".", sParts)
    End Function

    Private Sub txtIDplantilla_KeyDown(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.F4 Then
            IDPlantilla(sender)
        End If
    End Sub

    ''' <summary>
    ''' Lists every template in dbCONF_DOC by number and description, and writes only the chosen
    ''' template number into the box.
    ''' </summary>
    Private Sub IDPlantilla(ByVal TextBoxCtrl As Object)
        Dim cs_ As New CLS_DATA(CONFIG.SystemConnectionString)
        Dim Ds_plantilla As New DataSet("Ds_2")
        Try
            cs_.SetDataAdapter_("SELECT * FROM dbCONF_DOC")
            cs_.DataAdapter.Fill(Ds_plantilla, "Plantillas")
            Dim frmAyuda As New AyudaF4(Ds_plantilla.Tables("Plantillas"), TextBoxCtrl.Text, "CVE_DOC", "Núm Plantilla", "DESC_DOC", "Descripción", "", "")
            frmAyuda.Text = "Plantillas"
            frmAyuda.ShowDialog()
            Dim Dr_ As DataRow = frmAyuda.RowSelected
            If Not Dr_ Is Nothing Then
                TextBoxCtrl.Text = Dr_("CVE_DOC")
            End If
        Catch ex As Exception
            MessageBox.Show("Error en cargar la tabla de ayuda", "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' F4 on the password-table box opens the same help as a double-click on it.
    ''' </summary>
    Private Sub txttablapassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txttablapasswordCVE.KeyDown
        If e.KeyCode = Keys.F4 Then
            AyudaF4(sender)
        ElseIf e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Deberá teclear F4 para seleccionar la ayuda del book que contiene la tabla donde ha guardado los passwords validos para este campo.")
        End If
    End Sub

    ''' <summary>
    ''' Shared by the numeric boxes. An empty or "0" box gets Text "0" and Tag 0, so later code
    ''' always finds a number there.
    ''' </summary>
    Private Sub txtNumerico_Leave(sender As Object, e As EventArgs) Handles txttablabindingCVE.Leave, txtayudaCVE.Leave, txttablapasswordCVE.Leave, txttablabindingNUM.Leave, txttablabindingFHA.Leave, txttabindexFHA.Leave, txtTablaBindingTXT.Leave, txtayudaTXT.Leave, txtAyudaNum.Leave, CVETabIndexSpinEdit.Leave, CVEWidthTextEdit.Leave, NUMLinkToBookButtonEdit.Leave, NUMWidthTextEdit.Leave, NUMTabIndexSpinEdit.Leave, TXTTabindexSpinEdit.Leave, TXTWidthSpinEdit.Leave, SINOTabIndexSpinEdit.Leave, SINOImportationBookTextEdit.Leave, NUMLinkToViewButtonEdit.Leave
        If sender.Text = "" Or sender.Text = "0" Then
            sender.Tag = 0
            sender.Text = 0
        End If
        ' A number field linked to a book (link Tag not "0" and link Text not empty) gets its
        ' width box disabled. For a header field, the width is also reset to "0"; for a detail
        ' column, it is only disabled.
        If Not Ctrl Is Nothing Then
            ' TipoCampo is compared case-sensitively with "Numero" here, unlike the upper-cased
            ' comparisons in the formula helpers.
            If Ctrl.TipoCampo = "Numero" And NUMLinkToBookButtonEdit.Tag <> "0" And NUMLinkToBookButtonEdit.Text <> "" Then
                NUMWidthTextEdit.Text = "0"
                NUMWidthTextEdit.Enabled = False
            Else
                NUMWidthTextEdit.Enabled = True
            End If
        Else
            If Column.TipoCampo = "Numero" And NUMLinkToBookButtonEdit.Tag <> "0" And NUMLinkToBookButtonEdit.Text <> "" Then
                NUMWidthTextEdit.Enabled = False
            Else
                NUMWidthTextEdit.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Once the field already has stored data (ID_Datos other than 0), its length may grow but
    ''' never shrink. A smaller value is reverted and focus returns to the box.
    ''' </summary>
    Private Sub TXTMaxLengthSpinEdit_Leave(sender As Object, e As EventArgs) Handles TXTMaxLengthSpinEdit.Leave
        If Not Ctrl Is Nothing Then
            If IsNumeric(TXTMaxLengthSpinEdit.Text.Trim()) Then
                If Ctrl.ID_Datos <> 0 Then
                    ' The text is compared numerically with Longitud by late binding. With
                    ' Longitud 50, typing "30" reverts the box to 50, while "60" is kept.
                    If TXTMaxLengthSpinEdit.Text.Trim() < Ctrl.Longitud Then
                        MessageBox.Show("No es posible hacer más pequeño la longitud del campo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        sender.text = Ctrl.Longitud
                        sender.focus()
                        ' Leaving early skips the default below, which is not needed because the
                        ' box already holds the old length.
                        Exit Sub
                    End If
                End If
            End If
        Else
            If IsNumeric(TXTMaxLengthSpinEdit.Text.Trim()) Then
                If Column.ID_Datos <> 0 Then
                    If TXTMaxLengthSpinEdit.Text.Trim() < Column.Longitud Then
                        MessageBox.Show("No es posible hacer más pequeño la longitud del campo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        sender.text = Column.Longitud
                        sender.focus()
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' An empty or zero length becomes 50 in both Text and Tag.
        If sender.Text = "" Or sender.Text = "0" Then
            sender.Text = 50
            sender.Tag = 50
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Enter behaves like Tab. Marking the key handled stops the focused control from processing it
    ''' as well.
    ''' </summary>
    Private Sub FrmPropiedades_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then
            e.Handled = True
            Me.ProcessTabKey(True)
        End If
    End Sub

    ''' <summary>
    ''' Every printable character is swallowed, so this box can only be filled through the
    ''' validation dialog; Backspace and other control keys still pass.
    ''' </summary>
    Private Sub NUMValidationButtonEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NUMValidationButtonEdit.KeyPress
        If Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub NUMValidationButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles NUMValidationButtonEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            PerformValidationForm(sender)
        ElseIf e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Presione F4 para configurar la validación de los números que podrá capturar el usuario en este campo.")
        End If
    End Sub

    Private Sub NUMValidationButtonEdit_ButtonClick(sender As Object, e As EventArgs) Handles NUMValidationButtonEdit.ButtonClick
        PerformValidationForm(sender)
    End Sub

    ''' <summary>
    ''' Shows the validation dialog modally and, once it closes, copies its Validacion property into
    ''' the sender.
    ''' </summary>
    Private Sub PerformValidationForm(Sender As Object)
        Dim _xEBC210012 As New Forms.xEBC210012
        _xEBC210012.ShowDialog()
        Sender.Text = _xEBC210012.Validacion
    End Sub

    ''' <summary>
    ''' Same blocking as the validation box: the formula is built by picking letters from the
    ''' formula help.
    ''' </summary>
    Private Sub txtformula_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtformula.KeyPress
        If Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' F1 help applies in both modes. F4 calls the header or detail formula helper, depending on
    ''' whether Ctrl or Column is set.
    ''' </summary>
    Private Sub txtformula_KeyDown(sender As Object, e As KeyEventArgs) Handles txtformula.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Presione F4 para ver la ayuda que le permita configurar una formula que le permita llenar los datos de este campo. Ej. Campo3 = (Campo2+Campo1)/2")
        End If
        If Not Ctrl Is Nothing Then
            If e.KeyCode = Keys.F4 Then
                FormulaHelp()
            End If
        ElseIf Not Column Is Nothing Then
            If e.KeyCode = Keys.F4 Then
                FormulaHelp2()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the new field name when focus leaves it. bEnableEvents is cleared first, because
    ''' message boxes shown during validation move focus and would raise LostFocus again.
    ''' </summary>
    Private Sub txtNombre_LostFocus(sender As Object, e As EventArgs) Handles txtNombreFHA.LostFocus, NUMFieldNameTextEdit.LostFocus, TXTFieldNameTextEdit.LostFocus, SINOFieldNameTextEdit.LostFocus
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' bSalir is set while the form closes, so names are not validated during shutdown.
                If Not bSalir Then
                    If Not Ctrl Is Nothing Then
                        ' The reserved-name check runs only when the duplicate check returns
                        ' False; the empty branches just chain the two checks.
                        If Valida_NoDuplicarNombre(Ctrl, True, sender) Then
                        ElseIf ValidaNombresReservados(sender) Then
                        End If
                    Else
                        If Valida_NoDuplicarNombre(Column, False, sender) Then
                        ElseIf ValidaNombresReservados(sender) Then
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("LoadDataBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                ' Restoring the flag and cursor in Finally keeps later LostFocus events working
                ' even after an exception.
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub FrmPropiedades_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' Marks the closing so that LostFocus events raised while the form shuts down skip name
        ' validation.
        bSalir = True
    End Sub

    ''' <summary>
    ''' While the name box is enabled and the field is neither in a view nor virtual, each change of
    ''' the description rebuilds the field name. Any name typed by hand is replaced on the next
    ''' keystroke in the description.
    ''' </summary>
    Private Sub txtdescripcionCVE_TextChanged(sender As Object, e As EventArgs) Handles CVEDescriptionTextEdit.TextChanged
        If CVEFieldNameTextEdit.Enabled And Not esVista_ And Not esVirtual_ Then
            CVEFieldNameTextEdit.Text = Genera_Nombre(CVEDescriptionTextEdit)
        End If
    End Sub

    ''' <summary>
    ''' Same rule for date fields.
    ''' </summary>
    Private Sub txtdescripcionFHA_TextChanged(sender As Object, e As EventArgs) Handles txtdescripcionFHA.TextChanged
        If txtNombreFHA.Enabled And Not esVista_ And Not esVirtual_ Then
            txtNombreFHA.Text = Genera_Nombre(txtdescripcionFHA)
        End If
    End Sub

    ''' <summary>
    ''' Same rule for number fields; here the sender is the description box itself.
    ''' </summary>
    Private Sub txtdescripcionNUM_TextChanged(sender As Object, e As EventArgs) Handles NUMDescriptionTextEdit.TextChanged
        If NUMFieldNameTextEdit.Enabled And Not esVista_ And Not esVirtual_ Then
            NUMFieldNameTextEdit.Text = Genera_Nombre(sender)
        End If
    End Sub

    ''' <summary>
    ''' Same rule for text fields.
    ''' </summary>
    Private Sub TXTDescriptionTextEdit_TextChanged(sender As Object, e As EventArgs) Handles TXTDescriptionTextEdit.TextChanged
        If TXTFieldNameTextEdit.Enabled And Not esVista_ And Not esVirtual_ Then
            TXTFieldNameTextEdit.Text = Genera_Nombre(TXTDescriptionTextEdit)
        End If
    End Sub

    ''' <summary>
    ''' Same rule for yes/no fields.
    ''' </summary>
    Private Sub TXTDescriptionSINO_TextChanged(sender As Object, e As EventArgs) Handles txtDescripcionSINO.TextChanged
        If SINOFieldNameTextEdit.Enabled And Not esVista_ And Not esVirtual_ Then
            SINOFieldNameTextEdit.Text = Genera_Nombre(txtDescripcionSINO)
        End If
    End Sub

    ''' <summary>
    ''' F1 on any description box explains the label, with an example.
    ''' </summary>
    Private Sub txtdescripcionCVE_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdescripcionFHA.KeyDown, CVEDescriptionTextEdit.KeyDown, NUMDescriptionTextEdit.KeyDown, TXTDescriptionTextEdit.KeyDown, txtDescripcionSINO.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Escriba un nombre de etiqueta. La etiqueta es el nombre con el cual los usuarios identifican su nuevo campo." & vbNewLine & "Ej. Habitacion: ")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the mandatory combos explains that the value must be entered before saving.
    ''' </summary>
    Private Sub cboObligatorio_Keydown(sender As Object, e As KeyEventArgs) Handles CVEIsMandatoryComboBoxEdit.KeyDown, NUMMandatoryComboBoxEdit.KeyDown, TXTMandatoryComboBoxEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Poner un campo como obligatorio forzará al usuario a tener que escribir algo en este campo antes de poder grabar la captura.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the hide combos explains that a hidden field still stores data.
    ''' </summary>
    Private Sub cboOculto_Keydown(sender As Object, e As KeyEventArgs) Handles cmbvisibleFHA.KeyDown, CVEHideComboBoxEdit.KeyDown, NUMHideComboBoxEdit.KeyDown, TXTHideComboBoxEdit.KeyDown, SINOHideComboBoxEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Ocultar un campo le permitirá hacer que el usuario no pueda ver este campo aún y cuando este exista y guarde información.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the capture-order boxes explains that lower numbers are captured first.
    ''' </summary>
    Private Sub txtOrdenCaptura_Keydown(sender As Object, e As KeyEventArgs) Handles txttabindexFHA.KeyDown, CVETabIndexSpinEdit.KeyDown, NUMTabIndexSpinEdit.KeyDown, TXTTabindexSpinEdit.KeyDown, SINOTabIndexSpinEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Deberá escribir un número que indica cual es la prioridad y orden para capturar los campos. 0 es la prioridad más alta, 4 se captura antes que 8, pero después que 2.")
        End If

    End Sub

    ''' <summary>
    ''' F1 on the width boxes explains that the width is in pixels.
    ''' </summary>
    Private Sub txtAncho_Keydown(sender As Object, e As KeyEventArgs) Handles CVEWidthTextEdit.KeyDown, NUMWidthTextEdit.KeyDown, TXTWidthSpinEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Escriba un número que indique el ancho en pixeles de la caja de texto que se usará para la captura.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the maximum-length box explains the limit, with an example of 4 characters.
    ''' </summary>
    Private Sub txtLongitud_Keydown(sender As Object, e As KeyEventArgs) Handles TXTMaxLengthSpinEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Escriba un número que indique la cantidad máxima de caracteres que el usuario podrá escribir en este campo. Ejemplo: 4, el usuario solo podrá escribir 4 caracteres.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the read-only combos explains that the field is shown but disabled.
    ''' </summary>
    Private Sub cmbSoloLectura_Keydown(sender As Object, e As KeyEventArgs) Handles cmbSoloLecturaFHA.KeyDown, CVEReadOnlyComboBoxEdit.KeyDown, NUMReadOnlyComboBoxEdit.KeyDown, TXTReadOnlyComboBoxEdit.KeyDown, SINOReadOnlyComboBoxEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Poner el campo como solo lectura hará que el usuario pueda ver el contenido de este campo pero no podrá modificarlo. El campo le aparece deshabilitado.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the name boxes explains that the name is the database column the field updates.
    ''' </summary>
    Private Sub txtNombre_Keydown(sender As Object, e As KeyEventArgs) Handles txtNombreFHA.KeyDown, CVEFieldNameTextEdit.KeyDown, NUMFieldNameTextEdit.KeyDown, TXTFieldNameTextEdit.KeyDown, SINOFieldNameTextEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Escribe el nombre de la columna de la base de datos a la cual estará relacionado. Este campo actualizará siempre esta columna de la base de datos.")
        End If
    End Sub

#Region "Help on double-click and F1, Leave"

    ''' <summary>
    ''' A double-click opens the same help as F4 in each of these boxes.
    ''' </summary>
    Private Sub txtAyudas_DoubleClick(sender As Object, e As EventArgs) Handles txtayudaCVE.DoubleClick, txtayudaTXT.DoubleClick, txtAyudaNum.DoubleClick, txttablapasswordCVE.DoubleClick
        ' Opens the same lookup that F4 gives each of these boxes.
        AyudaF4(sender)
    End Sub

    ''' <summary>
    ''' Double-clicking a filter-field box opens its field lookup.
    ''' </summary>
    Private Sub txtcampofiltro_DoubleClick(sender As Object, e As EventArgs) Handles txtcampofiltroCVE.DoubleClick, txtcampofiltroTXT.DoubleClick, txtcampofiltroNUM.DoubleClick
        CampoFiltro(sender)
    End Sub

    ''' <summary>
    ''' Double-clicking a binding-table box lists the books, as TablaBinding does.
    ''' </summary>
    Private Sub txttabbng_DoubleClick(sender As Object, e As EventArgs) Handles txttablabindingCVE.DoubleClick, txttablabindingNUM.DoubleClick, txttablabindingFHA.DoubleClick, txtTablaBindingTXT.DoubleClick, SINOImportationBookTextEdit.DoubleClick
        TablaBinding(sender)
    End Sub

    ''' <summary>
    ''' Uses the same Servidor rule as F4 on these boxes.
    ''' </summary>
    Private Sub txtcampobinding_DoubleClick(sender As Object, e As EventArgs) Handles txtnomCampoTXT.DoubleClick, txtnomcampoCVE.DoubleClick, txtnomcampoNUM.DoubleClick, txtnomCampoFHA.DoubleClick, SINOImportationFieldNameTextEdit.DoubleClick
        If Servidor = "" Then
            GetBindingHeaderFieldHelp(sender)
        Else
            CampoBindingBV(sender)
        End If
    End Sub

    ''' <summary>
    ''' Header fields and detail columns list their number fields from different places.
    ''' </summary>
    Private Sub txtformula_DoubleClick(sender As Object, e As EventArgs) Handles txtformula.DoubleClick
        If Not Ctrl Is Nothing Then
            FormulaHelp()
        ElseIf Not Column Is Nothing Then
            FormulaHelp2()
        End If
    End Sub

    ''' <summary>
    ''' Function and validation boxes share one list of special functions.
    ''' </summary>
    Private Sub txtFuncionEsp_DoubleClick(sender As Object, e As EventArgs) Handles txtFuncionEspCVE.DoubleClick, txtFuncionEspFHA.DoubleClick, txtFuncionEspNUM.DoubleClick, txtFuncionEspTXT.DoubleClick, SINOSpecialFunctionTextEdit.DoubleClick,
        txtValidaEspCVE.DoubleClick, txtValidaEspFHA.DoubleClick, txtValidaEspNUM.DoubleClick, txtValidaEspTXT.DoubleClick, SINOSpecialValidationTextEdit.DoubleClick
        SpecialFunctionHelp(sender)
    End Sub

    ''' <summary>
    ''' F4 opens the special-function list; F1 explains when the function runs.
    ''' </summary>
    Private Sub txtFuncionEsp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtFuncionEspCVE.KeyDown, txtFuncionEspFHA.KeyDown, txtFuncionEspNUM.KeyDown, txtFuncionEspTXT.KeyDown, SINOSpecialFunctionTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            SpecialFunctionHelp(sender)
        ElseIf e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Presione F4 para elegir la función especial que se ejecutará con este campo (F12 o al validar el dato).")
        End If
    End Sub

    ''' <summary>
    ''' Same list as the function boxes, but F1 describes validating the captured value.
    ''' </summary>
    Private Sub txtValidaEsp_KeyDown(sender As Object, e As KeyEventArgs) Handles txtValidaEspCVE.KeyDown, txtValidaEspFHA.KeyDown, txtValidaEspNUM.KeyDown, txtValidaEspTXT.KeyDown, SINOSpecialValidationTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            SpecialFunctionHelp(sender)
        ElseIf e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Presione F4 para elegir la función especial que validará el dato capturado en este campo.")
        End If
    End Sub

    Private Sub txtParametros_DoubleClick(sender As Object, e As EventArgs) Handles txtCVEParametrosEntrada.DoubleClick, txtCVEParametrosSalida.DoubleClick, txtFHAParametrosEntrada.DoubleClick, txtFhaParametrosSalida.DoubleClick,
        txtNUMParametrosEntrada.DoubleClick, txtNUMParametrosSalida.DoubleClick, txtTXTParametrosEntrada.DoubleClick, txtTXTParametrosSalida.DoubleClick, SINOInParameterTextEdit.DoubleClick
        ' Each pick appends one field name to the parameter list.
        ParametersHelp(sender)
    End Sub

    ''' <summary>
    ''' F1 on the documentation boxes explains that this text is shown to the user during capture.
    ''' </summary>
    Private Sub txtDocumentacion_KeyDown(sender As Object, e As KeyEventArgs) Handles CVEDocumentationMemoEdit.KeyDown, NUMDocumentationMemoEdit.KeyDown, SINODocumentationMemoEdit.KeyDown, TXTDocumentationMemoEdit.KeyDown, txtDocumentacionFHA.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Escriba la documentación del campo. Es el texto de ayuda que verá el usuario al capturar este campo.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the text default box explains that the value starts a new document.
    ''' </summary>
    Private Sub txtValorDefault_KeyDown(sender As Object, e As KeyEventArgs) Handles TXTDefaultValueTextEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Escriba el valor con el que inicia este campo en un documento nuevo.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the unique combos explains that two documents may not share the value.
    ''' </summary>
    Private Sub cmbUnico_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbUnicoNUM.KeyDown, cmbunicoCVE.KeyDown, cmbunicoTXT.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Un campo único no permite que dos documentos tengan el mismo valor en este campo.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the key-field combos explains that key fields appear in the document help.
    ''' </summary>
    Private Sub cmbcampollave_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbcampollaveCVE.KeyDown, cmbcampollaveFHA.KeyDown, cmbcampollaveNUM.KeyDown, cmbcampollaveTXT.KeyDown, SINOIsKeyFieldComboBoxEdit.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Indique si este campo forma parte de la llave del documento. Los campos llave se muestran en la ayuda de documentos.")
        End If
    End Sub

    ''' <summary>
    ''' F1 on the parent-field combos explains how the parent filters this field's help.
    ''' </summary>
    Private Sub cmbcampopadre_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbcampopadreCVE.KeyDown, cmbcampopadreNUM.KeyDown, cmbcampopadreTXT.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Elija el campo padre: su valor filtra la ayuda de este campo por el campo filtro.")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves four combos and tells them apart by reference; the final Else covers the
    ''' multiline combo.
    ''' </summary>
    Private Sub cmbOpciones_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbPasswordCVE.KeyDown, cmbmultiple.KeyDown, TXTIsEmailComboBoxEdit.KeyDown, TXTMultilineComboBoxEdit.KeyDown
        If e.KeyCode <> Keys.F1 Then Exit Sub
        If sender Is cmbPasswordCVE Then
            ayudaF1_(sender, "Un campo de contraseña oculta lo que se captura y lo valida contra la tabla de contraseñas elegida.")
        ElseIf sender Is cmbmultiple Then
            ayudaF1_(sender, "Una ayuda múltiple permite elegir varios valores de la ayuda para este campo.")
        ElseIf sender Is TXTIsEmailComboBoxEdit Then
            ayudaF1_(sender, "Indique si este campo guarda una dirección de correo electrónico.")
        Else
            ayudaF1_(sender, "Un campo multilínea permite capturar varias líneas de texto.")
        End If
    End Sub

    Private Sub txtordencalculo_KeyDown(sender As Object, e As KeyEventArgs) Handles txtordencalculo.KeyDown
        If e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Escriba un número que indique el orden en que se calcula la fórmula de este campo respecto de los demás campos calculados.")
        End If
    End Sub

    Private Sub NUMLinkToViewButtonEdit_ButtonClick(sender As Object, e As EventArgs) Handles NUMLinkToViewButtonEdit.ButtonClick
        ' The button opens the list of views for the linked book.
        CLS_BasicHelps.ViewHelp(sender)
    End Sub

    ''' <summary>
    ''' F4 opens the same view list as the button.
    ''' </summary>
    Private Sub NUMLinkToViewButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles NUMLinkToViewButtonEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            CLS_BasicHelps.ViewHelp(sender)
        ElseIf e.KeyCode = Keys.F1 Then
            ayudaF1_(sender, "Teclea F4 para seleccionar la vista con la que se abrirá el book ligado.")
        End If
    End Sub

    Private Sub NUMDisplayFormatButtonEdit_ButtonClick(sender As Object, e As EventArgs) Handles NUMDisplayFormatButtonEdit.ButtonClick
        ' Shows each offered format beside its result for 1234.5678 in the current culture. For
        ' example, "0000" gives "1235", and "n2" gives "1,234.57" under a culture that uses the
        ' comma for thousands.
        Dim dtFormats As New DataTable("Formatos")
        dtFormats.Columns.Add("Formato")
        dtFormats.Columns.Add("Ejemplo")
        For Each sFormat As String In New String() {"n0", "n2", "n4", "c2", "p2", "#,##0.00", "0000"}
            dtFormats.Rows.Add(sFormat, (1234.5678).ToString(sFormat))
        Next
        Dim drFormat As DataRow = ayudaF4x_(dtFormats, sender.Text, "Formatos numéricos", "Formato", "Formato", "Ejemplo", "Ejemplo", "", "", "", "")
        ' The format string, not the sample, is written back into the box.
        If drFormat IsNot Nothing Then sender.Text = drFormat("Formato")
    End Sub

    ''' <summary>
    ''' The default of a number field must be a number.
    ''' </summary>
    Private Sub NUMDefaultValueTextEdit_Leave(sender As Object, e As EventArgs) Handles NUMDefaultValueTextEdit.Leave
        ' An empty default is allowed; a non-numeric one is cleared after the warning. IsNumeric
        ' follows the current culture.
        If NUMDefaultValueTextEdit.Text.Trim <> "" AndAlso Not IsNumeric(NUMDefaultValueTextEdit.Text.Trim) Then
            MessageBox.Show("El valor por omisión de un campo numérico debe ser un número.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            NUMDefaultValueTextEdit.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The default of a text field cannot be longer than the field.
    ''' </summary>
    Private Sub TXTDefaultValueTextEdit_Leave(sender As Object, e As EventArgs) Handles TXTDefaultValueTextEdit.Leave
        ' The check runs only when the maximum length is numeric. With a maximum of 4, the default
        ' "ABCDEF" is cut to "ABCD".
        If IsNumeric(TXTMaxLengthSpinEdit.Text) AndAlso TXTDefaultValueTextEdit.Text.Length > CInt(TXTMaxLengthSpinEdit.Text) Then
            MessageBox.Show("El valor por omisión es más largo que el campo.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TXTDefaultValueTextEdit.Text = TXTDefaultValueTextEdit.Text.Substring(0, CInt(TXTMaxLengthSpinEdit.Text))
        End If
    End Sub

    ''' <summary>
    ''' The description doubles as the field's documentation while the user has written none.
    ''' </summary>
    Private Sub txtDescripcion_Leave(sender As Object, e As EventArgs) Handles CVEDescriptionTextEdit.Leave, NUMDescriptionTextEdit.Leave, TXTDescriptionTextEdit.Leave, txtDescripcionSINO.Leave, txtdescripcionFHA.Leave
        ' Maps each description box to the documentation box of the same field type; the final
        ' Else covers the date field.
        Dim oDocumentation As Control
        If sender Is CVEDescriptionTextEdit Then
            oDocumentation = CVEDocumentationMemoEdit
        ElseIf sender Is NUMDescriptionTextEdit Then
            oDocumentation = NUMDocumentationMemoEdit
        ElseIf sender Is TXTDescriptionTextEdit Then
            oDocumentation = TXTDocumentationMemoEdit
        ElseIf sender Is txtDescripcionSINO Then
            oDocumentation = SINODocumentationMemoEdit
        Else
            oDocumentation = txtDocumentacionFHA
        End If
        ' Only an empty documentation box is filled, so text the user wrote there is never
        ' overwritten.
        If oDocumentation.Text.Trim = "" Then oDocumentation.Text = CType(sender, Control).Text.Trim
    End Sub

    ''' <summary>
    ''' Lists the available special functions (xBook) and puts the chosen one in the box.
    ''' </summary>
    Private Sub SpecialFunctionHelp(ByVal TextBoxCtrl As Object)
        Try
            ' The list depends on the license code, which must convert to an integer or the catch
            ' reports the error.
            Dim dtFunctions As DataTable = xBook.BookEventHandlers.GetAvailableHandlers(CInt(CONFIG.LicenseCode))
            If dtFunctions Is Nothing OrElse dtFunctions.Rows.Count = 0 Then
                MessageBox.Show("No existen funciones especiales disponibles.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' When the table has more than one column, the second is shown and returned; otherwise
            ' the only one is. For columns (Id, Nombre), the box receives the chosen Nombre.
            Dim sColumn As String = dtFunctions.Columns(If(dtFunctions.Columns.Count > 1, 1, 0)).ColumnName
            Dim drFunction As DataRow = ayudaF4x_(dtFunctions, TextBoxCtrl.Text, "Funciones especiales", sColumn, "Función", "", "", "", "", "", "")
            If drFunction IsNot Nothing Then TextBoxCtrl.Text = drFunction(sColumn).ToString.Trim
        Catch ex As Exception
            MessageBox.Show("SpecialFunctionHelp: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a field of the template to the parameters of the special function; the parameters are
    ''' field names separated by a space.
    ''' </summary>
    Private Sub ParametersHelp(ByVal TextBoxCtrl As Object)
        Try
            ' Uses the template of the edited header field, or of the detail column when Ctrl is
            ' not set.
            Dim iTemplateId As Integer = If(Ctrl IsNot Nothing, Ctrl.ID_Plantilla, Column.ID_Plantilla)
            ' A throwaway TextBox receives the pick, so the parameter box can be appended to
            ' instead of overwritten.
            Dim oPicked As New TextBox
            CLS_BasicHelps.FieldHelp(oPicked, iTemplateId, "E", True)
            If oPicked.Tag IsNot Nothing AndAlso oPicked.Tag.ToString <> "" Then
                ' Appends with one space and trims the result. An empty box given B becomes "B",
                ' and "A" given B becomes "A B".
                TextBoxCtrl.Text = (TextBoxCtrl.Text.ToString.Trim & " " & oPicked.Tag.ToString).Trim
            End If
        Catch ex As Exception
            MessageBox.Show("ParametersHelp: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Formula help of a header field: lists the letters of the other number fields of the header
    ''' and adds the chosen one to the formula.
    ''' </summary>
    Private Sub FormulaHelp()
        Dim dtLetters As New DataTable("Letras")
        dtLetters.Columns.Add("Letra")
        dtLetters.Columns.Add("Campo")
        ' The header panel may be a TabControl, in which case every page is scanned, or a plain
        ' container scanned directly.
        Dim oContainers As New List(Of Control)
        If TypeOf PnlEncabezado Is TabControl Then
            For Each oPage As TabPage In CType(PnlEncabezado, TabControl).TabPages
                oContainers.Add(oPage)
            Next
        ElseIf PnlEncabezado IsNot Nothing Then
            oContainers.Add(PnlEncabezado)
        End If
        For Each oContainer As Control In oContainers
            ' Only direct children of each page or panel are checked. The field being edited is
            ' left out, so it cannot refer to itself.
            For Each oLocal As Control In oContainer.Controls
                Dim oField As CLS_Controles = TryCast(oLocal, CLS_Controles)
                ' Only number fields can take part in a formula, and the type is upper-cased
                ' before comparing.
                If oField IsNot Nothing AndAlso oField IsNot Ctrl AndAlso oField.TipoCampo.Trim.ToUpper = "NUMERO" Then dtLetters.Rows.Add(oField.Letra, oField.Descripcion)
            Next
        Next
        AddFormulaLetter(dtLetters)
    End Sub

    ''' <summary>
    ''' Formula help of a detail column: lists the letters of the other number columns of the detail
    ''' and adds the chosen one to the formula.
    ''' </summary>
    Private Sub FormulaHelp2()
        Dim dtLetters As New DataTable("Letras")
        dtLetters.Columns.Add("Letra")
        dtLetters.Columns.Add("Campo")
        ' Walks every column style of the detail grid. The edited column is skipped, and only
        ' number columns are offered.
        If dgDetalle IsNot Nothing Then
            For Each oStyle As DataGridTableStyle In dgDetalle.TableStyles
                For Each oColumnStyle As DataGridColumnStyle In oStyle.GridColumnStyles
                    Dim oColumn As CLS_TextBoxColumn = TryCast(oColumnStyle, CLS_TextBoxColumn)
                    If oColumn IsNot Nothing AndAlso oColumn IsNot Column AndAlso oColumn.TipoCampo.Trim.ToUpper = "NUMERO" Then dtLetters.Rows.Add(oColumn.Letra, oColumn.Descripcion)
                Next
            Next
        End If
        AddFormulaLetter(dtLetters)
    End Sub

    ''' <summary>
    ''' Shared by both formula helpers. It warns when there are no candidates; otherwise it appends
    ''' the chosen letter.
    ''' </summary>
    Private Sub AddFormulaLetter(ByVal dtLetters As DataTable)
        If dtLetters.Rows.Count = 0 Then
            MessageBox.Show("No existen otros campos numéricos para la fórmula.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim drLetter As DataRow = ayudaF4x_(dtLetters, "", "Campos para la fórmula", "Letra", "Letra", "Campo", "Campo", "", "", "", "")
        ' The letter is appended with no separator, so a formula "(A+" given B becomes "(A+B".
        If drLetter IsNot Nothing Then txtformula.Text &= drLetter("Letra").ToString.Trim
    End Sub

#End Region

End Class
End Namespace
