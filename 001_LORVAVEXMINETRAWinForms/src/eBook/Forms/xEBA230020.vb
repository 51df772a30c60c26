' Shows DataSource in a grid with up to six chosen columns, optionally narrowed by the Filtro row
' filter, and returns the focused row. The caller must set the properties before the form loads,
' since Load reads them only once. OK or a double click stores the focused row in SelectedRow and
' closes with OK only when a row is focused. The optional button passes the focused row's Campo1
' value to Funciones.frmPagosAfacturas.
Imports LORVAVEX.EVRERA

Namespace eBook.Forms
''' <summary>
''' F4 help list of up to six columns (Campo1..6 titled Titulo1..6) over DataSource filtered by
''' Filtro; SelectedRow is the row accepted. With btnFactura a button shows the payments applied to
''' the invoices of the row's Campo1.
''' </summary>
Public Class xEBA230020

    Public Property DataSource As DataTable
    Public Property Filtro As String
    Public Property Caption As String
    Public Property Campo1 As String
    Public Property Campo2 As String
    Public Property Campo3 As String
    Public Property Campo4 As String
    Public Property Campo5 As String
    Public Property Campo6 As String
    Public Property Titulo1 As String
    Public Property Titulo2 As String
    Public Property Titulo3 As String
    Public Property Titulo4 As String
    Public Property Titulo5 As String
    Public Property Titulo6 As String
    Public Property btnFactura As Boolean
    Public Property SelectedRow As DataRowView

    Private Sub xEBA230020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = Caption
        FacturasSimpleButton.Visible = btnFactura
        If DataSource Is Nothing Then Return
        Dim view As New DataView(DataSource)
        ' Filtro uses DataView.RowFilter syntax, and an empty or Nothing filter shows every row.
        If Not String.IsNullOrEmpty(Filtro) Then view.RowFilter = Filtro
        HelpGridControl.DataSource = view
        HelpGridView.Columns.Clear()
        Dim fields As String() = {Campo1, Campo2, Campo3, Campo4, Campo5, Campo6}
        Dim titles As String() = {Titulo1, Titulo2, Titulo3, Titulo4, Titulo5, Titulo6}
        For i As Integer = 0 To fields.Length - 1
            ' Slots whose field is empty or is not a column of DataSource are skipped. For
            ' example, Campo1 and Campo3 alone give two columns.
            If Not String.IsNullOrEmpty(fields(i)) AndAlso DataSource.Columns.Contains(fields(i)) Then
                Dim column As DevExpress.XtraGrid.Columns.GridColumn = HelpGridView.Columns.AddField(fields(i))
                ' A slot without a title is captioned with its field name.
                column.Caption = If(titles(i), fields(i))
                column.Visible = True
            End If
        Next
    End Sub

    Private Sub AcceptRow()
        ' SelectedRow is overwritten even when no row is focused. It is then Nothing, and the
        ' dialog stays open.
        SelectedRow = TryCast(HelpGridView.GetFocusedRow(), DataRowView)
        If SelectedRow IsNot Nothing Then DialogResult = DialogResult.OK
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        AcceptRow()
    End Sub

    Private Sub HelpGridView_DoubleClick(sender As Object, e As EventArgs) Handles HelpGridView.DoubleClick
        AcceptRow()
    End Sub

    Private Sub FacturasSimpleButton_Click(sender As Object, e As EventArgs) Handles FacturasSimpleButton.Click
        Dim row As DataRowView = TryCast(HelpGridView.GetFocusedRow(), DataRowView)
        If row Is Nothing Then Return
        ' Campo1 must name a column of DataSource here, and its value is passed as text. The other
        ' arguments are fixed: two empty strings, today's date and False.
        Funciones.frmPagosAfacturas(row(Campo1).ToString, "", "", Date.Today, False)
    End Sub

End Class
End Namespace
