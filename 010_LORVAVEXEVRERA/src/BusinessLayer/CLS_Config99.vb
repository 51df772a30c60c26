Imports System.IO

Namespace BusinessLayer
''' <summary>
''' Connection settings of a project, kept in an XML file beside the programs (Lorvavex.sys, or
''' "{name}.sys" for another name). The first row of table CONFIG holds one server, user, password
''' and database per project database; passwords are stored as Funciones.Codifica_ writes them.
''' </summary>
Public Class CLS_Config99

    Protected m_Name As String
    Protected m_ConfigFileName As String
    Protected m_DataSet As DataSet

    Private m_Server As String = ""
    Private m_Username As String = ""
    Private m_Password As String = ""
    Private m_DbSystem As String = ""
    Private m_ServerPassword As String = ""
    Private m_UsernamePassword As String = ""
    Private m_PasswordPassword As String = ""
    Private m_DbPass As String = ""
    Private m_ServerWelravia As String = ""
    Private m_UsernameWelravia As String = ""
    Private m_PasswordWelravia As String = ""
    Private m_DbWelravia As String = ""

    ' A connection string assigned directly replaces the one built from the parts until the next Read.
    Private m_SystemConnectionString As String
    Private m_PassConnectionString As String
    Private m_WelraviaConnectionString As String

    Public Sub New()
        Me.New("Lorvavex")
    End Sub
    Public Sub New(ByVal Name As String)
        m_Name = Name
        m_ConfigFileName = String.Format("{0}.sys", Name)
    End Sub

#Region "Archivo"
    ''' <summary>
    ''' File name of the settings; a name without a folder is taken from the programs' folder (the
    ''' folder of this library, whichever process loads it).
    ''' </summary>
    Public Property ConfigFileName As String
        Get
            Return m_ConfigFileName
        End Get
        Set(value As String)
            m_ConfigFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Full path of the file. The name is matched ignoring case, as on Windows, so "LORVAVEX.sys"
    ''' finds Lorvavex.sys on a file system that tells them apart.
    ''' </summary>
    Protected ReadOnly Property ConfigFilePath As String
        Get
            Dim full As String = If(Path.IsPathRooted(m_ConfigFileName), m_ConfigFileName, Path.Combine(Path.GetDirectoryName(GetType(CLS_Config99).Assembly.Location), m_ConfigFileName))
            Dim folder As String = Path.GetDirectoryName(full)
            If File.Exists(full) OrElse Not Directory.Exists(folder) Then Return full
            Dim same As String = Directory.GetFiles(folder).FirstOrDefault(Function(f) String.Equals(Path.GetFileName(f), Path.GetFileName(full), StringComparison.OrdinalIgnoreCase))
            Return If(same, full)
        End Get
    End Property

    ''' <summary>
    ''' Loads the settings file. A missing file leaves every setting empty.
    ''' </summary>
    Public Sub Read()
        m_SystemConnectionString = Nothing
        m_PassConnectionString = Nothing
        m_WelraviaConnectionString = Nothing
        If Not File.Exists(ConfigFilePath) Then Return
        Dim ds As New DataSet
        ds.ReadXml(ConfigFilePath)
        If ds.Tables.Contains("CONFIG") AndAlso ds.Tables("CONFIG").Rows.Count > 0 Then
            ReadRow(ds.Tables("CONFIG").Rows(0))
        End If
    End Sub

    ''' <summary>
    ''' Builds the empty DataSet that Save writes: table CONFIG with one text column per setting.
    ''' </summary>
    Public Sub LoadXMLSchema()
        m_DataSet = New DataSet("LORVAVEX")
        Dim dt As DataTable = m_DataSet.Tables.Add("CONFIG")
        For Each col In Columns()
            dt.Columns.Add(col, GetType(String))
        Next
    End Sub

    ''' <summary>
    ''' Writes the current settings as the only row of the file.
    ''' </summary>
    Public Sub Save()
        If m_DataSet Is Nothing Then LoadXMLSchema()
        Dim dt As DataTable = m_DataSet.Tables("CONFIG")
        dt.Rows.Clear()
        Dim row As DataRow = dt.NewRow
        WriteRow(row)
        dt.Rows.Add(row)
        m_DataSet.WriteXml(ConfigFilePath)
    End Sub

    Protected Overridable Function Columns() As List(Of String)
        Return New List(Of String) From {"SERVIDOR", "USUARIO", "PASSWORD", "BASEDATOS",
                                         "SERVIDORPASS", "USUARIOPASS", "PASSWORDPASS", "BASEDATOSPASS",
                                         "SERVIDORWELRAVIA", "USUARIOWELRAVIA", "PASSWORDWELRAVIA", "BASEDATOSWELRAVIA",
                                         "PROYECTO", "NOMBREPROYECTO", "LICENCIA", "CODIGOLICENCIA", "OBJETOLICENCIA",
                                         "CONEXIONLICENCIAS", "URLLICENCIAS", "SERVIDORCORREO", "RUTAAYUDA"}
    End Function

    Protected Overridable Sub ReadRow(ByVal row As DataRow)
        m_Server = Value(row, "SERVIDOR")
        m_Username = Value(row, "USUARIO")
        m_Password = Funciones.Decodifica_(Value(row, "PASSWORD"))
        m_DbSystem = Value(row, "BASEDATOS")
        m_ServerPassword = Value(row, "SERVIDORPASS")
        m_UsernamePassword = Value(row, "USUARIOPASS")
        m_PasswordPassword = Funciones.Decodifica_(Value(row, "PASSWORDPASS"))
        m_DbPass = Value(row, "BASEDATOSPASS")
        m_ServerWelravia = Value(row, "SERVIDORWELRAVIA")
        m_UsernameWelravia = Value(row, "USUARIOWELRAVIA")
        m_PasswordWelravia = Funciones.Decodifica_(Value(row, "PASSWORDWELRAVIA"))
        m_DbWelravia = Value(row, "BASEDATOSWELRAVIA")
        ProjectCode = Value(row, "PROYECTO")
        ProjectName = Value(row, "NOMBREPROYECTO")
        LicenseSerial = Value(row, "LICENCIA")
        LicenseCode = Value(row, "CODIGOLICENCIA")
        LicenseObjectId = Value(row, "OBJETOLICENCIA")
        CONN_STRING_LICENSE = Value(row, "CONEXIONLICENCIAS")
        LicenseServiceUrl = Value(row, "URLLICENCIAS")
        MailServer = Value(row, "SERVIDORCORREO")
        PATH_STRING = Value(row, "RUTAAYUDA")
    End Sub

    Protected Overridable Sub WriteRow(ByVal row As DataRow)
        row("SERVIDOR") = m_Server
        row("USUARIO") = m_Username
        row("PASSWORD") = Funciones.Codifica_(m_Password)
        row("BASEDATOS") = m_DbSystem
        row("SERVIDORPASS") = m_ServerPassword
        row("USUARIOPASS") = m_UsernamePassword
        row("PASSWORDPASS") = Funciones.Codifica_(m_PasswordPassword)
        row("BASEDATOSPASS") = m_DbPass
        row("SERVIDORWELRAVIA") = m_ServerWelravia
        row("USUARIOWELRAVIA") = m_UsernameWelravia
        row("PASSWORDWELRAVIA") = Funciones.Codifica_(m_PasswordWelravia)
        row("BASEDATOSWELRAVIA") = m_DbWelravia
        row("PROYECTO") = ProjectCode
        row("NOMBREPROYECTO") = ProjectName
        row("LICENCIA") = LicenseSerial
        row("CODIGOLICENCIA") = LicenseCode
        row("OBJETOLICENCIA") = LicenseObjectId
        row("CONEXIONLICENCIAS") = CONN_STRING_LICENSE
        row("URLLICENCIAS") = LicenseServiceUrl
        row("SERVIDORCORREO") = MailServer
        row("RUTAAYUDA") = PATH_STRING
    End Sub

    ''' <summary>
    ''' The text of a column of the settings row; a missing column or an empty element reads as "".
    ''' </summary>
    Protected Shared Function Value(ByVal row As DataRow, ByVal column As String) As String
        If Not row.Table.Columns.Contains(column) OrElse IsDBNull(row(column)) Then Return ""
        Return row(column).ToString.Trim
    End Function
#End Region

#Region "Servidores y bases de datos"
    Public Property Server As String
        Get
            Return m_Server
        End Get
        Set(value As String)
            m_Server = value
        End Set
    End Property
    Public Property Username As String
        Get
            Return m_Username
        End Get
        Set(value As String)
            m_Username = value
        End Set
    End Property
    Public Property Password As String
        Get
            Return m_Password
        End Get
        Set(value As String)
            m_Password = value
        End Set
    End Property
    ''' <summary>
    ''' eBook (system) database.
    ''' </summary>
    Public Property DbSystem As String
        Get
            Return m_DbSystem
        End Get
        Set(value As String)
            m_DbSystem = value
        End Set
    End Property
    ''' <summary>
    ''' Users database; its server, user and password fall back to the eBook ones when empty.
    ''' </summary>
    Public Property DbPass As String
        Get
            Return m_DbPass
        End Get
        Set(value As String)
            m_DbPass = value
        End Set
    End Property
    Public Property ServerPassword As String
        Get
            Return m_ServerPassword
        End Get
        Set(value As String)
            m_ServerPassword = value
        End Set
    End Property
    Public Property UsernamePassword As String
        Get
            Return m_UsernamePassword
        End Get
        Set(value As String)
            m_UsernamePassword = value
        End Set
    End Property
    Public Property PasswordPassword As String
        Get
            Return m_PasswordPassword
        End Get
        Set(value As String)
            m_PasswordPassword = value
        End Set
    End Property
    ''' <summary>
    ''' Welravia (menus and general settings) database; empty server settings fall back to the eBook ones.
    ''' </summary>
    Public Property DbWelravia As String
        Get
            Return m_DbWelravia
        End Get
        Set(value As String)
            m_DbWelravia = value
        End Set
    End Property
    Public Property ServerWelravia As String
        Get
            Return m_ServerWelravia
        End Get
        Set(value As String)
            m_ServerWelravia = value
        End Set
    End Property
    Public Property UsernameWelravia As String
        Get
            Return m_UsernameWelravia
        End Get
        Set(value As String)
            m_UsernameWelravia = value
        End Set
    End Property
    Public Property PasswordWelravia As String
        Get
            Return m_PasswordWelravia
        End Get
        Set(value As String)
            m_PasswordWelravia = value
        End Set
    End Property

    Public Property SystemConnectionString As String
        Get
            If m_SystemConnectionString IsNot Nothing Then Return m_SystemConnectionString
            Return BuildConnectionString(m_Server, m_Username, m_Password, m_DbSystem)
        End Get
        Set(value As String)
            m_SystemConnectionString = value
        End Set
    End Property
    Public Property PassConnectionString As String
        Get
            If m_PassConnectionString IsNot Nothing Then Return m_PassConnectionString
            Return BuildConnectionString(IfEmpty(m_ServerPassword, m_Server), IfEmpty(m_UsernamePassword, m_Username), IfEmpty(m_PasswordPassword, m_Password), m_DbPass)
        End Get
        Set(value As String)
            m_PassConnectionString = value
        End Set
    End Property
    Public Property WelraviaConnectionString As String
        Get
            If m_WelraviaConnectionString IsNot Nothing Then Return m_WelraviaConnectionString
            Return BuildConnectionString(IfEmpty(m_ServerWelravia, m_Server), IfEmpty(m_UsernameWelravia, m_Username), IfEmpty(m_PasswordWelravia, m_Password), m_DbWelravia)
        End Get
        Set(value As String)
            m_WelraviaConnectionString = value
        End Set
    End Property

    Protected Shared Function IfEmpty(ByVal value As String, ByVal fallback As String) As String
        Return If(String.IsNullOrWhiteSpace(value), fallback, value)
    End Function

    ''' <summary>
    ''' An empty server gives an empty string, so an unread configuration has no connection.
    ''' </summary>
    Protected Shared Function BuildConnectionString(ByVal server As String, ByVal user As String, ByVal password As String, ByVal database As String) As String
        If String.IsNullOrWhiteSpace(server) Then Return ""
        Return DataAccess.SqlHelper.BuildSQLConnectionString(server, user, password, database)
    End Function

    ''' <summary>
    ''' True when the eBook, users and Welravia databases all answer.
    ''' </summary>
    Public Function VerifyConnectionToDatabases() As Boolean
        Return DataAccess.SqlHelper.VerifyDatabaseConnection(SystemConnectionString) AndAlso
               DataAccess.SqlHelper.VerifyDatabaseConnection(PassConnectionString) AndAlso
               DataAccess.SqlHelper.VerifyDatabaseConnection(WelraviaConnectionString)
    End Function
