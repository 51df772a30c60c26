Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess

Namespace Classes
''' <summary>
''' The licence of a project. ReadLicInfo loads the project's licence row (dbCAT_OBJ in the eBook
''' database, every column encrypted with CLS_Encryption) and ValidateLicInfo tells how overdue its
''' verification is; LicenciaValida asks the licence service. The constructors with a connection
''' string and the shared Update/Insert methods work on the licences database of CHK_NET
''' (dtSeriales, one row per serial key, and dtPagos, one row per payment).
''' </summary>
Public Class CLS_LIC_LOCAL

    Public Property ConnectionString As String
    Public Property IdLicencia As Integer = -1
    Public Property Serial As String = ""
    Public Property ClientName As String = ""
    Public Property FechaCaducidad As Date
    Public Property MaxProyectos As Decimal
    Public Property MaxUsuarios As Decimal
    Public Property CreationDate As String = ""
    Public Property FechaUltimaVerificacion As String = ""
    ''' <summary>
    ''' 0 is a licence in force; any other value is suspended.
    ''' </summary>
    Public Property EstatusLicencia As Integer
    ''' <summary>
    ''' "1" for a library licence, else "0".
    ''' </summary>
    Public Property isLibrary As String = "0"
    Public Property CodigoSeguridad As String = ""
    Public Property Email As String = ""
    Public Property PreguntaSecreta As String = ""
    Public Property RespuestaSecreta As String = ""
    Public Property PaymentAmount As Double
    Public Property PaymentComment As String = ""
    Public Property PaymentDate As Date

    Private m_LastVerification As Date

    Public Sub New()
    End Sub
    ''' <summary>
    ''' Loads the licence with this serial key from the licences database; IdLicencia stays -1 when
    ''' there is none.
    ''' </summary>
    Public Sub New(ByVal LicenseConnectionString As String, ByVal SerialKey As String)
        ConnectionString = LicenseConnectionString
        Load("SELECT * FROM dtSeriales WHERE SERIAL = @Value", SerialKey)
    End Sub
    Public Sub New(ByVal LicenseConnectionString As String, ByVal LicenseId As Integer)
        ConnectionString = LicenseConnectionString
        Load("SELECT * FROM dtSeriales WHERE ID = @Value", LicenseId)
    End Sub

    Private Sub Load(ByVal Sql As String, ByVal Value As Object)
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql, New Hashtable From {{"@Value", Value}}, ConnectionString, 30)
            If dt.Rows.Count = 0 Then Return
            Dim row As DataRow = dt.Rows(0)
            IdLicencia = CInt(row("ID"))
            Serial = row("SERIAL").ToString.Trim
            ClientName = row("CLIENTE").ToString.Trim
            If IsDate(row("FECHA_CADUCIDAD")) Then FechaCaducidad = CDate(row("FECHA_CADUCIDAD"))
            MaxProyectos = If(IsNumeric(row("MAX_PROYECTOS")), CDec(row("MAX_PROYECTOS")), 0D)
            MaxUsuarios = If(IsNumeric(row("MAX_USUARIOS")), CDec(row("MAX_USUARIOS")), 0D)
            CreationDate = row("FECHA_CREACION").ToString
            FechaUltimaVerificacion = row("FECHA_VERIFICACION").ToString
            EstatusLicencia = If(IsNumeric(row("ESTATUS")), CInt(row("ESTATUS")), 0)
            isLibrary = If(IsNumeric(row("BIBLIOTECA")) AndAlso CInt(row("BIBLIOTECA")) = 1, "1", "0")
            CodigoSeguridad = row("CODIGO_SEGURIDAD").ToString.Trim
            Email = row("EMAIL").ToString.Trim
            PreguntaSecreta = row("PREGUNTA_SECRETA").ToString.Trim
            RespuestaSecreta = row("RESPUESTA_SECRETA").ToString.Trim
        Catch ex As Exception
            ' An unreachable database reads as no licence.
            IdLicencia = -1
        End Try
    End Sub

#Region "Licencia del proyecto"
    ''' <summary>
    ''' Reads the licence record that CHK_NET's CLS_LocalLicense keeps as the one row of dbCAT_OBJ, when
    ''' its licence code (FIELD12) is LicenseObjectId, and decrypts it. False when there is no such
    ''' record, or a column does not decrypt.
    ''' </summary>
    Public Function ReadLicInfo(ByVal LicenseObjectId As String) As Boolean
        Try
            Dim dt As DataTable = SqlHelper.ExecuteDatatable("SELECT top 1 * FROM dbCAT_OBJ", ConnectionString)
            If dt.Rows.Count = 0 OrElse Field(dt.Rows(0), "FIELD12") <> LicenseObjectId Then Return False
            Dim row As DataRow = dt.Rows(0)
            IdLicencia = CInt(Field(row, "FIELD01"))
            FechaCaducidad = ToDate(Field(row, "FIELD06"))
            MaxProyectos = CDec(Field(row, "FIELD07"))
            MaxUsuarios = CDec(Field(row, "FIELD08"))
            EstatusLicencia = CInt(Field(row, "FIELD09"))
            m_LastVerification = ToDate(Field(row, "FIELD10"))
            FechaUltimaVerificacion = m_LastVerification.ToString
            isLibrary = If(Field(row, "FIELD13") = "1", "1", "0")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Shared Function Field(ByVal row As DataRow, ByVal column As String) As String
        Return CLS_Encryption.Decrypt(row(column).ToString)
    End Function
    Private Shared Function ToDate(ByVal value As String) As Date
        Return Date.ParseExact(value, "yyyyMMddHHmmss", Globalization.CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' 0 when the licence read is in force and was verified in the last 30 days; 1 (over 30 days) or
    ''' 2 (over 90 days) when it is due for verification; 3 when it was not verified in six months,
    ''' has expired or is suspended.
    ''' </summary>
    Public Function ValidateLicInfo() As Integer
        If EstatusLicencia <> 0 OrElse FechaCaducidad < Date.Today Then Return 3
        Dim days As Integer = CInt((Date.Today - m_LastVerification.Date).TotalDays)
        If days > 180 Then Return 3
        If days > 90 Then Return 2
        If days > 30 Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Asks the licence service whether the project's licence is in force. 0 when the service
    ''' confirms it; 1 when there is no licence, the service cannot be reached or it refuses, with
    ''' the reason in Message.
    ''' </summary>
    Public Shared Function LicenciaValida(ByVal Config As CLS_Config99, ByVal Sistema As String, ByVal LicenseCode As Integer,
                                          ByRef Message As String, ByRef HostId As String, ByRef Act As Integer) As Integer
        HostId = Environment.MachineName
        If Config Is Nothing OrElse String.IsNullOrWhiteSpace(Config.LicenseSerial) Then
            Message = "El proyecto no tiene licencia registrada."
            Return 1
        End If
        If String.IsNullOrWhiteSpace(Config.LicenseServiceUrl) Then
            Message = "No está configurado el servicio de licencias."
            Return 1
        End If
        Dim request As New CLS_WebService.SOAP.WsRequestInfo With {
            .SoapAction = "http://tempuri.org/VerifyLicenseExpiration",
            .MethodName = "VerifyLicenseExpiration",
            .Params = New Dictionary(Of String, String) From {{"SerialKey", Config.LicenseSerial}}}
        Dim response = New CLS_WebService.SOAP(Config.LicenseServiceUrl).Invoke(request)
        If response.ResponseExceptionInfo IsNot Nothing Then
            Message = String.Format("{0}. {1}", response.ResponseExceptionInfo.Status, response.ResponseExceptionInfo.Message)
            Return 1
        End If
        ' The service answers with the expiry date of the serial key; an empty or past date refuses.
        Dim answer As String = ""
        Try
            answer = Xml.Linq.XElement.Parse(response.ResponseString).Value.Trim
        Catch ex As Exception
        End Try
        Dim expiry As Date
        If Not Date.TryParse(answer, expiry) OrElse expiry < Date.Today Then
            Message = "El servicio de licencias no reconoce la licencia del proyecto."
            Return 1
        End If
        Message = ""
        Act = 1
        Return 0
    End Function
#End Region

#Region "Base de datos de licencias (CHK_NET)"
    Public Shared Function GetAllLicense(ByVal LicenseConnectionString As String) As DataTable
        Return SqlHelper.ExecuteDatatable("SELECT * FROM dtSeriales ORDER BY SERIAL", LicenseConnectionString)
    End Function

    ''' <summary>
    ''' Saves the security code, e-mail and secret question of the licence IdLicencia.
    ''' </summary>
    Public Shared Function UpdateSecurityData(ByVal Config As CLS_Config99, ByVal License As CLS_LIC_LOCAL) As Boolean
        Try
            Return SqlHelper.ExecuteNonQuery("UPDATE dtSeriales SET CODIGO_SEGURIDAD=@Codigo, EMAIL=@Email, PREGUNTA_SECRETA=@Pregunta, RESPUESTA_SECRETA=@Respuesta WHERE ID=@Id",
                                             New Hashtable From {{"@Codigo", License.CodigoSeguridad}, {"@Email", License.Email}, {"@Pregunta", License.PreguntaSecreta},
                                                                 {"@Respuesta", License.RespuestaSecreta}, {"@Id", License.IdLicencia}},
                                             Config.CONN_STRING_LICENSE, 30) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Records a payment of the licence and its new expiry date and limits.
    ''' </summary>
    Public Shared Function InsertPaymentInfo(ByVal Config As CLS_Config99, ByVal License As CLS_LIC_LOCAL) As Boolean
        Try
            Dim pars As New Hashtable From {{"@Id", License.IdLicencia}, {"@Monto", License.PaymentAmount}, {"@Comentario", License.PaymentComment},
                                            {"@FechaPago", License.PaymentDate}, {"@Caducidad", License.FechaCaducidad},
                                            {"@MaxProyectos", License.MaxProyectos}, {"@MaxUsuarios", License.MaxUsuarios}}
            SqlHelper.ExecuteNonQuery("INSERT INTO dtPagos (ID_SERIAL, MONTO, COMENTARIO, FECHA_PAGO) VALUES (@Id, @Monto, @Comentario, @FechaPago); " &
                                      "UPDATE dtSeriales SET FECHA_CADUCIDAD=@Caducidad, MAX_PROYECTOS=@MaxProyectos, MAX_USUARIOS=@MaxUsuarios WHERE ID=@Id;",
                                      pars, Config.CONN_STRING_LICENSE, 30)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Marks the licence as a library licence with its name and comment, and records the project
    ''' it is offered with, its category, description and price.
    ''' </summary>
    Public Shared Function UpdateLibraryInfo(ByVal Config As CLS_Config99, ByVal ProjectId As String, ByVal Category As String, ByVal Description As String,
                                             ByVal Price As String, ByVal LicenseId As String, ByVal LibraryName As String, ByVal LibraryComment As String) As Boolean
        Try
            Dim pars As New Hashtable From {{"@Id", LicenseId}, {"@Nombre", LibraryName}, {"@Comentario", LibraryComment}, {"@Proyecto", ProjectId},
                                            {"@Categoria", Category}, {"@Descripcion", Description}, {"@Precio", Price}}
            Return SqlHelper.ExecuteNonQuery("UPDATE dtSeriales SET BIBLIOTECA=1, NOMBRE_BIB=@Nombre, COMENTARIO=@Comentario WHERE ID=@Id; " &
                                             "DELETE FROM dtBibliotecas WHERE ID_PROYECTO=@Proyecto; " &
                                             "INSERT INTO dtBibliotecas (ID_PROYECTO, ID_SERIAL, CATEGORIA, DESCRIPCION, PRECIO) VALUES (@Proyecto, @Id, @Categoria, @Descripcion, @Precio);",
                                             pars, Config.CONN_STRING_LICENSE, 30) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region

End Class
End Namespace
