''' <summary>
''' Windows Forms form whose constructor only runs the designer setup in InitializeComponent.
''' </summary>
Public Class Form1
    Sub New()
        InitializeComponent()
    End Sub
End Class
