' Lists the fields of one book so they can be picked. The constructor that takes a book id loads
' the list at once: it reads the book, then its fixed fields, then its template fields. Template
' fields come from another database when a connection string is given. The parameterless
' constructor loads nothing. Check changes and double clicks in the list are passed on as this
' control's own events, and the table and database names found while loading stay in the public
' properties for callers.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Controls
''' <summary>
''' The fields of a book in a list (description, section, id, field name, type), under a frame
''' with the book's name. With EnableCheck the fields are checked to select them (FieldChecked,
''' FieldUnchecked); a double click on a field raises FieldDoubleClick with its index.
''' </summary>
Public Class BookFieldsXtraUserControl

    Public Event FieldChecked(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
    Public Event FieldUnchecked(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
    Public Event FieldDoubleClick(ByVal sender As Object, ByVal e As EventArgs, ByVal index As Integer)

    Public Property BookId As Integer
    Public Property Book As CLS_BookInfo
    Public Property HeaderTableName As String = ""
    Public Property DetailTableName As String = ""
    Public Property isMasterBook As Boolean
    Public Property IsExternalBook As Boolean
    Public Property DbNameByExternalBook As String = ""
    Public Property ServerNameByExternalBook As String = ""
    Public Property ConnectionString As String

    Public Property EnableCheck As Boolean
        Get
            Return lsvCampos.CheckBoxes
        End Get
        Set(value As Boolean)
            lsvCampos.CheckBoxes = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal BookId As Integer)
        Me.New(BookId, Nothing)
    End Sub

    ''' <summary>A book of another database is read with that database's connection.</summary>
    Public Sub New(ByVal BookId As Integer, ByVal ConnectionString As String)
        InitializeComponent()
        Me.BookId = BookId
        Me.ConnectionString = ConnectionString
        ' A Nothing or empty connection string means the book's template fields are read from the
        ' current database.
        IsExternalBook = Not String.IsNullOrEmpty(ConnectionString)
        LoadFields()
    End Sub

    Private Sub LoadFields()
        Dim bookBal As New CLS_Book
        Book = bookBal.GetBook(BookId)
        ' If the book is missing or its id is 0 or less, the list and the name properties are left
        ' as they were.
        If Book Is Nothing OrElse Book.Id <= 0 Then Return
        GroupControl1.Text = Book.Name
        HeaderTableName = Book.HeaderTableName
        DetailTableName = Book.DetailTableName
        If IsExternalBook Then
            Dim parts As String() = ConnectionString.Split(";"c)
            ' The database name is the rest of the first segment that starts with "database=", in
            ' any case; for example, "server=s1;Database=Books" gives "Books".
            DbNameByExternalBook = parts.FirstOrDefault(Function(p) p.Trim.ToLower.StartsWith("database=")).Trim.Substring(9)
            ' The server is the whole first segment with a lowercase "server=" removed, so
            ' "server=s1;..." gives "s1".
            ServerNameByExternalBook = parts(0).Replace("server=", "")
        End If
        ' Fixed fields of kind "E" come first, so template fields are listed after them.
        Dim fields As CLS_Template_Field_Collection = bookBal.GetFixedFields("E")
        Dim templateFields As CLS_Template_Field_Collection = If(IsExternalBook,
            CLS_Template_Field_Collection.getTemplateFields(ConnectionString, Book.TemplateId),
            CLS_Template_Field_Collection.getTemplateFields(Book.TemplateId))
        If templateFields IsNot Nothing Then fields = fields + templateFields
        lsvCampos.Items.Clear()
        For Each field As CLS_Template_Fields In fields
            ' The third column holds the row count before the add, so it numbers the rows 0, 1, 2
            ' in list order, matching the index that FieldDoubleClick passes on.
            lsvCampos.Items.Add(New ListViewItem(New String() {field.Description, CStr(field.SectionType), lsvCampos.Items.Count.ToString, field.FieldName, field.FieldType}))
        Next
    End Sub

    Private Sub lsvCampos_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles lsvCampos.ItemCheck
        ' ItemCheck fires before the check changes, so NewValue gives the coming state; an
        ' Indeterminate state also raises FieldUnchecked.
        If e.NewValue = CheckState.Checked Then
            RaiseEvent FieldChecked(Me, e)
        Else
            RaiseEvent FieldUnchecked(Me, e)
        End If
    End Sub

    Private Sub lsvCampos_DoubleClick(sender As Object, e As EventArgs) Handles lsvCampos.DoubleClick
        ' Only the first selected index is passed on, and a double click with nothing selected
        ' raises nothing.
        If lsvCampos.SelectedIndices.Count > 0 Then RaiseEvent FieldDoubleClick(Me, e, lsvCampos.SelectedIndices(0))
    End Sub

End Class
End Namespace
