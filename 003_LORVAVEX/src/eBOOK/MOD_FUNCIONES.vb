Imports System.IO

Namespace eBOOK

    Module MOD_FUNCIONES
        ''' <summary>
        ''' Starts the program ExeName.exe of the program folder with the parameters given, as the
        ''' menu starts its other programs; says so when the program is not there.
        ''' </summary>
        Public Sub startExe(ByVal ExeName As String, ByVal Parameters As String)
            Dim ExePath As String = String.Format("{0}\{1}.exe", Application.StartupPath, ExeName)

            If File.Exists(ExePath) Then
                Process.Start(New ProcessStartInfo(ExePath, Parameters) With {.WorkingDirectory = Application.StartupPath})
            Else
                MessageBox.Show(String.Format("No encontre el ejecutable {0}.exe ", ExeName), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End Sub
    End Module
End Namespace
