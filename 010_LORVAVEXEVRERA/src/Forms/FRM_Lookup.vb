Namespace Forms
''' <summary>
''' Common look of the F4 help lists: a filter box over a grid of the chosen columns. Enter or a
''' double click picks the current row, Esc closes without one.
''' </summary>
Public Class FRM_Lookup
    Inherits Form

    Protected ReadOnly txtFiltro As New TextBox With {.Dock = DockStyle.Top}
    Protected ReadOnly grdDatos As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
                                                         .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False,
                                                         .AutoGenerateColumns = False, .RowHeadersVisible = False}
    Protected ReadOnly pnlBotones As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
    Protected ReadOnly btnAceptar As New Button With {.Text = "&Aceptar", .DialogResult = DialogResult.OK}
    Protected ReadOnly btnCancelar As New Button With {.Text = "&Cancelar", .DialogResult = DialogResult.Cancel}

    Private m_View As DataView
    Private m_Campos As New List(Of String)

    Public Sub New()
        Size = New Size(600, 420)
        StartPosition = FormStartPosition.CenterParent
        KeyPreview = True
        pnlBotones.Controls.Add(btnCancelar)
        pnlBotones.Controls.Add(btnAceptar)
        Controls.Add(grdDatos)
        Controls.Add(txtFiltro)
        Controls.Add(pnlBotones)
        AcceptButton = btnAceptar
        CancelButton = btnCancelar
        AddHandler txtFiltro.TextChanged, Sub() ApplyFilter()
        AddHandler grdDatos.CellDoubleClick, Sub(s, e)
                                                 If e.RowIndex >= 0 Then DialogResult = DialogResult.OK
                                             End Sub
    End Sub

    ''' <summary>
    ''' Shows the columns Campos (blank ones skipped) with their titles and puts Filtro in the filter box.
    ''' </summary>
    Protected Sub Bind(ByVal Table As DataTable, ByVal Filtro As String, ByVal Campos As String(), ByVal Titulos As String())
        m_View = New DataView(Table)
        m_Campos.Clear()
        grdDatos.Columns.Clear()
        For i As Integer = 0 To Campos.Length - 1
            If String.IsNullOrWhiteSpace(Campos(i)) OrElse Not Table.Columns.Contains(Campos(i)) Then Continue For
            m_Campos.Add(Campos(i))
            grdDatos.Columns.Add(New DataGridViewTextBoxColumn With {.DataPropertyName = Campos(i), .HeaderText = If(Titulos(i), Campos(i)),
                                                                     .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
        Next
        grdDatos.DataSource = m_View
        txtFiltro.Text = If(Filtro, "")
        ApplyFilter()
    End Sub

    ''' <summary>
    ''' Keeps the rows where any shown column contains the filter text.
    ''' </summary>
    Private Sub ApplyFilter()
        If m_View Is Nothing Then Return
        Dim text As String = txtFiltro.Text.Trim.Replace("'", "''").Replace("[", "[[]").Replace("%", "[%]").Replace("*", "[*]")
        If text = "" OrElse m_Campos.Count = 0 Then
            m_View.RowFilter = ""
        Else
            m_View.RowFilter = String.Join(" OR ", m_Campos.Select(Function(c) String.Format("CONVERT([{0}], 'System.String') LIKE '%{1}%'", c, text)))
        End If
    End Sub

    ''' <summary>
    ''' The row picked, or Nothing when the list was closed without one.
    ''' </summary>
    Protected ReadOnly Property CurrentRow As DataRow
        Get
            If DialogResult <> DialogResult.OK OrElse grdDatos.CurrentRow Is Nothing Then Return Nothing
            Return CType(grdDatos.CurrentRow.DataBoundItem, DataRowView).Row
        End Get
    End Property

End Class
End Namespace
