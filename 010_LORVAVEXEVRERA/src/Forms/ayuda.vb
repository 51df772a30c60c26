' F4 help dialogs. All but ayudaMultiple build on FRM_Lookup: callers set a table, a filter and
' pairs of field names and column titles, and OnLoad hands them to Bind, so everything must be set
' before the form is shown. The single-pick forms return the base's CurrentRow once the dialog
' closes. ayudaMultiple returns the checked rows of a CheckedListBox as an array; ayudaMultiplex
' adds a check column to the base grid and returns a semicolon-joined string.
Namespace Forms
''' <summary>
''' F4 help list of up to three columns; SelectedRow is the row picked.
''' </summary>
Public Class ayuda
    Inherits FRM_Lookup

    Public Property DataSource As DataTable
    Public Property Filtro As String
    Public Property Caption As String
    Public Property Campo1 As String
    Public Property Campo2 As String
    Public Property Campo3 As String
    Public Property Titulo1 As String
    Public Property Titulo2 As String
    Public Property Titulo3 As String

    ''' <summary>
    ''' Read after the dialog closes; it gives whatever the base reports as CurrentRow.
    ''' </summary>
    Public ReadOnly Property SelectedRow As DataRow
        Get
            Return CurrentRow
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Text = Caption
        ' Fields and titles go in by position, Campo1 with Titulo1 and so on.
        Bind(DataSource, Filtro, {Campo1, Campo2, Campo3}, {Titulo1, Titulo2, Titulo3})
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' F4 help list of up to four columns.
''' </summary>
Public Class ayudaF4x
    Inherits FRM_Lookup

    Public Property DataSource As DataTable
    Public Property Filtro As String
    Public Property Caption As String
    Public Property Campo1 As String
    Public Property Campo2 As String
    Public Property Campo3 As String
    Public Property Campo4 As String
    Public Property Titulo1 As String
    Public Property Titulo2 As String
    Public Property Titulo3 As String
    Public Property Titulo4 As String

    Public ReadOnly Property SelectedRow As DataRow
        Get
            Return CurrentRow
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Text = Caption
        Bind(DataSource, Filtro, {Campo1, Campo2, Campo3, Campo4}, {Titulo1, Titulo2, Titulo3, Titulo4})
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' F4 help list of accounts receivable, up to six columns; with btnFactura a button shows the
''' payments applied to the invoices of the account picked.
''' </summary>
Public Class ayudaF4x__CxC
    Inherits FRM_Lookup

    Private ReadOnly btnFacturas As New Button With {.Text = "&Facturas", .Visible = False}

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

    ''' <summary>
    ''' Maps straight onto the button's Visible, so it can be set before or after loading.
    ''' </summary>
    Public Property btnFactura As Boolean
        Get
            Return btnFacturas.Visible
        End Get
        Set(value As Boolean)
            btnFacturas.Visible = value
        End Set
    End Property

    Public Sub New()
        ' The button joins the base's button panel in the constructor but stays hidden until
        ' btnFactura is set.
        pnlBotones.Controls.Add(btnFacturas)
        AddHandler btnFacturas.Click, Sub()
                                          ' With no current row the click does nothing.
                                          If grdDatos.CurrentRow Is Nothing Then Return
                                          Dim row As DataRow = CType(grdDatos.CurrentRow.DataBoundItem, DataRowView).Row
                                          ' The account is the Campo1 value of the row under the
                                          ' cursor. Reference and balance go as empty strings, the
                                          ' cut date as today, and the last argument as False.
                                          Funciones.frmPagosAfacturas(row(Campo1).ToString, "", "", Date.Today, False)
                                      End Sub
    End Sub

    Public ReadOnly Property SelectedRow As DataRow
        Get
            Return CurrentRow
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Text = Caption
        Bind(DataSource, Filtro, {Campo1, Campo2, Campo3, Campo4, Campo5, Campo6}, {Titulo1, Titulo2, Titulo3, Titulo4, Titulo5, Titulo6})
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' F4 help list built with its table, filter and columns; RowSelected is the row picked.
''' </summary>
Public Class AyudaF4
    Inherits FRM_Lookup

    Private ReadOnly m_Table As DataTable
    Private ReadOnly m_Filtro As String
    Private ReadOnly m_Campos As String()
    Private ReadOnly m_Titulos As String()

    Public Sub New(ByVal Table As DataTable, ByVal Filtro As Object, ByVal Campo1 As String, ByVal Titulo1 As String, ByVal Campo2 As String,
                   ByVal Titulo2 As String, ByVal Campo3 As String, ByVal Titulo3 As String)
        m_Table = Table
        ' Nothing becomes "", and any other object is passed as its ToString text.
        m_Filtro = If(Filtro Is Nothing, "", Filtro.ToString)
        m_Campos = {Campo1, Campo2, Campo3}
        m_Titulos = {Titulo1, Titulo2, Titulo3}
    End Sub

    Public ReadOnly Property RowSelected As DataRow
        Get
            Return CurrentRow
        End Get
    End Property

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Unlike the property-based forms, the table, filter and columns come from the
        ' constructor, so nothing needs setting before showing.
        Bind(m_Table, m_Filtro, m_Campos, m_Titulos)
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' Pick several rows of a list: Display is the column shown, Valor the column whose values are
''' returned in Valores.
''' </summary>
Public Class ayudaMultiple
    Inherits Form

    Private ReadOnly lstDatos As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Private ReadOnly btnAceptar As New Button With {.Text = "&Aceptar", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}

    Public Property DataSource As DataTable
    Public Property Display As String
    Public Property Valor As String
    Public ReadOnly Property Valores As Array
        Get
            Dim values As New List(Of Object)
            ' Anything but OK gives an empty array, even if items were checked.
            If DialogResult = DialogResult.OK Then
                For Each item As DataRowView In lstDatos.CheckedItems
                    ' One value of the Valor column per checked row, in list order; for example,
                    ' checking three rows gives three values.
                    values.Add(item.Row(Valor))
                Next
            End If
            Return values.ToArray
        End Get
    End Property

    Public Sub New()
        Size = New Size(400, 420)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(lstDatos)
        Controls.Add(btnAceptar)
        AcceptButton = btnAceptar
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Each row is added as a DataRowView, so DisplayMember, set afterwards, picks the Display
        ' column to show and Valores can reach the underlying row.
        For Each row As DataRowView In New DataView(DataSource)
            lstDatos.Items.Add(row)
        Next
        lstDatos.DisplayMember = Display
        MyBase.OnLoad(e)
    End Sub
End Class

''' <summary>
''' Pick several rows of a list of up to four columns. Seleccion comes in as the filter and goes
''' out as the values of Campo1 of the rows checked, separated by semicolons.
''' </summary>
Public Class ayudaMultiplex
    Inherits FRM_Lookup

    Private ReadOnly colMarca As New DataGridViewCheckBoxColumn With {.HeaderText = "", .Width = 30}

    Public Property DataSource As DataTable
    Public Property Seleccion As String
    Public Property Caption As String
    Public Property Campo1 As String
    Public Property Campo2 As String
    Public Property Campo3 As String
    Public Property Campo4 As String
    Public Property Titulo1 As String
    Public Property Titulo2 As String
    Public Property Titulo3 As String
    Public Property Titulo4 As String

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Text = Caption
        Bind(DataSource, Seleccion, {Campo1, Campo2, Campo3, Campo4}, {Titulo1, Titulo2, Titulo3, Titulo4})
        ' The grid is made editable and the check column is inserted at index 0. Every other
        ' column is then locked, so only the check boxes can change.
        grdDatos.ReadOnly = False
        grdDatos.Columns.Insert(0, colMarca)
        For i As Integer = 1 To grdDatos.Columns.Count - 1
            grdDatos.Columns(i).ReadOnly = True
        Next
        MyBase.OnLoad(e)
    End Sub

    Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
        Dim values As New List(Of String)
        If DialogResult = DialogResult.OK Then
            ' EndEdit commits a check box still being edited, so the last click counts.
            grdDatos.EndEdit()
            For Each row As DataGridViewRow In grdDatos.Rows
                ' A cell never touched holds Nothing, which If turns into False, so it counts as
                ' unchecked.
                If CBool(If(row.Cells(0).Value, False)) Then values.Add(CType(row.DataBoundItem, DataRowView).Row(Campo1).ToString.Trim)
            Next
        End If
        ' Checked Campo1 values are trimmed and joined, so rows "A " and "B" give "A;B". Any close
        ' other than OK leaves Seleccion as "", replacing the filter it came in with.
        Seleccion = String.Join(";", values)
        MyBase.OnFormClosing(e)
    End Sub
End Class
End Namespace
