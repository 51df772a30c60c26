' Collects a licensing choice in a dialog and hands back OK only when that choice passes
' validation. A two-option radio group decides whether the embedded serial key control is enabled
' and whether its key must be valid. Callers set LicenseServiceProxy, SerialKey and LimitarDemo
' before showing the form and read SerialKey afterwards.
Option Explicit On
Option Infer Off
Option Strict On

Namespace Forms
Public Class xCNC250010
    ' Properties
    Public Property LicenseServiceProxy() As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
        Get
            Return ValidateSatelliteSerialKeyXtraUserControl1.LicenseServiceProxy
        End Get
        Set(value As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy)
            ValidateSatelliteSerialKeyXtraUserControl1.LicenseServiceProxy = value
        End Set
    End Property
    Public Property SerialKey() As String
        Get
            Return ValidateSatelliteSerialKeyXtraUserControl1.SerialKey
        End Get
        Set(value As String)
            ValidateSatelliteSerialKeyXtraUserControl1.SerialKey = value
        End Set
    End Property
    ''' <summary>
    ''' When True, load disables the first radio option and selects the second, so a valid key
    ''' becomes mandatory.
    ''' </summary>
    Public Property LimitarDemo As Boolean
    ' Methods
    Private Sub RadioGroup1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RadioGroup1.SelectedIndexChanged
        ' Index 0 disables the key control and index 1 enables it; any other index leaves it
        ' unchanged.
        Select Case RadioGroup1.SelectedIndex
            Case 0 : ValidateSatelliteSerialKeyXtraUserControl1.Enabled = False
            Case 1 : ValidateSatelliteSerialKeyXtraUserControl1.Enabled = True
        End Select
    End Sub
    Private Sub AcceptSimpleButton_Click(sender As Object, e As EventArgs) Handles AcceptSimpleButton.Click
        ' bEnableEvents blocks re-entry while a click is handled, and Finally always restores it.
        If (bEnableEvents) Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Validando licencia...")
                ' FormIsValid returns True or throws, so an invalid key ends in the Catch message
                ' box and the dialog stays open.
                If Me.FormIsValid Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub xCNC250010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' bStart limits this setup to the first Load.
        If (bStart) Then
            bStart = False
            Me.Cursor = Cursors.WaitCursor
            Me.FormNameBarStaticItem.Caption = Me.Name
            If (bEnableEvents) Then
                bEnableEvents = False
                Try
                    If Me.LimitarDemo Then
                        RadioGroup1.Properties.Items(0).Enabled = False
                        ' This raises SelectedIndexChanged, which enables the key control, because
                        ' that handler does not check bEnableEvents.
                        RadioGroup1.SelectedIndex = 1
                    End If
                    Me.SetProgramMessage("Ejecutando evento load...")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    Private Function FormIsValid() As Boolean
        ' Index 0 needs no check; an index other than 0 or 1 also passes.
        Select Case RadioGroup1.SelectedIndex
            Case 0
            Case 1
                If Not ValidateSatelliteSerialKeyXtraUserControl1.IsValid Then
                    Throw New Exception("Debe especificar una licencia válida.")
                End If
        End Select
        Return True
    End Function
End Class
End Namespace
