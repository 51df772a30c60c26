' Splits a template's fields into two lists, the book's current global variables and the rest, and
' turns the chosen list into a table on OK. Load fills lstVariables from the stored variables and
' lstCampos from the template fields not already among them. Buttons and double clicks move the
' selected item between the lists through MoveSelected. OK writes lstVariables, in its displayed
' order, into DsSelectFields11.SelectedFields.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook
''' <summary>
''' Chooses which fields of the book's template are its global variables. On OK the choice is in
''' DsSelectFields11.SelectedFields (fieldname, order); the caller saves it with the book.
''' </summary>
Public Class EC510010

    ''' <summary>
    ''' BookId, BookName and TemplateId must be set before the form loads, because Load reads them
    ''' only once.
    ''' </summary>
    Public Property BookId As Integer
    Public Property BookName As String
    Public Property TemplateId As Integer

    Private Sub EC510010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            lblBook.Text = BookName
            Dim selected As New List(Of String)
            Dim vars As CLS_BOOK_GLOVALVARIABLES() = CLS_BOOK_GLOVALVARIABLES.getGlobalVars(BookId)
            If vars IsNot Nothing Then
                For Each v As CLS_BOOK_GLOVALVARIABLES In vars
                    ' Names are trimmed on both sides so a stored variable and its template field
                    ' compare equal despite padding. The match in the later Contains check is
                    ' case-sensitive.
                    selected.Add(v.BookField.Trim)
                    lstVariables.Items.Add(v.BookField.Trim)
                Next
            End If
            Dim fields As CLS_Template_Field_Collection = CLS_BOOK_GLOVALVARIABLES.getTemplateFields(TemplateId)
            If fields IsNot Nothing Then
                For Each field As CLS_Template_Fields In fields
                    If Not selected.Contains(field.FieldName.Trim) Then lstCampos.Items.Add(field.FieldName.Trim)
                Next
            End If
        Catch ex As Exception
            ' A failure is only reported, so the lists keep whatever was added before it.
            MessageBox.Show("EC510010_Load: " & ex.Message)
        End Try
    End Sub

    Private Shared Sub MoveSelected(ByVal Source As ListBox, ByVal Target As ListBox)
        ' Nothing happens when no item is selected. The item is added to Target before it is
        ' removed from Source, so it lands at the end of Target.
        If Source.SelectedItem Is Nothing Then Return
        Target.Items.Add(Source.SelectedItem)
        Source.Items.Remove(Source.SelectedItem)
    End Sub

    Private Sub btnAgregar_Click(sender As Object, e As EventArgs) Handles btnAgregar.Click, lstCampos.DoubleClick
        MoveSelected(lstCampos, lstVariables)
    End Sub

    Private Sub btnQuitar_Click(sender As Object, e As EventArgs) Handles btnQuitar.Click, lstVariables.DoubleClick
        MoveSelected(lstVariables, lstCampos)
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        ' The table is cleared first so that pressing OK again does not pile up rows. The order is
        ' the zero-based position, so the third item in lstVariables gets order 2.
        DsSelectFields11.SelectedFields.Clear()
        For i As Integer = 0 To lstVariables.Items.Count - 1
            DsSelectFields11.SelectedFields.Rows.Add(CStr(lstVariables.Items(i)), i)
        Next
    End Sub

End Class

''' <summary>
''' Fields chosen in EC510010: one row per field with its name and position.
''' </summary>
Public Class DsSelectFields1
    Inherits DataSet

    Public ReadOnly Property SelectedFields As DataTable

    Public Sub New()
        DataSetName = "DsSelectFields1"
        ' The column order (fieldname, order) matches the values passed to Rows.Add in
        ' btnAceptar_Click.
        SelectedFields = New DataTable("SelectedFields")
        SelectedFields.Columns.Add("fieldname", GetType(String))
        SelectedFields.Columns.Add("order", GetType(Integer))
        Tables.Add(SelectedFields)
    End Sub
End Class
End Namespace
