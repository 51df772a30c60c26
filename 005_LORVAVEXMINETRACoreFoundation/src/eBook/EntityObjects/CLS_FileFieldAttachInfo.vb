' Carries a file's bytes, name, size, upload date and content type together with a book id,
' section type, row id, user initials and field name. The properties have no access modifier and
' so are Public, and each one reads or writes a Protected field with no checks. BookId,
' SectionType, RowId and FieldName are stored independently, and nothing here makes them agree.
Namespace eBook.EntityObjects
Public Class CLS_FileFieldAttachInfo

#Region " Local Methods "
    ''' <summary>
    ''' The fields are Protected, so a derived class can read or change them directly and bypass the
    ''' properties.
    ''' </summary>
    protected  m_Id As Integer
    protected  m_FileName As String = ""
    ''' <summary>
    ''' FileSize is a Double here, whereas CLS_FileAttachInfo keeps it as an Integer, so copying
    ''' between the two needs a conversion that rounds away any fractional part.
    ''' </summary>
    protected  m_FileSize As Double
    protected  m_FileData() As Byte
    ''' <summary>
    ''' m_UploadDate has no initializer, so it holds Date.MinValue until set, unlike AttachDate in
    ''' CLS_FileAttachInfo, which starts at Today. m_FileData likewise starts as Nothing.
    ''' </summary>
    protected  m_UploadDate As Date
    protected  m_ContentType As String = ""
    protected m_BookId As Integer
    Protected m_SectionType As String = ""
    Protected m_RowId As Integer
    Protected m_UserInitials As String = ""
    Protected m_FieldName As String = ""
#End Region

#Region "Public Methods"
    Property Id() As Integer
        get
            Return m_Id
        end get
        Set(Value As Integer)
            m_Id = Value
        end Set
    end Property
    Property FileName() As String
        get
            Return m_FileName
        end get
        Set(Value As String)
            m_FileName = Value
        end Set
    end Property
    Property FileSize() As Double
        get
            Return m_FileSize
        end get
        Set(Value As Double)
            m_FileSize = Value
        end Set
    end Property
    Property FileData() As Byte()
        get
            Return m_FileData
        end get
        Set(Value As Byte())
            m_FileData = Value
        end Set
    end Property
    Property UploadDate() As Date
        get
            Return m_UploadDate
        end get
        Set(Value As Date)
            m_UploadDate = Value
        end Set
    end Property
    Property ContentType() As String
        get
            Return m_ContentType
        end get
        Set(Value As String)
            m_ContentType = Value
        end Set
    end Property
    Property BookId() as Integer
        Get
            Return m_BookId
        End Get
        set(value as Integer)
            m_BookId = value
        End set
    End Property
    Property SectionType() As String
        get
            Return m_SectionType
        end get
        Set(Value As String)
            m_SectionType = Value
        end Set
    end Property
    Property RowId() As Integer
        Get
            Return m_RowId
        End Get
        Set(value As Integer)
            m_RowId = value
        End Set
    end Property
    Property UserInitials() As String
        Get
            Return m_UserInitials
        End Get
        Set(value As String)
            m_UserInitials = value
        End Set
    end Property
    Property FieldName() As String
        Get
            Return m_FieldName
        End Get
        Set(value As String)
            m_FieldName = value
        End Set
    end Property

#End Region

    
End Class
End Namespace
