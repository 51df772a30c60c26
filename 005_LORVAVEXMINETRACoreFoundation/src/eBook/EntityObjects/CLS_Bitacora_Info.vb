' Holds one log entry in memory: an identifier, a numeric user id, a timestamp, a numeric type and
' a message. Each value sits in a private field behind a property that stores and returns it
' unchanged, and the Field_ constants give the string key for each value.
Namespace eBook.EntityObjects
Public Class CLS_Bitacora_Info


    ''' <summary>
    ''' The keys differ from the property names, e.g. Field_Date is "fhabita" for LogDate, so a
    ''' lookup by property name would miss them.
    ''' </summary>
    Public Const Field_Id As String = "Id"
    Public Const Field_UserId As String = "UserBita"
    Public Const Field_Date As String = "fhabita"
    Public Const Field_Type As String = "tipobita"
    Public Const Field_Message As String = "descbita"

    private  m_Id As Integer
    private  m_UserId As Integer
    ''' <summary>
    ''' LogDate stays at DateTime.MinValue until it is set, while Message starts as an empty string
    ''' rather than Nothing.
    ''' </summary>
    private  m_LogDate As DateTime
    private  m_LogType As Integer
    private  m_Message As String = ""

    Property Id() As Integer
        get
            Return m_Id
        end get
        Set(Value As Integer)
            m_Id = Value
        end Set
    end Property
    Property UserId() As Integer
        get
            Return m_UserId
        end get
        Set(Value As Integer)
            m_UserId = Value
        end Set
    end Property
    Property LogDate() As DateTime
        get
            Return m_LogDate
        end get
        Set(Value As DateTime)
            m_LogDate = Value
        end Set
    end Property
    Property LogType() As Integer
        get
            Return m_LogType
        end get
        Set(Value As Integer)
            m_LogType = Value
        end Set
    end Property
    Property Message() As String
        get
            Return m_Message
        end get
        Set(Value As String)
            m_Message = Value
        end Set
    end Property
end Class
End Namespace
