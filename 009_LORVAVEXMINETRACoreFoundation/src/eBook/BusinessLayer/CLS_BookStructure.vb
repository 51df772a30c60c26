' Holds one book structure: an identification code, a book configuration, documentation text and a
' template, set through the properties or the four-argument constructor. The code and book setters
' throw on empty input, while the template and documentation accept anything, Nothing included.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
    Public Class CLS_BookStructure

#Region "Private Properties"

        Private m_IdentificationCode As String = ""
        Private m_Book As CLS_BookInfo
        Private m_Template As CLS_Template
        Private m_BookDocumentation As String = ""
#End Region

#Region "Public Properties"
        Public Property IdentificationCode As String
            Get
                Return m_IdentificationCode
            End Get
            Set(value As String)
                ' Whitespace-only values are rejected too, because the check trims first; an
                ' accepted value is stored untrimmed, spaces included.
                If value IsNot Nothing AndAlso value.Trim <> "" Then
                    m_IdentificationCode = value
                Else
                    Throw New NullReferenceException("No recibí correctamente el parámetro de identificación de esta estructura del book.")
                End If
            End Set
        End Property

        Public Property Book As CLS_BookInfo
            Get
                Return m_Book
            End Get
            Set(value As CLS_BookInfo)
                ' A book that is Nothing or has a null or empty Name is refused, so any stored
                ' m_Book has a name.
                If value IsNot Nothing AndAlso Not String.IsNullOrEmpty(value.Name) Then
                    m_Book = value
                Else
                    Throw New Exception("No se recibió correctamente la configuración del parámetro del book.")
                End If
            End Set
        End Property

        Public Property Template As CLS_Template
            Get
                Return m_Template
            End Get
            Set(value As CLS_Template)
                m_Template = value
            End Set
        End Property

        Public Property BookDocumentation As String
            Get
                Return m_BookDocumentation
            End Get
            Set(value As String)
                m_BookDocumentation = value
            End Set
        End Property

#End Region

#Region "Constructores"
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Values go through the property setters, so a blank code throws here before the book is
        ''' checked.
        ''' </summary>
        Public Sub New(Identification_Code As String, BookCfg As CLS_BookInfo, Documentation As String, TemplateCfg As CLS_Template)
            IdentificationCode = Identification_Code
            Book = BookCfg
            BookDocumentation = Documentation
            Template = TemplateCfg
        End Sub
#End Region

    End Class
End Namespace
