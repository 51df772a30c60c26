Imports System.IO
Imports System.Net
Imports System.Security
Imports System.Xml

Namespace BusinessLayer
''' <summary>
''' Calls to web services without a generated proxy.
''' </summary>
Public Class CLS_WebService

    ''' <summary>
    ''' A SOAP 1.1 client for one service address. Each Invoke posts one envelope and returns the
    ''' method's response element as XML text, or the failure.
    ''' </summary>
    Public Class SOAP

        Private ReadOnly m_Url As String

        Public Sub New(ByVal Url As String)
            m_Url = Url
        End Sub

        Public Class WsRequestInfo
            ''' <summary>
            ''' SOAPAction header, as http://tempuri.org/Method; the part before the method name is
            ''' the namespace of the body.
            ''' </summary>
            Public Property SoapAction As String
            Public Property MethodName As String
            Public Property Params As Dictionary(Of String, String)
            ''' <summary>
            ''' Name of the SOAP header element; with HeaderParams as its children.
            ''' </summary>
            Public Property HeaderName As String
            Public Property HeaderParams As Dictionary(Of String, String)
        End Class

        Public Class WsExceptionInfo
            Public Property Status As String
            Public Property Message As String
        End Class

        Public Class WsResponseInfo
            ''' <summary>
            ''' On success the response element of the method (MethodResponse) as XML; on a failure
            ''' the text the server sent, if any.
            ''' </summary>
            Public Property ResponseString As String = ""
            ''' <summary>
            ''' Nothing on success.
            ''' </summary>
            Public Property ResponseExceptionInfo As WsExceptionInfo
        End Class

        Public Function Invoke(ByVal Request As WsRequestInfo) As WsResponseInfo
            Dim result As New WsResponseInfo
            Dim ns As String = Request.SoapAction.Substring(0, Request.SoapAction.Length - Request.MethodName.Length)
            Try
                Dim http As HttpWebRequest = CType(WebRequest.Create(m_Url), HttpWebRequest)
                http.Method = "POST"
                http.ContentType = "text/xml; charset=utf-8"
                http.Headers.Add("SOAPAction", """" & Request.SoapAction & """")
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(Envelope(Request, ns))
                http.ContentLength = body.Length
                Using stream = http.GetRequestStream()
                    stream.Write(body, 0, body.Length)
                End Using
                Using response = http.GetResponse(), reader As New StreamReader(response.GetResponseStream())
                    Dim doc As New XmlDocument
                    doc.LoadXml(reader.ReadToEnd())
                    Dim names As New XmlNamespaceManager(doc.NameTable)
                    names.AddNamespace("m", ns)
                    Dim node As XmlNode = doc.SelectSingleNode("//m:" & Request.MethodName & "Response", names)
                    result.ResponseString = If(node Is Nothing, "", node.OuterXml)
                End Using
            Catch ex As WebException
                result.ResponseExceptionInfo = New WsExceptionInfo With {.Status = ex.Status.ToString, .Message = ex.Message}
                If ex.Response IsNot Nothing Then
                    Using reader As New StreamReader(ex.Response.GetResponseStream())
                        result.ResponseString = reader.ReadToEnd()
                    End Using
                End If
            Catch ex As Exception
                result.ResponseExceptionInfo = New WsExceptionInfo With {.Status = "Error", .Message = ex.Message}
            End Try
            Return result
        End Function

        Private Shared Function Envelope(ByVal Request As WsRequestInfo, ByVal ns As String) As String
            Dim xml As New Text.StringBuilder
            xml.Append("<?xml version=""1.0"" encoding=""utf-8""?>")
            xml.Append("<soap:Envelope xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">")
            If Not String.IsNullOrEmpty(Request.HeaderName) Then
                xml.AppendFormat("<soap:Header><{0} xmlns=""{1}"">{2}</{0}></soap:Header>", Request.HeaderName, ns, Elements(Request.HeaderParams))
            End If
            xml.AppendFormat("<soap:Body><{0} xmlns=""{1}"">{2}</{0}></soap:Body>", Request.MethodName, ns, Elements(Request.Params))
            xml.Append("</soap:Envelope>")
            Return xml.ToString
        End Function

        Private Shared Function Elements(ByVal Values As Dictionary(Of String, String)) As String
            If Values Is Nothing Then Return ""
            Return String.Concat(Values.Select(Function(p) String.Format("<{0}>{1}</{0}>", p.Key, SecurityElement.Escape(If(p.Value, "")))))
        End Function

    End Class

End Class
End Namespace
