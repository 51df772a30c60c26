' Plain data holder for four values: an assembly field name, a book field name, a section type and
' documentation text. No member reads or changes another, so callers fill and read them in any
' order.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess


Namespace eBook.BusinessLayer
    Public Class CLS_AppExtAssemblyBookField
        ''' <summary>
        ''' String fields start as empty strings, so reads return "" rather than Nothing unless a
        ''' caller assigns Nothing.
        ''' </summary>
        Private m_AssemblyField As String = ""
        Private m_BookField As String = ""
        ''' <summary>
        ''' Until assigned, this holds the enum's zero value, whichever member that is.
        ''' </summary>
        Private m_SectionType As DataLayer.ModEnums.eSectionType
        Private m_FieldDocumentation As String = ""

        Public Property AssemblyField As String
            Get
                Return m_AssemblyField
            End Get
            Set(value As String)
                m_AssemblyField = value
            End Set
        End Property
        Public Property BookField As String
            Get
                Return m_BookField
            End Get
            Set(value As String)
                m_BookField = value
            End Set
        End Property
        Public Property SectionType As DataLayer.ModEnums.eSectionType
            Get
                Return m_SectionType
            End Get
            Set(value As DataLayer.ModEnums.eSectionType)
                m_SectionType = value
            End Set
        End Property
        Public Property FieldDocumentation As String
            Get
                Return m_FieldDocumentation
            End Get
            Set(value As String)
                m_FieldDocumentation = value
            End Set
        End Property
    End Class

End Namespace
