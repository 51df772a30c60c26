' Holds one contact directory configuration: key, code, name, description, the book it belongs to
' and a public flag. Column names live in the nested FieldName class, with Id mapped to "NUM_DOC".
' Properties store and return values unchanged.
Imports System.Data.SqlClient

Namespace eBook.EntityObjects.InternalBooks

Public Class CLS_ContactDirectoryConfigInfo

    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const Code As String = "Code"
        Public Const Name As String = "Name"
        Public Const Description As String = "Description"
        Public Const BookId As String = "BookId"
        Public Const IsPublic As String = "IsPublic"
    End Class

#Region "Properties"
    Private m_Id As Integer
    Private m_Code As String
    Private m_Name As String
    Private m_Description As String
    Private m_BookId As Integer
    Private m_IsPublic As Boolean

    ''' <summary>
    ''' The Set blocks declare no parameter, so each one uses the implicit Value parameter of the
    ''' property's own type.
    ''' </summary>
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set
            m_Id = Value
        End Set
    End Property
    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set
            m_Code = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set
            m_Name = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set
            m_Description = Value
        End Set
    End Property

    ''' <summary>
    ''' An unset BookId reads 0, and the class does not check that it names an existing book.
    ''' </summary>
    Public Property BookId() As Integer
        Get
            Return m_BookId
        End Get
        Set
            m_BookId = Value
        End Set
    End Property

    ''' <summary>
    ''' Boolean, so an unset instance reads False and is non-public by default.
    ''' </summary>
    Public Property IsPublic() As Boolean
        Get
            Return m_IsPublic
        End Get
        Set
            m_IsPublic = Value
        End Set
    End Property

#End Region

End Class
End Namespace
