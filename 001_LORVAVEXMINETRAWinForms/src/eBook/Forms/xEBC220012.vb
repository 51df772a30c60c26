' A dialog that lists the caller's numeric fields as letters in a grid, lets the user type a
' formula, and hands the text back through Formula. The caller sets Panel and/or DataGrid_ before
' showing the form, and the Load handler reads them once to fill dtLetras. Rows taken from
' controls inside the container get section "E", and rows taken from DataGrid_ column styles get
' section "D". Accepting copies the typed text into Formula and sets DialogResult to OK before
' disposing, while Cancel and Escape dispose without touching Formula.
Namespace eBook.Forms
Public Class xEBC220012
    ''' <summary>
    ''' Gets its four string columns in Load and is bound to FieldsGridControl, one row per numeric
    ''' field found.
    ''' </summary>
    Dim dtLetras As DataTable = New DataTable("Letras")

    Public Property Letra As String
    ''' <summary>
    ''' Assigned only by the accept button, so after Cancel or Escape it keeps whatever value the
    ''' caller gave it.
    ''' </summary>
    Public Property Formula As String
    ''' <summary>
    ''' Scanned only when its runtime type is exactly Panel or TabControl, because the checks
    ''' compare Type objects, so derived classes match neither branch.
    ''' </summary>
    Public Property Panel As System.Windows.Forms.Control
    ''' <summary>
    ''' When set, its DataSource must expose a Columns collection, and TableStyles(0) must hold the
    ''' column styles looked up by column name.
    ''' </summary>
    Public Property DataGrid_ As System.Windows.Forms.DataGrid

    Private Sub FrmFormula_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' bStart is cleared on the first run so the scan happens once; bEnableEvents is cleared
        ' for the duration of the load and restored in Finally.
        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                FormNameBarStaticItem.Caption = Name
                UserNameBarStaticItem.Caption = ""

                Try
                    Show()

                    dtLetras.Columns.Add("Letra", GetType(String))
                    dtLetras.Columns.Add("Descripcion", GetType(String))
                    dtLetras.Columns.Add("Campo", GetType(String))
                    dtLetras.Columns.Add("Seccion", GetType(String))

                    ' Bound before any rows exist; rows added afterwards reach the grid through
                    ' the binding.
                    FieldsGridControl.DataSource = dtLetras

                    ' With a container but no DataGrid_, only the container is scanned; every
                    ' other case runs the Else branch, which scans the container if one is present
                    ' and then the grid columns.
                    If Me.Panel IsNot Nothing And Me.DataGrid_ Is Nothing Then
                        ' Only direct children are read, so controls nested in inner containers
                        ' yield no letters.
                        If GetType(System.Windows.Forms.Panel).Equals(Me.Panel.GetType) Then
                            For Each Ctrl As Control In Me.Panel.Controls
                                ' A control qualifies only if its Tag is a String equal to
                                ' "Control", and such a control is then assumed to be a
                                ' CLS_Controles; a control of another type throws, which ends the
                                ' whole scan in the outer Catch.
                                If Ctrl.Tag IsNot Nothing Then
                                    Dim type As Type = Ctrl.Tag.GetType()
                                    If type.Equals(System.Type.GetType("System.String")) Then
                                        If Ctrl.Tag = "Control" Then
                                            ' Only fields whose TipoCampo is "Numero" become
                                            ' formula letters; others are ignored.
                                            If CType(Ctrl, CLS_Controles).TipoCampo = "Numero" Then
                                                Dim rowLetra As DataRow
                                                rowLetra = dtLetras.NewRow
                                                rowLetra.Item("Letra") = CType(Ctrl, CLS_Controles).Letra
                                                rowLetra.Item("Descripcion") = CType(Ctrl, CLS_Controles).Descripcion
                                                rowLetra.Item("Campo") = CType(Ctrl, CLS_Controles).Nombre
                                                ' "E" marks rows that come from container controls,
                                                ' as opposed to "D" for grid columns.
                                                rowLetra.Item("Seccion") = "E"
                                                dtLetras.Rows.Add(rowLetra)
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        ElseIf GetType(TabControl).Equals(Me.Panel.GetType) Then
                            ' Each tab page's direct controls go through the same filter as the
                            ' plain Panel case.
                            For Each TabPage As TabPage In CType(Me.Panel, TabControl).TabPages
                                For Each Ctrl As Control In TabPage.Controls
                                    If Ctrl.Tag IsNot Nothing Then
                                        Dim type As Type = Ctrl.Tag.GetType()
                                        If type.Equals(System.Type.GetType("System.String")) Then
                                            If Ctrl.Tag = "Control" Then
                                                If CType(Ctrl, CLS_Controles).TipoCampo = "Numero" Then
                                                    Dim rowLetra As DataRow
                                                    rowLetra = dtLetras.NewRow
                                                    rowLetra.Item("Letra") = CType(Ctrl, CLS_Controles).Letra
                                                    rowLetra.Item("Descripcion") = CType(Ctrl, CLS_Controles).Descripcion
                                                    rowLetra.Item("Campo") = CType(Ctrl, CLS_Controles).Nombre
                                                    rowLetra.Item("Seccion") = "E"
                                                    dtLetras.Rows.Add(rowLetra)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    Else
                        ' Same two container scans as above, using AndAlso because Panel may be
                        ' Nothing in this branch.
                        If Me.Panel IsNot Nothing AndAlso GetType(System.Windows.Forms.Panel).Equals(Me.Panel.GetType) Then
                            For Each Ctrl As Control In Me.Panel.Controls
                                If Ctrl.Tag IsNot Nothing Then
                                    Dim type As Type = Ctrl.Tag.GetType()
                                    If type.Equals(System.Type.GetType("System.String")) Then
                                        If Ctrl.Tag = "Control" Then
                                            If CType(Ctrl, CLS_Controles).TipoCampo = "Numero" Then
                                                Dim rowLetra As DataRow
                                                rowLetra = dtLetras.NewRow
                                                rowLetra.Item("Letra") = CType(Ctrl, CLS_Controles).Letra
                                                rowLetra.Item("Descripcion") = CType(Ctrl, CLS_Controles).Descripcion
                                                rowLetra.Item("Campo") = CType(Ctrl, CLS_Controles).Nombre
                                                rowLetra.Item("Seccion") = "E"
                                                dtLetras.Rows.Add(rowLetra)
                                            End If
                                        End If
                                    End If
                                End If
                            Next

                        ElseIf Me.Panel IsNot Nothing AndAlso GetType(TabControl).Equals(Me.Panel.GetType) Then
                            For Each TabPage As TabPage In CType(Me.Panel, TabControl).TabPages
                                For Each Ctrl As Control In TabPage.Controls
                                    If Ctrl.Tag IsNot Nothing Then
                                        Dim type As Type = Ctrl.Tag.GetType()
                                        If type.Equals(System.Type.GetType("System.String")) Then
                                            If Ctrl.Tag = "Control" Then
                                                If CType(Ctrl, CLS_Controles).TipoCampo = "Numero" Then
                                                    Dim rowLetra As DataRow
                                                    rowLetra = dtLetras.NewRow
                                                    rowLetra.Item("Letra") = CType(Ctrl, CLS_Controles).Letra
                                                    rowLetra.Item("Descripcion") = CType(Ctrl, CLS_Controles).Descripcion
                                                    rowLetra.Item("Campo") = CType(Ctrl, CLS_Controles).Nombre
                                                    rowLetra.Item("Seccion") = "E"
                                                    dtLetras.Rows.Add(rowLetra)
                                                End If
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        End If

                        ' DataSource is late-bound, so this works for any source with a Columns
                        ' collection of DataColumn, for example a DataTable.
                        For Each myDataColumn As DataColumn In DataGrid_.DataSource.Columns
                            ' The per-column Try means a column whose style is missing or is not a
                            ' CLS_TextBoxColumn is skipped, and the remaining columns are still
                            ' processed.
                            Try
                                Dim rowLetra As DataRow
                                ' The row is created before the type check, but it is only added
                                ' when the style's TipoCampo is "Numero"; otherwise it is simply
                                ' dropped.
                                rowLetra = dtLetras.NewRow
                                If CType(DataGrid_.TableStyles(0).GridColumnStyles.Item(myDataColumn.ColumnName), CLS_TextBoxColumn).TipoCampo = "Numero" Then
                                    rowLetra.Item("Letra") = CType(DataGrid_.TableStyles(0).GridColumnStyles.Item(myDataColumn.ColumnName), CLS_TextBoxColumn).Letra
                                    rowLetra.Item("Descripcion") = CType(DataGrid_.TableStyles(0).GridColumnStyles.Item(myDataColumn.ColumnName), CLS_TextBoxColumn).Descripcion
                                    rowLetra.Item("Campo") = CType(DataGrid_.TableStyles(0).GridColumnStyles.Item(myDataColumn.ColumnName), CLS_TextBoxColumn).Nombre
                                    rowLetra.Item("Seccion") = "D"
                                    dtLetras.Rows.Add(rowLetra)
                                End If
                            Catch ex As Exception

                            End Try
                        Next

                    End If
                Catch ex As Exception
                    ' Any exception in the scan is reported here, and rows added before the
                    ' failure stay in the grid.
                    MessageBox.Show($"xEBC220012_Load: {ex.Message}")
                Finally
                    ' Runs even after an error, so the flags and the cursor always return to their
                    ' idle state.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles AcceptSimpleButton.Click

        ' DialogResult and Formula are both set before Dispose, so a caller reading them after
        ' ShowDialog returns sees OK and the typed text.
        Me.DialogResult = DialogResult.OK
        Me.Formula = Me.FormulaTextEdit.Text
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Neither Formula nor DialogResult is assigned here, so the caller has to tell the outcome
    ''' apart from the accept path.
    ''' </summary>
    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles CancelSimpleButton.Click
        Me.Dispose()
    End Sub

    Private Sub FrmFormula_KeyDown(sender As Object, e As KeyEventArgs) Handles MyClass.KeyDown
        ' Escape behaves like Cancel: the form is disposed and Formula is left unchanged.
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub
End Class
End Namespace
