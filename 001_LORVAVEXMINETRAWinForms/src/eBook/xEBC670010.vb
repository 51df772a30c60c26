' Hosts the CtrL_Organigrama1 control in a maximized form and routes toolbar commands to it. On
' the first activation the form passes its message bar item and the tree configuration held in
' TreeStructCfg to the control, then calls LoadControl, so the configuration must be assigned
' before the form is first shown. Each toolbar handler forwards its click to one control method
' and turns any exception into a message box, so a failing command leaves the form open.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraTreeList.Nodes

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook
Public Class xEBC670010

    ''' <summary>
    ''' Holds the configuration only until the first activation copies it into the control; the
    ''' setter updates only this field, so changes made afterwards do not reach the control.
    ''' </summary>
    Dim m_TreeStructCfg As CLS_BookTreeStructCfgInfo

    Public Property TreeStructCfg() As CLS_BookTreeStructCfgInfo
        Get
            TreeStructCfg = m_TreeStructCfg
        End Get
        Set(ByVal Value As CLS_BookTreeStructCfgInfo)
            m_TreeStructCfg = Value
        End Set
    End Property

    Private Sub EC670010_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' bStart makes the setup run on the first activation only, so later activations, such as
        ' switching back from another window, skip it. bEnableEvents is cleared for the duration
        ' of the setup so any code that checks it can tell that loading is in progress.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Try

                    ' The status bar shows the form's Name, not its Text.
                    FormNameBarStaticItem.Caption = Me.Name

                    Me.WindowState = FormWindowState.Maximized

                    ' Both properties are assigned before LoadControl so the control already has
                    ' them when it loads.
                    CtrL_Organigrama1.ProgramMessageBarStaticItem = ProgramMessageBarStaticItem
                    CtrL_Organigrama1.TreeStructCfg = m_TreeStructCfg
                    CtrL_Organigrama1.LoadControl()


                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    ' Restored in Finally so a failed load cannot leave bEnableEvents false.
                    ' bStart stays false, so a failed load is not retried on later activations.
                    bEnableEvents = True
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' The command handlers that follow share one pattern: each calls a single control method and
    ''' shows any exception message in an information box.
    ''' </summary>
    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.SearchBarButtonItem_ItemClick()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub PrintPreviewBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PrintPreviewBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Preview()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub ExportExcelBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExportExcelBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Export2Excel()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub AddBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddNewBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Add()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub EditBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Edit()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub LockBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles LockBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Lock()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub UnLockBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles UnLockBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.UnLock()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SaveBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub NumericEditor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Marks any key that is neither a digit nor a control character as handled, so the editor
        ' drops it. Backspace still works because it counts as a control character. Pasted text is
        ' not filtered here.
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub ProcessButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        Try

            ' Passes the original sender and event arguments on unchanged, so the control receives
            ' the clicked bar item through them.
            CtrL_Organigrama1.ProcessButtonItem_ItemClick(sender, e)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub ExpandirBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExpandirBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Expandir()
        Catch ex As Exception
            ' Unlike the other handlers, this message is prefixed with the handler name and shown
            ' without a caption or icon.
            MessageBox.Show("ExpandirBarButtonItem_ItemClick " & ex.Message)
        End Try
    End Sub

    Private Sub ContraerBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ContraerBarButtonItem.ItemClick
        Try
            CtrL_Organigrama1.Contraer()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub SearchBarButtonItem_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        ' Calls the same control method as SearchBarButtonItem_ItemClick but has no Try block, so
        ' an exception here goes on to the caller instead of a message box.
        CtrL_Organigrama1.SearchBarButtonItem_ItemClick()
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Try
            ' Delete follows the same forwarding pattern, and any exception from the control is
            ' shown as an information message.
            CtrL_Organigrama1.Delete()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
End Namespace
