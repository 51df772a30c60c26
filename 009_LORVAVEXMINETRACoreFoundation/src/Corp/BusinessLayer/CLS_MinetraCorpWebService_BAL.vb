' Obtains the corporate database connection. HasConnectionDbMinetra first relies on the global
' corporate config, then rereads it from the "MinetraCorp" settings, and only then asks a SOAP web
' service; it saves the returned server, user, password and database into that global config.
' GetDbMinetraConnection builds the SOAP request from the global license serial and an
' authentication header, then parses the XML reply through a DataSet. Later calls that find the
' database name already set return True without contacting the service.
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess.EntityObjects

Namespace Corp.BusinessLayer

    Public Class CLS_MinetraCorpWebService_BAL

        ''' <summary>
        ''' Each instance builds its own SOAP client for this endpoint when it is created. The
        ''' credential fields below are encrypted at the same time and later sent as header values.
        ''' </summary>
        Private url As String = "http://corpservice.example/CorpService/Service.asmx"
        Private WebService As New PROCNASA.BusinessLayer.CLS_WebService.SOAP(url)
        Private Username As String = Components.CLS_AES.Encrypt("<SERVICE_USERNAME>")
        Private Password As String = Components.CLS_AES.Encrypt("<SERVICE_PASSWORD>")

#Region " Public Methods "

        ''' <summary>
        ''' True when a corporate database name is already set, can be read from the "MinetraCorp"
        ''' config, or is supplied by the web service. False only when the service returns nothing.
        ''' Service errors propagate to the caller.
        ''' </summary>
        Public Shared Function HasConnectionDbMinetra() As Boolean
            ' When the database name is empty, the shared global config is replaced rather than
            ' updated, so every other reader of [GLOBAL].CONFIG_CORP sees the reread settings.
            If [GLOBAL].CONFIG_CORP Is Nothing OrElse [GLOBAL].CONFIG_CORP.DbMinetraDataBase.Trim = "" Then
                [GLOBAL].CONFIG_CORP = New PROCNASA.BusinessLayer.CLS_ConfigCorp("MinetraCorp")
                Call [GLOBAL].CONFIG_CORP.Read()
                If Not [GLOBAL].CONFIG_CORP Is Nothing AndAlso [GLOBAL].CONFIG_CORP.DbMinetraDataBase.Trim <> "" Then
                    Return True
                Else
                    Dim webService As New CLS_MinetraCorpWebService_BAL
                    Dim SQLConnectionInfo = webService.GetDbMinetraConnection()
                    If Not SQLConnectionInfo Is Nothing Then
                        [GLOBAL].CONFIG_CORP.DbMinetraServer = SQLConnectionInfo.Server
                        [GLOBAL].CONFIG_CORP.DbMinetraUser = SQLConnectionInfo.UserName
                        [GLOBAL].CONFIG_CORP.DbMinetraPassword = SQLConnectionInfo.Password
                        [GLOBAL].CONFIG_CORP.DbMinetraDataBase = SQLConnectionInfo.Database
                        Call [GLOBAL].CONFIG_CORP.LoadXMLSchema()
                        Call [GLOBAL].CONFIG_CORP.Save()
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                Return True
            End If
        End Function

        Public Function GetDbMinetraConnection() As CLS_SQLConnectionInfo
            Try
                ' The license serial from the global config is the only request parameter and is
                ' sent as "License".
                Dim License = [GLOBAL].CONFIG.LicenseSerial
                Dim request As New PROCNASA.BusinessLayer.CLS_WebService.SOAP.WsRequestInfo
                With request
                    .SoapAction = "http://tempuri.org/GetDbMinetraConnection"
                    .MethodName = "GetDbMinetraConnection"
                    .Params = New Dictionary(Of String, String)
                    .Params.Add("License", License)
                    .HeaderName = "AuthHeader"
                    .HeaderParams = New Dictionary(Of String, String)
                    .HeaderParams.Add("Username", Username)
                    .HeaderParams.Add("Password", Password)
                End With
                Dim response As PROCNASA.BusinessLayer.CLS_WebService.SOAP.WsResponseInfo = WebService.Invoke(request)
                ' A missing or blank reply is checked before the exception info, so a fault that
                ' arrives with an empty reply string returns Nothing instead of throwing.
                If (response Is Nothing OrElse String.IsNullOrWhiteSpace(response.ResponseString)) Then Return Nothing
                If (Not response.ResponseExceptionInfo Is Nothing) Then Throw New Exception(String.Format("{0}. {1}", response.ResponseExceptionInfo.Status, response.ResponseExceptionInfo.Message))
                Using ds As New DataSet
                    Using rdr As New IO.StringReader(response.ResponseString)
                        ' Only the first row of GetDbMinetraConnectionResult is read, and a
                        ' missing column throws.
                        ds.ReadXml(rdr)
                    End Using
                    ' A reply without the result table, or with no rows in it, falls through and
                    ' returns Nothing.
                    If Not ds Is Nothing AndAlso ds.Tables.Contains("GetDbMinetraConnectionResult") Then
                        If ds.Tables("GetDbMinetraConnectionResult").Rows.Count > 0 Then
                            Dim SQLConnectionInfo As New CLS_SQLConnectionInfo
                            With SQLConnectionInfo
                                .Server = ds.Tables("GetDbMinetraConnectionResult").Rows(0)("Server").ToString
                                .UserName = ds.Tables("GetDbMinetraConnectionResult").Rows(0)("UserName").ToString
                                .Password = ds.Tables("GetDbMinetraConnectionResult").Rows(0)("Password").ToString
                                .Database = ds.Tables("GetDbMinetraConnectionResult").Rows(0)("Database").ToString
                            End With
                            Return SQLConnectionInfo
                        End If
                    End If
                End Using

                Return Nothing
            Catch ex As Exception
                ' Service faults and parsing errors alike reach the caller as a new Exception with
                ' this prefix and the original message.
                Throw New Exception(String.Format("GetProject: {0}", ex.Message))
            End Try
        End Function

#End Region
    End Class

End Namespace
