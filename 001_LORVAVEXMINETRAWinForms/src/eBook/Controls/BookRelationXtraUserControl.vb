Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Controls
''' <summary>
''' The relation between the master book of a report and one complementary book: a field of each
''' that must be equal.
''' </summary>
Public Class BookRelationXtraUserControl

    Public Property MasterBookId As Integer
    Public Property ComplementaryBookId As Integer
    Public Property MasterConnectionString As String
    Public Property ComplementaryConnectionString As String
    Public Property IsExternalBook As Boolean
    Public Property dtMasterBookRelations As DataTable
    Public Property ServerNameByExternalBook As String = ""
    Public Property DbNameByExternalBook As String = ""
    ''' <summary>The master book (read by AddControl); the report SQL takes its header and detail table names.</summary>
    Public Property MasterBookInfo As CLS_BookInfo
    ''' <summary>The complementary book (read by AddControl).</summary>
    Public Property ComplementaryBookInfo As CLS_BookInfo

    Public Sub New(ByVal MasterBookId As Integer, ByVal ComplementaryBookId As Integer)
        InitializeComponent()
        Me.MasterBookId = MasterBookId
        Me.ComplementaryBookId = ComplementaryBookId
    End Sub

    Private Shared Function BookFields(ByVal BookId As Integer, ByVal ConnectionString As String, ByVal Caption As Control, ByRef BookInfo As CLS_BookInfo) As List(Of CLS_Template_Fields)
        Dim bookBal As New CLS_Book
        Dim book As CLS_BookInfo = bookBal.GetBook(BookId)
        BookInfo = book
        Caption.Text = book.Name
        Dim fields As CLS_Template_Field_Collection = bookBal.GetFixedFields("E")
        Dim templateFields As CLS_Template_Field_Collection = If(String.IsNullOrEmpty(ConnectionString),
            CLS_Template_Field_Collection.getTemplateFields(book.TemplateId, "E"),
            CLS_Template_Field_Collection.getTemplateFields(book.TemplateId, "E", ConnectionString))
        If templateFields IsNot Nothing Then fields = fields + templateFields
        Return fields.Cast(Of CLS_Template_Fields).ToList()
    End Function

    Private Shared Sub ShowFields(ByVal Edit As DevExpress.XtraEditors.LookUpEdit, ByVal Fields As List(Of CLS_Template_Fields))
        Edit.Properties.DataSource = Fields
        Edit.Properties.ValueMember = "FieldName"
        Edit.Properties.DisplayMember = "Description"
    End Sub

    ''' <summary>
    ''' Fills both field lists, selects the given fields and adds the relation at the bottom of
    ''' the container.
    ''' </summary>
    Public Sub AddControl(ByVal Container As Control, ByVal MasterEditValue As String, ByVal ComplementaryEditValue As String)
        ShowFields(MasterBookFieldsLookUpEdit, BookFields(MasterBookId, MasterConnectionString, MasterBookLabelControl, MasterBookInfo))
        ShowFields(ComplementaryBookFieldsLookUpEdit, BookFields(ComplementaryBookId, ComplementaryConnectionString, ComplementaryBookLabelControl, ComplementaryBookInfo))
        If Not String.IsNullOrEmpty(MasterEditValue) Then MasterBookFieldsLookUpEdit.EditValue = MasterEditValue
        If Not String.IsNullOrEmpty(ComplementaryEditValue) Then ComplementaryBookFieldsLookUpEdit.EditValue = ComplementaryEditValue
        Dock = DockStyle.Top
        Container.Controls.Add(Me)
        BringToFront()
    End Sub

End Class
End Namespace
