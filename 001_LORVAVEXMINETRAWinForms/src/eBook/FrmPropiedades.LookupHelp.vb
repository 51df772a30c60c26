Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Docking
Imports System.Windows.Forms

Namespace eBook
    Partial Public Class FrmPropiedades

        Private Sub txtNombreCVE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CVEFieldNameTextEdit.KeyPress, SINOFieldNameTextEdit.KeyPress

            ' A filter result of 0 rejects the key. Any other value lets the typed character
            ' through unchanged.
            Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
            KeyAscii = CaracteresValidas_Nombre(KeyAscii, sender.Text)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End Sub

        Private Sub txtNombreFHA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNombreFHA.KeyPress

            Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
            KeyAscii = CaracteresValidas_Nombre(KeyAscii, sender.Text)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End Sub

        Private Sub NUMFieldNameTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NUMFieldNameTextEdit.KeyPress

            Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
            KeyAscii = CaracteresValidas_Nombre(KeyAscii, sender.Text)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End Sub

        Private Sub TXTFieldNameTextEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TXTFieldNameTextEdit.KeyPress

            Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
            KeyAscii = CaracteresValidas_Nombre(KeyAscii, sender.Text)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End Sub

        Private Sub txtNumericos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles NUMWidthTextEdit.KeyPress, TXTWidthSpinEdit.KeyPress, _
            TXTTabindexSpinEdit.KeyPress, NUMTabIndexSpinEdit.KeyPress, txtordencalculo.KeyPress, txttablapasswordCVE.KeyPress, _
            txttabindexFHA.KeyPress, CVEWidthTextEdit.KeyPress, CVETabIndexSpinEdit.KeyPress, TXTMaxLengthSpinEdit.KeyPress, NUMDefaultValueTextEdit.KeyPress

            Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
            ' This uses the same 0-means-reject rule as the name boxes, but with the numeric
            ' filter.
            KeyAscii = SoloNumeros(KeyAscii, sender.Text)
            If KeyAscii = 0 Then
                e.Handled = True
            End If
        End Sub

        Private Sub txtAyudas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnomcampoCVE.KeyPress, txtnomCampoFHA.KeyPress, _
            txtnomcampoNUM.KeyPress, txttablabindingNUM.KeyPress, txtcampofiltroNUM.KeyPress, txtcampofiltroCVE.KeyPress, NUMLinkToBookButtonEdit.KeyPress, _
            txttablabindingCVE.KeyPress, txtayudaCVE.KeyPress, txtAyudaNum.KeyPress, txttablabindingFHA.KeyPress, txtcampofiltroTXT.KeyPress, _
            txtayudaTXT.KeyPress, SINOImportationBookTextEdit.KeyPress, txtnomCampoTXT.KeyPress, txtTablaBindingTXT.KeyPress, _
            SINOImportationFieldNameTextEdit.KeyPress, NUMLinkToViewButtonEdit.KeyPress

            ' Only control keys such as Backspace get through, so these boxes are filled by their
            ' F4/F6 helps rather than by typing.
            If Char.IsControl(e.KeyChar) = False Then
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Al advertir que un campo de captura específico es de eBook, se desplegará en la pantalla, el dialogo de selección de campo de eBook.
        ''' </summary>
        ''' <param name="sender">Nombre del control que envió el evento(TextBox)</param>
        ''' <param name="e">Datos del evento</param>
        Private Sub txtconfig_KeyDown(sender As Object, e As KeyEventArgs) Handles txtayudaCVE.KeyDown, txtayudaTXT.KeyDown, txtAyudaNum.KeyDown

            If e.KeyCode = Keys.F4 Then
                AyudaF4(sender)
            ElseIf e.KeyCode = Keys.F1 Then
                ' F1 shows guidance text only and makes no change to the field.
                PROCNASA.Funciones.ayudaF1_(sender, "Deberá seleccionar la ayuda para este campo. La ayuda le permitirá presentarle al usuario las opciones de captura para este campo.")
            End If

        End Sub
        Private Sub AyudaF4(ByVal TextBoxCtrl As Object)
            Try
                ' The Using block disposes the dialog on every path, including when the selection
                ' throws.
                Using configCampEBook = New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBC140012
                    With configCampEBook
                        If TextBoxCtrl.Tag IsNot Nothing Then
                            ' CInt on a non-numeric Tag throws, and the Catch below reports the
                            ' error.
                            .CurrentHelp = CInt(TextBoxCtrl.Tag)                        'Si es que hay un valor dentro del control, se pone en  currenthelp para que sea seleccionado en el dialogo
                        End If
                        If .ShowDialog() = DialogResult.OK Then                           'Una vez dentro verifica que haya tomado la entrada ok 
                            If .SelectedHelp IsNot Nothing Then                             'Y que la seleccionada no sea vacia o nula
                                ' The Tag keeps the help id that CampoFiltro later uses to find
                                ' the help table. The Text shows only the description.
                                TextBoxCtrl.Tag = .SelectedHelp.Id                          'Se agrega en la clave
                                TextBoxCtrl.Text = .SelectedHelp.Description                'Se agrega el SelectedHelp dentro del lugar seleccionado
                            End If
                        End If
                    End With
                End Using
            Catch ex As Exception
                ' The method prefix in the message tells this error apart from those of the other
                ' help lookups.
                MessageBox.Show("AyudaF4: " & ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Permite seleccionar un book para que con las coincidencias pueda traer la información capturada en ese book para
        ''' el campo que se este cumplimentando.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        Private Sub CampPlantilla(ByVal sender As Object, e As KeyEventArgs) Handles NUMLinkToBookButtonEdit.KeyDown
            'Muestra la ayuda para los book, en modo texto, con la descripción, para el campo lista de bloques
            If e.KeyCode = Keys.F4 Then
                'Obtiene el identificador de la tabla del book y lo almacena en el tag del campo.
                BookHelp(sender)
            ElseIf e.KeyCode = Keys.F1 Then
                PROCNASA.Funciones.ayudaF1_(sender, "Teclea F4 para seleccionar el book que mandará a llamar este campo. Funcionará como link a otro book.")

            End If

        End Sub

        ''' <summary>
        ''' Evento cambiar el estado en la pestaña de opciones (Pestaña Avanzado), en el caso de que se seleccione que el formato, es una liga a otro book
        ''' </summary>
        ''' <param name="sender">Control que despliega el cambio de estado</param>
        ''' <param name="e">Propiedad del control</param>
        Private Sub UseColorAndLinkToBook_Change(sender As Object, e As EventArgs) Handles NUMLinkToBookButtonEdit.EditValueChanged, NUMUseColorComboBoxEdit.EditValueChanged

            ' Both the link button and the color combo share this handler, so the sender's control
            ' type decides which branch runs.
            If sender.GetType Is NUMLinkToBookButtonEdit.GetType Then ''El que dispara el evento es el campo de liga a otro book
                ' A Tag of Nothing or 0 means no book is linked, which is the only state in which
                ' the color option may be used.
                If sender.Tag Is Nothing OrElse sender.Tag = 0 Then
                    Me.NUMUseColorLayoutControlItem.Enabled = True
                Else
                    Me.NUMUseColorLayoutControlItem.Enabled = False
                    ' Resetting the index raises the combo's EditValueChanged again. At index 0
                    ' that handler re-enables the link item, so the two handlers keep exactly one
                    ' of the options locked.
                    Me.NUMUseColorComboBoxEdit.SelectedIndex = 0
                End If
            Else ''El que dispara el evento es el combo de uso de color
                ' Index 1 turns color on, which removes any book link and locks the link item.
                If NUMUseColorComboBoxEdit.SelectedIndex = 1 Then
                    ' Tag is cleared before Text. Clearing the text raises the link box's own
                    ' EditValueChanged, and that handler then finds no link id and re-enables the
                    ' color option.
                    Me.NUMLinkToBookButtonEdit.Tag = Nothing
                    Me.NUMLinkToBookButtonEdit.Text = Nothing
                    Me.NUMLinkToBookLayoutControlItem.Enabled = False
                Else
                    Me.NUMLinkToBookLayoutControlItem.Enabled = True
                End If
            End If



        End Sub

        ''' <summary>
        ''' Despliega un cuadro de ayuda, para los valores, el cual es para el formato numerico, con la liga a otro book.
        ''' </summary>
        ''' <param name="sender">Control que envió el evento click</param>
        ''' <param name="e">Datos del evento</param>
        Private Sub NUMLinkToBookButtonEdit_ButtonClick(sender As Object, e As EventArgs) Handles NUMLinkToBookButtonEdit.ButtonClick
            BookHelp(sender)

        End Sub
        ''' <summary>
        ''' Al seleccionar la liga se inserta el tab_id del book y se lee para colocar sus valores
        ''' </summary>
        ''' <param name="sender"></param>
        Private Sub BookHelp(ByVal sender As Object)

            Dim objClsSql As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Dim sql As String
            Dim ret_val As Integer
            Dim DsNumeros As New DataSet("Ds_")


            Try
                ' Only active blocks ('A') with BLQxMES = 'No' and a positive initial folio are
                ' offered as books to link.
                objClsSql.SetDataAdapter_("SELECT C.*, M.Tab_enc FROM dbCONF_BLOQ C inner Join dbmaestra M on M.cve_bloq = C.CVE_BLOQ WHERE C.ESTATUS = 'A' AND C.BLQxMES = 'No' AND C.FOL_INIT > 0")
                objClsSql.DataAdapter.Fill(DsNumeros, "Bloques")

                ' Nothing here means the user closed the help without choosing a book, and in that
                ' case nothing is inserted.
                Dim dr = PROCNASA.Funciones.ayudaF4x_(DsNumeros.Tables("Bloques"), sender.Text, "Ayuda de books", "DES_BLOQ", "Books", "", "", "", "", "", "")
                If dr IsNot Nothing Then


                    '   se inserta el tab_id del bloque de documentación
                    sql = "INSERT INTO dbTAB_EST (CLAVE, DESCRIP,TABNOM) VALUES(" & "'NUM_PLLA" & TextoLiteralSql(dr("CVE_BLOQ")) & "'" & _
                                "," & "'" & dr("DES_BLOQ").Trim.Replace("'", "''") & "'" & _
                                                             "," & "'" & TextoLiteralSql(dr("TAB_ENC")) & "'" & _
                                                             ")"
                    ' This inserts a dbTAB_EST row whose CLAVE is "NUM_PLLA" followed by the block
                    ' key, so CVE_BLOQ 12 gives 'NUM_PLLA12'. The insert returns only a row count,
                    ' so the id is read back afterwards.
                    ret_val = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                    'Se lee y almacena al vapor
                    objClsSql.DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbTAB_EST WHERE CLAVE ='NUM_PLLA" & TextoLiteralSql(dr("CVE_BLOQ")) & "' AND DESCRIP = '" & dr("DES_BLOQ").Trim.Replace("'", "''") & "' AND TABNOM ='" & TextoLiteralSql(dr("TAB_ENC")) & "'"
                    ' This empties every table already filled in the set before the read-back
                    ' result is loaded.
                    DsNumeros.Clear()

                    objClsSql.DataAdapter.Fill(DsNumeros, "TABESTNUM")

                    ' Under late binding, any non-zero row count counts as True, so the link is
                    ' only stored when the row was read back.
                    If DsNumeros.Tables("TABESTNUM").Rows.Count Then
                        'Si ya se había seleccionado un id diferente a 0, advierte del cambio de book.
                        If IsNumeric(sender.Tag) AndAlso sender.Tag > 0 Then
                            MessageBox.Show("Alerta: No es recomendable cambiar el book al cual está haciendo referencia, pues los links capturados pueden mostrar información inconsistente", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If
                        sender.Tag = DsNumeros.Tables("TABESTNUM").Rows(0)("TAB_ID")

                        ' Tag is set before Text because the text change raises EditValueChanged,
                        ' and UseColorAndLinkToBook_Change must already see the new link id so
                        ' that it disables the color option.
                        sender.Text = dr("DES_BLOQ").Trim
                        ' The link id is written to the designer control when one is being edited,
                        ' and otherwise to the column.
                        If Ctrl IsNot Nothing Then
                            Ctrl.LinkToBook = DsNumeros.Tables("TABESTNUM").Rows(0)("TAB_ID")
                        Else
                            Column.LinkToBook = DsNumeros.Tables("TABESTNUM").Rows(0)("TAB_ID")
                        End If

                    End If

                End If


            Catch ex As Exception
                MessageBox.Show("Error en cargar la tabla de ayuda", "Error", MessageBoxButtons.OK)
            End Try



        End Sub

        ''' <summary>
        ''' This doubles single quotes so the value can sit inside a T-SQL string literal, turning
        ''' O'Neil into O''Neil. A Nothing or DBNull value becomes an empty string.
        ''' </summary>
        Private Shared Function TextoLiteralSql(ByVal valor As Object) As String
            Return Convert.ToString(valor).Replace("'", "''")
        End Function

        Private Sub txtcampofiltro_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcampofiltroCVE.KeyDown, txtcampofiltroTXT.KeyDown, txtcampofiltroNUM.KeyDown
            If e.KeyCode = Keys.F4 Then
                CampoFiltro(sender)
            End If
            If e.KeyCode = Keys.F1 Then
                PROCNASA.Funciones.ayudaF1_(sender, "En esta opción deberá teclear F4 para elegir cual es el campo de la ayuda que servirá para filtrar los datos en base a lo capturado en el campo padre.")

            End If


        End Sub

        ''' <summary>
        ''' Función para ayuda y selección de campos, para formatos específicos (Ej. campos tipo NUM y TXT),
        ''' </summary>
        ''' <param name="TextBoxCtrl">Caja de texto en la que se llama a la función, y se espera extraer información extra que se complementa con la ayuda</param>
        Private Sub CampoFiltro(ByVal TextBoxCtrl As Object)
            Dim objClsSql As PROCNASA.DataAccess.CLS_DATA
            Dim DsNumeros As DataSet
            Dim newtable As DataTable
            Dim dr As DataRow
            Dim dr2 As DataRow
            Dim TipoCampo As String
            Dim esTextoLibre As Boolean

            ' At least one help box must have text. Any box holding "0" stops the lookup below.
            If txtayudaTXT.Text <> "" Or txtayudaCVE.Text <> "" Or txtAyudaNum.Text <> "" Then


                If txtayudaTXT.Text = "0" Or txtayudaCVE.Text = "0" Or txtAyudaNum.Text = "0" Then
                    MessageBox.Show("Se necesita especificar el campo Ayuda F4 para desplegar la ayuda", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' A parent field must be chosen as well, because the selected column filters the
                ' help against what is captured in that parent.
                If cmbcampopadreTXT.Text <> "" Or cmbcampopadreCVE.Text <> "" Or cmbcampopadreNUM.Text <> "" Then

                    objClsSql = New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    DsNumeros = New DataSet("Ds_")
                    newtable = New DataTable("TabCol")
                    esTextoLibre = False

                    ''Obtiene el tipo de campo del control o de la columna
                    If Ctrl Is Nothing Then
                        TipoCampo = Column.TipoCampo
                    Else
                        TipoCampo = Ctrl.TipoCampo
                    End If

                    'Busca la tabla que proporciona la ayuda
                    Try
                        ' A Nothing tag concatenates as an empty string, so the id comes from
                        ' whichever help box holds one. For example, tags Nothing, 15 and Nothing
                        ' give "TAB_ID = 15".
                        objClsSql.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & txtayudaTXT.Tag & txtayudaCVE.Tag & txtAyudaNum.Tag)
                        objClsSql.DataAdapter.Fill(DsNumeros, "TabEst")
                        newtable.Columns.Add("Columnas")
                        newtable.Columns.Add("Descripcion")
                        ' With no dbTAB_EST row there is no table name to search, so nothing
                        ' further is queried.
                        If DsNumeros.Tables("TabEst").Rows.Count = 0 Then
                            MessageBox.Show("No se encontró la tabla seleccionada en el campo Ayuda F4", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If

                        ''Hay una ayuda seleccionada, vamos a buscar los componentes de la llave
                        objClsSql.SetDataAdapter_("SELECT dbDOC_GRL01.ID_DATO01, dbDOC_GRL01.DATO_GEN, dbDOC_GRL01.NOMBRE FROM dbDOC_GRL01 LEFT OUTER JOIN dbMAESTRA ON dbDOC_GRL01.CVE_DOC = dbMAESTRA.ID_DOC WHERE (dbMAESTRA.TAB_ENC = " & _
                           "'" & DsNumeros.Tables("TabEst").Rows(0).Item("TABNOM").Trim.Replace("'", "''") & "' OR dbMAESTRA.TAB_DET = '" & DsNumeros.Tables("TabEst").Rows(0).Item("TABNOM").Trim.Replace("'", "''") & "')")
                        objClsSql.DataAdapter.Fill(DsNumeros, "Texto")

                        For Each dr In DsNumeros.Tables!Texto.Rows
                            dr2 = newtable.NewRow
                            ' Columnas receives the field name and Descripcion its label, and both
                            ' are trimmed.
                            dr2(0) = dr.Item("NOMBRE").trim
                            dr2(1) = dr.Item("DATO_GEN").trim
                            newtable.Rows.Add(dr2)
                        Next

                        objClsSql.SetDataAdapter_("SELECT dbDOC_CVE02.ID_CVE02, dbDOC_CVE02.CLAVE, dbDOC_CVE02.NOMBRE FROM dbDOC_CVE02 LEFT OUTER JOIN dbMAESTRA ON dbDOC_CVE02.CVE_DOC = dbMAESTRA.ID_DOC WHERE (dbMAESTRA.TAB_ENC = " & _
                            "'" & DsNumeros.Tables("TabEst").Rows(0).Item("TABNOM").Trim.Replace("'", "''") & "' OR dbMAESTRA.TAB_DET = '" & DsNumeros.Tables("TabEst").Rows(0).Item("TABNOM").Trim.Replace("'", "''") & "')")
                        objClsSql.DataAdapter.Fill(DsNumeros, "Clave")

                        For Each dr In DsNumeros.Tables!Clave.Rows
                            dr2 = newtable.NewRow
                            dr2(0) = dr.Item("NOMBRE").trim
                            dr2(1) = dr.Item("CLAVE").trim
                            newtable.Rows.Add(dr2)
                        Next

                        objClsSql.SetDataAdapter_("SELECT dbDOC_NUM03.ID_NUM, dbDOC_NUM03.DATO_NUM, dbDOC_NUM03.NOMBRE FROM dbDOC_NUM03 LEFT OUTER JOIN dbMAESTRA ON dbDOC_NUM03.CVE_DOC = dbMAESTRA.ID_DOC WHERE (dbMAESTRA.TAB_ENC = " & _
                           "'" & DsNumeros.Tables("TabEst").Rows(0).Item("TABNOM").Trim.Replace("'", "''") & "' OR dbMAESTRA.TAB_DET = '" & DsNumeros.Tables("TabEst").Rows(0).Item("TABNOM").Trim.Replace("'", "''") & "')")
                        objClsSql.DataAdapter.Fill(DsNumeros, "Numero")

                        For Each dr In DsNumeros.Tables!Numero.Rows
                            dr2 = newtable.NewRow
                            dr2(0) = dr.Item("NOMBRE").trim
                            dr2(1) = dr.Item("DATO_NUM").trim
                            newtable.Rows.Add(dr2)
                        Next

                        ' The current text is passed as the initial search value for the lookup.
                        Dim filaSeleccionada = PROCNASA.Funciones.ayudaF4x_(newtable, TextBoxCtrl.Text.Trim, "Ayuda de Campos", "Columnas", "Campos", "Descripcion", "Descripción", "", "", "", "")

                        If filaSeleccionada IsNot Nothing Then
                            ' Only the field name is written back. The Tag of a filter box is
                            ' never changed.
                            TextBoxCtrl.Text = filaSeleccionada("Columnas")

                        End If


                    Catch ex As Exception
                        ' Any failure while querying or filling is reported, and the text box is
                        ' left unchanged.
                        MessageBox.Show("Error en cargar la tabla de ayuda: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try

                Else
                    MessageBox.Show("Se necesita especificar el campo padre para desplegar la ayuda", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' This is reached when all three help boxes are empty.
                MessageBox.Show("Se necesita especificar el campo Ayuda F4 para desplegar la ayuda", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        End Sub

        Private Sub txttabbng_KeyDown(sender As Object, e As KeyEventArgs) Handles txttablabindingCVE.KeyDown, txttablabindingNUM.KeyDown, txttablabindingFHA.KeyDown, _
            txtTablaBindingTXT.KeyDown, SINOImportationBookTextEdit.KeyDown
            If e.KeyCode = Keys.F4 Then
                ' F4 and F6 open two different binding lookups for the same boxes.
                TablaBinding(sender)
            ElseIf e.KeyCode = Keys.F6 Then
                TablaBindingBV(sender)
            ElseIf e.KeyCode = Keys.F1 Then
                PROCNASA.Funciones.ayudaF1_(sender, "Debe elegir el book el cual estará relacionado a este campo. Esto sirve para que el dato de este campo se llene con la información de otro book.")

            End If


        End Sub

        ''' <summary>
        ''' Editing is switched off on every field type's name, description, documentation and
        ''' option panels. Nothing in this method turns them back on.
        ''' </summary>
        Public Sub deshabilitaTodoslosCampos()
            Me.CVEDescriptionTextEdit.Enabled = False
            Me.txtdescripcionFHA.Enabled = False
            Me.NUMDescriptionTextEdit.Enabled = False
            Me.TXTDescriptionTextEdit.Enabled = False
            Me.txtDescripcionSINO.Enabled = False
            Me.cboHourType.Enabled = False
            Me.CVEFieldNameTextEdit.Enabled = False
            Me.txtNombreFHA.Enabled = False
            Me.NUMFieldNameTextEdit.Enabled = False
            Me.TXTFieldNameTextEdit.Enabled = False
            Me.SINOFieldNameTextEdit.Enabled = False
            Me.CVEDocumentationMemoEdit.Enabled = False
            Me.txtDocumentacionFHA.Enabled = False
            Me.NUMDocumentationMemoEdit.Enabled = False
            Me.TXTDocumentationMemoEdit.Enabled = False
            Me.SINODocumentationMemoEdit.Enabled = False
            Me.NUMLinkToBookButtonEdit.Enabled = False
            Me.NUMUseColorComboBoxEdit.Enabled = False
            Me.NUMValidationButtonEdit.Enabled = False
            Me.TXTMaxLengthSpinEdit.Enabled = False
            Me.NUMLinkToViewButtonEdit.Enabled = False
            Me.pnlCalculos.Enabled = False
            Me.pnlCamposRelacionadosCVE.Enabled = False
            Me.pnlCamposRelacionadosTXT.Enabled = False
            Me.pnlConfiguracionPassCVE.Enabled = False
            Me.pnlFuncionesEspCVE.Enabled = False
            Me.pnlFuncionesEspFHA.Enabled = False
            Me.pnlFuncionesEspNUM.Enabled = False
            Me.pnlFuncionesEspTXT.Enabled = False
            Me.SINOSpecialFunctionsLayoutControl.Enabled = False
            Me.pnlImportacionCVE.Enabled = False
            Me.pnlImportacionFHA.Enabled = False
            Me.pnlImportacionNUM.Enabled = False
            Me.pnlImportacionTXT.Enabled = False
            Me.SINOImportacionLayoutControl.Enabled = False

            ' Pestaña Calculos
            Me.pnlCalculos.Enabled = False
            Me.pnlConfiguracionPassCVE.Enabled = False

        End Sub


    End Class
End Namespace
