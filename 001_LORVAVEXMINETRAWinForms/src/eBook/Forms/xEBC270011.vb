' Lists the hidden fields of another form's header and detail grid so the user can make them
' visible again. The constructor stores the header container and the grid in two fields, and both
' handlers read them. Load runs once and fills lsvCampos with one item per control or column whose
' Oculto is "Si". Mostrar takes the focused item and finds the matching control or column by its
' trimmed Descripcion, Nombre and TipoCampo. It then shows that control or column, removes the
' item and closes the form when none remain.
Namespace eBook.Forms
    Public Class xEBC270011

#Region "Declaración de Variables"
        ''' <summary>
        ''' Header container. Only the exact types Panel and TabControl are searched, because
        ''' GetType equality is used, so a subclass of either yields no header items.
        ''' </summary>
        Private PnlEncabezado_ As System.Windows.Forms.Control
        ''' <summary>
        ''' Grid whose table styles are scanned in Load and searched again in Mostrar.
        ''' </summary>
        Private dgDetalle_ As System.Windows.Forms.DataGrid
#End Region
#Region "Declaración de Métodos"
        ''' <summary>
        ''' Both references must be non-Nothing before Load runs. A Nothing header makes the GetType
        ''' call throw, and the Catch in Load reports that.
        ''' </summary>
        Public Sub New(ByVal pnlEncabezado As System.Windows.Forms.Control, ByVal dgDetalle As System.Windows.Forms.DataGrid)
            ' Llamada necesaria para el Diseñador de Windows Forms.
            InitializeComponent()
            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
            Me.PnlEncabezado_ = pnlEncabezado
            Me.dgDetalle_ = dgDetalle
        End Sub
        ''' <summary>
        ''' bStart makes the scan run only on the first Load. bEnableEvents is cleared for the
        ''' duration of the fill and restored in the Finally block.
        ''' </summary>
        Private Sub xEBC270011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            If Me.bStart Then
                Me.bStart = False
                If Me.bEnableEvents Then
                    Me.bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.FormNameBarStaticItem.Caption = Me.Name
                    Me.UserNameBarStaticItem.Caption = ""
                    Try
                        Me.Show()
                        ' Only direct children of the panel are examined. Controls nested inside
                        ' another container on the panel are not listed.
                        If GetType(System.Windows.Forms.Panel).Equals(PnlEncabezado_.GetType) Then
                            For Each ctl As System.Windows.Forms.Control In PnlEncabezado_.Controls
                                If GetType(LORVAVEX.MINETRA.WinForms.CLS_Controles).Equals(ctl.GetType) Then
                                    ' The comparison ignores case, so "SI" or "si" also marks a
                                    ' control as hidden, while any other text, such as "No",
                                    ' leaves it out of the list.
                                    If String.Compare(CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).Oculto, "Si", True) = 0 Then
                                        Dim lvi As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem(True)
                                        lvi.setPropertiesAsThisControl(ctl)
                                        lvi.addItem(Me.lsvCampos)
                                    End If
                                End If
                            Next
                        ElseIf GetType(System.Windows.Forms.TabControl).Equals(PnlEncabezado_.GetType) Then
                            ' Each tab page is scanned one level deep, the same way as the Panel
                            ' branch above.
                            For Each tab As System.Windows.Forms.TabPage In CType(PnlEncabezado_, System.Windows.Forms.TabControl).TabPages
                                For Each ctl As System.Windows.Forms.Control In tab.Controls
                                    If GetType(LORVAVEX.MINETRA.WinForms.CLS_Controles).Equals(ctl.GetType) Then
                                        If String.Compare(CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).Oculto, "Si", True) = 0 Then
                                            Dim lvi As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem(True)
                                            lvi.setPropertiesAsThisControl(ctl)
                                            lvi.addItem(Me.lsvCampos)
                                        End If
                                    End If
                                Next
                            Next
                        End If
                        For Each DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle In dgDetalle_.TableStyles
                            ' Column styles of any type are read; only CLS_TextBoxColumn styles
                            ' are listed.
                            For Each dgye As System.Windows.Forms.DataGridColumnStyle In DataGridTableStyle1.GridColumnStyles
                                ' Exact type match, so a class derived from CLS_TextBoxColumn is
                                ' not listed either.
                                If GetType(LORVAVEX.MINETRA.WinForms.eBook.CLS_TextBoxColumn).Equals(dgye.GetType) Then
                                    If String.Compare(CType(dgye, LORVAVEX.MINETRA.WinForms.eBook.CLS_TextBoxColumn).Oculto, "Si", True) = 0 Then
                                        Dim lvi As New LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem(True)
                                        ' The item is filled from the column rather than from a
                                        ' control. Mostrar later compares its Descripcion, Nombre
                                        ' and TipoCampo back against the grid's columns.
                                        lvi.setPropertiesAsThisColumn(CType(dgye, LORVAVEX.MINETRA.WinForms.eBook.CLS_TextBoxColumn))
                                        lvi.addItem(Me.lsvCampos)
                                    End If
                                End If
                            Next
                        Next
                    Catch ex As Exception
                        ' Any failure during the scan shows one message, and the items added
                        ' before the failure stay in the list.
                        System.Windows.Forms.MessageBox.Show(String.Format("xEBC270011_Load: {0}", ex.Message))
                    Finally
                        ' This cleanup runs on success and on error alike, so the cursor and the
                        ' event flag are never left in their busy state.
                        Me.SetProgramMessage("")
                        Me.bEnableEvents = True
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End Sub
        Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
            ' Closes the dialog without showing anything. Items still in the list are simply
            ' discarded.
            Me.Dispose()
        End Sub
        Private Sub btnMostrar_Click(sender As Object, e As EventArgs) Handles btnMostrar.Click
            Try
                ' Without a focused item the click does nothing and no item is removed.
                If Me.lsvCampos.FocusedItem IsNot Nothing Then
                    ' "E" sends the search to the header controls, and any other TipoSec value
                    ' sends it to the grid columns. The test is case-sensitive, so "e" goes to the
                    ' grid.
                    If CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).TipoSec = "E" Then
                        If GetType(System.Windows.Forms.Panel).Equals(PnlEncabezado_.GetType) Then
                            For Each ctl As System.Windows.Forms.Control In PnlEncabezado_.Controls
                                If GetType(LORVAVEX.MINETRA.WinForms.CLS_Controles).Equals(ctl.GetType) Then
                                    ' All three fields must match after trimming. For example,
                                    ' Nombre "RUC " on the control equals "RUC" on the item.
                                    If CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).Descripcion.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).Descripcion.Trim AndAlso _
                                        CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).Nombre.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).Nombre.Trim AndAlso _
                                        CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).TipoCampo.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).TipoCampo.Trim Then
                                        CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).MuestraControl()
                                        ' Stops at the first matching panel control, so duplicates
                                        ' with identical fields after it stay hidden.
                                        Exit For
                                    End If
                                End If
                            Next
                        ElseIf GetType(System.Windows.Forms.TabControl).Equals(PnlEncabezado_.GetType) Then
                            For Each tab As System.Windows.Forms.TabPage In CType(PnlEncabezado_, System.Windows.Forms.TabControl).TabPages
                                For Each ctl As System.Windows.Forms.Control In tab.Controls
                                    If GetType(LORVAVEX.MINETRA.WinForms.CLS_Controles).Equals(ctl.GetType) Then
                                        If CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).Descripcion.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).Descripcion.Trim AndAlso _
                                            CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).Nombre.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).Nombre.Trim AndAlso _
                                            CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).TipoCampo.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).TipoCampo.Trim Then
                                            CType(ctl, LORVAVEX.MINETRA.WinForms.CLS_Controles).MuestraControl()
                                            ' This exits only the loop over the current tab's
                                            ' controls. The loop over tab pages continues, so an
                                            ' identical control on a later tab is shown as well.
                                            Exit For
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    Else
                        For Each style As System.Windows.Forms.DataGridTableStyle In Me.dgDetalle_.TableStyles
                            ' Only CLS_TextBoxColumn styles are compared; other column styles
                            ' are skipped.
                            For Each colStyle As System.Windows.Forms.DataGridColumnStyle In style.GridColumnStyles
                                ' TryCast accepts CLS_TextBoxColumn and its subclasses here,
                                ' unlike the exact type test used in Load.
                                Dim ColHeader As LORVAVEX.MINETRA.WinForms.eBook.CLS_TextBoxColumn = TryCast(colStyle, LORVAVEX.MINETRA.WinForms.eBook.CLS_TextBoxColumn)
                                If ColHeader IsNot Nothing AndAlso _
                                    ColHeader.Descripcion.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).Descripcion.Trim AndAlso _
                                    ColHeader.Nombre.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).Nombre.Trim AndAlso _
                                    ColHeader.TipoCampo.Trim = CType(Me.lsvCampos.FocusedItem, LORVAVEX.MINETRA.WinForms.eBOOK.CLS_ListViewItem).TipoCampo.Trim Then
                                    ColHeader.MuestraColumna()
                                    ' This leaves only the column loop of the current table style.
                                    ' Later table styles are still searched and may show another
                                    ' matching column.
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                    ' The item is removed even when no control or column matched. In that case the
                    ' field stays hidden and can no longer be chosen from this dialog.
                    Me.lsvCampos.Items.Remove(Me.lsvCampos.FocusedItem)
                    ' After the last hidden field has been handled, the dialog closes itself.
                    If Me.lsvCampos.Items.Count = 0 Then Me.Close()
                End If
            Catch ex As Exception
                ' The message names the method where the exception was raised, taken from
                ' TargetSite, followed by its text.
                System.Windows.Forms.MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub
#End Region

    End Class
End Namespace
