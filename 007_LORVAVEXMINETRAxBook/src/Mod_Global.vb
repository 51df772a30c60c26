' Holds the shared gConfig settings object and opens resources embedded in this assembly. A name
' such as "logo.png" is prefixed with the assembly name, and after an error a message is shown and
' Nothing returned.
Imports System.Reflection
Imports System.IO
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Public Module Mod_Global

    Public gConfig As CLS_Config99

    Public Function GetResourceStream(ResourceName As String) As Stream
        Try
            Dim wAssembly = Assembly.GetExecutingAssembly().GetName().Name
            Return Assembly.GetExecutingAssembly().GetManifestResourceStream(String.Format("{0}.{1}", wAssembly, ResourceName))
        Catch ex As Exception
            MessageBox.Show(String.Format("GetResourceStream: {0}", ex.Message))
        End Try

        Return Nothing
    End Function

End Module
