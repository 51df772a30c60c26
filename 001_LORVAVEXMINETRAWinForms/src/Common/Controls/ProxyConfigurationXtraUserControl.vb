' Exposes proxy server, port, domain, login and password as properties that read and write the
' matching text editors directly, so the control holds no state of its own.
Namespace Common.Controls
Public Class ProxyConfigurationXtraUserControl

#Region "PUBLIC PROPERTIES"

    Public Property ProxyServer As String
        Get
            Return ProxyServerTextEdit.EditValue
        End Get
        Set(ByVal value As String)
            ProxyServerTextEdit.EditValue = value
        End Set
    End Property

    Public Property ProxyPort As Integer
        Get
            Dim port As Integer
            ' Converts the editor value to text before parsing, so both a stored integer and typed
            ' text such as "8080" give 8080.
            If ProxyPortTextEdit.EditValue IsNot Nothing AndAlso Integer.TryParse(Convert.ToString(ProxyPortTextEdit.EditValue), port) Then
                Return port
            Else
                ' An empty editor or unparsable text such as "abc" falls back to port 80.
                Return 80
            End If
        End Get
        Set(ByVal value As Integer)
            ProxyPortTextEdit.EditValue = value
        End Set
    End Property

    Public Property ProxyDomain As String
        Get
            ' Unlike the other properties, domain goes through the editor's Text rather than its
            ' EditValue.
            Return ProxyDomainTextEdit.Text
        End Get
        Set(ByVal value As String)
            ProxyDomainTextEdit.Text = value
        End Set
    End Property

    Public Property ProxyUserName As String
        Get
            Return ProxyLoginTextEdit.EditValue
        End Get
        Set(ByVal value As String)
            ProxyLoginTextEdit.EditValue = value
        End Set
    End Property

    Public Property ProxyPass As String
        Get
            Return ProxyPassTextEdit.EditValue
        End Get
        Set(ByVal value As String)
            ProxyPassTextEdit.EditValue = value
        End Set
    End Property

#End Region


End Class
End Namespace
