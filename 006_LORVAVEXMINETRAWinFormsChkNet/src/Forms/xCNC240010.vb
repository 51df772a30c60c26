' Collects and registers a product serial key through an embedded validation user control, which
' holds nearly all of the dialog's state. ProgramCode, LicenseServiceProxy, IsValid and ProductUrl
' pass straight through to that control, and ProgramCode is also shown in a label. ProjectId is
' kept on the form and used only when the user accepts.
Namespace Forms
Public Class xCNC240010

    Public Property ProgramCode() As String
        Get
            Return ProductCodeLabelControl.Text
        End Get
        Set(ByVal value As String)
            ProductCodeLabelControl.Text = value
            ' The getter reads the label text back, so the label and the control each hold their
            ' own copy of the code.
            ValidateSatelliteSerialKeyXtraUserControl1.ProgramCode = value
        End Set
    End Property


    Public Property LicenseServiceProxy() As LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
        Get
            Return ValidateSatelliteSerialKeyXtraUserControl1.LicenseServiceProxy
        End Get
        Set(ByVal value As LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy)
            ValidateSatelliteSerialKeyXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property

    Public Property IsValid() As Boolean
        Get
            Return ValidateSatelliteSerialKeyXtraUserControl1.IsValid
        End Get
        Set(ByVal value As Boolean)
            ValidateSatelliteSerialKeyXtraUserControl1.IsValid = value
        End Set
    End Property

    Public Property ProjectId() As Integer

    Public Property ProductUrl() As String
        Get
            Return ValidateSatelliteSerialKeyXtraUserControl1.ProductUrl
        End Get
        Set(ByVal value As String)
            ValidateSatelliteSerialKeyXtraUserControl1.ProductUrl = value
        End Set
    End Property

    Private Sub xCNC240010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub


    Private Sub AcceptSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcceptSimpleButton.Click
        ' If registration fails, the dialog stays open so the user can correct the key and try
        ' again.
        If ValidateSatelliteSerialKeyXtraUserControl1.RegisterSerialKey(ProjectId) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub SetProgramMessage(ByVal Message As String)
        ' If the form found is not that ribbon form type, TryCast returns Nothing and the message
        ' is dropped without an error.
        Dim GeneralRibbonForm As eBookGeneralRibbonForm = TryCast(Me.FindForm(), eBookGeneralRibbonForm)

        If GeneralRibbonForm IsNot Nothing Then
            GeneralRibbonForm.SetProgramMessage(Message)
        End If
    End Sub

End Class
End Namespace
