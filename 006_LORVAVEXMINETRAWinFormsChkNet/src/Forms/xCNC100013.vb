' Hosts an install control that receives this form's project and license proxy. On first
' activation it builds the window title from the assembly name and the current project. A toolbar
' button opens a products dialog and then asks the host form to rebuild its configuration menu.
' Both handlers share bEnableEvents as a busy guard: it is cleared while one runs and restored in
' Finally, so overlapping events are skipped.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.ExtentionMethods
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.EVRERA.BusinessLayer


Namespace Forms
Public Class xCNC100013


    Dim GridCheckSelection As GridCheckMarksSelection

    Dim m_Project As CLS_ProjectInfo

    ''' <summary>
    ''' The setter also pushes the value into the install control, so assign Project before
    ''' activation for the title to show it.
    ''' </summary>
    Public Property Project As CLS_ProjectInfo
        Get
            Return m_Project
        End Get
        Set(value As CLS_ProjectInfo)
            m_Project = value
            InstallSatellitesXtraUserControl1.Project = value
        End Set
    End Property

    ''' <summary>
    ''' No field of its own; the value lives only in the install control.
    ''' </summary>
    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy
        Get
            Return InstallSatellitesXtraUserControl1.LicenseServiceProxy
        End Get
        Set(value As CLS_LicenseServiceProxy)
            InstallSatellitesXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property

    Private Sub xCNC100012_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' bStart is cleared before the guard check, so setup never retries later even if events
        ' were disabled then.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try

                    Me.Text = My.Resources.AssemblyName
                    FormNameBarStaticItem.Caption = Me.Name
                    UserNameBarStaticItem.Caption = ""


                    If Project IsNot Nothing Then
                        ' For configuration "Demo" the title becomes the assembly name followed by
                        ' " - Proyecto Actual: Demo".
                        Me.Text &= String.Format(" - Proyecto Actual: {0}", Project.ConfigurationName)
                    End If

                Catch ex As Exception
                    Dim msg = String.Format("CC100011_Activated: {0}", ex.Message)
                    ' Errors go to the Application event log under source "ChkNet" and are also
                    ' shown to the user.
                    CLS_EventLog.WriteToEventLog(msg, "ChkNet", EventLogEntryType.Error, "Application")
                    MessageBox.Show(msg)
                Finally
                    SetProgramMessage("")

                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try

            End If
        End If
    End Sub

    Private Sub ProductsBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ProductsBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try


                Using dlg As xProducts = New xProducts()
                    dlg.WelraviaMainForm = Me.FindForm
                    dlg.ShowDialog(Me.FindForm)

                    ' Typed as Object so the menu refresh is a late-bound call; a form without
                    ' SetConfiguracionMenu throws, and that throw is swallowed.
                    Dim parent As Object = Me.FindForm
                    Try
                        parent.SetConfiguracionMenu()
                    Catch ex As Exception
                        'Do Nothing
                    End Try
                End Using

            Catch ex As Exception
                MessageBox.Show(String.Format("ProductsBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try

        End If

    End Sub
End Class
End Namespace
