Namespace eBOOK
''' <summary>
''' The plain window for options whose job no class of the code does: each such option only sets its title.
''' </summary>
Public Class frmPlainOption
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.ClientSize = New System.Drawing.Size(420, 120)
        Me.Name = Me.GetType.Name
    End Sub
End Class
End Namespace
