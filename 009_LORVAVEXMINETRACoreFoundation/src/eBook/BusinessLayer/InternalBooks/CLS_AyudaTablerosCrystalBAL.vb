' Defines the internal book of Crystal dashboards: three header fields, a help over key and
' description, and a seed step that adds no rows. Its constants answer the IInternalBook members,
' so the book can be created like the other internal books even while it holds nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book that lists the dashboards printed with Crystal (Clave, Descripcion and the
    ''' template filter they run with). It has no rows of its own to start with.
    ''' </summary>
    Public Class CLS_AyudaTablerosCrystalBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "AyudaTablerosCrystal"
        Public Const m_BookDescription As String = "Ayuda de tableros Crystal"
        Public Const m_Version As String = "4.0.5.9"
        Public Const m_FixedTableName As Boolean = True

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField("Clave", "Clave", "TEXTO", 1, 0))
            tfc.Add(HeaderField("Descripcion", "Descripción", "TEXTO", 2, 1))
            tfc.Add(HeaderField("IdFiltro", "Filtro", "NUMERO", 0, 2))
            Return tfc
        End Function

        ''' <summary>
        ''' The catalog starts empty: there are no default dashboards.
        ''' </summary>
        Public Sub InsertaRegistrosDefault()
            ' Passes the three field names with an empty row array, so the seed call runs the same
            ' way as in books that start with data, yet adds nothing.
            SeedWhenEmpty(m_BookName, New String() {"Clave", "Descripcion", "IdFiltro"}, New Object()() {})
        End Sub

        ''' <summary>
        ''' Shared; the help shows Clave with Descripcion, not the numeric filter.
        ''' </summary>
        Public Shared Function GetHelp_AyudaTablerosCrystal() As Integer
            Return GetOrCreateHelp(m_BookName, "Clave", "Descripcion")
        End Function

#Region "IBook members"
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class
End Namespace
