' On load, the database name is filled from the current configuration's DbSystem when one exists.
' Restaurar passes the trimmed database, file and directory texts to CLS_Backup.ExecuteRestore,
' and reports success only when it returns True.
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
''' <summary>
''' Restores a project database from a backup file through CLS_Backup.ExecuteRestore.
''' </summary>
Public Class SP130011

    Private Sub SP130011_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing Then txtBase.Text = LORVAVEX.EVRERA.GLOBAL.CONFIG.DbSystem
    End Sub

    Private Sub btnArchivo_Click(sender As Object, e As EventArgs) Handles btnArchivo.Click
        If dlgArchivo.ShowDialog(Me) = DialogResult.OK Then txtArchivo.Text = dlgArchivo.FileName
    End Sub

    Private Sub btnRestaurar_Click(sender As Object, e As EventArgs) Handles btnRestaurar.Click
        ' Text of only spaces counts as empty. The directory is not checked, so an empty one is
        ' passed as "".
        If txtBase.Text.Trim = "" OrElse txtArchivo.Text.Trim = "" Then
            MessageBox.Show("Indique la base de datos y el archivo de respaldo.", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' Any answer but Yes leaves without touching the database.
        If MessageBox.Show(String.Format("¿Desea restaurar la base de datos [{0}]?", txtBase.Text.Trim), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        Me.Cursor = Cursors.WaitCursor
        ' No Catch here, so an exception from ExecuteRestore reaches the caller of the click, but
        ' Finally still restores the cursor.
        Try
            ' A False result shows nothing here.
            If (New CLS_Backup).ExecuteRestore(txtBase.Text.Trim, txtArchivo.Text.Trim, txtDirectorio.Text.Trim) Then
                MessageBox.Show("Base de datos restaurada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
