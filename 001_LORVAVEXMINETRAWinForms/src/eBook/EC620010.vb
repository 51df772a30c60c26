Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook
''' <summary>
''' Pairs each target (a report question) with a source field of the book: the caller fills
''' DsGeneralTables.Tables(0) with the targets and SourceFields with the fields; a double click on a
''' field assigns it to the current row.
''' </summary>
Public Class EC620010

    Public Property SourceFields As List(Of CLS_Template_Fields)

    Public Sub New()
        InitializeComponent()
        Dim table As DataTable = DsGeneralTables.Tables.Add("Asignacion")
        table.Columns.Add("sourcefieldname", GetType(String))
        table.Columns.Add("targetfieldname", GetType(String))
        dgvAsignacion.DataSource = DsGeneralTables
        dgvAsignacion.DataMember = "Asignacion"
    End Sub

    Private Sub EC620010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lstSourceFields.DisplayMember = "Description"
        lstSourceFields.ValueMember = "FieldName"
        If SourceFields IsNot Nothing Then lstSourceFields.DataSource = SourceFields
    End Sub

    Private Sub lstSourceFields_DoubleClick(sender As Object, e As EventArgs) Handles lstSourceFields.DoubleClick
        If dgvAsignacion.CurrentRow Is Nothing OrElse lstSourceFields.SelectedValue Is Nothing Then Return
        CType(dgvAsignacion.CurrentRow.DataBoundItem, DataRowView)("sourcefieldname") = CStr(lstSourceFields.SelectedValue)
    End Sub

End Class
End Namespace
