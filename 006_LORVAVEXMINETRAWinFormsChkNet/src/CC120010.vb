' Lets the user type a license key, looks it up through the license service proxy, lists that
' license's projects in a grid and returns the chosen project's Id in SelectedProject, closing
' with DialogResult OK. Each handler uses bEnableEvents as a guard: it switches it off while
' working, shows a wait cursor, and turns it back on in Finally. The detail text edits follow the
' project list through BindControl, so callers should read SelectedProject only after an OK
' result.
Imports LORVAVEX.MINETRA.WinForms
Imports DevExpress.XtraEditors
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation

Public Class CC120010

#Region "Declarations"
    ''' <summary>
    ''' Keeps the Integer default of 0 unless the select button stores a focused project's Id.
    ''' </summary>
    Private m_SelectedProject As Integer

    Public Property SelectedProject() As Integer
        Get
            Return m_SelectedProject
        End Get
        Set(ByVal value As Integer)
            m_SelectedProject = value
        End Set
    End Property
#End Region

    Private Sub CC120010_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so bStart limits this setup to the
        ' first activation.
        If Me.bStart Then
            Me.bStart = False
            If Me.bEnableEvents Then
                Me.bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    StatusMinetraXtraStatusBar.FormName = MyBase.Name
                    Me.LicenseTextEdit.Properties.Mask.UseMaskAsDisplayFormat = True
                Catch ex As Exception
                    MessageBox.Show(String.Format("CC120010_Activated: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    Me.bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub LicenseTextEdit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LicenseTextEdit.TextChanged
        If Me.bEnableEvents Then
            ' Clearing the flag before work stops binding and grid updates from re-entering this
            ' or other guarded handlers.
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' The lookup runs only when the text is exactly 19 characters long, checked before
                ' trimming; any other length hides the verification section.
                If LicenseTextEdit.Text.Length = 19 Then
                    SetProgramMessage("Validando la licencia seleccionada...")
                    Dim proxy As New BusinessLayer.CLS_LicenseServiceProxy()
                    Dim info As CLS_LicenseInfo = proxy.GetLicense(LicenseTextEdit.Text.Trim())
                    If Not info Is Nothing Then
                        VerificationLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

                        ' Projects are requested with the SerialKey returned by the service, not
                        ' with the typed text.
                        Dim listproject As List(Of CLS_ProjectInfo) = proxy.GetProjects(info.SerialKey)
                        ProjectGridControl.DataSource = listproject

                        If Not listproject Is Nothing Then
                            ' Every edit is bound to the same list instance, so under the form's
                            ' BindingContext they share one position and show fields of the same
                            ' project.
                            BindControl(ProjectCodeTextEdit, "Text", listproject, "ProjectKey")
                            BindControl(ServerTextEdit, "Text", listproject, "EbookServer")
                            BindControl(UserNameTextEdit, "Text", listproject, "EbookUser")
                            BindControl(PasswordTextEdit, "Text", listproject, "EbookPassword")
                            BindControl(EbookDbTextEdit, "Text", listproject, "EbookDatabase")
                            BindControl(PassDbTextEdit, "Text", listproject, "PasswordDatabase")
                            BindControl(WelraviaDbTextEdit, "Text", listproject, "WelraviaDatabase")
                        End If
                    Else
                        VerificationLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    End If
                Else
                    VerificationLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("LicenseTextEdit_TextChanged: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub SelectBarLargeButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SelectBarLargeButtonItem.ItemClick

        If Me.bEnableEvents Then
            Me.bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' All three checks must pass; otherwise the click does nothing and the dialog
                ' stays open.
                If Not ProjectGridControl.DataSource Is Nothing AndAlso ProjectGridView.RowCount > 0 AndAlso ProjectGridView.GetFocusedRow() IsNot Nothing Then
                    SelectedProject = TryCast(ProjectGridView.GetFocusedRow(), CLS_ProjectInfo).Id
                    ' Setting DialogResult before Close is what tells the caller that
                    ' SelectedProject holds a valid choice.
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SelectBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub BindControl(ByVal Control As Windows.Forms.Control, ByVal PropertyName As String, ByVal DataSource As Object, ByVal FieldName As String)

        Try
            ' WinForms throws when a second binding is added for the same property, so existing
            ' bindings are cleared first and each new license lookup replaces them.
            If Control.DataBindings.Count > 0 Then Control.DataBindings.Clear()
            Control.DataBindings.Add(PropertyName, DataSource, FieldName)
        Catch ex As Exception
            ' The error is only shown, not rethrown, so the caller goes on to bind the remaining
            ' fields.
            MessageBox.Show(String.Format("BindControl: {0}", ex.Message))
        End Try

    End Sub

End Class
