' Declares an internal book with two numeric fields, ReportId and MailTemplateId, and no data
' access of its own. Through its IInternalBook members it only supplies the book's fixed name,
' description, version and field layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book MailReportRelationBAL: the reports attached to each mail template (a row per
    ''' report), written by the mail template list (xEBC570011) and read by xFrmMailTemplate.
    ''' </summary>
    Public Class CLS_MailReportRelationBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' BookName returns this literal text rather than a name taken from a DAL class, as the
        ''' other books do.
        ''' </summary>
        Public Const m_BookName As String = "MailReportRelationBAL"
        Public Const m_BookDescription As String = "Reportes de las plantillas de correo"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            ' Both fields are NUMERO, so each row pairs a report id with a mail template id. The
            ' fifth argument orders them 0 and 1.
            tfc.Add(HeaderField("ReportId", "Reporte", "NUMERO", 0, 0))
            tfc.Add(HeaderField("MailTemplateId", "Plantilla de correo", "NUMERO", 0, 1))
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
        ''' <summary>
        ''' Returns a fresh two-field collection on every call.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class

End Namespace
