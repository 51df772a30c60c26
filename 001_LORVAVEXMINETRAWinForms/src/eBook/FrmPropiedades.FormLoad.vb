' Sets up a field-properties dialog on load, for either a header control (Ctrl) or, when Ctrl is
' Nothing, a grid column (Column). It collects candidate fields into one table from the controls
' directly inside a header container, which may be a Panel or a TabControl's pages. In the column
' case it also adds the grid's column styles. The table is bound to the three parent-field combos,
' and the same descriptions fill the web-service list. It then shows the panel for the field type,
' resizes the form and calls the matching Propiedades routine, using the "2" variants for columns.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Namespace eBook
Partial Public Class FrmPropiedades

    ''' <summary>
    ''' Plain wrapper over the esVista_ backing field, with no validation or side effects.
    ''' </summary>
    Public Property esVista As Boolean
        Get
            Return esVista_
        End Get
        Set(ByVal value As Boolean)
            esVista_ = value
        End Set
    End Property

    ''' <summary>
    ''' Plain wrapper over esVirtual_, like esVista.
    ''' </summary>
    Public Property esVirtual As Boolean
        Get
            Return esVirtual_
        End Get
        Set(ByVal value As Boolean)
            esVirtual_ = value
        End Set
    End Property

#Region " FrmPropiedades_Load "
    ''' <summary>
    ''' Either Ctrl or Column must be set before the form loads. When Ctrl is Nothing, Column is
    ''' dereferenced at once. If it is also Nothing, the catch below reports the exception and the
    ''' dialog stays mostly unconfigured.
    ''' </summary>
    Private Sub FrmPropiedades_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The starting size is captured before any panel is shown, so each type's height
            ' change is relative to the designer size. For example, a 500-pixel-high form becomes
            ' 390 for Fecha or SINO and 550 for Numero, and stays 500 for Clave and Texto.
            Dim prevSize As System.Drawing.Size = Me.Size

            'Evitar que se muestre una PREGUNTA al usuario.
            bSalir = False

            ' Rebuilt on every load, so earlier keys never carry over. Only the Ctrl branch adds
            ' rows, each with the trimmed control name and its key number.
            dtLLAVES = New DataTable("LLAVESEXISTENTES")
            dtLLAVES.Columns.Add("CAMPO")
            dtLLAVES.Columns.Add("LLAVE")

            Dim dtFields As New DataTable("Fields")
            dtFields.Columns.Add("fieldname", GetType(String))
            dtFields.Columns.Add("fielddesc", GetType(String))
            Dim drItem As DataRow

            ' The empty first row gives the parent-field combos a blank entry whose value is the
            ' empty string.
            drItem = dtFields.NewRow
            drItem.Item("fieldname") = ""
            drItem.Item("fielddesc") = ""
            dtFields.Rows.Add(drItem)

            ' Runs in both branches, so the four environment-variable combos list the eVariable
            ' names in declaration order whatever the field type.
            For Each sVariableName As String In [Enum].GetNames(GetType(CLS_EnvironmentVariables.eVariable))
                CVEEnvironmentVariableComboBoxEdit.Properties.Items.Add(sVariableName)
                TXTEnvironmentVariableComboBoxEdit.Properties.Items.Add(sVariableName)
                FHAEnvironmentVariableComboBoxEdit.Properties.Items.Add(sVariableName)
                NumEnvironmentVariableComboBoxEdit.Properties.Items.Add(sVariableName)
            Next sVariableName

            If Not Ctrl Is Nothing Then
                Dim oLocal As Control
                Me.Text = String.Format("Propiedades de {0}", Me.Ctrl.TipoCampo)
                ' The blank item comes first, so the web-service list reads blank, then each field
                ' description in container order.
                cmbwebservice.Items.Add("")

                ' GetType equality is an exact type match. A container of a class derived from
                ' Panel or TabControl matches neither branch and contributes no fields. Likewise,
                ' only controls whose type is exactly CLS_Controles are collected.
                If GetType(Panel).Equals(PnlEncabezado.GetType()) Then
                    For Each oLocal In PnlEncabezado.Controls
                        If GetType(CLS_Controles).Equals(oLocal.GetType()) Then
                            drItem = dtFields.NewRow
                            drItem.Item("fieldname") = DirectCast(oLocal, CLS_Controles).Nombre
                            drItem.Item("fielddesc") = DirectCast(oLocal, CLS_Controles).Descripcion
                            dtFields.Rows.Add(drItem)

                            cmbwebservice.Items.Add(DirectCast(oLocal, CLS_Controles).Descripcion)

                            ' AndAlso short-circuits, so CInt is reached only for values that are
                            ' not DBNull and are numeric. A value of 3 or "3" is recorded as a
                            ' key, while 0, 6 or "abc" are not. The stored LLAVE keeps the
                            ' original esCampoBase value, not the converted integer.
                            If Not IsDBNull(DirectCast(oLocal, CLS_Controles).esCampoBase) _
                            AndAlso IsNumeric(DirectCast(oLocal, CLS_Controles).esCampoBase) _
                            AndAlso CInt(DirectCast(oLocal, CLS_Controles).esCampoBase) > 0 _
                            AndAlso CInt(DirectCast(oLocal, CLS_Controles).esCampoBase) < 6 Then
                                Dim drLlave As DataRow = dtLLAVES.NewRow
                                drLlave.Item("CAMPO") = Trim(DirectCast(oLocal, CLS_Controles).Nombre)
                                drLlave.Item("LLAVE") = DirectCast(oLocal, CLS_Controles).esCampoBase
                                dtLLAVES.Rows.Add(drLlave)
                            End If
                        End If
                    Next oLocal
                ElseIf GetType(TabControl).Equals(PnlEncabezado.GetType()) Then
                    ' Only the direct children of each tab page are examined. Controls nested in
                    ' further containers inside a page are not listed.
                    For Each oPage As TabPage In DirectCast(PnlEncabezado, TabControl).TabPages
                        For Each oLocal In oPage.Controls
                            If GetType(CLS_Controles).Equals(oLocal.GetType()) Then
                                drItem = dtFields.NewRow
                                drItem.Item("fieldname") = DirectCast(oLocal, CLS_Controles).Nombre
                                drItem.Item("fielddesc") = DirectCast(oLocal, CLS_Controles).Descripcion
                                dtFields.Rows.Add(drItem)

                                cmbwebservice.Items.Add(DirectCast(oLocal, CLS_Controles).Descripcion)

                                If Not IsDBNull(DirectCast(oLocal, CLS_Controles).esCampoBase) _
                                AndAlso IsNumeric(DirectCast(oLocal, CLS_Controles).esCampoBase) _
                                AndAlso CInt(DirectCast(oLocal, CLS_Controles).esCampoBase) > 0 _
                                AndAlso CInt(DirectCast(oLocal, CLS_Controles).esCampoBase) < 6 Then
                                    Dim drLlave As DataRow = dtLLAVES.NewRow
                                    drLlave.Item("CAMPO") = Trim(DirectCast(oLocal, CLS_Controles).Nombre)
                                    drLlave.Item("LLAVE") = DirectCast(oLocal, CLS_Controles).esCampoBase
                                    dtLLAVES.Rows.Add(drLlave)
                                End If
                            End If
                        Next
                    Next
                End If


                ' The three combos share one DataTable and the form's BindingContext, so they
                ' share a single currency position. Binding happens after all rows are added, so
                ' the lists include the blank row and every collected field.
                Me.cmbcampopadreTXT.DataSource = dtFields
                Me.cmbcampopadreTXT.DisplayMember = "fielddesc"
                Me.cmbcampopadreTXT.ValueMember = "fieldname"

                Me.cmbcampopadreCVE.DataSource = dtFields
                Me.cmbcampopadreCVE.DisplayMember = "fielddesc"
                Me.cmbcampopadreCVE.ValueMember = "fieldname"

                Me.cmbcampopadreNUM.DataSource = dtFields
                Me.cmbcampopadreNUM.DisplayMember = "fielddesc"
                Me.cmbcampopadreNUM.ValueMember = "fieldname"

                ' Totals calculation is offered only for grid columns. The column branch enables
                ' it and selects its first item.
                Me.cboCalcTots.Enabled = False

                ' Adds six text items, "0" to "5", to each search-key list. The column branch
                ' instead adds only "0" and disables these lists.
                For i As Integer = 0 To 5
                    Me.CVESearchFieldComboBoxEdit.Properties.Items.Add(i.ToString())
                    Me.TXTSearchFieldComboBoxEdit.Properties.Items.Add(i.ToString())
                    Me.cmbLlaveBookFHA.Items.Add(i.ToString())
                    Me.NUMSearchFieldComboBoxEdit.Properties.Items.Add(i.ToString())
                    Me.SINOSearchFieldComboBoxEdit.Properties.Items.Add(i.ToString())
                Next

                ' A TipoCampo matching none of these strings shows no panel, calls no routine and
                ' leaves the form at its captured size.
                If Me.Ctrl.TipoCampo = "Clave" Then
                    Me.PnlClave.Visible = True
                    Me.Size = prevSize
                    PropiedadesClave(True)

                ElseIf Me.Ctrl.TipoCampo = "Texto" OrElse Me.Ctrl.TipoCampo = "ARCHIVO" Then
                    Me.PnlTexto.Visible = True
                    Me.Size = prevSize
                    PropiedadesTexto(True)

                ElseIf Me.Ctrl.TipoCampo = "Fecha" Then
                    Me.PnlFecha.Visible = True
                    ' Date fields use a panel that needs less room, so the form loses 110 pixels
                    ' of height.
                    prevSize.Height = prevSize.Height - 110
                    Me.Size = prevSize
                    PropiedadesFecha(True)

                ElseIf Me.Ctrl.TipoCampo = "Numero" Then
                    Me.PnlNumero.Visible = True
                    ' Numbers gain 50 pixels for the extra band the existing comment mentions.
                    prevSize.Height = prevSize.Height + 50 'Agregado banda de campos atómicos
                    Me.Size = prevSize
                    PropiedadesNumero(True)

                    ' And evaluates both sides. When the field is linked to a book (Tag not "0"
                    ' and some text present), the width is forced to "0" and locked; otherwise it
                    ' stays editable.
                    If Me.NUMLinkToBookButtonEdit.Tag <> "0" And Me.NUMLinkToBookButtonEdit.Text <> "" Then
                        Me.NUMWidthTextEdit.Text = "0"
                        Me.NUMWidthTextEdit.Enabled = False
                    Else
                        Me.NUMWidthTextEdit.Enabled = True
                    End If

                ElseIf Me.Ctrl.TipoCampo = "SINO" Then
                    Me.pnlSINO.Visible = True
                    prevSize.Height = prevSize.Height - 110
                    Me.Size = prevSize
                    PropiedadesSINO(True)

                End If

            Else
                ' Column branch: the field is a grid column, so key, multi-value, multiline and
                ' e-mail settings are unavailable.
                Me.Text = String.Format("Propiedades de {0}", Me.Column.TipoCampo)
                Me.cmbwebservice.Items.Add("")
                ' "0" is the only search-key choice, and the combos are disabled so it cannot be
                ' changed.
                Me.NUMSearchFieldComboBoxEdit.Properties.Items.Add("0")
                Me.TXTSearchFieldComboBoxEdit.Properties.Items.Add("0")
                Me.cmbLlaveBookFHA.Items.Add("0")
                Me.CVESearchFieldComboBoxEdit.Properties.Items.Add("0")
                Me.SINOSearchFieldComboBoxEdit.Properties.Items.Add("0")

                Me.NUMSearchFieldComboBoxEdit.Enabled = False
                Me.TXTSearchFieldComboBoxEdit.Enabled = False
                Me.cmbLlaveBookFHA.Enabled = False
                Me.CVESearchFieldComboBoxEdit.Enabled = False
                Me.SINOSearchFieldComboBoxEdit.Enabled = False

                Me.cmbmultiple.Enabled = False
                Me.TXTMultilineComboBoxEdit.Enabled = False
                Me.TXTIsEmailComboBoxEdit.Enabled = False
                Me.cboCalcTots.Enabled = True
                Me.cboCalcTots.SelectedIndex = 0

                ' The numeric help group is made visible only here, for grid columns.
                Me.NumericHelpNavBarGroup.Visible = True


                ' Fields come from PnlParaNumero rather than PnlEncabezado, with the same
                ' exact-type matching. No key rows are added in this branch.
                If GetType(Panel).Equals(PnlParaNumero.GetType()) Then
                    For Each oLocal As Control In Me.PnlParaNumero.Controls
                        If GetType(CLS_Controles).Equals(oLocal.GetType()) Then
                            drItem = dtFields.NewRow
                            drItem.Item("fieldname") = DirectCast(oLocal, CLS_Controles).Nombre
                            drItem.Item("fielddesc") = DirectCast(oLocal, CLS_Controles).Descripcion
                            dtFields.Rows.Add(drItem)

                            cmbwebservice.Items.Add(DirectCast(oLocal, CLS_Controles).Descripcion)
                        End If
                    Next
                ElseIf GetType(TabControl).Equals(PnlParaNumero.GetType()) Then
                    For Each oPage As TabPage In DirectCast(PnlParaNumero, TabControl).TabPages
                        For Each oLocal As Control In oPage.Controls
                            If GetType(CLS_Controles).Equals(oLocal.GetType()) Then
                                drItem = dtFields.NewRow
                                drItem.Item("fieldname") = DirectCast(oLocal, CLS_Controles).Nombre
                                drItem.Item("fielddesc") = DirectCast(oLocal, CLS_Controles).Descripcion
                                dtFields.Rows.Add(drItem)
                                cmbwebservice.Items.Add(DirectCast(oLocal, CLS_Controles).Descripcion)
                            End If
                        Next
                    Next
                End If


                ' Requires at least one table style on dgDetalle. The typed loop variable means
                ' any column style that is not a CLS_TextBoxColumn raises an InvalidCastException.
                ' The catch then shows that error, and the rest of the setup is skipped.
                For Each colColumn As CLS_TextBoxColumn In dgDetalle.TableStyles(0).GridColumnStyles()
                    drItem = dtFields.NewRow
                    drItem.Item("fieldname") = colColumn.Nombre
                    drItem.Item("fielddesc") = colColumn.Descripcion
                    dtFields.Rows.Add(drItem)

                    cmbwebservice.Items.Add(colColumn.Descripcion)
                Next


                ' Bound only after the grid columns are added, so the parent-field choices hold
                ' the blank row, the PnlParaNumero fields and the grid columns.
                Me.cmbcampopadreTXT.DataSource = dtFields
                Me.cmbcampopadreTXT.DisplayMember = "fielddesc"
                Me.cmbcampopadreTXT.ValueMember = "fieldname"

                Me.cmbcampopadreCVE.DataSource = dtFields
                Me.cmbcampopadreCVE.DisplayMember = "fielddesc"
                Me.cmbcampopadreCVE.ValueMember = "fieldname"

                Me.cmbcampopadreNUM.DataSource = dtFields
                Me.cmbcampopadreNUM.DisplayMember = "fielddesc"
                Me.cmbcampopadreNUM.ValueMember = "fieldname"


                ' The "2" routines are the column counterparts of the Propiedades routines called
                ' in the Ctrl branch. The panel and size handling are the same.
                If Me.Column.TipoCampo = "Clave" Then
                    Me.PnlClave.Visible = True
                    Me.Size = prevSize
                    PropiedadesClave2(True)

                ElseIf Me.Column.TipoCampo = "Texto" OrElse Me.Column.TipoCampo = "ARCHIVO" Then
                    Me.PnlTexto.Visible = True
                    Me.Size = prevSize
                    PropiedadesTexto2(True)

                ElseIf Me.Column.TipoCampo = "Fecha" Then
                    Me.PnlFecha.Visible = True
                    prevSize.Height = prevSize.Height - 110
                    Me.Size = prevSize
                    PropiedadesFecha2(True)

                ElseIf Me.Column.TipoCampo = "SINO" Then
                    Me.pnlSINO.Visible = True
                    prevSize.Height = prevSize.Height - 110
                    Me.Size = prevSize
                    PropiedadesSINO2(True)

                ElseIf Me.Column.TipoCampo = "Numero" Then
                    Me.PnlNumero.Visible = True
                    prevSize.Height = prevSize.Height + 50
                    Me.Size = prevSize
                    PropiedadesNumero2(True)
                    ' Unlike the Ctrl branch, a linked column only disables the width box and does
                    ' not reset its text to "0".
                    If Me.NUMLinkToBookButtonEdit.Tag <> "0" And Me.NUMLinkToBookButtonEdit.Text <> "" Then
                        Me.NUMWidthTextEdit.Enabled = False
                    Else
                        Me.NUMWidthTextEdit.Enabled = True
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any failure is reported to the user instead of propagating, so the form still opens
            ' with whatever setup completed before the exception.
            MessageBox.Show(String.Format("Error en la función EC190011.FrmPropiedades_Load({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

End Class
End Namespace
