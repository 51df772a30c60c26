' Edits a CLS_IntegratorConfig_Info in a property grid and, once the configuration has an Id,
' loads the pages, subsets and processes tabs. Load passes the configuration to the pages and
' subsets controls before calling CargarDatos on them. OK saves through CLS_IntegratorConfig_BAL
' and copies the returned id into both the info and idConfiguracion before returning OK.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Integrator configuration (version 2): general data, and once saved its pages, subsets and
''' processes. Returns OK when the general data was saved.
''' </summary>
Public Class xEBC870020

    Public Property idConfiguracion As Integer
    Public Property IntegratorConfigInfo As CLS_IntegratorConfig_Info

    Private Sub xEBC870020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IntegratorConfigInfo Is Nothing Then IntegratorConfigInfo = New CLS_IntegratorConfig_Info
        InfoPropertyGrid.SelectedObject = IntegratorConfigInfo
        ShowDetails()
    End Sub

    ''' <summary>Pages, subsets and processes belong to a saved configuration.</summary>
    Private Sub ShowDetails()
        ' An Id of 0 or below counts as unsaved: the three tabs are disabled and their controls
        ' are not loaded.
        Dim saved As Boolean = IntegratorConfigInfo.Id > 0
        PagesTabPage.Enabled = saved
        SubsetsTabPage.Enabled = saved
        ProcessesTabPage.Enabled = saved
        If Not saved Then Return
        CtrL_IntegratorPages1.IntegratorConfigInfo = IntegratorConfigInfo
        CtrL_IntegratorPages1.CargarDatos()
        CtrL_IntegratorSubset1.IntegratorConfigInfo = IntegratorConfigInfo
        CtrL_IntegratorSubset1.CargarDatos()
        ' The processes control loads without being handed the configuration.
        CtrL_Processes1.LoadData()
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            Dim id As Integer = (New CLS_IntegratorConfig_BAL).Save(IntegratorConfigInfo)
            ' A result of 0 or below leaves the form open with no message.
            If id > 0 Then
                ' ShowDetails is not called again, so the tabs keep the state they had when the
                ' form loaded.
                IntegratorConfigInfo.Id = id
                idConfiguracion = id
                DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            ' After an error only the message is shown; DialogResult is not set here.
            MessageBox.Show(String.Format("xEBC870020.Save: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
