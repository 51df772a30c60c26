' Holds the partial form that wraps a process-editing control: it hands the control a button-info
' object when first activated and saves through it on demand. The properties read and write the
' control's own members directly, so the form keeps no copy of those settings. The Activated
' handler does its setup once, guarded by bStart. Both handlers clear bEnableEvents while they
' work so nested events are ignored, and a successful save closes the form with an OK result.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BussinessLogic
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BussinessLogic.ConfigBussinessLogic


Namespace eBook.Forms

    Partial Public Class xEBC750011

#Region "Propiedades"
        ''' <summary>
        ''' Stays Nothing until a caller assigns ProcessInfo or the first activation fills it.
        ''' </summary>
        Private m_ProcessInfo As CLS_ButtonInfo

        Public Property ProcessInfo As CLS_ButtonInfo
            Get
                Return m_ProcessInfo
            End Get
            Set(value As CLS_ButtonInfo)
                m_ProcessInfo = value
            End Set
        End Property

        Public Property ShowGeneralInfoGroup As Boolean
            Get
                Return Me.CtrL_Process1.ShowGeneralInfoGroup
            End Get
            Set(value As Boolean)
                Me.CtrL_Process1.ShowGeneralInfoGroup = value
            End Set
        End Property

        Public Property EnableProgramName As Boolean
            Get
                Return Me.CtrL_Process1.ProgramLayoutControlItem.Enabled
            End Get
            Set(value As Boolean)
                Me.CtrL_Process1.ProgramLayoutControlItem.Enabled = value
            End Set
        End Property
#End Region

#Region "Initialization and termination"
        Private Sub EC750011_Activated(sender As Object, e As EventArgs) Handles Me.Activated

            ' bStart is cleared before any other step, so later activations of the same form skip
            ' the setup entirely.
            If bStart Then
                'cancel activated fires
                bStart = False
                If bEnableEvents Then
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    'Principal title
                    Me.Text = My.Resources.AssemblyName
                    Me.FormNameBarStaticItem.Caption = Me.Name

                    Try
                        ' When no caller supplied info before the form was shown, an empty
                        ' CLS_ButtonInfo is created so the control is given a non-Nothing object.
                        If Me.ProcessInfo Is Nothing Then
                            Me.ProcessInfo = New CLS_ButtonInfo()
                        End If
                        Me.CtrL_Process1.ProcessInfo = Me.ProcessInfo
                    Catch ex As Exception
                        MessageBox.Show(String.Format("EC750011_Activated: {0}", ex.Message))
                    Finally
                        ' The Finally block re-enables events and restores the cursor even after
                        ' an exception message, so the form stays responsive.
                        SetProgramMessage("")
                        bEnableEvents = True
                        Me.Cursor = Cursors.Default
                    End Try
                End If
            End If
        End Sub

#End Region

#Region "Botones"
        Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' A result of 0 or less is not treated as success: the form stays open and no
                    ' message is shown.
                    If Me.CtrL_Process1.Save() > 0 Then
                        MessageBox.Show("Proceso almacenado correctamente", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = DialogResult.OK
                        Me.Dispose()

                    End If

                Catch ex As Exception
                    MessageBox.Show(String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message))
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End Sub

#End Region

    End Class

End Namespace
