' A ribbon form that opens modal dialogs from three buttons. Button1 and Button2 both open
' frmCONFTABLEROS, with constructor arguments 1 and 0, and Button2 also passes on AdvancedMode.
' Load and Button1 check the shared flags bStart and bEnableEvents, clear them while they run, and
' set them back to True afterwards.
Namespace eBOOK
Public Class frmTablerosdeControl
    Inherits MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' Button2 copies this value onto the dialog it opens, so it must be set before that click.
    ''' </summary>
    Private m_AdvancedMode As Boolean

    ''' <summary>
    ''' Setea el modo avanzado
    ''' </summary>
    Public Property AdvancedMode() As Boolean
        Get
            Return m_AdvancedMode
        End Get
        Set(ByVal value As Boolean)
            m_AdvancedMode = value
        End Set
    End Property

    ''' <summary>
    ''' Runs only when both flags are True, and the Finally sets both back to True even after an
    ''' exception.
    ''' </summary>
    Private Sub frmTablerosdeControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                SetProgramMessage("Obteniendo informacion de los Tableros...")
                Me.Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = Me.Name

                Try
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If bEnableEvents Then
            ' While the modal dialog is open, any other handler that checks bEnableEvents does
            ' nothing.
            bEnableEvents = False
            SetProgramMessage("Ejecutando el visor de Tableros")
            Try
                Dim CVéTableros As New frmCONFTABLEROS(1)
                CVéTableros.ShowDialog()
                ' ShowDialog does not dispose the form, so this call is needed, but it is skipped
                ' if ShowDialog throws.
                CVéTableros.Dispose()

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unlike Button1, this handler does not check bEnableEvents and does not catch exceptions.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim CfgTableros As New frmCONFTABLEROS(0)
        CfgTableros.AdvancedMode = Me.AdvancedMode
        CfgTableros.ShowDialog()
        CfgTableros.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Using disposes the dialog even if an exception is thrown, and passing Me makes this form
        ' its owner.
        Using frm As New MINETRA.WinForms.eBook.Forms.xEBR160011
            frm.ShowDialog(Me)
        End Using
    End Sub


End Class

End Namespace
