Imports System.Windows.Forms

''' <summary>
''' Base of the full-screen query forms (EB140016): a title, a work area with a header panel for the
''' filters and a centre panel for the results, and a status strip with the program message and a
''' progress bar. Escape closes the form.
''' </summary>
Public Class frm_FullScreen_Grl_1
    Protected bInicio As Boolean = True
    Protected bContinua As Boolean = True

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' With no signed-in user the label keeps its designer text.
        If Not LORVAVEX.EVRERA.GLOBAL.gUsuario Is Nothing Then
            stalblUserName.Text = LORVAVEX.EVRERA.GLOBAL.gUsuario.Nombre
        End If
        stalblProgramMessage.Text = ""
    End Sub

    Private Sub frm_FullScreen_Grl_1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If bContinua Then
            Try
                bContinua = False
                If e.KeyCode = Keys.Escape Then
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función frm_FullScreen_Grl_1_KeyDown(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                bContinua = True
            End Try
        End If
    End Sub
End Class
