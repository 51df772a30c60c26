' Carries one attached file in memory: its bytes, name, size, content type and attach date, two
' integer identifiers and a program string. Each property stores and returns its value exactly as
' given.
Namespace eBook.EntityObjects
Public Class CLS_FileAttachInfo

#Region " Local Methods "
    private  m_Id As Integer
    private  m_Filename As String = ""
    ''' <summary>
    ''' m_Filedata is Nothing until FileData is assigned. The getter hands back the same array
    ''' reference, so changing elements of the returned array changes this object's data.
    ''' </summary>
    private  m_Filedata() As Byte
    ''' <summary>
    ''' FileSize is set on its own and is not computed from the length of FileData, so the two can
    ''' disagree unless the caller keeps them in step.
    ''' </summary>
    private  m_FileSize As Integer
    ''' <summary>
    ''' Evaluated for each instance, so a new object is stamped with the day it was created.
    ''' </summary>
    private  m_AttachDate As Date = Today
    private  m_ContentType As String = ""
    private  m_ProgramSec As String = ""

    Private m_IdSec As Integer
#End Region

#Region "Public Methods"
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property
    Public Property FileName() As String
        Get
            Return m_Filename
        End Get
        set(value As String)
            m_Filename = value
        End set
    end Property
    Public Property FileData() As Byte()
        Get
            Return m_Filedata
        End Get
        set(value As Byte())
            m_Filedata = value
        End set
    end Property
    Public Property FileSize() As Integer
        Get
            Return m_FileSize
        End Get
        set(value As Integer)
            m_FileSize = value
        End set
    end Property
    Public Property AttachDate() As Date
        Get
            Return m_AttachDate
        End Get
        set(value As Date)
            m_AttachDate = value
        End set
    end Property
    Public Property ContentType() As String
        Get
            Return m_ContentType
        End Get
        set(value As String)
            m_ContentType = value
        End set
    end Property
    Public Property ProgramSec() As String
        Get
            Return m_ProgramSec
        End Get
        set(value As String)
            m_ProgramSec = value
        End set
    end Property

    Public Property IdSec() As Integer
        Get
            Return m_IdSec
        End Get
        Set(ByVal Value As Integer)
            m_IdSec = Value
        End Set
    End Property


#End Region

    
End Class
End Namespace
