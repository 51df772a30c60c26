' Edits a single accounting account record in a DevExpress form. It either creates a new account
' (TipoAltaEdicion "ALTA") or changes an existing one ("EDICION"). The caller must set Id,
' TipoAltaEdicion, BookId, DigitosCta and IsCuentaContable before the form loads, because Load
' reads them to build the account-number mask, fetch the record or its parent, and hide fields.
' Per-field Validating handlers and F4/double-click lookups check keys against the business layer
' as the user moves through the form, and the category value switches bank and grouping fields on
' or off. Saving runs FormIsValid, resolves the parent account from the number and level, copies
' the controls into CuentaInfo and passes both records to CuentaBAL.Save.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.Funciones

Namespace eBook.Forms
Public Class xEBD180010

    ''' <summary>
    ''' Field initializers run before the caller can set BookId, so this instance is built while
    ''' BookId is still 0; Load replaces it with one carrying the real book before any lookup uses
    ''' it.
    ''' </summary>
    Private CuentaBAL As New CLS_CuentaContableBAL With {.BookId = BookId}
    ''' <summary>
    ''' Holds the record being saved: the loaded account in EDICION, otherwise this empty instance,
    ''' and in both cases filled from the controls in the Save handler.
    ''' </summary>
    Private CuentaInfo As New CLS_CuentaContableInfo

    ''' <summary>
    ''' In EDICION the key of the account to edit; in ALTA the key of a parent account whose prefix
    ''' and category seed the new one.
    ''' </summary>
    Public Property Id As Integer
    Public Property TipoAltaEdicion As String
    Public Property BookId As Integer
    ''' <summary>
    ''' Exact digit count an account number must have; it drives the input mask, MaxLength and the
    ''' length check in FormIsValid.
    ''' </summary>
    Public Property DigitosCta As Integer
    ''' <summary>
    ''' When False, Load hides and disables the type, category, grouping, SAT and bank fields.
    ''' </summary>
    Public Property IsCuentaContable As Boolean

    Private Sub xSIC110010_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            FormNameBarStaticItem.Caption = Me.Name
            CuentaBAL = New CLS_CuentaContableBAL With {.BookId = BookId}
            CuentaAgrupaTextEdit.Enabled = False
            DescripcionTextEdit.Properties.MaxLength = 100

            ' Builds one "0" per digit, so DigitosCta = 6 yields the mask "000000"; a value of
            ' zero or less leaves the mask empty.
            Dim digitos As Integer = DigitosCta
            Dim masksCta As String = ""
            CuentaTextEdit.Properties.MaxLength = DigitosCta

            While digitos > 0
                masksCta = String.Format("{0}0", masksCta)
                digitos -= 1
            End While
            CuentaTextEdit.Properties.Mask.EditMask = masksCta

            ' Assigning the category Text below raises CategoriaTextEdit_EditValueChanged, which
            ' sets the enabled and visible state of the bank and grouping fields from the loaded
            ' category.
            If (TipoAltaEdicion = "EDICION" And Id > 0) Then
                CuentaInfo = CuentaBAL.GetCuentaInfo(Id)
                CuentaTextEdit.Text = CuentaInfo.CveCtaContable
                DescripcionTextEdit.Text = CuentaInfo.Descripcion
                TipoTextEdit.Text = CuentaInfo.TipoCuenta
                NivelTextEdit.Text = CuentaInfo.NivelSum
                CategoriaTextEdit.Text = CuentaInfo.CategoriaCuenta
                CuentaAgrupaTextEdit.Text = CuentaInfo.CveCtaEquivalencia
                CodigoSATTextEdit.Text = CuentaInfo.CodAgrupacionSAT
                BancoSATTextEdit.Text = CuentaInfo.CodigoBancoSAT
                CtaBeneficiarioTextEdit.EditValue = CuentaInfo.CtaBeneficiario
                CtaComplementariaTextEdit.EditValue = CuentaInfo.CveCtaComplementaria
                EsDolaresTextEdit.Checked = IIf(CuentaInfo.EsDolares, True, False)

                ' Category B accounts need the beneficiary item shown so the stored beneficiary
                ' account can be seen and edited.
                If String.Compare(CuentaInfo.CategoriaCuenta, "B", True) = 0 Then
                    CtaBeneficiarioLayoutControlItem.Visibility = LayoutVisibility.Always
                End If

                Me.CuentaTextEdit.Focus()
                ' The account number is the record's key, so it is locked once loaded; the
                ' ALTA-only duplicate check in CuentaTextEdit_Validating does not apply here.
                CuentaTextEdit.Properties.ReadOnly = True
            End If

            If TipoAltaEdicion = "ALTA" Then

                Dim parentCtaInfo As New CLS_CuentaContableInfo
                ' Id is used as a parent key here; when a record comes back, its first five
                ' characters (for example "110010001" gives "11001") and its category seed the new
                ' account.
                parentCtaInfo = CuentaBAL.GetCuentaInfo(Id)

                If Not parentCtaInfo Is Nothing Then
                    CuentaTextEdit.Text = Mid(parentCtaInfo.CveCtaContable, 1, 5)
                    CategoriaTextEdit.Text = parentCtaInfo.CategoriaCuenta
                End If

                DescripcionTextEdit.Text = ""
                If Not parentCtaInfo Is Nothing Then TipoTextEdit.Text = parentCtaInfo.TipoCuenta
                ' Level starts at "0", which FormIsValid rejects, so the user must enter a level
                ' from 1 to 8 before saving.
                NivelTextEdit.Text = "0"
                Me.CuentaTextEdit.Focus()
            End If

            ' Runs after the mode blocks so it overrides the enabled states that the category
            ' change handler set while the fields were being filled.
            If Not Me.IsCuentaContable Then
                TipoTextEdit.Enabled = False
                TipoLayoutControlItem.Visibility = LayoutVisibility.Never
                LayoutControlItem3.Visibility = LayoutVisibility.Never
                LabelTipoCuenta.Visible = False
                CategoriaTextEdit.Enabled = False
                CategoriaLayoutControlItem9.Visibility = LayoutVisibility.Never
                LabelCategoriaCuenta.Text = ""
                LabelCategoriaCuenta.Visible = False
                CuentaAgrupaTextEdit.Enabled = False
                CuentaAgrupaLayoutControlItem.Visibility = LayoutVisibility.Never
                CodigoSATTextEdit.Enabled = False
                CodigoSATLayoutControlItem.Visibility = LayoutVisibility.Never
                BancoSATTextEdit.Enabled = False
                BancoSATLayoutControlItem.Visibility = LayoutVisibility.Never
                ' Only category B keeps the beneficiary field, matching FormIsValid's requirement
                ' of a beneficiary account for bank accounts.
                If String.Compare(CategoriaTextEdit.Text, "B", True) <> 0 Then
                    CtaBeneficiarioTextEdit.Enabled = False
                    CtaBeneficiarioLayoutControlItem.Visibility = LayoutVisibility.Never
                End If
            End If

        Catch err As Exception
            MessageBox.Show("xEBD180010_Load: " + err.Message)
        End Try
    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Dim result_Save As Integer = 0

        Try

            ' FormIsValid either returns True or throws; its message is caught below and shown
            ' with the "Validación:" prefix.
            If FormIsValid() Then
                ' The parent is resolved from the typed number and level; a blank result means no
                ' account exists for the new one to hang under.
                Dim padreCuenta As String = CuentaBAL.GetCuentaPadre(CuentaTextEdit.Text, NivelTextEdit.Text)

                If padreCuenta.ToString.Trim = "" Then
                    MessageBox.Show("No se encontró Cuenta Padre, con el número de cuenta que se eligió; Cuenta no tiene a donde relacionarse, se Grabará como Nueva de Nivel 1.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' This must happen before NivelTextEdit is copied into CuentaInfo below, so
                    ' the account is saved at level 1.
                    NivelTextEdit.Text = 1
                End If

                Dim parentCtaInfo As New CLS_CuentaContableInfo
                ' The parent record is passed to Save next to the edited one; when no parent was
                ' found the lookup runs with the blank key.
                parentCtaInfo = CuentaBAL.GetCuentaInfo(padreCuenta)
                CuentaInfo.CveCtaContable = CuentaTextEdit.Text
                CuentaInfo.Descripcion = DescripcionTextEdit.Text
                CuentaInfo.TipoCuenta = TipoTextEdit.Text
                ' The level text is assigned to NivelSum through implicit conversion, which
                ' FormIsValid has already checked lies between 1 and 8.
                CuentaInfo.NivelSum = NivelTextEdit.Text
                CuentaInfo.CategoriaCuenta = CategoriaTextEdit.Text
                CuentaInfo.CveCtaEquivalencia = CuentaAgrupaTextEdit.Text
                CuentaInfo.CodAgrupacionSAT = CodigoSATTextEdit.Text
                CuentaInfo.CodigoBancoSAT = BancoSATTextEdit.Text
                CuentaInfo.CtaBeneficiario = CtaBeneficiarioTextEdit.EditValue
                CuentaInfo.CveCtaComplementaria = CtaComplementariaTextEdit.EditValue
                CuentaInfo.EsDolares = EsDolaresTextEdit.Checked
                ' A return above zero counts as success and closes the form; any other value keeps
                ' it open with the entered data.
                result_Save = CuentaBAL.Save(CuentaInfo, parentCtaInfo)

                If result_Save > 0 Then
                    MessageBox.Show("Cuenta Contable guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Me.Close()
                Else
                    MessageBox.Show("Error al grabar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

        Catch err As Exception
            Dim info As String = String.Format("{0}", err.Message)
            MessageBox.Show("Validación: " + info, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Accepts backspace, digits and the letters C, N and B in either case, and upper-cases them;
    ''' any other key becomes Chr(0) and is discarded. FormIsValid still rejects any category other
    ''' than N, B or C.
    ''' </summary>
    Private Sub CategoriaTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CategoriaTextEdit.KeyPress

        Dim cats As String() = New String() {"C", "N", "B"}

        If e.KeyChar <> ChrW(Keys.Back) AndAlso Not IsNumeric(e.KeyChar) And Not cats.Contains(e.KeyChar.ToString().ToUpper()) Then
            e.KeyChar = Chr(0)
        Else
            e.KeyChar = e.KeyChar.ToString().ToUpper()
        End If
    End Sub

    Private Sub CuentaTextEdit_EditValueChanged(sender As Object, e As EventArgs) Handles CuentaTextEdit.EditValueChanged
    End Sub

    Private Sub CuentaTextEdit_Enter(sender As Object, e As EventArgs) Handles CuentaTextEdit.Enter
    End Sub

    ''' <summary>
    ''' In ALTA, a number that already exists cancels the focus change, so the user cannot leave the
    ''' field until a free number is typed.
    ''' </summary>
    Private Sub CuentaTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CuentaTextEdit.Validating
        If (String.Compare(TipoAltaEdicion, "ALTA", True) = 0) Then

            Dim ctaInfo As CLS_CuentaContableInfo = CuentaBAL.GetCuentaInfo(sender.Text)

            If Not ctaInfo Is Nothing Then
                MessageBox.Show("La Cuenta Contable indicada ya existe; favor de elegir otra Cuenta.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub TipoTextEdit_Enter(sender As Object, e As EventArgs) Handles TipoTextEdit.Enter
        SetProgramMessage("<F4> Ayuda de Tipos de Cuenta.")
    End Sub

    Private Sub TipoTextEdit_GotFocus(sender As Object, e As EventArgs) Handles TipoTextEdit.GotFocus
        SetProgramMessage("<F4> Ayuda de Tipos de Cuenta.")
    End Sub

    Private Sub TipoTextEdit_Leave(sender As Object, e As EventArgs) Handles TipoTextEdit.Leave
        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Blocks every printable character, so the type can only be set through the lookup opened by
    ''' F4 or a double-click.
    ''' </summary>
    Private Sub TipoTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TipoTextEdit.KeyPress
        If Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TipoTextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles TipoTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            TiposDeCuentaHelp(sender)
        End If
    End Sub

    ''' <summary>
    ''' bEnableEvents is cleared while the lookup runs, so a repeated double-click is ignored;
    ''' Finally restores it and the cursor even when the lookup throws.
    ''' </summary>
    Private Sub TipoTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles TipoTextEdit.DoubleClick
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                TiposDeCuentaHelp(sender)
            Catch err As Exception
                MessageBox.Show(String.Format("FilterTextEdit_DoubleClick: {0}", err.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub TiposDeCuentaHelp(sender As Object)
        Try
            SetProgramMessage("Obteniendo la ayuda de Tipos De Cuenta.")

            Dim TiposDeCuentaBAL As New CLS_TiposDeCuentaBAL
            Dim TiposDeCuentaTable As DataTable = TiposDeCuentaBAL.GetSimpleHelpTable
            ' Columns 1 and 2 of the help table are shown under the captions "Id" and
            ' "Descripcion"; the unused column slots are passed as empty strings.
            Dim ix_TiposDeCuenta As DataRow = ayudaF4x_(TiposDeCuentaTable, "", "Ayuda de Tipos De Cuenta", TiposDeCuentaTable.Columns(1).ColumnName, "Id", TiposDeCuentaTable.Columns(2).ColumnName, "Descripcion", "", "", "", "")

            If Not ix_TiposDeCuenta Is Nothing Then
                ' Column 1 of the chosen row becomes the visible text and column 0 is kept in Tag;
                ' when no row comes back the field is left unchanged.
                sender.Text = ix_TiposDeCuenta(1).ToString.Trim
                sender.Tag = ix_TiposDeCuenta(0)
            End If

            SetProgramMessage("")
        Catch ex As Exception
            MessageBox.Show("TiposDeCuenta: " + ex.Message)
        End Try
    End Sub

    Private Sub CuentaAgrupaTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CuentaAgrupaTextEdit.Validating

        ' An empty grouping account is allowed; only a typed value is checked.
        If Not String.IsNullOrEmpty(CuentaAgrupaTextEdit.Text) Then

            Dim ctaInfo As CLS_CuentaContableInfo = CuentaBAL.GetCuentaInfo(CuentaAgrupaTextEdit.Text)

            If ctaInfo Is Nothing Then
                MessageBox.Show("La Cuenta Contable indicada No existe; favor de elegir otra Cuenta.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            Else
                ' A grouping account must exist, be category "N" and sit at level 8; for example,
                ' an "N" account at level 5 is refused and focus stays in the field.
                If ctaInfo.CategoriaCuenta <> "N" Or Not ctaInfo.NivelSum = 8 Then
                    MessageBox.Show("La Cuenta Contable de Agrupación debe ser de categoría [Normal] y de Nivel [8].", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    e.Cancel = True
                End If
            End If

        End If
    End Sub

    Private Sub CuentaAgrupaTextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles CuentaAgrupaTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            CuentaContableHelp(sender)
        End If
    End Sub

    Private Sub CuentaAgrupaTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles CuentaAgrupaTextEdit.DoubleClick

        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                CuentaContableHelp(sender)
            Catch err As Exception
                MessageBox.Show(String.Format("CuentaAgrupaTextEdit_DoubleClick: {0}", err.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub CuentaAgrupaTextEdit_GotFocus(sender As Object, e As EventArgs) Handles CuentaAgrupaTextEdit.GotFocus
        SetProgramMessage("<F4> Ayuda de Cuentas.")
    End Sub

    Private Sub CuentaAgrupaTextEdit_Leave(sender As Object, e As EventArgs) Handles CuentaAgrupaTextEdit.Leave
        SetProgramMessage("")
    End Sub

    Private Sub CuentaContableHelp(sender As Object)
        Try
            SetProgramMessage("Obteniendo la ayuda de Cuentas Contables.")
            Dim CuentaSimple As DataTable = CuentaBAL.GetSimpleHelpTable
            ' The lookup lists key, description, level and category, so the user can pick an "N"
            ' level-8 account that passes the Validating check.
            Dim ix_CuentaSimple As DataRow = ayudaF4x_(CuentaSimple, "", "Ayuda de Cuentas Contables", "CveCtaContable", "Cuenta", "Descripcion", "Descripcion", "NivelSum", "NivelSum", "CategoriaCuenta", "CategoriaCuenta")
            If Not ix_CuentaSimple Is Nothing Then
                ' The account key is stored in both Text and Tag; Validating then checks the text
                ' against the accounts of this book.
                sender.Text = ix_CuentaSimple("CveCtaContable").ToString.Trim
                sender.Tag = ix_CuentaSimple("CveCtaContable")
            End If
            SetProgramMessage("")
        Catch ex As Exception
            MessageBox.Show("CuentaContableHelp: " + ex.Message)
        End Try
    End Sub

    Private Sub CodigoSATTextEdit_GotFocus(sender As Object, e As EventArgs) Handles CodigoSATTextEdit.GotFocus
        SetProgramMessage("<F4> Ayuda de Códigos Agrupador del SAT")
    End Sub

    Private Sub CodigoSATTextEdit_Leave(sender As Object, e As EventArgs) Handles CodigoSATTextEdit.Leave
        SetProgramMessage("")
    End Sub

    Private Sub CodigoSATTextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles CodigoSATTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            CatalogoSATHelp(sender)
        End If
    End Sub

    Private Sub CodigoSATTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles CodigoSATTextEdit.DoubleClick
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                CatalogoSATHelp(sender)
            Catch err As Exception
                MessageBox.Show(String.Format("CodigoSATTextEdit_DoubleClick: {0}", err.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' An empty SAT code is allowed; a typed code must exist in the SAT grouping catalog, or focus
    ''' stays in the field.
    ''' </summary>
    Private Sub CodigoSATTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CodigoSATTextEdit.Validating
        If Not String.IsNullOrEmpty(CodigoSATTextEdit.Text) Then

            If Not CuentaBAL.ExisteCodigoCatalogoSAT(CodigoSATTextEdit.Text) Then
                MessageBox.Show("El Código Agrupador de Cuentas del SAT no existe.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub CatalogoSATHelp(sender As Object)
        Try
            SetProgramMessage("Obteniendo la ayuda de Catálogo Agrupador SAT.")
            Dim CatalogoSATTable As DataTable = CuentaBAL.GetSimpleHelpTableCatalogoSAT
            ' Shows the code and name columns; only the code is copied back, into both Text and
            ' Tag.
            Dim ix_CatalogoSAT As DataRow = ayudaF4x_(CatalogoSATTable, "", "Ayuda de Catálogo Agrupador SAT", "CodigoAgrupadorSAT", "CodigoAgrupadorSAT", "NombreCuentaSAT", "NombreCuentaSAT", "", "", "", "")
            If Not ix_CatalogoSAT Is Nothing Then
                sender.Text = ix_CatalogoSAT("CodigoAgrupadorSAT").ToString.Trim
                sender.Tag = ix_CatalogoSAT("CodigoAgrupadorSAT")
            End If
            SetProgramMessage("")
        Catch ex As Exception
            MessageBox.Show("CatalogoSATHelp: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Category B enables the bank, complementary and dollar fields and shows the beneficiary,
    ''' complementary and dollar items; C enables only the grouping account. Any other value,
    ''' including empty, disables and hides these; for example, switching from B to N hides the
    ''' beneficiary field again.
    ''' </summary>
    Private Sub CategoriaTextEdit_EditValueChanged(sender As Object, e As EventArgs) Handles CategoriaTextEdit.EditValueChanged

        BancoSATTextEdit.Enabled = (String.Compare(Me.CategoriaTextEdit.Text, "B", True) = 0)
        CtaComplementariaTextEdit.Enabled = (String.Compare(Me.CategoriaTextEdit.Text, "B", True) = 0)
        EsDolaresTextEdit.Enabled = (String.Compare(Me.CategoriaTextEdit.Text, "B", True) = 0)

        CuentaAgrupaTextEdit.Enabled = (String.Compare(Me.CategoriaTextEdit.Text, "C", True) = 0)

        If (String.Compare(CategoriaTextEdit.EditValue, "B", True) = 0) Then
            CtaBeneficiarioTextEdit.Enabled = True
            CtaBeneficiarioLayoutControlItem.Visibility = LayoutVisibility.Always
            CtaComplementariaLayoutControlItem.Visibility = LayoutVisibility.Always
            EsDolaresLayoutControlItem.Visibility = LayoutVisibility.Always
        Else
            CtaBeneficiarioTextEdit.Enabled = False
            CtaBeneficiarioLayoutControlItem.Visibility = LayoutVisibility.Never
            CtaComplementariaLayoutControlItem.Visibility = LayoutVisibility.Never
            EsDolaresLayoutControlItem.Visibility = LayoutVisibility.Never
        End If
    End Sub

    Private Sub BancoSATTextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles BancoSATTextEdit.KeyDown
        If e.KeyCode = Keys.F4 Then
            ShowBankHelp()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other double-click lookups, this one runs without the bEnableEvents guard or a
    ''' wait cursor.
    ''' </summary>
    Private Sub BancoSATTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles BancoSATTextEdit.DoubleClick
        ShowBankHelp()
    End Sub

    Private Sub BancoSATTextEdit_Enter(sender As Object, e As EventArgs) Handles BancoSATTextEdit.Enter
        SetProgramMessage("<F4> Para ayuda de Bancos.")
    End Sub

    Private Sub BancoSATTextEdit_Leave(sender As Object, e As EventArgs) Handles BancoSATTextEdit.Leave
        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' A blank bank key is allowed; a typed key must exist in the bank catalog, or focus stays in
    ''' the field.
    ''' </summary>
    Private Sub BancoSATTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles BancoSATTextEdit.Validating

        If BancoSATTextEdit.Text.Trim <> String.Empty Then

            Dim bankBal As New CLS_BankBAL
            If Not bankBal.ExisteClaveBanco(BancoSATTextEdit.Text) Then
                MessageBox.Show("La clave de banco especificada no existe.")
                e.Cancel = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Lists key, short name and company name; only the Clave value is copied into the field's
    ''' text, and Tag is left untouched.
    ''' </summary>
    Private Sub ShowBankHelp()
        Dim bankBal As New CLS_BankBAL
        Dim dtBankUnfiltered As DataTable = bankBal.GetSimpleHepTable
        Dim dtBank As DataRow = ayudaF4x_(dtBankUnfiltered, "", "Ayuda de Bancos", "Clave", "Clave", "NombreCorto", "Nombre Corto", "RazonSocial", "Razon Social", "", "")

        If Not dtBank Is Nothing Then
            BancoSATTextEdit.Text = dtBank("Clave").ToString
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure throws with a message for the user, so each save
    ''' attempt reports only one problem.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        If String.IsNullOrEmpty(DescripcionTextEdit.Text) Then Throw New Exception("El campo descripción es obligatorio.")
        If String.IsNullOrEmpty(TipoTextEdit.Text) Then Throw New Exception("El campo de Tipo es obligatorio. ")
        If String.IsNullOrEmpty(NivelTextEdit.Text) Then Throw New Exception("El campo Nivel es obligatorio.")
        If String.IsNullOrEmpty(CuentaTextEdit.Text) Then Throw New Exception("El campo de Cuenta es obligatorio.")

        ' The text is compared as a number through implicit conversion, so only 1 through 8 pass;
        ' a non-numeric level throws a cast error that the Save handler shows like a validation
        ' message.
        If NivelTextEdit.Text <= 0 OrElse NivelTextEdit.Text >= 9 Then
            Throw New Exception("El campo Nivel solo permite Numeros del 1-8.")
        End If

        ' The trimmed number must be numeric and exactly DigitosCta long; for example, with
        ' DigitosCta = 9 the five-digit "11001" seeded in ALTA is rejected until it is completed.
        If Not IsNumeric(CuentaTextEdit.Text.Trim) Or Not Len(CuentaTextEdit.Text.Trim) = DigitosCta Then
            Throw New Exception("El campo de Cuenta, favor de revisar la longitud capturada.")
        End If

        If String.IsNullOrEmpty(CategoriaTextEdit.Text) Then Throw New Exception("El campo de Categoria es obligatorio.")
        ' This comparison is case-sensitive; the KeyPress handler upper-cases typed letters so
        ' that valid input matches.
        If CategoriaTextEdit.Text = "N" Or CategoriaTextEdit.Text = "B" Or CategoriaTextEdit.Text = "C" Then
        Else
            Throw New Exception("El campo Categoría solo puede ser <N>, <B> o <C>")
        End If

        ''Banco
        If (String.Compare(CategoriaTextEdit.Text.Trim, "B", True) = 0) Then
            'Validar Datos Banco

            If BancoSATTextEdit.Text.Trim <> "" Then
                ' The bank key is checked again here because Validating only fires when the user
                ' leaves the field, and a loaded value may never have been visited.
                Dim bankBal As New CLS_BankBAL
                If Not bankBal.ExisteClaveBanco(BancoSATTextEdit.Text) Then
                    Throw New Exception("La clave de banco especificada no existe.")
                End If
            End If

            ' Bank accounts require a beneficiary account; focus moves to that field before
            ' throwing, so the user lands on it after the message.
            If String.IsNullOrEmpty(CtaBeneficiarioTextEdit.EditValue) Then
                Me.CtaBeneficiarioTextEdit.Focus()
                Throw New Exception("Debe especificar la Cuenta del Beneficiario.")
            End If
        End If

        Return True
    End Function
End Class
End Namespace
