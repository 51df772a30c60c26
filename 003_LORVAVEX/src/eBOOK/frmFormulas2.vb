' Lets the user edit a formula over named fields, using single letters in place of the names. On
' load, each non-blank field name, taken in ORDEN order, gets the next letter from A upward in a
' grid. Each name in the incoming formula is swapped for its letter in the text box. On accept the
' letters are expanded back into names, the result is uppercased and stored in Formula, and the
' form closes, after which the caller reads Formula. Campos, NomColCampo and Formula must be set,
' through the three-argument constructor or the properties, before the form loads.
Namespace eBOOK
Public Class frmFormulas2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Letter-to-name table shown in dgLetras. Its name "Letras" is the MappingName that the grid
    ''' style built in CargaTableStyle uses to bind to it.
    ''' </summary>
    Dim dtLetras As New DataTable("Letras")
    Private _dtCAMPOS As DataTable
    Private _nomColCampo As String
    Private _Formula As String

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    Public Sub New(ByVal Campos As DataTable, ByVal NomColCampo As String, ByVal Formula As String)
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()
        _dtCAMPOS = Campos
        _nomColCampo = NomColCampo
        _Formula = Formula
    End Sub

    ''' <summary>
    ''' Source rows of fields. Besides the column named by NomColCampo, the table must have an ORDEN
    ''' column, which GeneraLetras sorts by.
    ''' </summary>
    Public Property Campos() As DataTable
        Get
            Return _dtCAMPOS
        End Get
        Set(ByVal Value As DataTable)
            _dtCAMPOS = Value
        End Set
    End Property

    Public Property NomColCampo() As String
        Get
            Return _nomColCampo
        End Get
        Set(ByVal Value As String)
            _nomColCampo = Value
        End Set
    End Property

    ''' <summary>
    ''' Holds the incoming formula with full names and, after a successful accept, the expanded
    ''' uppercase result.
    ''' </summary>
    Public Property Formula() As String
        Get
            Return _Formula
        End Get
        Set(ByVal Value As String)
            _Formula = Value
        End Set
    End Property

    Private Sub frmFormulas2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Order matters: CargaTableStyle creates the Letra and Descripcion columns that
            ' GeneraLetras then fills.
            CargaTableStyle()
            GeneraLetras()
        Catch ex As Exception
            ' TargetSite names the method where the exception was thrown, which may be deeper than
            ' this handler.
            MessageBox.Show("Error en la función frmFormulas2_Load(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaceptar.Click
        Try
            If txtformula.Text.Trim <> String.Empty Then
                Dim FormulaTemp As String = txtformula.Text.Trim
                Dim Letra As DataRow
                Dim Codigos As New System.Collections.Hashtable
                Dim sbFormula As New System.Text.StringBuilder

                For Each Letra In dtLetras.Rows
                    ' Names go in lower case. Each letter of the typed formula is swapped in a
                    ' single pass below, so a name already inserted is never scanned again. The
                    ' ToUpper below restores the case.
                    Codigos(Letra("LETRA").ToString.Trim) = Letra("DESCRIPCION").ToString.Trim.ToLower
                Next
                ' Each character is looked up on its own, so only exact single-character keys
                ' match, while operators, digits and lowercase letters pass through. Example with
                ' A = Sueldo: "A*2" becomes "sueldo*2", then "SUELDO*2".
                For Each c As Char In FormulaTemp
                    If Codigos.ContainsKey(c.ToString) Then
                        sbFormula.Append(Codigos(c.ToString))
                    Else
                        sbFormula.Append(c)
                    End If
                Next
                FormulaTemp = sbFormula.ToString
                ' Set only here, so Formula changes only when the user accepts a non-empty
                ' formula.
                _Formula = FormulaTemp.ToUpper
                Me.Close()
            Else
                MessageBox.Show("No ha configurado ninguna fórmula", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función btnaceptar_Click(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub CargaTableStyle()
        Try
            dtLetras.Columns.Add("Letra", GetType(System.String))
            dtLetras.Columns.Add("Descripcion", GetType(System.String))
            dgLetras.DataSource = dtLetras

            Dim _TS As New DataGridTableStyle

            _TS.MappingName = dtLetras.TableName
            _TS.AlternatingBackColor = Color.GhostWhite
            _TS.BackColor = Color.GhostWhite
            _TS.ForeColor = Color.MidnightBlue
            _TS.GridLineColor = Color.RoyalBlue
            _TS.HeaderBackColor = Color.MidnightBlue
            _TS.HeaderFont = New Font("Tahoma", 8, FontStyle.Bold)
            _TS.HeaderForeColor = Color.Lavender
            _TS.LinkColor = Color.Teal
            _TS.SelectionBackColor = Color.MediumSlateBlue
            _TS.SelectionForeColor = Color.White

            Dim _Col0 As New DataGridTextBoxColumn()
            _Col0.MappingName = "Letra"
            _Col0.Width = 40
            _Col0.HeaderText = "Letra"
            _Col0.NullText = ""
            _TS.GridColumnStyles.Add(_Col0)

            Dim _Col1 As New DataGridTextBoxColumn()
            _Col1.MappingName = "Descripcion"
            _Col1.Width = 195
            _Col1.HeaderText = "Descripción"
            _Col1.NullText = ""
            _TS.GridColumnStyles.Add(_Col1)

            dgLetras.TableStyles.Add(_TS)
        Catch ex As Exception
            MessageBox.Show("Error en la función CargaTableStyle(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills dtLetras and converts the stored formula to letters. Example: with names Sueldo (ORDEN
    ''' 1) and Bono (ORDEN 2), the formula "sueldo+bono" is uppercased to "SUELDO+BONO", then
    ''' becomes "A+BONO", then "A+B".
    ''' </summary>
    Private Sub GeneraLetras()
        Const incremento As Integer = 1
        Dim ContLetra As Integer = 0
        Dim FilaLetra As DataRow
        Dim Formula As String
        Dim FilaCampo As DataRow
        Dim rowsCampo As DataRow()
        Dim flagAlertaCampoDuplicado As Boolean = False 'indica que al buscar el nombre del campo traida de la BD se encontro duplicidad entre los datos del datagrid.

        Try
            Formula = _Formula.Trim.ToUpper

            For Each FilaCampo In _dtCAMPOS.Select(String.Empty, "ORDEN", DataViewRowState.CurrentRows)
                ' Blank names get no letter and do not advance ContLetra, so the letters stay
                ' consecutive.
                If FilaCampo(_nomColCampo).ToString.Trim <> String.Empty Then
                    FilaLetra = dtLetras.NewRow
                    ' Letters come from consecutive character codes starting at 65, which is A.
                    FilaLetra("Letra") = Chr(65 + ContLetra)
                    FilaLetra("Descripcion") = FilaCampo(NomColCampo).ToString.Trim
                    dtLetras.Rows.Add(FilaLetra)
                    If _Formula.Trim <> String.Empty Then
                        ' This counts the field names that contain this name. Quotes are doubled
                        ' and wildcard characters bracketed for the filter syntax.
                        rowsCampo = _dtCAMPOS.Select(NomColCampo & " LIKE '%" & EscapaLike(FilaCampo(NomColCampo).ToString.Trim) & "%'", String.Empty, DataViewRowState.CurrentRows)
                        ' The match count includes this row itself, so 1 means no other name
                        ' contains this one and replacing it cannot cut into a longer name. With
                        ' Bono and Bono Extra, Bono matches both rows and raises the flag.
                        If rowsCampo.Length = 1 Then
                            ' Replace is case-sensitive by default, which is why both the formula
                            ' and the name are uppercased before the swap.
                            Formula = Replace(Formula, FilaCampo(NomColCampo).ToString.Trim.ToUpper, Chr(65 + ContLetra).ToString.Trim)
                        Else
                            flagAlertaCampoDuplicado = True
                        End If
                    End If
                    ContLetra += incremento
                End If
            Next

            ' If any name was ambiguous, the partly converted formula is discarded and the text
            ' box stays empty for the user to type.
            If flagAlertaCampoDuplicado = False Then
                txtformula.Text = Formula.Trim
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función GeneraLetras(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Escapes text for a LIKE pattern in a DataTable filter: *, % and brackets are wrapped in
    ''' brackets so they match literally, and a quote is doubled. Example: "50% [x]" gives "50[%]
    ''' [[]x[]]".
    ''' </summary>
    Private Function EscapaLike(ByVal Texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In Texto
            Select Case c
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

    Private Sub btncancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncancelar.Click
    End Sub

    Private Sub frmFormulas2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape disposes the form without touching _Formula, so the caller gets the original
        ' formula back.
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

End Class
End Namespace
