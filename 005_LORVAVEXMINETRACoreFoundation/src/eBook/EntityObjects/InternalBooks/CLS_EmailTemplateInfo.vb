' Holds an email template: sender address and display name, subject, body, the program section and
' section id it belongs to, a flag for sending through a web service, and lists of attachment
' paths and recipients. The ComponentModel attributes show the visible properties read-only in a
' property grid and hide Body, ProgramSec and IdSec from it. MailTypes is an enumeration of mail
' kinds nested in the class.
Imports System.ComponentModel

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_EmailTemplateInfo
#Region " - Properties -"

    Private m_Id As Integer
    ''' <summary>
    ''' The text fields start as empty strings, but m_ProgramSec starts as Nothing, so ProgramSec
    ''' can return Nothing where the others return "".
    ''' </summary>
    Private m_Name As String = ""
    Private m_EmailSender As String = ""
    Private m_DisplayName As String = ""
    Private m_Subject As String = ""
    Private m_Body As String = ""
    Private m_ProgramSec As String
    Private m_IdSec As Integer
    Private m_SendViaMinetraWebService As Boolean

    ''' <summary>
    ''' Both lists start as Nothing and their getters do not create them. Callers must assign a list
    ''' before calling Add on FilesPath or Destinatarios.
    ''' </summary>
    Private m_FilesPath As List(Of String)
    Private m_Destinatarios As List(Of String)

#End Region

#Region " - Enumeracions -"

    ''' <summary>
    ''' Numbering starts at 1, so an uninitialized MailTypes variable holds 0, which matches no
    ''' member.
    ''' </summary>
    Public Enum MailTypes
        Minetra = 1
        Integrador = 2
        ValidaNET = 3
        ReciboNET = 4
    End Enum

#End Region

#Region " - Public Propertyes -"

    ''' <summary>
    ''' Id has no attributes and no access modifier. That makes it Public, and a property grid shows
    ''' it with default, editable settings.
    ''' </summary>
    Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    <Description("Nombre"),
     DisplayName("Nombre"),
     Category("Datos"),
     Browsable(True),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(False)>
    Public Property Name As String
        Get
            Return m_Name
        End Get
        Set(value As String)
            m_Name = value
        End Set
    End Property

    <Description("Remitente"),
     DisplayName("Remitente"),
     Category("Datos"),
     Browsable(True),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(False)>
    Public Property EmailSender As String
        Get
            Return m_EmailSender
        End Get
        Set(value As String)
            m_EmailSender = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre como se va a ver el remitente!
    ''' </summary>
    <Description("Nombre a Mostrar"),
     DisplayName("Nombre a Mostrar"),
     Category("Datos"),
     Browsable(True),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(False)>
    Public Property DisplayName As String
        Get
            Return m_DisplayName
        End Get
        Set(value As String)
            m_DisplayName = value
        End Set
    End Property

    <Description("Asunto"),
     DisplayName("Asunto"),
     Category("Datos"),
     Browsable(True),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(False)>
    Public Property Subject As String
        Get
            Return m_Subject
        End Get
        Set(value As String)
            m_Subject = value
        End Set
    End Property

    ''' <summary>
    ''' Browsable(False) hides Body from a property grid, but data binding can still use it because
    ''' Bindable is True.
    ''' </summary>
    <Description("Cuerpo"),
     DisplayName("Cuerpo del correo"),
     Category("Datos"),
     Browsable(False),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(False)>
    Public Property Body As String
        Get
            Return m_Body
        End Get
        Set(value As String)
            m_Body = value
        End Set
    End Property

    ''' <summary>
    ''' ProgramSec and IdSec are both hidden from the grid and marked DesignOnly(True), which flags
    ''' them for designer tools. Code still reads and writes them normally at run time.
    ''' </summary>
    <Description("Seccion del programa"),
     DisplayName("Seccion del programa"),
     Category("Datos"),
     Browsable(False),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(True)>
    Public Property ProgramSec As String
        Get
            Return m_ProgramSec
        End Get
        Set(value As String)
            m_ProgramSec = value
        End Set
    End Property

    <Description("Id de la seccion"),
     DisplayName("Id de la seccion"),
     Category("Datos"),
     Browsable(False),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(True)>
    Public Property IdSec As Integer
        Get
            Return m_IdSec
        End Get
        Set(value As Integer)
            m_IdSec = value
        End Set
    End Property

    <Description("Indica si el correo debe usarse mediante el webservice de minetra."),
     DisplayName("Enviar x WebService"),
     Category("Datos"),
     Browsable(True),
     [ReadOnly](True),
     Bindable(True),
     DesignOnly(False)>
    Property SendViaMinetraWebService As Boolean
        Get
            Return m_SendViaMinetraWebService
        End Get
        Set(value As Boolean)
            m_SendViaMinetraWebService = value
        End Set
    End Property

    Property FilesPath As List(Of String)
        Get
            Return m_FilesPath
        End Get
        Set(value As List(Of String))
            m_FilesPath = value
        End Set
    End Property

    Property Destinatarios As List(Of String)
        Get
            Return m_Destinatarios
        End Get
        Set(value As List(Of String))
            m_Destinatarios = value
        End Set
    End Property

#End Region
End Class
End Namespace
