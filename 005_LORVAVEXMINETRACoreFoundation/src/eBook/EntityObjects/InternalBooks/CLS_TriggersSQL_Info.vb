' Holds one trigger definition: an id, a name, a description, a code, the script text, a book
' name, and three integer flags for insert, update and delete. FieldNames gives the string key for
' each value. Every property only stores and returns its private field, with nothing checked.
Imports System.Data.SqlClient
Imports Evrera.FrameWorkProcessManager
Imports DevExpress.XtraEditors

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_TriggersSQL_Info
    Public Class FieldNames
        ''' <summary>
        ''' The Id key is "num_Doc", which differs in letter case from "NUM_DOC" and "Num_Doc" in
        ''' the other classes here, so a case-sensitive comparison of these keys treats them as
        ''' different names.
        ''' </summary>
        Public Const Id As String = "num_Doc"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
        Public Const Code As String = "Code"
        Public Const TriggerScript As String = "TriggerScript"

        Public Const BookNameTrigger As String = "BookNameTrigger"

        Public Const IsTriggerInserted As String = "IsTriggerInserted"
        Public Const IsTriggerUpdated As String = "IsTriggerUpdated"
        Public Const IsTriggerDeleted As String = "IsTriggerDeleted"
    End Class

    Private m_Id As Integer
    Private m_Name As String
    Private m_Description As String
    Private m_Code As String
    ''' <summary>
    ''' m_TriggerScript and the other string fields start as Nothing until they are set.
    ''' </summary>
    Private m_TriggerScript As String

    Private m_BookNameTrigger As String

    ''' <summary>
    ''' The three trigger flags are Integers, not Booleans: they start at 0 and accept any number,
    ''' so the code reading them decides what non-zero values mean.
    ''' </summary>
    Private m_IsTriggerInserted As Integer
    Private m_IsTriggerUpdated As Integer
    Private m_IsTriggerDeleted As Integer

    Public Overloads Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property
    Public Overloads Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            m_Name = Value
        End Set
    End Property
    Public Overloads Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property
    Public Overloads Property Code() As String
        Get
            Return m_Code
        End Get
        Set(ByVal Value As String)
            m_Code = Value
        End Set
    End Property

    Public Overloads Property TriggerScript() As String
        Get
            Return m_TriggerScript
        End Get
        Set(ByVal Value As String)
            m_TriggerScript = Value
        End Set
    End Property

    Public Overloads Property BookNameTrigger() As String
        Get
            Return m_BookNameTrigger
        End Get
        Set(ByVal Value As String)
            m_BookNameTrigger = Value
        End Set
    End Property

    ''' <summary>
    ''' Stores the given number as it is, so setting 2 or -1 is kept unchanged; nothing here limits
    ''' the flag to 0 or 1.
    ''' </summary>
    Public Overloads Property IsTriggerInserted() As Integer
        Get
            Return m_IsTriggerInserted
        End Get
        Set(ByVal Value As Integer)
            m_IsTriggerInserted = Value
        End Set
    End Property

    Public Overloads Property IsTriggerUpdated() As Integer
        Get
            Return m_IsTriggerUpdated
        End Get
        Set(ByVal Value As Integer)
            m_IsTriggerUpdated = Value
        End Set
    End Property

    Public Overloads Property IsTriggerDeleted() As Integer
        Get
            Return m_IsTriggerDeleted
        End Get
        Set(ByVal Value As Integer)
            m_IsTriggerDeleted = Value
        End Set
    End Property

End Class
End Namespace
