' A ribbon main-menu window in which each button click either opens a configuration screen or
' passes a three-letter option code to MenuOptions. Every click handler except Exit uses the same
' pattern. It checks and clears the shared bEnableEvents flag and shows the wait cursor. It then
' does its work inside Try and reports any exception in a message box that names the handler. In
' Finally it clears the program message, sets the flag back to True and restores the default
' cursor. Because every guarded handler reads the same flag, a click that arrives while another
' handler is running does nothing.
Namespace ABCP.Forms
Public Class xPWM100012
    Inherits LORVAVEX.MINETRA.WinForms.MinetraMainMenuRibbonMDIForm

    Private Sub UserConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles UserConfigBarButtonItem.ItemClick
        ' This is the re-entrancy guard. The flag is cleared before any work starts, so every
        ' guarded button on this form is inert until the Finally block sets it back.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim newForm = New LORVAVEX.MINETRA.WinForms.ABCP.Forms.xPWC270010()
                With newForm
                    ' With no parent form, the screen is shown modally and disposed after it
                    ' closes. Otherwise it becomes an MDI child of the parent and is shown
                    ' modelessly. In that case Show returns at once, and Finally re-enables events
                    ' while the screen is still open.
                    If Me.ParentForm Is Nothing Then
                        .ShowDialog()
                        .Dispose()
                    Else
                        .MdiParent = Me.ParentForm
                        .Show()
                    End If
                End With
            Catch exError As Exception
                ' The error is shown, not rethrown, so a screen that fails to open leaves the menu
                ' usable. The message text starts with the handler name, which tells you which
                ' button failed.
                MessageBox.Show(String.Format("UserConfigBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                ' This block runs on success and failure alike. If the flag reset were removed,
                ' every guarded button would stay disabled after the first click.
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SystemConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SystemConfigBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' MenuOptions gets an option code and this form as its ParentForm, and only then
                ' is PerformOption called. The handlers below repeat these three steps with the
                ' codes AAC, ABA, ABB, ABC and BAA.
                Dim systemMenu As New MenuOptions("AAB")
                systemMenu.ParentForm = Me
                systemMenu.PerformOption()
            Catch exError As Exception
                MessageBox.Show(String.Format("SystemConfigBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub PermissionsBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PermissionsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' This matches the SystemConfig handler except for the option code passed.
                Dim systemMenu As New MenuOptions("AAC")
                systemMenu.ParentForm = Me
                systemMenu.PerformOption()
            Catch exError As Exception
                MessageBox.Show(String.Format("PermissionsBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub PositionConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles PositionConfigBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Using disposes the modal screen when ShowDialog returns. It also disposes it if
                ' construction succeeded but ShowDialog throws, before the outer Catch reports the
                ' error.
                Using F = New LORVAVEX.MINETRA.WinForms.ABCP.Forms.xPWC280010()
                    F.ShowDialog()
                End Using
            Catch exError As Exception
                MessageBox.Show(String.Format("PositionConfigBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub GroupConfigBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles GroupConfigBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' This uses the same modal show-then-dispose pattern as the position screen above,
                ' with a different screen class.
                Using F = New LORVAVEX.MINETRA.WinForms.ABCP.Forms.xPWC290010()
                    F.ShowDialog()
                End Using
            Catch exError As Exception
                MessageBox.Show(String.Format("GroupConfigBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub MenuByUserBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MenuByUserBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Only the option code differs from the other MenuOptions handlers. The ParentForm
                ' assignment must come before PerformOption.
                Dim systemMenu As New MenuOptions("ABA")
                systemMenu.ParentForm = Me
                systemMenu.PerformOption()
            Catch exError As Exception
                MessageBox.Show(String.Format("MenuByUserBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub MenuByPositionBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MenuByPositionBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' This is the same MenuOptions sequence, with code ABB.
                Dim systemMenu As New MenuOptions("ABB")
                systemMenu.ParentForm = Me
                systemMenu.PerformOption()
            Catch exError As Exception
                MessageBox.Show(String.Format("MenuByPositionBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub MenuByGroupBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MenuByGroupBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' This is the same MenuOptions sequence, with code ABC.
                Dim systemMenu As New MenuOptions("ABC")
                systemMenu.ParentForm = Me
                systemMenu.PerformOption()
            Catch exError As Exception
                MessageBox.Show(String.Format("MenuByGroupBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub UserBookSincronizationBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles UserBookSincronizationBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' This is the same MenuOptions sequence, with code BAA. Its error prefix keeps the
                ' handler's own spelling.
                Dim systemMenu As New MenuOptions("BAA")
                systemMenu.ParentForm = Me
                systemMenu.PerformOption()
            Catch exError As Exception
                MessageBox.Show(String.Format("UserBookSincronizationBarButtonItem_ItemClick: {0}", exError.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Closing is not wrapped in the bEnableEvents guard, and it changes neither the cursor nor the
    ''' program message.
    ''' </summary>
    Private Sub ExitBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExitBarButtonItem.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' The override has an empty body and does not call MyBase, so the base class's version of this
    ''' method never runs for this form.
    ''' </summary>
    Protected Overrides Sub GetCenterPanelImage()
        'na
    End Sub

End Class
End Namespace
