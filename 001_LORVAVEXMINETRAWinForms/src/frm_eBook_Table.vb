' Form that fills its status-bar labels when it is built and closes itself when Escape is pressed.
' The constructor calls configStaBar right after InitializeComponent, because the labels are only
' created there. The KeyDown handler uses bContinua as a re-entry guard around its work.
Imports LORVAVEX.EVRERA.[GLOBAL]

Public Class frm_eBook_Table
    Protected bInicio As Boolean = True
    ''' <summary>
    ''' Cleared while a KeyDown is being handled, so a key event arriving meanwhile is skipped; the
    ''' Finally block always sets it back.
    ''' </summary>
    Protected bContinua As Boolean = True
    Sub New()
        ' Llamada necesaria para el diseñador de Windows Forms.
        InitializeComponent()
        configStaBar()
    End Sub
    Private Sub configStaBar()
        Try
            tslFormName.Text = Me.Name
            tslVersion.Text = Application.ProductVersion
            ' When no user is set, the user label keeps its designer text.
            If Not gUsuario Is Nothing Then
                tslUserName.Text = gUsuario.Nombre
            End If
            tslProgramMessage.Text = ""
        Catch ex As Exception
            MessageBox.Show("configStaBar: " + ex.Message)
        End Try
    End Sub
    Private Sub frm_eBook_Table_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (bContinua) Then
            Try
                bContinua = False
                Cursor = Cursors.WaitCursor
                If (e.KeyCode = Keys.Escape) Then
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función frm_eBook_Table_KeyDown(" + ex.TargetSite.Name + "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub
End Class
