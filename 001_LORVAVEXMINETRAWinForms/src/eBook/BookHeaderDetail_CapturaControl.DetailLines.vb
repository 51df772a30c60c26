' Handles the detail lines of a book entry: each line is typed into the CTRL_* editors inside
' DetailXtraScrollableControl and stored as a DataRow of the DataTable bound to DataGridControl.
' Add_Click validates the editors and then either appends a new row or writes back into an
' existing row. The choice between the two follows the shared bNewRow flag. Clear_Click sets that
' flag to True; Edit_Click sets it to False and loads the focused row into the editors.
' XML_ZalrevikInfo, when set, attaches the XML fields to the saved row, and Clear_Click discards
' it.
Imports DevExpress.XtraGrid.Views.Base
Imports LORVAVEX.MINETRA.CoreFramework
Imports LORVAVEX.MINETRA.CoreFoundation.buzonRptXMLInfo
Imports DevExpress.XtraGrid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.Cargas

Namespace eBook
Partial Public Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

    ' Row loaded by Edit_Click; Add_Click writes the edited values back into it.
    Private rowEditando As DataRow

    ''' <summary>
    ''' Printing needs a positive GrupoValue; zero or a negative value only shows the notice asking
    ''' for a captured folio.
    ''' </summary>
    Private Sub btnImprimir_Click(sender As System.Object, e As System.EventArgs) Handles btnImprimir.Click
        Try
            If GrupoValue > 0 Then
                PrintInfo()
            Else
                MessageBox.Show("Debe tener un Folio de Póliza capturado, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("btnImprimir_Click: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when every detail editor has empty text. As a side effect, it fills an empty
    ''' date editor with today's date and an empty number editor with 0. Each editor is tested
    ''' before it is filled, so these defaults do not change the result. If an exception is caught,
    ''' the function ends without a Return and yields False, the Boolean default.
    ''' </summary>
    Private Function validaPartidaVacia() As Boolean
        Try
            Dim valida As Boolean = True
            Dim mi As Object

            ' The loop keeps only controls whose ToString equals one of the four CTRL_* type names
            ' and treats them as CTRL_BASE. The same filter is repeated in every loop of this
            ' class, so a new editor type must be added to each of these loops.
            For Each mi In Me.DetailXtraScrollableControl.Controls
                If mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" Or mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" Or mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_TEXTO" Or mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_CLAVE" Then
                    Dim item As CTRL_BASE
                    item = CType(mi, CTRL_BASE)


                    Dim fieldValue As String = item.Editor.Text

                    ''Verificar si todos los campos del Detalle están vacíos
                    If fieldValue <> "" Then
                        valida = False
                    End If

                    If mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" And item.Editor.[Text] = "" Then
                        item.Editor.Text = Now.Date.ToString()
                    End If

                    If mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" And item.Editor.[Text] = "" Then
                        item.Editor.Text = 0
                    End If

                End If
            Next

            Return valida

        Catch ex As Exception
            MessageBox.Show("validaCargoAbonoPartida:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Checks the credit and debit editors of one line. Exactly one of them must be nonzero, and
    ''' neither may be negative. For example, Cargos 150 with Abonos empty passes; 100 and 50 are
    ''' rejected; both empty are rejected. Text that CDbl cannot parse throws, and the caught path
    ''' returns False.
    ''' </summary>
    Private Function validaCargoAbonoPartida() As Boolean
        Try
            Dim i As Object
            Dim SumaAbonos As Double = 0, SumaCargos As Double = 0



            For Each i In Me.DetailXtraScrollableControl.Controls
                If i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_TEXTO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_CLAVE" Then
                    Dim item As CTRL_BASE
                    item = CType(i, CTRL_BASE)
                    Dim Campo As String
                    Dim ValorCampo As String

                    Campo = item.Field.FieldName
                    ValorCampo = item.Editor.Text

                    ' Each matching editor overwrites the running value instead of adding to it,
                    ' so if two editors share the field name, the last one in control order
                    ' decides.
                    If Campo = fieldAbonos Then
                        If ValorCampo = "" Then
                            ' An empty editor counts as "0", so leaving a field blank is the same
                            ' as entering zero.
                            ValorCampo = 0
                        End If
                        SumaAbonos = CDbl(ValorCampo)
                    End If


                    If Campo = fieldCargos Then
                        If ValorCampo = "" Then
                            ValorCampo = 0
                        End If
                        SumaCargos = CDbl(ValorCampo)
                    End If

                End If

            Next

            If SumaAbonos <> 0 And SumaCargos <> 0 Then
                MessageBox.Show("Dentro de la partida, solo puede tener valor en el " & vbCrLf & "campo <" & fieldAbonos & "> o en el campo <" & fieldCargos & ">", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            If SumaAbonos = 0 And SumaCargos = 0 Then
                MessageBox.Show("Los campos " & fieldCargos & " y " & fieldAbonos & " no pueden tener un valor en cero o vacío al mismo tiempo", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' This check only matters when one value is negative and the other is zero. If both
            ' are nonzero, the first check has already rejected the line.
            If SumaAbonos < 0 Or SumaCargos < 0 Then
                MessageBox.Show("No se admiten valores negativos en los campos " & fieldAbonos & " y " & fieldCargos, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show("validaCargoAbonoPartida:" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the editors to insert mode: bNewRow is set to True, every editor's text is cleared,
    ''' and the XML attachment is dropped. Add_Click and Delete_Click also call this after they
    ''' change the grid.
    ''' </summary>
    Private Sub Clear_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Try
            Dim i As Object
            bNewRow = True
            For Each i In Me.DetailXtraScrollableControl.Controls
                If i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_TEXTO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_CLAVE" Then
                    Dim item As CTRL_BASE
                    item = CType(i, CTRL_BASE)
                    item.Editor.Text = ""

                    Dim field As String
                    field = item.Field.FieldName
                    ' The negated AndAlso reduces to: the field is NumReferencia, FechaDocumento
                    ' or CveFlujo. Only those three are made editable with a white background; the
                    ' read-only state of every other editor is left as it is.
                    If Not (field <> "NumReferencia" AndAlso field <> "FechaDocumento") OrElse field = "CveFlujo" Then
                        item.Editor.Properties.ReadOnly = False
                        item.Editor.Properties.Appearance.BackColor = Color.White
                    End If

                End If


            Next

            XML_ZalrevikInfo = Nothing

        Catch ex As Exception
            MessageBox.Show("Clear_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current line. The checks run in this order: not all empty, credit/debit rule,
    ''' calculated fields, header validity, then detail validity. Any failed check stops the save
    ''' and leaves the table unchanged. After saving, the editors are cleared and the reference and
    ''' account are carried over to the next line.
    ''' </summary>
    Private Sub Add_Click(sender As System.Object, e As System.EventArgs) Handles btnAdd.Click
        Try
            Dim ValorReferencia As String = ""
            Dim ValorCuenta As String = ""
            ''valida que no estén todos los campos del Detalle está vacíos, si lo están, saca mensaje y aborta
            If validaPartidaVacia() = True Then
                MessageBox.Show("Todos los campos del Detalle están vacíos, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' An all-empty line is reset right away, which also removes the date and zero
                ' defaults that validaPartidaVacia just filled in.
                Clear_Click(Me.btnNew, New EventArgs)
                Exit Sub
            End If

            ''valida Cargo/Abono por partida
            If validaCargoAbonoPartida() = False Then Exit Sub
            ' CalculateFields runs before formIsValid so that computed fields already hold values
            ' when completeness is checked.
            If Not objDocumentUI_Enc Is Nothing Then objDocumentUI_Enc.CalculateFields()
            If Not objDocumentUI_Det Is Nothing Then objDocumentUI_Det.CalculateFields()

            ''si el encabezado tiene todos los campos con valores, regresa TRUE
            If formIsValid(objDocumentUI_Enc) = False Then Exit Sub

            ''si el detalle tiene todos los campos con valores, regresa TRUE
            If formIsValid(objDocumentUI_Det) = False Then Exit Sub


            If bNewRow = True Then
                ' The grid's DataSource is cast straight to DataTable. The new row receives each
                ' editor's text under the column named by the editor's FieldName.
                Dim tableData As DataTable = CType(DataGridControl.DataSource, DataTable)
                Dim rowData As DataRow = tableData.NewRow

                Dim mi As Object
                For Each mi In Me.DetailXtraScrollableControl.Controls
                    If mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" Or mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" Or mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_TEXTO" Or mi.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_CLAVE" Then
                        Dim item As CTRL_BASE
                        item = CType(mi, CTRL_BASE)
                        Dim Campo As String
                        Dim ValorCampo As String

                        Campo = item.Field.FieldName
                        ValorCampo = item.Editor.Text

                        rowData(Campo) = ValorCampo

                        ' The reference and account are picked by the control's Name, not by its
                        ' FieldName, so they can be restored into the same controls after the
                        ' clear below.
                        If item.Name = "ReferenciaMovto" Then ValorReferencia = ValorCampo
                        If item.Name = "CveCtaContable" Then ValorCuenta = ValorCampo

                    End If
                Next

                ' When an XML document was associated with this line, its ID, issuer RFC, UUID,
                ' total and group id are stored in the row next to the typed values.
                If Not XML_ZalrevikInfo Is Nothing Then
                    rowData("IdZalrevik") = XML_ZalrevikInfo.ID
                    rowData("RFCxml") = XML_ZalrevikInfo.RFCEmisor
                    rowData("UUIDxml") = XML_ZalrevikInfo.uuid
                    rowData("MontoXML") = XML_ZalrevikInfo.Total
                    rowData("IdGrupoXMLs") = XML_ZalrevikInfo.IdGrupoXMLs
                End If

                tableData.Rows.Add(rowData)
            Else
                Dim i As Object
                Dim intRowIndex As Integer = GridView1.FocusedRowHandle
                ' Uses the row remembered by Edit_Click when there is one, so focus moving in the
                ' grid between Edit and Add does not send the values to a different row. Otherwise
                ' it falls back to the focused grid row.
                Dim rowData As DataRow = If(rowEditando IsNot Nothing, rowEditando, GridView1.GetDataRow(intRowIndex))


                For Each i In Me.DetailXtraScrollableControl.Controls
                    If i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_TEXTO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_CLAVE" Then
                        Dim item As CTRL_BASE
                        item = CType(i, CTRL_BASE)
                        Dim Campo As String
                        Dim ValorCampo As String

                        Campo = item.Field.FieldName
                        ValorCampo = item.Editor.Text

                        rowData(Campo) = ValorCampo

                        If item.Name = "ReferenciaMovto" Then ValorReferencia = ValorCampo
                        If item.Name = "CveCtaContable" Then ValorCuenta = ValorCampo

                    End If
                Next

                If Not XML_ZalrevikInfo Is Nothing Then
                    rowData("IdZalrevik") = XML_ZalrevikInfo.ID
                    rowData("RFCxml") = XML_ZalrevikInfo.RFCEmisor
                    rowData("UUIDxml") = XML_ZalrevikInfo.uuid
                    rowData("MontoXML") = XML_ZalrevikInfo.Total
                    rowData("IdGrupoXMLs") = XML_ZalrevikInfo.IdGrupoXMLs
                End If
            End If


            ' Clearing sets bNewRow back to True, so the next Add inserts a new row unless Edit is
            ' pressed again.
            Clear_Click(Me.btnNew, New EventArgs)

            ' validCargosAbonos runs after every change to the table's rows, both here and in
            ' Delete_Click.
            validCargosAbonos()

            Dim j As Object
            For Each j In Me.DetailXtraScrollableControl.Controls
                If j.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" Or j.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" Or j.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_TEXTO" Or j.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_CLAVE" Then
                    Dim item As CTRL_BASE
                    item = CType(j, CTRL_BASE)
                    If item.Name = "CveCtaContable" Then
                        item.Focus()
                    End If
                    ' The reference and account from the saved line are put back into the cleared
                    ' editors. The account editor gets focus with its text selected, so typing the
                    ' next line replaces it at once.
                    If item.Name = "ReferenciaMovto" Then item.Editor.Text = ValorReferencia
                    If item.Name = "CveCtaContable" Then
                        item.Editor.Text = ValorCuenta
                        item.Focus()
                        item.txtField.SelectAll()
                    End If
                End If
            Next


        Catch ex As Exception
            MessageBox.Show(String.Format("Add_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Copies the focused grid row into the editors and switches to update mode. Nothing happens to
    ''' the data until Add_Click writes the editors back into the remembered row.
    ''' </summary>
    Private Sub Edit_Click(sender As System.Object, e As System.EventArgs) Handles btnEdit.Click
        Try

            ' The row-count guard stops GetDataRow from being called on an empty grid.
            If Not GridView1.DataSource Is Nothing AndAlso GridView1.DataRowCount > 0 Then
                bNewRow = False

                Dim i As Object
                Dim intRowIndex As Integer = GridView1.FocusedRowHandle
                Dim rowData As DataRow = GridView1.GetDataRow(intRowIndex)
                rowEditando = rowData

                For Each i In Me.DetailXtraScrollableControl.Controls
                    If i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_NUMERO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_FECHA" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_TEXTO" Or i.ToString = "LORVAVEX.MINETRA.WinForms.eBook.CTRL_CLAVE" Then
                        Dim item As CTRL_BASE
                        item = CType(i, CTRL_BASE)
                        Dim Campo As String
                        Dim ValorCampo As String

                        Campo = item.Field.FieldName


                        ' DBNull columns are shown as empty text. IIf evaluates both branches, so
                        ' the column is read in either case.
                        ValorCampo = IIf(IsDBNull(rowData(Campo)), "", rowData(Campo))
                        item.Editor.Text = ValorCampo

                    End If

                Next


            Else
                MessageBox.Show("No está seleccionado ningún registro para Editar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As Exception
            MessageBox.Show("Edit_Click:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the focused row only after the user confirms. It then resets the editors to insert
    ''' mode and refreshes the credit/debit state.
    ''' </summary>
    Private Sub Delete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Try
            If Not GridView1.DataSource Is Nothing AndAlso GridView1.DataRowCount > 0 Then

                If MessageBox.Show("¿Confirma que desea quitar la partida seleccionada?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    GridView1.DeleteRow(GridView1.FocusedRowHandle)
                    Clear_Click(Me.btnNew, New EventArgs)
                    validCargosAbonos()
                End If
            Else
                MessageBox.Show("No está seleccionado ningún registro para Borrar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Delete_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the grid follows the same path as the Edit button.
    ''' </summary>
    Private Sub DataGridControl_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DataGridControl.DoubleClick
        ''Editar los datos de la partida seleccionada en el grid
        Edit_Click(btnEdit, New EventArgs)
    End Sub

End Class
End Namespace
