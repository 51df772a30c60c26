Imports DevExpress.XtraEditors

Namespace Forms.Generic
''' <summary>
''' Asks for one value of a list: an instruction, a label and a look-up box that the caller fills
''' (DataSource, ValueMember, DisplayMember, Columns). Aceptar closes with OK and the value in
''' LookUpEdit.EditValue.
''' </summary>
Public Class xFrmSimpleLookUpSelector
    Inherits XtraForm

    Public ReadOnly InstructionsLabelControl As New LabelControl With {.Location = New Point(12, 12), .Size = New Size(380, 32), .AutoSizeMode = LabelAutoSizeMode.None}
    Public ReadOnly LabelControl As New LabelControl With {.Location = New Point(12, 56), .Size = New Size(60, 20)}
    Public ReadOnly LookUpEdit As New LookUpEdit With {.Location = New Point(80, 52), .Size = New Size(312, 20)}
    Private ReadOnly AcceptSimpleButton As New SimpleButton With {.Text = "&Aceptar", .Location = New Point(236, 92), .Size = New Size(75, 26), .DialogResult = DialogResult.OK}
    Private ReadOnly CancelSimpleButton As New SimpleButton With {.Text = "&Cancelar", .Location = New Point(317, 92), .Size = New Size(75, 26), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Seleccione"
        ClientSize = New Size(404, 130)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        Controls.AddRange(New Control() {InstructionsLabelControl, LabelControl, LookUpEdit, AcceptSimpleButton, CancelSimpleButton})
        AcceptButton = AcceptSimpleButton
        CancelButton = CancelSimpleButton
    End Sub

End Class
End Namespace
