' Builds and sends SMTP mail with System.Net.Mail. SendEmailMessage assembles a MailMessage from
' sender, recipients, copies, subject, body, priority and file attachments, then hands it to an
' SmtpClient. SendNotificationEmail formats a plain-text activity notice and delegates to
' SendEmailMessage, using the sender address as the display name too. Addresses turns the loosely
' typed recipient, copy and attachment arguments into trimmed, non-blank strings.
' IsValidEmailAddress stands apart from the sending path.
Imports System.Net
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Namespace BusinessLayer
''' <summary>
''' Sends mail through the SMTP server of the project's general configuration.
''' </summary>
Public Class CLS_Email

    Public Shared Function IsValidEmailAddress(ByVal Address As String) As Boolean
        If String.IsNullOrWhiteSpace(Address) Then Return False
        Return Regex.IsMatch(Address.Trim, "^[^@\s;,]+@[^@\s;,]+\.[^@\s;,]+$")
    End Function

    ''' <summary>
    ''' Sends one message to every address of ToAddresses (a String, String() or List(Of String));
    ''' Attachments are file paths. Returns 0 when the server accepted it; a failure throws.
    ''' </summary>
    Public Shared Function SendEmailMessage(ByVal SmtpServer As String, ByVal SmtpPort As Integer, ByVal SmtpLogin As String, ByVal SmtpPassword As String,
                                            ByVal FromAddress As String, ByVal DisplayName As String, ByVal ToAddresses As Object,
                                            ByVal Subject As String, ByVal Body As String,
                                            Optional ByVal HighPriority As Boolean = False, Optional ByVal IsBodyHtml As Boolean = False,
                                            Optional ByVal Attachments As Object = Nothing, Optional ByVal EnableSsl As Boolean = False, Optional ByVal CcAddresses As Object = Nothing) As Integer
        ' Disposing the message also disposes the attachments it holds, whether Send succeeds or
        ' throws.
        Using message As New MailMessage
            message.From = New MailAddress(FromAddress, DisplayName)
            ' Each entry is added separately. A single string holding comma-separated addresses is
            ' still split by MailAddressCollection.Add.
            For Each address In Addresses(ToAddresses)
                message.To.Add(address)
            Next
            ' CcAddresses defaults to Nothing, which Addresses turns into an empty list, so no
            ' copies are added.
            For Each address In Addresses(CcAddresses)
                message.CC.Add(address)
            Next
            message.Subject = Subject
            message.Body = Body
            message.IsBodyHtml = IsBodyHtml
            message.Priority = If(HighPriority, MailPriority.High, MailPriority.Normal)
            ' Paths go through the same helper, so one path string or a list of paths both work.
            For Each file In Addresses(Attachments)
                message.Attachments.Add(New Attachment(file))
            Next
            Using client As New SmtpClient(SmtpServer, SmtpPort)
                client.EnableSsl = EnableSsl
                ' Credentials are set only when a login is given; otherwise the client sends
                ' without authenticating.
                If Not String.IsNullOrEmpty(SmtpLogin) Then client.Credentials = New NetworkCredential(SmtpLogin, SmtpPassword)
                client.Send(message)
            End Using
        End Using
        ' Reached only after Send returns, because every failure throws, so callers never see
        ' anything but 0.
        Return 0
    End Function

    ''' <summary>
    ''' Notice of a scheduled activity to one person: subject, message, the activity code, its
    ''' period and place.
    ''' </summary>
    Public Shared Sub SendNotificationEmail(ByVal SmtpServer As String, ByVal SmtpPort As Integer, ByVal SmtpLogin As String, ByVal SmtpPassword As String,
                                            ByVal EnableSsl As Boolean, ByVal FromAddress As String, ByVal ToAddress As String, ByVal ScheduleCode As String,
                                            ByVal Subject As String, ByVal Message As String, ByVal InitialDate As Date, ByVal FinalDate As Date, ByVal Location As String)
        Dim body As New Text.StringBuilder
        body.AppendLine(Message)
        body.AppendLine()
        body.AppendLine(String.Format("Actividad: {0}", ScheduleCode))
        ' {0:g} uses the current culture, so the date text follows the machine's regional
        ' settings.
        body.AppendLine(String.Format("Inicio: {0:g}", InitialDate))
        body.AppendLine(String.Format("Fin: {0:g}", FinalDate))
        If Not String.IsNullOrWhiteSpace(Location) Then body.AppendLine(String.Format("Ubicación: {0}", Location))
        ' The positional False, False, Nothing fill HighPriority, IsBodyHtml and Attachments;
        ' CcAddresses stays Nothing.
        SendEmailMessage(SmtpServer, SmtpPort, SmtpLogin, SmtpPassword, FromAddress, FromAddress, ToAddress, Subject, body.ToString, False, False, Nothing, EnableSsl)
    End Sub

    ''' <summary>
    ''' The non-blank entries of a String, String() or list of strings.
    ''' </summary>
    Private Shared Function Addresses(ByVal Value As Object) As List(Of String)
        Dim result As New List(Of String)
        ' String is tested first because a String is also IEnumerable of Char and would otherwise
        ' be split into single characters.
        If TypeOf Value Is String Then
            result.Add(CStr(Value))
        ElseIf TypeOf Value Is IEnumerable Then
            For Each item In CType(Value, IEnumerable)
                If item IsNot Nothing Then result.Add(item.ToString)
            Next
        End If
        Return result.Where(Function(a) Not String.IsNullOrWhiteSpace(a)).Select(Function(a) a.Trim).ToList
    End Function

End Class
End Namespace
