' Describes the agenda settings book and seeds it. GetTemplateFieldCollection lays out 22 header
' fields: start and end hours, interval, days ahead, the overdue flag, fifteen colour fields and
' two numeric view settings. CreateInitialCatalog asks the DAL whether a settings row exists and
' inserts a default CLS_ScheduleUserConfigurationInfo only when none does, so calling it again
' adds no rows. The IInternalBook members report the constants and the field layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book with the agenda settings (hours, interval, colours of each activity state,
    ''' grouping and view): one row, read and written by CLS_ScheduleUserBookConfigurationDAL.
    ''' </summary>
    Public Class CLS_ScheduleUserBookConfigurationBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = DataLayer.InternalBooks.CLS_ScheduleUserBookConfigurationDAL.BookName
        Public Const m_BookDescription As String = "Configuración de la agenda"
        Public Const m_Version As String = "4.0.5.9"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Used only by CreateInitialCatalog.
        ''' </summary>
        Private ReadOnly m_DAL As New DataLayer.InternalBooks.CLS_ScheduleUserBookConfigurationDAL

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            ' Only HINI carries 1 in the fourth argument. The fifth argument runs 0 to 21 in the
            ' order the fields are added.
            tfc.Add(HeaderField("HINI", "Hora de inicio", "TEXTO", 1, 0))
            tfc.Add(HeaderField("HFIN", "Hora de fin", "TEXTO", 0, 1))
            tfc.Add(HeaderField("INTER", "Intervalo", "TEXTO", 0, 2))
            tfc.Add(HeaderField("DANT", "Días de anticipación", "TEXTO", 0, 3))
            tfc.Add(HeaderField("PVEN", "Presentar vencidas", "TEXTO", 0, 4))
            ' The colour fields come in three groups, CDUR, CTEX and CFON. Each group has a base
            ' field plus one field for each suffix P, T, C and F, matching the captions en
            ' proceso, terminada, cancelada and finalizada.
            tfc.Add(HeaderField("CDUR", "Color duración", "TEXTO", 0, 5))
            tfc.Add(HeaderField("CDURP", "Color duración en proceso", "TEXTO", 0, 6))
            tfc.Add(HeaderField("CDURT", "Color duración terminada", "TEXTO", 0, 7))
            tfc.Add(HeaderField("CDURC", "Color duración cancelada", "TEXTO", 0, 8))
            tfc.Add(HeaderField("CDURF", "Color duración finalizada", "TEXTO", 0, 9))
            tfc.Add(HeaderField("CTEX", "Color letra", "TEXTO", 0, 10))
            tfc.Add(HeaderField("CTEXP", "Color letra en proceso", "TEXTO", 0, 11))
            tfc.Add(HeaderField("CTEXT", "Color letra terminada", "TEXTO", 0, 12))
            tfc.Add(HeaderField("CTEXC", "Color letra cancelada", "TEXTO", 0, 13))
            tfc.Add(HeaderField("CTEXF", "Color letra finalizada", "TEXTO", 0, 14))
            tfc.Add(HeaderField("CFON", "Color fondo", "TEXTO", 0, 15))
            tfc.Add(HeaderField("CFONP", "Color fondo en proceso", "TEXTO", 0, 16))
            tfc.Add(HeaderField("CFONT", "Color fondo terminada", "TEXTO", 0, 17))
            tfc.Add(HeaderField("CFONC", "Color fondo cancelada", "TEXTO", 0, 18))
            tfc.Add(HeaderField("CFONF", "Color fondo finalizada", "TEXTO", 0, 19))
            ' GroupType and ActiveViewType are the only NUMERO fields; hours, days and colours are
            ' all stored as TEXTO.
            tfc.Add(HeaderField("GroupType", "Agrupación", "NUMERO", 0, 20))
            tfc.Add(HeaderField("ActiveViewType", "Vista activa", "NUMERO", 0, 21))
            Return tfc
        End Function

        ''' <summary>
        ''' Writes the settings row with its default values when the book has none yet.
        ''' </summary>
        Public Sub CreateInitialCatalog()
            ' The insert happens only when GetEntityObject returns Nothing. The new row takes
            ' whatever values a new CLS_ScheduleUserConfigurationInfo starts with.
            If m_DAL.GetEntityObject() Is Nothing Then m_DAL.Insert(New CLS_ScheduleUserConfigurationInfo)
        End Sub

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
        ''' <summary>
        ''' Returns a fresh 22-field collection on every call.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class
End Namespace
