' Manages the pages of integrator screens, each found by the pair of configuration key and page
' name. Reads, existence checks and deletes all go through that pair, while Save works by id and
' leaves key rules to the caller. The template holds nine header fields plus two detail fields for
' the field relations, and together with the constants it answers IInternalBook.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.FieldNames

Namespace eBOOK.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book eIntegratorPage: the pages of an integrator screen, named uniquely within
    ''' their configuration, with the field relations to the screen's book as detail rows.
    ''' </summary>
    Public Class CLS_IntegratorPage_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = CLS_IntegratorPage_DAL.BookName
        Public Const m_BookDescription As String = "Páginas de integradores"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        Private ReadOnly m_DAL As New CLS_IntegratorPage_DAL

        Public Function GetPages(ByVal ConfigurationKey As String) As List(Of CLS_IntegratorPage_Info)
            ' Returns the pages of one configuration; CLS_IntegratorConfig_BAL.LoadParts fills
            ' Pages from this.
            Return m_DAL.GetPages(ConfigurationKey)
        End Function

        Public Function PageExists(ByVal ConfigurationKey As String, ByVal PageName As String) As Boolean
            ' A page exists when the data layer finds an id above zero for the key and name
            ' together. The same name under another configuration does not count.
            Return m_DAL.GetId(ConfigurationKey, PageName) > 0
        End Function

        ''' <summary>
        ''' Adds the page (Id 0) or rewrites it with its relations; returns its id.
        ''' </summary>
        Public Function Save(ByVal Info As CLS_IntegratorPage_Info) As Integer
            ' Checks neither key nor name here. An Id of zero or less inserts and writes the new
            ' id back; any other id updates.
            If Info.Id <= 0 Then
                Info.Id = m_DAL.Insert(Info)
            Else
                m_DAL.Update(Info)
            End If
            Return Info.Id
        End Function

        Public Function Delete(ByVal ConfigurationKey As String, ByVal PageName As String) As Boolean
            Dim Id As Integer = m_DAL.GetId(ConfigurationKey, PageName)
            ' AndAlso skips the delete call when no id was found, so an unknown page returns False
            ' without touching the data.
            Return Id > 0 AndAlso m_DAL.Delete(Id) > 0
        End Function

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(Names.ConfigurationKey, "Clave de integrador", "TEXTO", 1, 0))
            tfc.Add(HeaderField(Names.Name, "Nombre", "TEXTO", 2, 1))
            tfc.Add(HeaderField(Names.Description, "Descripción", "TEXTO", 0, 2))
            tfc.Add(HeaderField(Names.RelationType, "Tipo de relación", "NUMERO", 0, 3))
            tfc.Add(HeaderField(Names.OrderIndex, "Orden", "NUMERO", 0, 4))
            tfc.Add(HeaderField(Names.PageType, "Tipo de página", "NUMERO", 0, 5))
            tfc.Add(HeaderField(Names.BookName, "Book", "TEXTO", 0, 6))
            tfc.Add(HeaderField(Names.ViewKey, "Vista", "TEXTO", 0, 7))
            tfc.Add(HeaderField(Names.ReportKey, "Reporte", "TEXTO", 0, 8))
            ' The two relation fields are built as header fields and then moved to the detail
            ' section; their positions restart at 0 there.
            For Each Detail As CLS_Template_Fields In {HeaderField(Names.Details.ParentFieldName, "Campo padre", "TEXTO", 0, 0), HeaderField(Names.Details.FieldName, "Campo", "TEXTO", 0, 1)}
                Detail.SectionType = "D"
                ' Relation rows are optional and may repeat, so neither field is mandatory or
                ' unique.
                Detail.isMandatory = False
                Detail.Unique = False
                tfc.Add(Detail)
            Next
            Return tfc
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
