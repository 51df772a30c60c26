' Event handlers for a template-driven form. Header fields are CLS_Controles objects placed on the
' tab pages of tbcEncabezado, and detail fields are CLS_TextBoxColumn styles held in TableStyle1
' of the dgDetalle grid. The handlers assign base-field numbers, open property, hidden-field and
' formula dialogs, switch the tab-order display, and keep the grid's column order in step with
' each column's TabIndex through ActualizaGrid and ReasignaTabOrderDetalle. Columna is set by a
' grid mouse-down and read by the double-click that follows it. bContinua and bEnableEvents block
' re-entry: each is cleared while a handler runs and restored in its Finally block.
Imports System.ComponentModel
Imports System.Linq
Imports System.Drawing
Imports System.Data
Imports System.Data.OleDb
Imports System.Exception
Imports System.Windows.Forms
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices.Marshal


Imports SpreadsheetGear
Imports System.ComponentModel.ComponentResourceManager
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.PROCNASA.DataAccessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.COMMONS.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.COMMONS.DataAccessLayer


Namespace eBook.Forms
Partial Public Class xEBC100013

    ''' <summary>
    ''' Grid column index from the last HitTest on dgDetalle, or -1 when the mouse was outside any
    ''' column. dgDetalle_DoubleClick reads the value that MouseDown left here.
    ''' </summary>
    Private Columna As Integer

