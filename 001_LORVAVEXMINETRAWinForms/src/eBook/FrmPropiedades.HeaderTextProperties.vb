' Moves a text field's settings between the control being edited (Ctrl) and this properties form,
' in both directions, depending on the Leer flag. Reading fills the editors from Ctrl and resolves
' any binding recorded in the dbTAB_EST catalog. Writing first finds or creates that catalog row,
' then copies every editor back into Ctrl. The connection fields Servidor, BaseDatos, Usuario,
' Password and TipoBD are set while reading and used while writing, so the write branch depends on
' an earlier read of the same Ctrl. Both branches run inside one handler that reports any error in
' a dialog.
Imports System.Drawing
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.Foundation.Presentation.eBook.LinksForms
Imports LORVAVEX.MINETRA.Foundation.Presentation.Windows.Interface

Namespace eBook
Partial Public Class FrmPropiedades

#Region " PROPIEDADES DE TEXTO "
    ''' <summary>
    ''' With Leer True, the editors are loaded from Ctrl; with Leer False, Ctrl is updated from the
    ''' editors and its visibility is applied last.
    ''' </summary>
    Private Sub PropiedadesTexto(ByVal Leer As Boolean)
        Try
            If Leer Then
                If Ctrl.Tabla_BNG <> 0 Then
                    ' Tabla_BNG holds the TAB_ID of a dbTAB_EST row that describes the binding, so
                    ' a value of zero means the field has no binding.
                    Dim goData As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim goResultado As New DataSet("Ds")
                    goData.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & CStr(Ctrl.Tabla_BNG))
                    goData.DataAdapter.Fill(goResultado, "TabEst")

                    If goResultado.Tables("TabEst").Rows.Count > 0 Then
                        ' A non-blank SERVIDOR marks a binding to an external database; otherwise
                        ' the binding points to a local book.
                        If Not goResultado.Tables("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value) AndAlso goResultado.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim <> "" Then
                            ' Removes the "BookVirual-" prefix, which is 11 characters and is
                            ' added when this kind of row is written. For example,
                            ' "BookVirual-Ventas" (17 characters) gives ToCharArray(11, 6), which
                            ' is "Ventas".
                            Dim DES As Char() = goResultado.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, goResultado.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11)
                            txtTablaBindingTXT.Text = New String(DES)
                            ' Tag keeps the column name (CAMPO1) and Text keeps the caption
                            ' (HEADER1). The local write path saves the Tag as CAMPO1, while the
                            ' external path saves the Text.
                            txtnomCampoTXT.Tag = goResultado.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomCampoTXT.Text = goResultado.Tables("TabEst").Rows(0).Item("HEADER1").Trim

                            ' These values are kept in form fields so that the write branch can
                            ' copy them into a new catalog row.
                            Servidor = goResultado.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim
                            BaseDatos = goResultado.Tables("TabEst").Rows(0).Item("BASEDATOS").Trim
                            Usuario = goResultado.Tables("TabEst").Rows(0).Item("USUARIO").Trim
                            Password = goResultado.Tables("TabEst").Rows(0).Item("PASSWORD").Trim
                            TipoBD = goResultado.Tables("TabEst").Rows(0).Item("TIPOBD").Trim
                        Else
                            ' Removes the 8-character "Binding-" prefix that the write branch
                            ' adds. If DESCRIP is shorter than its prefix, ToCharArray throws and
                            ' the outer handler shows the error.
                            Dim DES As Char() = goResultado.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, goResultado.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8)
                            txtTablaBindingTXT.Text = New String(DES)

                            Dim oBook As New BusinessLayer.CLS_Book
                            ' The book id placed in Tag is later used to load the book's table
                            ' names and to build the CLAVE key.
                            txtTablaBindingTXT.Tag = oBook.GetBookId(goResultado.Tables("TabEst").Rows(0).Item("TABNOM").ToString.Trim)
                            txtnomCampoTXT.Tag = goResultado.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomCampoTXT.Text = goResultado.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                        End If
                    End If

                End If
                If Ctrl.Configuracion <> 0 Then
                    Dim daAyuda As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim dsAyuda As New DataSet("Ds")
                    daAyuda.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & CStr(Ctrl.Configuracion))
                    daAyuda.DataAdapter.Fill(dsAyuda, "TabEst")

                    If dsAyuda.Tables("TabEst").Rows.Count > 0 Then
                        txtayudaTXT.Text = dsAyuda.Tables("TabEst").Rows(0).Item("DESCRIP").Trim
                        txtayudaTXT.Tag = dsAyuda.Tables("TabEst").Rows(0).Item("TAB_ID")
                    End If
                End If
                TXTDescriptionTextEdit.Text = Ctrl.Descripcion.Trim
                ' The stored strings such as "0" or "1" are converted implicitly to indexes. The
                ' write branch stores CStr(SelectedIndex), so the value survives a round trip.
                TXTMandatoryComboBoxEdit.SelectedIndex = Ctrl.Obligatorio.Trim
                TXTSearchFieldComboBoxEdit.SelectedIndex = Ctrl.esCampoBase.Trim
                cmbunicoTXT.SelectedIndex = Ctrl.Duplicado.Trim
                cmbmultiple.SelectedIndex = Ctrl.Multiple.Trim
                TXTTabindexSpinEdit.Text() = CStr(Ctrl.TabIndex)
                TXTWidthSpinEdit.Text() = CStr(Ctrl.Width)
                cmbcampollaveTXT.SelectedIndex = cmbcampollaveTXT.FindString(Ctrl.Es_Campo_Llave_BNG.Trim)
                TXTHideComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.Oculto.Trim, "Si", True) = 0, 1, 0)
                TXTactualizacheckaComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.ActualizaChecka.Trim, "Si", True) = 0, 0, 1)
                TXTMultilineComboBoxEdit.SelectedIndex = IIf(Ctrl.Multilinea, 1, 0)
                TXTIsEmailComboBoxEdit.SelectedIndex = Ctrl.FieldIsEmail
                TXTReadOnlyComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.SoloLectura.Trim, "Si", True) = 0, 1, 0)

                cmbcampopadreTXT.SelectedValue = Ctrl.Campo_Padre
                txtcampofiltroTXT.Text = Ctrl.Campo_Filtro.Trim
                TXTMaxLengthSpinEdit.Text() = CStr(Ctrl.Longitud)
                cmbRelacionalTXT.SelectedIndex = Ctrl.Relacional.Trim
                TXTFieldNameTextEdit.Text = Ctrl.Nombre
                TXTDocumentationMemoEdit.Text = Ctrl.Documentacion
                txtValidaEspTXT.Text = Ctrl.ValidacionEspecial
                txtFuncionEspTXT.Text = Ctrl.FuncionEspecial
                cboFuncionAutomTXT.SelectedIndex = cboFuncionAutomTXT.FindString(Ctrl.FuncionAutomatica.Trim)
                TXTDefaultValueTextEdit.Text = Ctrl.DefValue.ToString.Trim
                TXTEnvironmentVariableComboBoxEdit.SelectedIndex = CInt(Ctrl.EnvironmentVariable)
                txtTXTParametrosEntrada.Text = Ctrl.FunctionInParameters
                txtTXTParametrosSalida.Text = Ctrl.FunctionOutParameters

                ' The field name is locked when the control already has a name and a nonzero
                ' ID_Datos, or when esVista_ is set. It stays editable only for an unnamed field
                ' or one with no ID_Datos.
                If Not (TXTFieldNameTextEdit.Text.Trim = "" OrElse Ctrl.ID_Datos = 0) OrElse esVista_ Then
                    TXTFieldNameTextEdit.Enabled = False
                Else
                    TXTFieldNameTextEdit.Enabled = True
                End If
                ' File fields hide the e-mail and multiline options and the text help group, set
                ' the maximum length to 200, and shrink the form by 50 pixels to make up for the
                ' hidden rows.
                If Ctrl.TipoCampo = "ARCHIVO" Then
                    Me.TXTIsEmailLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Me.TXTMultilineLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Me.TXTMaxLengthSpinEdit.Text = 200
                    Me.TextHelpNavBarGroup.Visible = False
                    Me.Height = Me.Height - 50
                End If
            Else
                If txtTablaBindingTXT.Text <> "" And txtTablaBindingTXT.Text <> "0" Then
                    Dim daTab As PROCNASA.DataAccess.CLS_DATA
                    daTab = New PROCNASA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim datdtp As PROCNASA.DataAccess.CLS_DATA
                    datdtp = New PROCNASA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim dsTab As New DataSet("Ds")
                    Dim existeCampo As Boolean = False
                    Dim eNot = ""
                    ' An empty Servidor means the binding targets a local book, so the target
                    ' table is taken from that book.
                    If Servidor = "" Then
                        If Not txtTablaBindingTXT.Tag Is Nothing AndAlso IsNumeric(txtTablaBindingTXT.Tag.ToString.Trim) AndAlso CInt(txtTablaBindingTXT.Tag) > 0 Then
                            Dim BooksBl = New BusinessLayer.CLS_Book
                            Dim book = BooksBl.GetBook(CInt(txtTablaBindingTXT.Tag))
                            If book.HeaderTableName <> String.Empty Then
                                ' The condition 1 > 2 is never true, so Fill loads only the column
                                ' schema. That is enough to check whether the field is a column of
                                ' the header table.
                                daTab.SetDataAdapter_("SELECT * FROM " & book.HeaderTableName & " WHERE 1 > 2")
                                daTab.DataAdapter.Fill(dsTab, "ENC")
                                For Each col As DataColumn In dsTab.Tables("ENC").Columns
                                    If col.ColumnName = txtnomCampoTXT.Tag Then
                                        existeCampo = True
                                        Exit For
                                    End If
                                Next
                                ' If the column is in the header table, that table is used;
                                ' otherwise the book's detail table is assumed.
                                If existeCampo Then
                                    eNot = book.HeaderTableName
                                Else
                                    eNot = book.DetailTableName
                                End If
                            End If
                        End If
                        ' Looks for an existing catalog row with the same key ("bookId-column"),
                        ' description, table, column and caption. Single quotes are doubled so the
                        ' values fit inside the SQL literals.
                        datdtp.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(txtTablaBindingTXT.Tag & "", "'", "''") & "-" & Replace(txtnomCampoTXT.Tag & "", "'", "''") & "' AND DESCRIP = '" & "Binding-" & txtTablaBindingTXT.Text.Replace("'", "''") & "' AND TABNOM = '" & eNot.Replace("'", "''") & "' AND CAMPO1 = '" & Replace(txtnomCampoTXT.Tag & "", "'", "''") & "' AND HEADER1 = '" & txtnomCampoTXT.Text.Replace("'", "''") & "'")
                    Else
                        eNot = txtTablaBindingTXT.Text
                        ' External bindings use "BV-" plus the caption as CLAVE, and the table
                        ' text itself as TABNOM.
                        datdtp.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & "BV-" & txtnomCampoTXT.Text.Replace("'", "''") & "' AND DESCRIP = '" & "BookVirual-" & txtTablaBindingTXT.Text.Replace("'", "''") & "' AND TABNOM = '" & eNot.Replace("'", "''") & "' AND CAMPO1 = '" & txtnomCampoTXT.Text.Replace("'", "''") & "' AND HEADER1 = '" & txtnomCampoTXT.Text.Replace("'", "''") & "'")
                    End If

                    Try
                        ' The catalog is read or written only when a table name was resolved.
                        ' Otherwise Tabla_BNG keeps its previous value.
                        If eNot.Trim <> String.Empty Then
                            datdtp.DataAdapter.Fill(dsTab, "TabEst")
                            If dsTab.Tables("TabEst").Rows.Count = 0 Then
                                If Servidor = "" Then
                                    ' No matching row exists, so a new one is added. The adapter's
                                    ' Update inserts it, and the same filtered select is run again
                                    ' to read back the TAB_ID the database assigned.
                                    Dim Dr As DataRow = dsTab.Tables("TabEst").NewRow
                                    Dr("CLAVE") = txtTablaBindingTXT.Tag & "-" & txtnomCampoTXT.Tag
                                    Dr("DESCRIP") = "Binding-" & txtTablaBindingTXT.Text
                                    Dr("TABNOM") = eNot
                                    Dr("CAMPO1") = txtnomCampoTXT.Tag
                                    Dr("HEADER1") = txtnomCampoTXT.Text
                                    dsTab.Tables("TabEst").Rows.Add(Dr)
                                    datdtp.DataAdapter.Update(dsTab.Tables("TabEst"))
                                    dsTab.Tables("TabEst").Clear()
                                    datdtp.DataAdapter.Fill(dsTab, "TabEst")
                                    ' The refill should return only the row just inserted. If
                                    ' several rows match, the last one's TAB_ID is kept.
                                    For Each Dr In dsTab.Tables("TabEst").Rows
                                        Ctrl.Tabla_BNG = CInt(Dr("TAB_ID"))
                                        Ctrl.Nombre_Campo_BNG = txtnomCampoTXT.Tag
                                    Next
                                Else
                                    Dim Dr As DataRow = dsTab.Tables("TabEst").NewRow
                                    Dr("CLAVE") = "BV-" & txtnomCampoTXT.Text
                                    Dr("DESCRIP") = "BookVirual-" & txtTablaBindingTXT.Text
                                    Dr("TABNOM") = eNot
                                    Dr("CAMPO1") = txtnomCampoTXT.Text
                                    Dr("HEADER1") = txtnomCampoTXT.Text
                                    Dr("SERVIDOR") = Servidor
                                    Dr("BASEDATOS") = BaseDatos
                                    Dr("USUARIO") = Usuario
                                    Dr("PASSWORD") = Password
                                    Dr("TIPOBD") = TipoBD
                                    dsTab.Tables("TabEst").Rows.Add(Dr)
                                    datdtp.DataAdapter.Update(dsTab.Tables("TabEst"))
                                    dsTab.Tables("TabEst").Clear()
                                    datdtp.DataAdapter.Fill(dsTab, "TabEst")
                                    For Each Dr In dsTab.Tables("TabEst").Rows
                                        Ctrl.Tabla_BNG = CInt(Dr("TAB_ID"))
                                        Ctrl.Nombre_Campo_BNG = txtnomCampoTXT.Text
                                    Next
                                End If
                            Else
                                ' An existing matching row is reused, so saving again does not
                                ' create a duplicate catalog entry.
                                Ctrl.Tabla_BNG = CInt(dsTab.Tables("TabEst").Rows(0).Item("TAB_ID"))
                                Ctrl.Nombre_Campo_BNG = CStr(dsTab.Tables("TabEst").Rows(0).Item("CAMPO1"))
                            End If
                        End If
                    Catch ex As Exception
                        ' A failure here only skips the binding update. The remaining properties
                        ' below are still saved.
                        MessageBox.Show("No es posible hacer la importación en este campo." & vbCrLf & "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Else
                    Ctrl.Tabla_BNG = txtTablaBindingTXT.Tag
                    Ctrl.Nombre_Campo_BNG = txtnomCampoTXT.Text
                End If
                ' The search-field handling runs only when the choice differs from the value
                ' stored in Ctrl, and it runs before the other properties are copied.
                If Trim(Ctrl.esCampoBase) <> TXTSearchFieldComboBoxEdit.Text Then
                    RecorreCamposBase(TXTSearchFieldComboBoxEdit.Text, Ctrl, TXTSearchFieldComboBoxEdit.Text)
                End If

                Ctrl.Descripcion = TXTDescriptionTextEdit.Text
                Ctrl.Obligatorio = CStr(TXTMandatoryComboBoxEdit.SelectedIndex)
                Ctrl.Duplicado = CStr(cmbunicoTXT.SelectedIndex)
                Ctrl.Multiple = CStr(cmbmultiple.SelectedIndex)
                ' If the help Tag was never set, CInt(Nothing) gives 0, which makes the read
                ' branch skip the help lookup next time.
                Ctrl.Configuracion = CInt(txtayudaTXT.Tag)
                Ctrl.TabIndex = CInt(TXTTabindexSpinEdit.Text)
                Ctrl.Width = CInt(TXTWidthSpinEdit.Text)
                Ctrl.Es_Campo_Llave_BNG = cmbcampollaveTXT.GetItemText(cmbcampollaveTXT.SelectedItem)
                Ctrl.Oculto = Me.TXTHideComboBoxEdit.Text
                Ctrl.ActualizaChecka = Me.TXTactualizacheckaComboBoxEdit.Text
                Ctrl.Multilinea = TXTMultilineComboBoxEdit.SelectedIndex
                Ctrl.FieldIsEmail = TXTIsEmailComboBoxEdit.SelectedIndex
                Ctrl.SoloLectura = TXTReadOnlyComboBoxEdit.Text
                Ctrl.Campo_Padre = cmbcampopadreTXT.SelectedValue
                Ctrl.Campo_Filtro = txtcampofiltroTXT.Text
                ' A non-numeric length is ignored, so Longitud keeps its previous value.
                If IsNumeric(TXTMaxLengthSpinEdit.Text.Trim) Then
                    If Ctrl.ID_Datos <> 0 Then
                        ' For a field that already exists (ID_Datos nonzero), the length can only
                        ' grow. For example, with Longitud 50, entering "30" shows the warning and
                        ' keeps 50, while entering "80" sets 80 and flags CambiaLongitud.
                        If (TXTMaxLengthSpinEdit.Text.Trim < Ctrl.Longitud) Then
                            MessageBox.Show("No es posible hacer más pequeño la longitud del campo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Ctrl.Longitud = TXTMaxLengthSpinEdit.Text.Trim
                            Ctrl.CambiaLongitud = True
                        End If
                    Else
                        ' A field not yet created (ID_Datos zero) accepts any numeric length and
                        ' does not raise CambiaLongitud.
                        Ctrl.Longitud = TXTMaxLengthSpinEdit.Text.Trim
                    End If

                End If
                Ctrl.Relacional = cmbRelacionalTXT.SelectedIndex
                Ctrl.Nombre = TXTFieldNameTextEdit.Text
                Ctrl.Documentacion = TXTDocumentationMemoEdit.Text.Trim
                Ctrl.ValidacionEspecial = txtValidaEspTXT.Text.Trim
                Ctrl.FuncionEspecial = txtFuncionEspTXT.Text.Trim
                Ctrl.FuncionAutomatica = cboFuncionAutomTXT.GetItemText(cboFuncionAutomTXT.SelectedItem)
                Ctrl.DefValue = TXTDefaultValueTextEdit.Text.Trim
                Ctrl.EnvironmentVariable = TXTEnvironmentVariableComboBoxEdit.SelectedIndex
                Ctrl.FunctionInParameters = txtTXTParametrosEntrada.Text
                Ctrl.FunctionOutParameters = txtTXTParametrosSalida.Text

                ' Visibility is applied after Oculto is written, using the same case-insensitive
                ' "Si" test as the read branch.
                If String.Compare(Ctrl.Oculto, "Si", True) = 0 Then
                    Ctrl.OcultaControl()
                Else
                    Ctrl.MuestraControl()
                End If

            End If

        Catch ex As Exception
            ' TargetSite names the method where the exception was raised, which may be a called
            ' method rather than this one.
            MessageBox.Show(("Error en la función " & ex.TargetSite.Name & ": " & ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


#End Region

End Class
End Namespace
