' Defines the internal book of accounting years: three header fields, a help over number and
' description, and a seed that puts the running year into an empty catalog. The IInternalBook
' members return the constants and the field collection. The help table comes from a shared
' data-layer call, so no instance state is involved.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book of the years the accounting works with (Sinf).
    ''' </summary>
    Public Class CLS_AniosBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = DataLayer.InternalBooks.CLS_AniosDAL.BookName
        Public Const m_BookDescription As String = "Años"
        Public Const m_Version As String = "4.0.5.9"
        Public Const m_FixedTableName As Boolean = True

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField("NumeroAnio", "Número De Año", "NUMERO", 1, 0))
            tfc.Add(HeaderField("ClaveAnio", "Clave De Año", "TEXTO", 2, 1))
            tfc.Add(HeaderField("DescripcionAnio", "Descripción De Año", "TEXTO", 3, 2))
            Return tfc
        End Function

        ''' <summary>
        ''' Delegates to the shared data-layer query; nothing in this instance is used.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return DataLayer.InternalBooks.CLS_AniosDAL.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Starts an empty catalog with the current year.
        ''' </summary>
        Public Sub InsertaRegistrosDefault()
            ' Seeds one row whose number, key and description all hold the current year as text.
            ' The field names and the values of each row are given in the same order.
            SeedWhenEmpty(m_BookName, New String() {"NumeroAnio", "ClaveAnio", "DescripcionAnio"}, New Object()() {New Object() {CStr(Now.Year), CStr(Now.Year), CStr(Now.Year)}})
        End Sub

        ''' <summary>
        ''' Shared, so callers need no instance. The help pairs NumeroAnio with DescripcionAnio
        ''' rather than with ClaveAnio.
        ''' </summary>
        Public Shared Function GetHelp_Anios() As Integer
            Return GetOrCreateHelp(m_BookName, "NumeroAnio", "DescripcionAnio")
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
