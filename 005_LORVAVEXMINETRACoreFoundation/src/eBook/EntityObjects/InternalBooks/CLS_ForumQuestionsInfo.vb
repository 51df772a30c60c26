' Holds one forum question: topic, description, author, subject and comments. The column names are
' split across two nested classes: one covers Id, Topic, Description and Subject, and the other
' covers Author and Comments.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ForumQuestionsInfo
    ''' <summary>
    ''' No field is initialized, so each string property returns Nothing until it is set.
    ''' </summary>
    Private m_Id As Integer
    Private m_Topic As String
    ''' <summary>
    ''' This is the backing field for the Description property, even though the spelling differs.
    ''' </summary>
    Private m_Decriptoin As String
    Private m_Author As String
    Private m_Subject As String
    Private m_Comments As String

#Region "Properties"

    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
        End Set
    End Property

    Public Property Topic As String
        Get
            Return m_Topic
        End Get
        Set(value As String)
            m_Topic = value
        End Set
    End Property

    Public Property Description As String
        Get
            Return m_Decriptoin
        End Get
        Set(value As String)
            m_Decriptoin = value
        End Set
    End Property

    Public Property Author As String
        Get
            Return m_Author
        End Get
        Set(value As String)
            m_Author = value
        End Set
    End Property

    Public Property Subject As String
        Get
            Return m_Subject
        End Get
        Set(value As String)
            m_Subject = value
        End Set
    End Property

    Public Property Comments As String
        Get
            Return m_Comments
        End Get
        Set(value As String)
            m_Comments = value
        End Set
    End Property
#End Region

#Region "Enumerators and Attributes to overcome IDataService"

    Public Class DataBaseFieldNames
        ''' <summary>
        ''' Id maps to the column "Id" here, unlike the "num_doc" column used by other entities in
        ''' this namespace.
        ''' </summary>
        Public Const Id As String = "Id"
        Public Const Topic As String = "Topic"
        Public Const Description As String = "Description"
        Public Const Subject As String = "Subject"
    End Class

    Public Class DataBaseDetailFieldsNames
        Public Const Author As String = "Author"
        Public Const Comments As String = "Comments"
    End Class

#End Region

End Class
End Namespace