#End Region

#Region "Sesión"
    ' Connection strings of the running session, copied by each program from the ones above.
    Public Property CONN_STRING_BOOK As String = ""
    Public Property CONN_STRING_PASS As String = ""
    Public Property CONN_STRING_SIST As String = ""
    ''' <summary>
    ''' Connection to the licences database (table dtSeriales) used by CHK_NET.
    ''' </summary>
    Public Property CONN_STRING_LICENSE As String = ""
    ''' <summary>
    ''' Key of the running system (eBOOK, ABCP, WELRAVIA ...).
    ''' </summary>
    Public Property CLAVE_SISTEMA As String = ""
#End Region

#Region "Proyecto y licencia"
    Public Property ProjectCode As String = ""
    Public Property ProjectName As String = ""
    Public Property LicenseSerial As String = ""
    Public Property LicenseCode As String = ""
    ''' <summary>
    ''' Licence code of the licence record (dbCAT_OBJ, FIELD12) of this project.
    ''' </summary>
    Public Property LicenseObjectId As String = ""
    ''' <summary>
    ''' Address of the licence web service asked by CLS_LIC_LOCAL.LicenciaValida.
    ''' </summary>
    Public Property LicenseServiceUrl As String = ""
    ''' <summary>
    ''' SQL Server that relays mail for Funciones.SendMail.
    ''' </summary>
    Public Property MailServer As String = ""
    ''' <summary>
    ''' Folder of the help files shown by Forms.AyudaF1.
    ''' </summary>
    Public Property PATH_STRING As String = ""
#End Region

End Class
End Namespace
