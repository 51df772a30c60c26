Imports Microsoft.VisualBasic
Imports System

Namespace Welravia.EntityObjects
''' <summary>
''' Clase contenedora de la informacion de los usuarios de Welravia.
''' </summary>
''' <remarks></remarks>
Public Class CLS_WelraviaConfigurationInfo

    ''' <summary>
    ''' Only the names get defaults. The matching byte arrays, Image and LogoFileData, stay Nothing
    ''' until loaded, so a default name does not mean image data is present.
    ''' </summary>
    Public Const DefaultImageName As String = "minetra.jpg"
    Public Const DefaultLogoName As String = "logoMinetra.png"

    ''' <summary>
    ''' Nombres de campos de welravia_config en bd
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FieldName
        ''' <summary>
        ''' Column names of welravia_config. Several differ from the property they fill: SmtpPassword
        ''' fills SmtpPass, CompanyName fills RazonSocial, ImageBytes fills Image and BackupDays
        ''' fills BackupNotificationDays.
        ''' </summary>
        Public Const Id = "Id"
        Public Const ClientName = "Nombre"
        Public Const ClientAddress = "Direccion"
        Public Const CompanyName = "Empresa"
        Public Const ImageName = "NombreImg"
        Public Const ImageBytes = "Imagen"
        Public Const SmtpServer = "SmtpServer"
        Public Const SmtpPort = "SmtpPort"
        Public Const SmtpLogin = "SmtpLogin"
        Public Const SmtpPassword = "SmtpPass"
        Public Const SmtpSSL = "SmtpSSL"
        Public Const AdminEmail = "AdminEmail"
        Public Const BackupNotification = "RespAvisos"
        Public Const BackupDays = "RespDias"
        Public Const BackupDirectory = "RespDirect"
        Public Const BackupFrecuency = "BackupFrecuency"
        Public Const LogoFileName = "LogoFileName"
        Public Const LogoFileData = "LogoFileData"
        Public Const IsProxy = "IsProxy"
        Public Const ProxyServer = "ProxyServer"
        Public Const ProxyPort = "ProxyPort"
        Public Const ProxyDomain = "ProxyDomain"
        Public Const ProxyLogin = "ProxyLogin"
        Public Const ProxyPassword = "ProxyPass"
        Public Const IsTraining = "IsTraining"
        Public Const LastProductionProjectId = "LastProductionProjectId"
        ''' <summary>
        ''' OptionTypeId and UserName are declared As String; the others take String from their
        ''' literal.
        ''' </summary>
        Public Const OptionTypeId As String = "OptionTypeId"
        Public Const UserName As String = "UserName"
    End Class
    ''' <summary>
    ''' Frecuencia con la que Welravia crea un backup
    ''' </summary>
    Public Enum backupsFrecuency
        ''' <summary>
        ''' Siempre and PorDia take 1 and 2 implicitly. Inserting a member before them renumbers
        ''' them, which changes the meaning of any value stored as its number.
        ''' </summary>
        Nunca = 0
        Siempre
        PorDia
    End Enum

    'Identificador de la opción de menú
    Private m_OptionTypeId As Integer
    'Identificador de la configuracion
    Private m_Id As Integer
    ''' <summary>
    ''' Nombre del cliente que se le muestra al usuario
    ''' </summary>
    Private m_ClientName As String = ""
    ''' <summary>
    ''' Direccion del cliente que se le muestra al usuario
    ''' </summary>
    Private m_ClientAddress As String = ""
    ''' <summary>
    ''' Raznon social de la empresa cliente
    ''' </summary>
    Private m_RazonSocial As String = ""
    ''' <summary>
    ''' Nombre de la imagen
    ''' </summary>
    Private m_ImageName As String = DefaultImageName
    ''' <summary>
    ''' Imagen binaria, se requiere para pintarlo en el panel de inicio
    ''' </summary>
    Private m_PanelImage() As Byte
    ''' <summary>
    ''' Nombre del servidor SMTP
    ''' </summary>
    Private m_SmtpServer As String
    ''' <summary>
    ''' Puerto del servidor
    ''' </summary>
    Private m_SmtpPort As Integer
    ''' <summary>
    ''' Login del servidor
    ''' </summary>
    Private m_SmtpLogin As String = ""
    ''' <summary>
    ''' Contraseña del servidor
    ''' </summary>
    Private m_SmtpPass As String = ""
    ''' <summary>
    ''' Indica si el servidor utiliza ssl
    ''' </summary>
    Private m_SmtpSSL As Boolean
    ''' <summary>
    ''' Email del administrador de welravia
    ''' </summary>
    Private m_AdministratorEmail As String = ""
    ''' <summary>
    ''' Indica si se envian avisos de backup
    ''' </summary>
    Private m_BackupNotification As Boolean
    ''' <summary>
    ''' Días para sacar backups
    ''' </summary>
    Private m_BackupNotificationDays As Integer
    ''' <summary>
    ''' Carpeta donde se sacan los backups
    ''' </summary>
    Private m_BackupDirectory As String = ""

    ''' <summary>
    ''' No initializer, so a new instance starts at Nunca (0).
    ''' </summary>
    Private m_BackupFrecuency As backupsFrecuency
    Private m_LogoFileName As String = DefaultLogoName
    Private m_LogoFileData As Byte()
    Private m_IsProxy As Boolean
    ''' <summary>
    ''' ProxyServer, like SmtpServer, has no initializer and is Nothing until set. The login and
    ''' password fields, by contrast, start as empty strings.
    ''' </summary>
    Private m_ProxyServer As String
    Private m_ProxyPort As Integer
    ''' <summary>
    ''' These auto-properties have no initializer: ProxyDomain and UserName start as Nothing, and
    ''' LastProductionProjectId starts as 0.
    ''' </summary>
    Public Property ProxyDomain As String
    Private m_ProxyLogin As String = ""
    Private m_ProxyPass As String = ""
    Private m_IsTraining As Boolean
    Public Property LastProductionProjectId As Integer
    Public Property UserName As String


    ''' <summary>
    ''' Maps to the OptionTypeId column; it is 0 on a new instance.
    ''' </summary>
    Public Property OptionTypeId() As Integer
        Get
            Return m_OptionTypeId
        End Get
        Set(ByVal value As Integer)
            m_OptionTypeId = value
        End Set
    End Property

    ''' <summary>
    ''' Identificador de la configuracion
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal value As Integer)
            m_Id = value
        End Set
    End Property
    ''' <summary>
    ''' Nombre del cliente que se le muestra al usuario
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ClientName() As String
        Get
            Return m_ClientName
        End Get
        Set(ByVal value As String)
            m_ClientName = value
        End Set
    End Property
    ''' <summary>
    ''' Direccion del cliente que se le muestra al usuario
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ClientAddress() As String
        Get
            Return m_ClientAddress
        End Get
        Set(ByVal value As String)
            m_ClientAddress = value
        End Set
    End Property
    ''' <summary>
    ''' Raznon social de la empresa cliente
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RazonSocial() As String
        Get
            Return m_RazonSocial
        End Get
        Set(ByVal value As String)
            m_RazonSocial = value
        End Set
    End Property
    ''' <summary>
    ''' Nombre de la imagen
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ImageName() As String
        Get
            Return m_ImageName
        End Get
        Set(ByVal value As String)
            m_ImageName = value
        End Set
    End Property
    ''' <summary>
    ''' Imagen binaria, se requiere para pintarlo en el panel de inicio
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Image() As Byte()
        Get
            ' The property is Image, the field m_PanelImage and the column Imagen. The getter
            ' returns the stored array, not a copy.
            Return m_PanelImage
        End Get
        Set(ByVal value As Byte())
            m_PanelImage = value
        End Set
    End Property
    ''' <summary>
    ''' Nombre del servidor SMTP
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpServer() As String
        Get
            Return m_SmtpServer
        End Get
        Set(ByVal value As String)
            m_SmtpServer = value
        End Set
    End Property
    ''' <summary>
    ''' Puerto del servidor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpPort() As Integer
        Get
            ' Defaults to 0 and is stored without a range check; a TCP port in use lies between 1
            ' and 65535.
            Return m_SmtpPort
        End Get
        Set(ByVal value As Integer)
            m_SmtpPort = value
        End Set
    End Property
    ''' <summary>
    ''' Login del servidor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpLogin() As String
        Get
            Return m_SmtpLogin
        End Get
        Set(ByVal value As String)
            m_SmtpLogin = value
        End Set
    End Property
    ''' <summary>
    ''' Contraseña del servidor
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpPass() As String
        Get
            Return m_SmtpPass
        End Get
        Set(ByVal value As String)
            m_SmtpPass = value
        End Set
    End Property
    ''' <summary>
    ''' Indica si el servidor utiliza ssl
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SmtpSSL() As Boolean
        Get
            Return m_SmtpSSL
        End Get

        Set(ByVal value As Boolean)
            m_SmtpSSL = value
        End Set
    End Property
    ''' <summary>
    ''' Email del administrador de welravia
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property AdministratorEmail() As String
        Get
            Return m_AdministratorEmail
        End Get
        Set(ByVal value As String)
            m_AdministratorEmail = value
        End Set
    End Property
    ''' <summary>
    ''' Indica si se envian avisos de backup
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackupNotification() As Boolean
        Get
            Return m_BackupNotification
        End Get
        Set(ByVal value As Boolean)
            m_BackupNotification = value
        End Set
    End Property
    ''' <summary>
    ''' Días para sacar backups
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackupNotificationDays() As Integer
        Get
            ' Defaults to 0; the setter accepts any Integer, including negative values.
            Return m_BackupNotificationDays
        End Get
        Set(ByVal value As Integer)
            m_BackupNotificationDays = value
        End Set
    End Property
    ''' <summary>
    ''' Carpeta donde se sacan los backups
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property BackupDirectory() As String
        Get
            Return m_BackupDirectory
        End Get
        Set(ByVal value As String)
            m_BackupDirectory = value
        End Set
    End Property
    ''' <summary>
    ''' Typed as the enum, but a number outside 0 to 2 can still be stored through a cast, since an
    ''' enum does not restrict its values.
    ''' </summary>
    Public Property BackupFrecuency() As backupsFrecuency
        Get
            Return m_BackupFrecuency
        End Get
        Set(ByVal value As backupsFrecuency)
            m_BackupFrecuency = value
        End Set
    End Property
    Public Property LogoFileName() As String
        Get
            Return m_LogoFileName
        End Get
        Set(ByVal value As String)
            m_LogoFileName = value
        End Set
    End Property
    ''' <summary>
    ''' Imagen binaria, del logo de welravia
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LogoFileData() As Byte()
        Get
            Return m_LogoFileData
        End Get
        Set(ByVal value As Byte())
            m_LogoFileData = value
        End Set
    End Property
    ''' <summary>
    ''' IsProxy only records the choice. The proxy server, port and credentials are held separately
    ''' and are not cleared when it is False.
    ''' </summary>
    Public Property IsProxy() As Boolean
        Get
            Return m_IsProxy
        End Get
        Set(ByVal value As Boolean)
            m_IsProxy = value
        End Set
    End Property
    Public Property ProxyServer() As String
        Get
            Return m_ProxyServer
        End Get
        Set(ByVal value As String)
            m_ProxyServer = value
        End Set
    End Property
    ''' <summary>
    ''' As with SmtpPort, the value is 0 by default and is not range-checked.
    ''' </summary>
    Public Property ProxyPort() As Integer
        Get
            Return m_ProxyPort
        End Get
        Set(ByVal value As Integer)
            m_ProxyPort = value
        End Set
    End Property
    Public Property ProxyLogin() As String
        Get
            Return m_ProxyLogin
        End Get
        Set(ByVal value As String)
            m_ProxyLogin = value
        End Set
    End Property
    Public Property ProxyPass() As String
        Get
            Return m_ProxyPass
        End Get
        Set(ByVal value As String)
            m_ProxyPass = value
        End Set
    End Property
    Public Property IsTraining() As Boolean
        Get
            Return m_IsTraining
        End Get
        Set(ByVal value As Boolean)
            m_IsTraining = value
        End Set
    End Property
End Class
End Namespace
