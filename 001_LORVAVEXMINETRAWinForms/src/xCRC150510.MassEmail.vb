' Emails the contacts behind the saved header table using one template when SendMail is clicked.
' Rows come from GetRemitentes, and the template from GetOrEditEmailTemplateConfig(0). All
' addresses are validated before anything is sent. SendMailBool is set only when sending and
' RegistraSeguimiento both finish without an exception.
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.EVRERA.BusinessLayer

Partial Public Class xCRC150510

#Region "   Refresh Data   "

    Private Sub SendMail_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SendMail.ItemClick
        Dim vTable As DataTable = ContactDataset.HeaderTable
        If vTable IsNot Nothing AndAlso vTable.Rows.Count > 0 Then
            Dim tRemitentes As DataTable = GetRemitentes(vTable)
            If tRemitentes IsNot Nothing AndAlso tRemitentes.Rows.Count > 0 Then
                Dim EmailTemplateInfo As CLS_EmailTemplateInfo = Common.Classes.CLS_Email.GetOrEditEmailTemplateConfig(0)
                If EmailTemplateInfo IsNot Nothing Then
                    Dim tMailAddress As List(Of String) = New List(Of String)
                    For Each dr As DataRow In tRemitentes.Rows
                        Dim sEmail As String = dr.Item("email").ToString.Trim
                        Dim sNombre As String = dr.Item("nombre").ToString.Trim
                        Dim intCod As Integer = 0
                        ' A row whose num_doc is null, non-numeric or not above zero keeps intCod
                        ' at 0 and is skipped, so its email is never checked; for example, num_doc
                        ' "0" is ignored.
                        If Not IsDBNull(dr.Item("num_doc")) AndAlso IsNumeric(dr.Item("num_doc")) AndAlso CInt(dr.Item("num_doc")) > 0 Then intCod = CInt(dr.Item("num_doc"))
                        If intCod > 0 Then
                            If Not String.IsNullOrEmpty(sEmail) AndAlso LORVAVEX.EVRERA.BusinessLayer.CLS_Email.IsValidEmailAddress(sEmail) Then
                                tMailAddress.Add(sEmail)
                            Else
                                ' One invalid address cancels the whole run with nothing sent,
                                ' because sending starts only after the loop.
                                MessageBox.Show(String.Format("El correo del contacto: [{0}] no es un correo válido, favor de verificar.", sNombre), "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        End If
                    Next
                    Try
                        ModFunctions.SendMasiveEmail(EmailTemplateInfo, tMailAddress)
                        ' RegistraSeguimiento runs only if SendMasiveEmail returns normally. An
                        ' exception from either call is shown and leaves SendMailBool unchanged.
                        RegistraSeguimiento(EmailTemplateInfo.Body)
                        SendMailBool = True
                        MessageBox.Show("Envío de correos terminado correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            End If
        Else
            ' This is reached only when the header table is missing or empty. An empty
            ' GetRemitentes result or a Nothing template ends the method without any message.
            MessageBox.Show("Debe primero guardar los datos de algún contacto para poder utilizar esta opción.")
        End If
    End Sub

#End Region

End Class
