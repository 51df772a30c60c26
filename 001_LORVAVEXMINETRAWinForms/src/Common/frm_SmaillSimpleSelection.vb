Namespace Common
Partial Public Class frm_SmaillSimpleSelection

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

  ''' <summary>
  ''' A double-click closes the dialog. ShowDialog then returns OK.
  ''' </summary>
  Private Sub lstOptions_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstOptions.DoubleClick
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub
End Class
End Namespace