#Region "Menérico de Eventos de Controles"
    ''' <summary> 
    ''' Evento genérico que le asigna el Campo Base definido para el 
    ''' eBOOK, y que se mantendrá fijo para cualquier acción de cálculo o consulta.
    ''' <history>
    ''' 06/Mar/2007 Se agregó procedimiento
    ''' </history>
    ''' </summary>
    Private Sub SetCampoBase(ByVal sender As Object, ByVal e As EventArgs)
        Dim oTab As TabPage
        Dim obj As Object
        Dim t As Type
        Dim sCampoBase As Integer
        Dim EncontroCampoBase As Boolean

        ' If the sender already holds a positive numeric base-field number, the click acts as a
        ' toggle: it unmarks the field and refreshes its key label. Otherwise the Else branch
        ' gives it the lowest free number from 1 to 5.
        If Not IsDBNull(CType(sender, CLS_Controles).esCampoBase) AndAlso IsNumeric(CType(sender, CLS_Controles).esCampoBase) AndAlso CInt(CType(sender, CLS_Controles).esCampoBase) > 0 Then
            CType(sender, CLS_Controles).DesMarcaCampoBase2()
            CType(sender, CLS_Controles).ActualizaLabelLlave()
        Else
            ' Example: other controls of the sender's type hold "1" and "2". The loop finds 1 and
            ' then 2 taken, finds 3 free, and marks the sender with "3". If 1 through 5 are all
            ' taken, the loop ends and nothing is marked.
            sCampoBase = 1
            Do
                EncontroCampoBase = False
                For Each oTab In tbcEncabezado.TabPages
                    For Each obj In oTab.Controls
                        If Not obj.Tag Is Nothing Then
                            'Se espera Objeto producto de Control de Plantillas.
                            t = obj.GetType
                            ' Only controls of exactly the sender's runtime type take part in the
                            ' comparison. Controls without a Tag are skipped.
                            If t.Equals(sender.GetType) Then
                                If CType(obj, CLS_Controles).esCampoBase = sCampoBase.ToString Then

                                    EncontroCampoBase = True
                                    ' Exit For leaves only the loop over controls, so the
                                    ' remaining tabs are still scanned. This is harmless because
                                    ' the flag stays True until the next number is tried.
                                    Exit For

                                End If
                            End If
                        End If
                    Next
                Next

                If EncontroCampoBase = False Then
                    ' Late-bound call on the Object parameter, which depends on Option Strict
                    ' being off.
                    sender.MarcaCampoBase(sCampoBase.ToString)
                    CType(sender, CLS_Controles).ActualizaLabelLlave()
                    Exit Do
                End If

                sCampoBase += 1
            Loop While sCampoBase <= 5
            Exit Sub
        End If


    End Sub


#End Region

    ''' <summary>
    ''' Same toggle-or-assign logic as SetCampoBase, step for step: unmark a positive base number,
    ''' or else take the lowest of 1 to 5 unused by controls of the same type.
    ''' </summary>
    Private Sub SetCampoBase2(ByVal sender As Object, ByVal e As EventArgs)
        Dim oTab As TabPage
        Dim obj As Object
        Dim t As Type
        Dim sCampoBase As Integer
        Dim EncontroCampoBase As Boolean
        If Not IsDBNull(CType(sender, CLS_Controles).esCampoBase) AndAlso IsNumeric(CType(sender, CLS_Controles).esCampoBase) AndAlso CInt(CType(sender, CLS_Controles).esCampoBase) > 0 Then
            CType(sender, CLS_Controles).DesMarcaCampoBase2()

            CType(sender, CLS_Controles).ActualizaLabelLlave()
        Else
            sCampoBase = 1
            Do
                EncontroCampoBase = False
                For Each oTab In tbcEncabezado.TabPages
                    For Each obj In oTab.Controls
                        If Not obj.Tag Is Nothing Then
                            'Se espera Objeto producto de Control de Plantillas.
                            t = obj.GetType
                            If t.Equals(sender.GetType) Then

                                If CType(obj, CLS_Controles).esCampoBase = sCampoBase.ToString Then

                                    EncontroCampoBase = True
                                    Exit For

                                End If
                            End If
                        End If
                    Next
                Next

                If EncontroCampoBase = False Then
                    sender.MarcaCampoBase(sCampoBase.ToString)
                    CType(sender, CLS_Controles).ActualizaLabelLlave()
                    Exit Do
                End If

                sCampoBase += 1
            Loop While sCampoBase <= 5
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' SoloNumeros returns 0 for a keystroke it rejects. Marking the event handled keeps that
    ''' character out of the text box.
    ''' </summary>
    Private Sub txttipodoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttipodoc.KeyPress
        Dim x As Short
        x = Asc(e.KeyChar)
        x = SoloNumeros(x, CType(sender, TextBox).Text)
        If x = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Shared by both document text boxes. The F4 hint appears only when the form is not in view
    ''' mode.
    ''' </summary>
    Private Sub txttipodoc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttipodoc.GotFocus, txtdescripcion.GotFocus
        If Not esVista_ Then
            SetProgramMessage("<F4> Para obtener Ayuda de Documentos")
        End If
    End Sub

    ''' <summary>
    ''' Clears the hint when the description box loses focus. txttipodoc clears it in its own Leave
    ''' handler.
    ''' </summary>
    Private Sub txtdescripcion_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescripcion.Leave
        SetProgramMessage("")
    End Sub

    ''' <summary>
    ''' Starts a copy drag of the focused list item. lstViewItemTemp keeps the item for use after
    ''' the drop. DoDragDrop does not return until the drag ends.
    ''' </summary>
    Private Sub lsvCampos_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvCampos.MouseDown

        Try
            If lsvCampos.Items.Count > 0 Then

                ' Selecciona la Campo del mouse. 
                If Not lsvCampos.FocusedItem Is Nothing Then
                    ' Crea un objeto Campo del ListView. 
                    lstViewItemTemp = lsvCampos.FocusedItem
                    ' Call DoDragDrop para iniciar mover datos. 
                    lsvCampos.DoDragDrop(lsvCampos.FocusedItem, DragDropEffects.Copy)
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Toggles the field list. ChecaItemsyaExistan runs only when the list becomes visible.
    ''' </summary>
    Private Sub btnPlantilla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPlantilla.Click
        If lsvCampos.Visible Then
            lsvCampos.Visible = False
        Else
            lsvCampos.Visible = True
            ChecaItemsyaExistan(lsvCampos)
        End If

    End Sub

    Private Sub btnOcultos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOcultos.Click
        Try

            ' The dialog receives the header tab control and the detail grid. Using disposes it
            ' once it closes.
            Using ofrm As New xEBC270011(Me.tbcEncabezado, Me.dgDetalle)

                ofrm.ShowDialog()
            End Using

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Sets the new state to the current one, so the check state stays as it was whenever this
    ''' event fires. An Indeterminate current value becomes Unchecked.
    ''' </summary>
    Private Sub lsvCampos_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lsvCampos.ItemCheck
        Try

            If e.CurrentValue = CheckState.Checked Then
                e.NewValue = CheckState.Checked
            Else
                e.NewValue = CheckState.Unchecked
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Opens the property dialog for the clicked template control. In view mode every field is
    ''' disabled. For a virtual template, a control that did not come from the toolbar has its name,
    ''' length and read-only settings locked.
    ''' </summary>
    Private Sub Labels_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim oFrmProp As FrmPropiedades
        oFrmProp = New FrmPropiedades(DirectCast(sender, CLS_Controles), Me.tbcEncabezado, Me.dgDetalle)

        ' The position is the mouse location converted to tbcEncabezado client coordinates.
        oFrmProp.Location = tbcEncabezado.PointToClient(MousePosition)
        'Inhabilitar Propiedades
        oFrmProp.esVista = esVista_

        If esVista_ Then oFrmProp.deshabilitaTodoslosCampos()

        If esVirtual_ AndAlso Not sender.Fromtoolbar Then
            oFrmProp.CVEFieldNameTextEdit.Properties.ReadOnly = True
            oFrmProp.txtNombreFHA.ReadOnly = True
            oFrmProp.NUMFieldNameTextEdit.Properties.ReadOnly = True
            oFrmProp.TXTFieldNameTextEdit.Properties.ReadOnly = True
            oFrmProp.TXTMaxLengthSpinEdit.Properties.ReadOnly = True

            oFrmProp.CVEReadOnlyComboBoxEdit.Enabled = False
            oFrmProp.TXTReadOnlyComboBoxEdit.Enabled = False
            oFrmProp.cmbSoloLecturaFHA.Enabled = False
            oFrmProp.NUMReadOnlyComboBoxEdit.Enabled = False
            oFrmProp.esVirtual = True

        End If

        ' CambiaPropiedades runs after the dialog closes, whatever dialog result it returned. The
        ' dialog is then disposed.
        oFrmProp.ShowDialog()
        sender.CambiaPropiedades()
        oFrmProp.Dispose()

    End Sub

    ''' <summary>
    ''' Flips the tab-order display. Each tab page is selected and shown in turn while its controls
    ''' are updated, and afterwards the tab that was active is selected again.
    ''' </summary>
    Private Sub mnuTabOrder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuTabOrder.Click
        Dim oTab As TabPage
        Dim tabActual As TabPage
        Dim obj As Control
        Try

            bViewTabOrder = Not bViewTabOrder
            mnuTabOrder.Checked = bViewTabOrder
            tabActual = Me.tbcEncabezado.SelectedTab

            'Para cada TabPage
            For Each oTab In tbcEncabezado.TabPages
                ' Cambiar de tab
                Me.tbcEncabezado.SelectedTab = oTab
                ' Mostrar el tabpage
                oTab.Show()

                ' Para cada objeto en el TabPage
                For Each obj In oTab.Controls

                    'Se espera Objeto producto de Control de Plantillas.
                    If GetType(CLS_Controles).Equals(obj.GetType) Then
                        ' CLS_Controles takes no argument here. The complementary label receives
                        ' the new flag value explicitly.
                        CType(obj, CLS_Controles).ModificaViewTabOrder()
                    ElseIf GetType(Controls.CTRL_ComplementaryLabelXtraUserControl).Equals(obj.GetType) Then
                        CType(obj, Controls.CTRL_ComplementaryLabelXtraUserControl) _
                            .ModificaViewTabOrder(Me.bViewTabOrder)
                    End If
                Next
            Next
            Me.tbcEncabezado.SelectedTab = tabActual
            tabActual.Show()

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función mnuTabOrder_Click({0}): {1}", _
                                     ex.TargetSite.Name, ex.Message), "Error", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' bEnableEvents blocks a second run while this one is active. Every header template control is
    ''' collected with section "E" and every grid column with section "D", and the list is passed to
    ''' the formula dialog.
    ''' </summary>
    Private Sub mnuFormulaciones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFormulaciones.Click
        Dim lstColumnasNumericas As CLS_Template_Field_Collection
        If bEnableEvents Then
            bEnableEvents = False
            Try
                SetProgramMessage("Abriendo el formulario de resumen de fórmulas...")
                lstColumnasNumericas = New CLS_Template_Field_Collection()

                For Each oTab As TabPage In Me.tbcEncabezado.TabPages
                    For Each ctl As Object In oTab.Controls
                        If GetType(CLS_Controles).Equals(ctl.GetType()) Then
                            ' The properties are read late-bound from ctl, which is typed Object.
                            lstColumnasNumericas.Add( _
                                New CLS_Template_Fields() With _
                                    { _
                                    .Description = ctl.Descripcion, _
                                    .FieldName = ctl.Nombre, _
                                    .FieldType = ctl.TipoCampo, _
                                    .Formula = ctl.Formula, _
                                    .Id = ctl.ID, _
                                    .Letter = ctl.Letra, _
                                    .TemplateId = ctl.ID_Plantilla, _
                                    .SectionType = "E"c _
                                    } _
                            )
                        End If
                    Next
                Next

                ' The For Each casts every column style to CLS_TextBoxColumn. Any other style type
                ' raises an InvalidCastException, which the Catch below reports.
                For Each cln As CLS_TextBoxColumn In TableStyle1.GridColumnStyles
                    lstColumnasNumericas.Add( _
                                New CLS_Template_Fields() With _
                                    { _
                                    .Description = cln.Descripcion, _
                                    .FieldName = cln.Nombre, _
                                    .FieldType = cln.TipoCampo, _
                                    .Formula = cln.Formula, _
                                    .Id = cln.ID, _
                                    .Letter = cln.Letra, _
                                    .TemplateId = cln.ID_Plantilla, _
                                    .SectionType = "D"c _
                                    } _
                            )

                Next
                Dim oFormulaSumarizer As New xEBC400012

                oFormulaSumarizer.Fields = lstColumnasNumericas
                oFormulaSumarizer.Owner = Me
                ' Only an OK result writes the edited Letter, CalculationOrder and Formula back.
                ' The target must be a field whose type is "NUMERO" and whose name matches, both
                ' compared case-insensitively. Section "E" goes to header controls, and any other
                ' section goes to grid columns.
                If (oFormulaSumarizer.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                    For Each fl As CLS_Template_Fields In oFormulaSumarizer.Fields
                        If String.Compare(fl.SectionType, "E", True) = 0 Then
                            For Each oTab As TabPage In Me.tbcEncabezado.TabPages
                                For Each ctl As Object In oTab.Controls
                                    If GetType(CLS_Controles).Equals(ctl.GetType()) _
                                        AndAlso String.Compare(CType(ctl, CLS_Controles).TipoCampo, "NUMERO", True) = 0 _
                                        AndAlso String.Compare(CType(ctl, CLS_Controles).Nombre, fl.FieldName, True) = 0 Then

                                        CType(ctl, CLS_Controles).Letra = fl.Letter
                                        CType(ctl, CLS_Controles).OrdenCalculo = fl.CalculationOrder
                                        CType(ctl, CLS_Controles).Formula = fl.Formula

                                    End If
                                Next
                            Next
                        Else
                            For Each clmn As CLS_TextBoxColumn In TableStyle1.GridColumnStyles
                                If String.Compare(clmn.TipoCampo, "NUMERO", True) = 0 _
                                        AndAlso String.Compare(clmn.Nombre, fl.FieldName, True) = 0 Then

                                    clmn.Letra = fl.Letter
                                    clmn.OrdenCalculo = fl.CalculationOrder
                                    clmn.Formula = fl.Formula

                                End If
                            Next
                        End If
                    Next
                End If
                oFormulaSumarizer.Dispose()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                ' Runs on both success and error: it clears the message, resets the cursor and
                ' re-enables the menu action.
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True

            End Try

        End If


    End Sub

    ''' <summary>
    ''' The menu item repeats the button's action by raising its Click.
    ''' </summary>
    Private Sub OcultosMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OcultosMenuItem.Click
        btnOcultos.PerformClick()
    End Sub

    Private Sub dgDetalle_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles dgDetalle.MouseDown
        ' HitTest reports -1 as the column when the point is outside a column. The result is kept
        ' in Columna for the double-click handler.
        Dim p As DataGrid.HitTestInfo = sender.HitTest(e.X, e.Y)
        Columna = p.Column

        If Columna <> -1 Then
            ' On a right-click, the column gets the header tab control before showing its own
            ' context menu. ActualizaGrid then re-sorts the columns by TabIndex.
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' Muestra el menú contextual 
                CType(TableStyle1.GridColumnStyles(Columna), CLS_TextBoxColumn).PnlNumero = Me.tbcEncabezado
                CType(TableStyle1.GridColumnStyles(Columna), CLS_TextBoxColumn).ShowMenu(sender, sender.PointToClient(MousePosition))

                ActualizaGrid()
            End If
        End If
    End Sub

    Private Sub dgDetalle_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgDetalle.DoubleClick
        Try
            ' bContinua blocks re-entry. The column is the one recorded by the MouseDown that came
            ' before this double-click.
            If bContinua Then
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If Columna <> -1 Then
                    CType(TableStyle1.GridColumnStyles(Columna), CLS_TextBoxColumn).PnlNumero = Me.tbcEncabezado
                    CType(TableStyle1.GridColumnStyles(Columna), CLS_TextBoxColumn).MuestraPropiedades(sender.PointToClient(MousePosition))
                    ActualizaGrid()
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función dgDetalle_DoubleClick(" & ex.TargetSite.Name & "): " & ex.Message, _
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Me.Cursor = Cursors.Default
            bContinua = True
        End Try

    End Sub

    ''' <summary>
    ''' Renumbers detail columns in their current order as 0, 4, 8 and so on. The gaps let
    ''' dgDetalle_ColumnSequenceChanged slot a moved column in at a neighbour's TabIndex minus 1.
    ''' Column styles that are not exactly CLS_TextBoxColumn keep their TabIndex and do not use up a
    ''' number.
    ''' </summary>
    Private Sub ReasignaTabOrderDetalle()

        Dim i As Integer

        Try
            If dgDetalle IsNot Nothing AndAlso Me.TableStyle1 IsNot Nothing Then
                i = 0
                For Each csDetalle As DataGridTextBoxColumn In TableStyle1.GridColumnStyles
                    'Se espera Objeto producto de Control de Plantillas.
                    If GetType(CLS_TextBoxColumn).Equals(csDetalle.GetType) Then
                        CType(csDetalle, CLS_TextBoxColumn).TabIndex = i * 4
                        i += 1
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función ReasignaTabOrderDetalle({0}): {1}", _
                                     ex.TargetSite.Name, ex.Message), "Error", _
                                     MessageBoxButtons.OK)
        End Try

    End Sub

    ''' <summary>
    ''' Example: A=0, B=4, C=8, and C is dropped on B. C gets 4-1=3, ActualizaGrid orders the
    ''' columns A, C, B, and the renumbering gives A=0, C=4, B=8. Columns are looked up by mapping
    ''' name in the grid's first table style. No Handles clause appears here.
    ''' </summary>
    Private Sub dgDetalle_ColumnSequenceChanged(ByVal sender As Object, ByVal e As ECsoft.Windows.Forms.ColumnSequenceChangedEventArgs)
        Try

            ' Dropping a column on itself changes nothing, so the re-sort is skipped.
            If e.DestinationColumnName <> e.SourceColumnName Then
                CType(dgDetalle.TableStyles.Item(0).GridColumnStyles.Item(e.SourceColumnName), CLS_TextBoxColumn).TabIndex = _
                    CType(dgDetalle.TableStyles.Item(0).GridColumnStyles.Item(e.DestinationColumnName), CLS_TextBoxColumn).TabIndex - 1

                ActualizaGrid()

                ReasignaTabOrderDetalle()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función dgDetalle_ColumnSequenceChanged({0}): {1}", _
                                     ex.TargetSite.Name, ex.Message), "Error", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's column order from each column's TabIndex. A scratch table records every
    ''' column's current position and TabIndex, sorts them by TabIndex, and refills TableStyle1 in
    ''' that order.
    ''' </summary>
    Private Sub ActualizaGrid()
        Dim newTable As New DataGridTableStyle
        Dim oDtClmn As DataTable
        Dim dr As DataRow
        Dim idx As Integer

        ' Crear Datatable local y ordernarlo por el orden definido 
        oDtClmn = New DataTable
        oDtClmn.Columns.Add("COLUMNNAME", GetType(String))
        oDtClmn.Columns.Add("INDEX", GetType(Integer))
        oDtClmn.Columns.Add("ORDEN", GetType(Integer))

        idx = 0
        For Each ColumnaVisual As DataGridTextBoxColumn In TableStyle1.GridColumnStyles
            dr = oDtClmn.NewRow
            dr.Item("COLUMNNAME") = ColumnaVisual.MappingName
            dr.Item("INDEX") = idx
            ' The cast requires every column style to be a CLS_TextBoxColumn.
            dr.Item("ORDEN") = CType(ColumnaVisual, CLS_TextBoxColumn).TabIndex
            oDtClmn.Rows.Add(dr)
            idx += 1
        Next

        ' Ordenar el DataTable
        Dim vRen() As DataRow
        ' An empty filter selects all rows, sorted ascending by ORDEN. Example: TabIndex values 0,
        ' 8, 3 at positions 0, 1, 2 give the INDEX order 0, 2, 1.
        vRen = oDtClmn.Select("", "ORDEN")

        If vRen.Length > 0 Then
            For i As Integer = 0 To CInt(vRen.Length - 1)
                ' INDEX is a column's position in TableStyle1 before the Clear below. All lookups
                ' must therefore finish before the collection is emptied.
                newTable.GridColumnStyles.Add(CType(TableStyle1.GridColumnStyles.Item(vRen(i).Item("INDEX")), CLS_TextBoxColumn))
            Next
        End If

        TableStyle1.GridColumnStyles.Clear()

        For Each ColumnaVisual As DataGridTextBoxColumn In newTable.GridColumnStyles
            TableStyle1.GridColumnStyles.Add(CType(ColumnaVisual, CLS_TextBoxColumn))
        Next

        ' Removing and re-adding the table style makes the grid apply the new column order.
        dgDetalle.TableStyles.Clear()
        dgDetalle.TableStyles.Add(TableStyle1)
        dgDetalle.Refresh()

        ' Hiding, refreshing and showing the panel, followed by DoEvents, makes the new layout
        ' paint before the handler returns.
        pnlDetalle.Hide()
        pnlDetalle.Refresh()
        pnlDetalle.Show()
        System.Windows.Forms.Application.DoEvents()

    End Sub
    ''' <summary>
    ''' Si el usuario proporciona el Tipo de Documento de forma manual 
    ''' se ejecuta este evento
    ''' </summary>
    ''' <history>
    ''' 10/Sep/2005 Procedimiento
    ''' </history>
    Private Sub txttipodoc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttipodoc.Leave
        Try

            ' bContinua stops a re-entrant Leave from running Find_doc a second time. The Finally
            ' block resets the cursor and the flag even when the lookup throws.
            If bContinua Then
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                SetProgramMessage("")
                Find_doc()

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función txttipodoc_Leave({0}): {1}", _
                                     ex.TargetSite.Name, ex.Message), "Error", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            Me.Cursor = Cursors.Default
            bContinua = True

        End Try

    End Sub

End Class
End Namespace
