' Stand-in for the licence web services (LicenseService, MinetraLicenseService and its Mx mirror
' MinetraMxLicenseService: ASMX SOAP services), see README.
' A small HTTP listener on 127.0.0.1 that answers every request, whatever its path and SOAP action,
' with a SOAP fault: the licence service always refuses. The proxies raise it as a SoapException.
' Its port is the setting Port of LicenseServiceStandIn.exe.config.
Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Text

Module Program

    Private Const Refusal As String = "Licencia rechazada: el servicio de licencias no autoriza esta solicitud."

    Sub Main()
        Dim port = Integer.Parse(ConfigurationManager.AppSettings("Port"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(String.Format("http://127.0.0.1:{0}/", port))
        listener.Start()
        Console.WriteLine("Licence service stand-in listening on 127.0.0.1:{0}", port)
        While True
            Dim ctx = listener.GetContext()
            Try
                Refuse(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
        End While
    End Sub

    ''' <summary>A SOAP 1.2 request (application/soap+xml) gets a SOAP 1.2 fault, any other a SOAP 1.1 fault.</summary>
    Private Sub Refuse(ByVal ctx As HttpListenerContext)
        Using reader As New StreamReader(ctx.Request.InputStream)
            reader.ReadToEnd()
        End Using
        Dim soap12 = If(ctx.Request.ContentType, "").StartsWith("application/soap+xml", StringComparison.OrdinalIgnoreCase)
        Dim text = SecurityElement.Escape(Refusal)
        Dim body As String
        If soap12 Then
            body = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://www.w3.org/2003/05/soap-envelope"">" &
                   "<soap:Body><soap:Fault><soap:Code><soap:Value>soap:Receiver</soap:Value></soap:Code>" &
                   "<soap:Reason><soap:Text xml:lang=""es"">" & text & "</soap:Text></soap:Reason></soap:Fault></soap:Body></soap:Envelope>"
        Else
            body = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">" &
                   "<soap:Body><soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & text & "</faultstring><detail />" &
                   "</soap:Fault></soap:Body></soap:Envelope>"
        End If
        Dim bytes = Encoding.UTF8.GetBytes(body)
        ctx.Response.StatusCode = 500
        ctx.Response.ContentType = If(soap12, "application/soap+xml; charset=utf-8", "text/xml; charset=utf-8")
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
        Console.WriteLine("refused {0} {1}", ctx.Request.HttpMethod, ctx.Request.Url.AbsolutePath)
    End Sub

End Module
