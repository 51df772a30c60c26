' A user control that shows one active alert at a time, with its title, its value and a link that
' runs the process tied to it. The timer tick and the Back and Next buttons all call
' GetActiveAlerts, which reloads the whole alert list from the business layer, keeps the shared
' index in range and fills the labels through RefreshCurrentAlert. controlIsVisible records
' whether the user has dismissed the panel, so later refreshes leave it hidden, and
' ActionComplited tells the host when that happens.
Imports LORVAVEX.MINETRA.WinForms.eBook.Process
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports DevExpress.XtraLayout

Namespace eBook.Controls
Public Class CTRL_Alertas

    ''' <summary>
    ''' Once the hide button clears this, nothing here sets it back to True, so later refreshes
    ''' never make the panel visible again.
    ''' </summary>
    Public controlIsVisible As Boolean = True

#Region " Methods "

    Public Sub New()
        MyBase.New()
        AlertasBAL = New CLS_AlertasConfigBAL
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        GetActiveAlerts()
    End Sub

    ''' <summary>
    ''' The list passed in is overwritten right away, because GetActiveAlerts replaces Alertas with
    ''' the result of VerifyNewAlerts.
    ''' </summary>
    Public Sub New(ByVal AlertasInfo As List(Of CLS_AlertasConfigInfo))
        MyBase.New()
        AlertasBAL = New CLS_AlertasConfigBAL
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Alertas = AlertasInfo
        ' Add any initialization after the InitializeComponent() call.
        GetActiveAlerts()
    End Sub

#End Region

#Region " Properties "

    Dim AlertasBAL As CLS_AlertasConfigBAL

    ''' <summary>
    ''' Zero-based position of the shown alert in Alertas, shared by the navigation handlers and
    ''' GetActiveAlerts.
    ''' </summary>
    Dim index As Integer = 0
    Private m_Alertas As List(Of CLS_AlertasConfigInfo)
    Public Property Alertas() As List(Of CLS_AlertasConfigInfo)
        Get
            Return Me.m_Alertas
        End Get
        Set(ByVal value As List(Of CLS_AlertasConfigInfo))
            Me.m_Alertas = value
        End Set
    End Property

#End Region

#Region " Events "

    Public Event ActionComplited(ByVal Sender As Object, ByVal e As System.EventArgs)

#End Region

#Region " Handles "

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Cada que el Timer se dispara, revisa si existe una nueva alerta
        GetActiveAlerts()
    End Sub

    Private Sub BackBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BackBarButtonItem.ItemClick
        Try
            ' At the first alert the click does nothing.
            If index > 0 Then
                index = index - 1
                GetActiveAlerts()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NextBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles NextBarButtonItem.ItemClick
        ' Moves forward only while a later alert exists: with 3 alerts and index 2, the test 2 > 2
        ' fails and nothing changes.
        If Alertas.Count - 1 > index AndAlso index > -1 Then
            index = index + 1
            GetActiveAlerts()
        End If
    End Sub

    Private Sub ProcesoLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles ProcesoLinkLabel.LinkClicked
        ' creación de instancias de las entidades y los BAL'S usados
        Try
            Dim ImprimirProcess As New CLS_Process
            Dim IdBotonImprimir As New CLS_ButtonInfo
            Dim BotonesBAL As New CLS_Button
            ' The link's Tag holds the alert's IdProceso, set in RefreshCurrentAlert, and it is
            ' used here as the id of the button whose process is run.
            IdBotonImprimir = BotonesBAL.GetEntityObject(CInt(ProcesoLinkLabel.Tag))
            'Ejecución del proceso
            ImprimirProcess.ExecuteProcess(IdBotonImprimir, Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub VisibileBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles VisibileBarButtonItem.ItemClick
        ' Clearing the flag before hiding stops the next timer tick from showing the panel again.
        controlIsVisible = False
        Me.Visible = False
        RaiseEvent ActionComplited(Me, e)
    End Sub

#End Region

    Function GetActiveAlerts() As Boolean
        Try
            Dim AlertaInfo As New CLS_AlertasConfigInfo

            ' Each call fetches a fresh list and drops the previous one, so navigation always
            ' indexes into the newest data.
            Alertas = AlertasBAL.VerifyNewAlerts

            If Not Alertas Is Nothing AndAlso Alertas.Count > 0 Then
                ' If the refreshed list is shorter than index, move back to its last alert.
                If index >= Alertas.Count Then
                    index = Alertas.Count - 1
                End If
                ' For example, if index was 4 and the list now holds 2 alerts, index becomes 1 and
                ' the second alert is shown.
                AlertaInfo = Alertas(index)
                ' A null entry hides the panel instead of leaving stale text, but only while the
                ' user has not dismissed it.
                If Not AlertaInfo Is Nothing Then
                    If controlIsVisible Then
                        Me.Visible = True
                    End If
                    RefreshCurrentAlert(AlertaInfo)
                Else
                    If controlIsVisible = True Then
                        Me.Visible = False
                    End If
                End If
            Else
                ' A null or empty list hides the panel even if the user never minimized it, and restarts at
                ' the first alert.
                index = 0
                Me.Visible = False
            End If

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Reloads the current alert by its Id, stores it back at the same index, then displays it
    ''' through the overload; on failure it shows a message and returns the default False.
    ''' </summary>
    Function RefreshCurrentAlert() As Boolean
        Try
            Dim AlertaId As Integer = Alertas(index).Id
            Alertas(index) = AlertasBAL.GetEntityObject(AlertaId)

            Return RefreshCurrentAlert(Alertas(index))
        Catch ex As Exception
            MessageBox.Show(String.Format("RefreshCurrentAlert: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Returns True after filling the controls; for Nothing it leaves them unchanged and returns
    ''' the default False.
    ''' </summary>
    Function RefreshCurrentAlert(ByVal AlertaInfo As CLS_AlertasConfigInfo) As Boolean
        If Not AlertaInfo Is Nothing Then
            With AlertaInfo
                Me.TituloLabelControl.Text = .Titulo
                Me.ValorLabelControl.Text = .Valor
                ProcesoLinkLabel.Text = .Instrucciones
                ProcesoLinkLabel.Tag = .IdProceso
            End With
            Return True
        Else

        End If
    End Function

End Class
End Namespace
