' Base form that fills its status strip when built and closes itself when Escape is pressed,
' ignoring key events while one is being handled.
Imports System.Windows.Forms

Public Class frm_eBook_Grl2
    Protected bInicio As Boolean = True
    ''' <summary>
    ''' Cleared while a KeyDown is handled and restored in Finally, so key events that arrive
    ''' meanwhile are skipped.
    ''' </summary>
    Protected bContinua As Boolean = True
    ''' <summary>
    ''' configStaBar must follow InitializeComponent, which creates the status strip labels it
    ''' writes to.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        configStaBar()
    End Sub
    Private Sub configStaBar()
        Try
            tslFormName.Text = Me.Name
            tslVersion.Text = "5.2.0.7"
            ' With no global user set, the user label keeps its designer text.
            If Not LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing Then
                tslUserName.Text = LORVAVEX.EVRERA.GLOBAL.gUsuario.Nombre
            End If
            tslProgramMessage.Text = ""
        Catch ex As Exception
            ' The error is only shown, so construction still completes.
            MessageBox.Show("configStaBar: " + ex.Message)
            Exit Sub
        End Try
    End Sub
    Private Sub frm_eBook_Grl2_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor
                If e.KeyCode = Keys.Escape Then
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función frm_eBook_Grl2_KeyDown(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Me.Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
End Class
