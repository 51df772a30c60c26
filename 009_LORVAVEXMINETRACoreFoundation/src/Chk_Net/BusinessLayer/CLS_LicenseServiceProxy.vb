Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace Chk_Net.BusinessLayer
    ''' <summary>
    ''' The licence service as the programs use it: one of the two generated SOAP clients
    ''' (MinetraLicenseService.Service for the CHK licence service, MinetraMxLicenseService.Service
    ''' otherwise), chosen by ActiveService, with the same operations. Every call goes to the
    ''' service; nothing is decided here in the service's place.
    ''' </summary>
    Public Class CLS_LicenseServiceProxy
        Inherits System.ComponentModel.Component

        Public Enum eActiveService
            LicenseServiceCHK
            WebService
            NetPoint
            eake
        End Enum

        Private m_ActiveService As eActiveService = eActiveService.WebService
        Private m_Service As System.Web.Services.Protocols.SoapHttpClientProtocol
        Private m_Proxy As System.Net.WebProxy

        Public Property ActiveService As eActiveService
            Get
                Return m_ActiveService
            End Get
            Set(ByVal value As eActiveService)
                m_ActiveService = value
                m_Service = Nothing
            End Set
        End Property

        ''' <summary>
        ''' The HTTP proxy the service calls go through (Nothing: direct).
        ''' </summary>
        Public Property Proxy As System.Net.WebProxy
            Get
                Return m_Proxy
            End Get
            Set(ByVal value As System.Net.WebProxy)
                m_Proxy = value
                If m_Service IsNot Nothing Then m_Service.Proxy = value
            End Set
        End Property

        ''' <summary>
        ''' The generated client of the active service (late bound: both have the same operations).
        ''' </summary>
        Private ReadOnly Property Service As Object
            Get
                If m_Service Is Nothing Then
                    If m_ActiveService = eActiveService.LicenseServiceCHK Then
                        m_Service = New MinetraLicenseService.Service
                    Else
                        m_Service = New MinetraMxLicenseService.Service
                    End If
                    If m_Proxy IsNot Nothing Then m_Service.Proxy = m_Proxy
                End If
                Return m_Service
            End Get
        End Property

        ''' <summary>
        ''' True when the active service answers; throws when it does not.
        ''' </summary>
        Public Function LicenseServiceActive() As Boolean
            Try
                Service.HelloWorld()
                Return True
            Catch ex As Exception
                Throw New Exception(String.Format("No fue posible comunicarse con el servicio de licencias ({0}): {1}", m_ActiveService, ex.Message), ex)
            End Try
        End Function

        Public Function GetLicense(ByVal SerialKey As String) As CLS_LicenseInfo
            Return Service.GetLicense(SerialKey)
        End Function

        ''' <summary>
        ''' True when the service reports nothing about the expiration of the licence.
        ''' </summary>
        Public Function ValidateLicense(ByVal LicenseInfo As CLS_LicenseInfo) As Boolean
            Dim Message As String = CStr(Service.VerifyLicenseExpiration(LicenseInfo.SerialKey))
            Return String.IsNullOrEmpty(Message)
        End Function

        Public Function GetLicenseOwner(ByVal LicenseId As Integer) As CLS_ClientInfo
            Return Service.GetLicenseOwner(LicenseId)
        End Function

        Public Function GetProjects(ByVal SerialKey As String) As List(Of CLS_ProjectInfo)
            Dim Projects As CLS_ProjectInfo() = Service.GetProjects(SerialKey)
            Return If(Projects Is Nothing, New List(Of CLS_ProjectInfo), New List(Of CLS_ProjectInfo)(Projects))
        End Function

        Public Function GetProject(ByVal ProjectId As Integer) As CLS_ProjectInfo
            Return Service.GetProject(ProjectId)
        End Function

        Public Function CanCreateNewProject(ByVal SerialKey As String) As Boolean
            Return Service.CanCreateNewProject(SerialKey)
        End Function

        Public Function CreateProject(ByVal ProjectInfo As CLS_ProjectInfo) As Integer
            Return Service.CreateProject(ProjectInfo)
        End Function

        Public Function DeleteProject(ByVal ProjectId As Integer) As Boolean
            Return Service.DeleteProject(ProjectId)
        End Function

        Public Function UpdateProjectVersion(ByVal ProjectId As Integer, ByVal ProductVersion As String) As Boolean
            Return Service.UpdateProjectVersion(ProjectId, ProductVersion)
        End Function

        Public Function GetMinetraConnectionInfo() As LORVAVEX.EVRERA.DataAccess.EntityObjects.CLS_SQLConnectionInfo
            Return Service.GetMinetraConnectionInfo()
        End Function

        Public Function SaveSecurityInfo(ByVal LicenseId As Integer, ByVal SecurityCode As String, ByVal Email As String, ByVal SecretQuestion As String, ByVal SecretAnswer As String) As Boolean
            Return Service.SaveSecurityInfo(LicenseId, SecurityCode, Email, SecretQuestion, SecretAnswer)
        End Function

        Public Function RecoverSecurityCode(ByVal LicenseId As Integer) As Boolean
            Return Service.RecoverSecurityCode(LicenseId)
        End Function

        Public Function GetSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As CLS_SatelliteSerialKeyInfo
            Return Service.GetSatelliteSerialKey(ProgramCode, SerialKey)
        End Function

        Public Function RegisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Long
            Return Service.RegisterSatellite(ProjectId, ProgramCode)
        End Function

        Public Function UnregisterSatellite(ByVal ProjectId As Decimal, ByVal ProgramCode As String) As Boolean
            Return Service.UnregisterSatellite(ProjectId, ProgramCode)
        End Function

        Public Function SatelliteSerialIsValidForRegister(ByVal ProgramCode As String, ByVal SerialKey As String) As String
            Return Service.SatelliteSerialIsValidForRegister(ProgramCode, SerialKey)
        End Function

        Public Function RegisterSatelliteSerialKey(ByVal ProjectId As Integer, ByVal ProgramCode As String, ByVal SerialKey As String) As Boolean
            Return Service.RegisterSatelliteSerialKey(ProjectId, ProgramCode, SerialKey)
        End Function

        ''' <summary>
        ''' The training programs the service offers, with the fields its answer carries (program
        ''' code and creation date); Nothing when the service answers nothing.
        ''' </summary>
        Public Function GetTrainingSatellites() As List(Of CLS_TrainingSatelliteInfo)
            Dim Satellites As CLS_SatelliteInfo() = Service.GetTrainingSatellites()
            If Satellites Is Nothing Then Return Nothing
            Return Satellites.Select(Function(s) New CLS_TrainingSatelliteInfo With {.ProgramCode = s.ProgramCode, .CreationDate = s.CreationDate.ToString()}).ToList()
        End Function

        Public Function CreateTrainingProject(ByVal TrainingProjectId As Integer, ByVal SerialKey As String) As Integer
            Return Service.CreateTrainingProject(TrainingProjectId, SerialKey)
        End Function

        ''' <summary>
        ''' The projects the user (initials) may enter, kept in the passwords database.
        ''' </summary>
        Public Function GetProjectPermitions(ByVal Iniciales As String) As Hashtable
            Return New ABCP.DataLayer.CLS_ProjectPermit().GetProjectPermitions(Iniciales)
        End Function

    End Class
End Namespace
