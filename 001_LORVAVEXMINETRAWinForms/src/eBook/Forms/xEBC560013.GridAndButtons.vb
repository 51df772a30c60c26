' Manages the subset grid and its toolbar on this form, mostly for subsets tied to a signature
' cycle (m_Subset.IdCicloDeFirmas > 0). A hidden Boolean "Sustitucion" column can be added to the
' DataTable behind the grid, and rows with that flag set are refused by the check. Editing a
' help-backed cell copies the related values from the help table into the row's other bound cells.
' Toolbar buttons are shown or hidden from the signer group's flags and m_TipoFirma, and the
' caption is built from the subset title plus the group description. The event handlers share the
' bEnableEvents flag: each clears it while it works and restores it in Finally, so events it
' raises itself are ignored.
Namespace eBOOK.Forms

    Partial Public Class xEBC560013

#Region "Variables"

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Only acts when a signature cycle is set. The data column is added only if it is missing,
        ''' so repeated calls add nothing more. Any exception, such as a grid source that is not a
        ''' DataTable, is swallowed and the grid keeps its current columns.
        ''' </summary>
        Private Sub AgregaCampoSustitucion()

            Try

                If m_Subset.IdCicloDeFirmas > 0 Then
                    ' Stores the grid's source in the shared SubsetDataTable field, which
                    ' VerificaDocPendSustitucion refreshes the same way. CType throws
                    ' InvalidCastException if the source is not a DataTable.
                    Me.SubsetDataTable = CType(CType(Me.SubSetGridView, DevExpress.XtraGrid.Views.Base.BaseView).GridControl.DataSource, DataTable)

                    If Not Me.SubsetDataTable.Columns.Contains("Sustitucion") Then
                        Me.SubsetDataTable.Columns.Add("Sustitucion", GetType(Boolean))
                    End If

                    ' Binds the grid column to the new data column and hides it, so the flag is
                    ' carried in the data but never shown.
                    Me.SubSetGridView.Columns("Sustitucion").FieldName = "Sustitucion"
                    Me.SubSetGridView.Columns("Sustitucion").Visible = False

                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Guard for callers about to act on a row. With the default empty boton it throws when the
        ''' row's Sustitucion is True; for example, Id 42 flagged True gives "El documento [42] esta
        ''' pendiente...". DBNull or False passes, any non-empty boton skips the check, and a table
        ''' without the column (no cycle) always passes.
        ''' </summary>
        Private Sub VerificaDocPendSustitucion(row As DataRowView, Optional boton As String = "")

            Try

                Me.SubsetDataTable = CType(CType(Me.SubSetGridView, DevExpress.XtraGrid.Views.Base.BaseView).GridControl.DataSource, DataTable)

                If Me.SubsetDataTable.Columns.Contains("Sustitucion") Then

                    If boton = "" Then

                        If Not IsDBNull(row("Sustitucion")) AndAlso CBool(row("Sustitucion")) Then
                            Throw New Exception(String.Format("El documento [{0}] esta pendiente por sustituir, no se puede realizar la operación.", row("Id")))
                        End If

                    End If


                End If

            Catch ex As Exception
                ' Callers receive a new plain Exception that carries only the message text, so
                ' they can show it as it stands.
                Throw New Exception(ex.Message)
            End Try

        End Sub

#End Region


        ''' <summary>
        ''' Autofill for help-backed cells. When the edited column matches a template field that has
        ''' a BindingField and a HelpId, the help table is looked up by the edited value. Every
        ''' other bound field with HelpId 0 is then filled from the first matching help row.
        ''' bEnableEvents is cleared first because SetRowCellValue raises this event again for each
        ''' filled cell.
        ''' </summary>
        Private Sub SubSetGridView_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles SubSetGridView.CellValueChanged
            ' This exit comes before the Try, so the Finally below does not run and the flag stays
            ' as the outer handler set it.
            If Not bEnableEvents Then Exit Sub
            Try
                If m_Subset.AllowEditOnGrid Then
                    If bEnableEvents Then
                        bEnableEvents = False
                        Me.Cursor = Cursors.WaitCursor
                        Dim lcontador As Integer = 0
                        Dim book As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                        ' Template fields come from the book named by m_Subset.SourceId, and the
                        ' lookup runs again on every qualifying edit.
                        Dim bookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(m_Subset.SourceId)
                        Dim template As New CoreFoundation.eBook.BusinessLayer.CLS_Template(bookInfo.TemplateId)

                        ' Fields are visited in tab-index order, which is also the order in which
                        ' the target cells get filled.
                        Dim templatefields As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.SortFieldsByTabIndex(CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection.getTemplateFields(template.Id))
                        For Each field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In templatefields
                            If e.Column.FieldName = field.FieldName Then
                                If Not String.IsNullOrWhiteSpace(field.BindingField) Then
                                    If field.HelpId > 0 Then
                                        Dim helper As New CoreFoundation.eBook.DataLayer.CLS_HELP
                                        Dim tabap As New CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo With {.Id = field.HelpId}
                                        Dim tabayuda As List(Of CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo) = helper.FindBy(tabap)

                                        For Each cpoAyudante As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In templatefields
                                            ' The edited field itself never qualifies here,
                                            ' because its HelpId is above zero. With a plain And
                                            ' both conditions are always evaluated.
                                            If Not String.IsNullOrWhiteSpace(cpoAyudante.BindingField) And cpoAyudante.HelpId = 0 Then
                                                If Not tabayuda Is Nothing AndAlso tabayuda.Count > 0 Then
                                                    Dim lHelp As New CoreFoundation.eBook.DataLayer.CLS_HELP
                                                    ' The help table is fetched again for each
                                                    ' qualifying target field, using only the first
                                                    ' entry returned by FindBy.
                                                    Dim lAyuda As DataTable = lHelp.GetAllHelpTable(tabayuda(0))
                                                    If lAyuda.Columns.Contains(cpoAyudante.FieldName) Then
                                                        ' Single quotes in the edited value are doubled for
                                                        ' the DataTable filter; for example, O'Neil becomes
                                                        ' 'O''Neil'. Only the first matching row is used,
                                                        ' and a DBNull value leaves the target cell
                                                        ' unchanged.
                                                        Dim lSelAyuda As DataRow() = lAyuda.Select(String.Format("{0} = '{1}'", field.BindingField, Convert.ToString(e.Value).Replace("'", "''")))
                                                        If lSelAyuda.Length > 0 AndAlso Not IsDBNull(lSelAyuda(0)(cpoAyudante.FieldName)) Then
                                                            SubSetGridView.SetRowCellValue(e.RowHandle, cpoAyudante.FieldName, lSelAyuda(0)(cpoAyudante.FieldName))
                                                        End If
                                                    Else
                                                        ' Fallback when the help table has no column named
                                                        ' after the target's FieldName: its BindingField is
                                                        ' tried as the source column instead.
                                                        If lAyuda.Columns.Contains(cpoAyudante.BindingField) Then
                                                            Dim lSelAyuda As DataRow() = lAyuda.Select(String.Format("{0} = '{1}'", field.BindingField, Convert.ToString(e.Value).Replace("'", "''")))
                                                            If lSelAyuda.Length > 0 AndAlso Not IsDBNull(lSelAyuda(0)(cpoAyudante.BindingField)) Then
                                                                SubSetGridView.SetRowCellValue(e.RowHandle, cpoAyudante.FieldName, lSelAyuda(0)(cpoAyudante.BindingField))
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        Next
                                    End If
                                End If
                            Else
                                Continue For
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
                ' Any failure is shown in a message box prefixed with the handler name. Finally
                ' then clears the program message, restores the cursor and re-enables events.
                MessageBox.Show(String.Format("SubSetGridView_CellValueChanged: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End Sub

        ''' <summary>
        ''' Sets toolbar visibility for the current signer group, but only when both a cycle and a
        ''' group id are set. The Acumulativa and Genérica types can only show the terminate button,
        ''' never hide it. Individual sets both states for sign, discard and substitute. Exceptions
        ''' are swallowed, so buttons not yet reached keep their previous visibility.
        ''' </summary>
        Private Sub ValidacionesBotonesCicloDeFirma()

            Try

                If m_Subset.IdCicloDeFirmas > 0 Then

                    If m_GrupoFirmanteId > 0 Then

                        Dim lClsGrupoFirmantes As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo
                        Dim lGrupoFirmantesBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
                        ' Reads the GrupoFirmanteId property here, while the guard above tests the
                        ' m_GrupoFirmanteId field.
                        lClsGrupoFirmantes = lGrupoFirmantesBal.GetEntityObject(GrupoFirmanteId)

                        If Not lClsGrupoFirmantes Is Nothing Then

                            With lClsGrupoFirmantes

                                Select Case m_TipoFirma

                                    Case CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL.TipoFirma.Acumulativa

                                        ' The terminate button appears only when cycle info is
                                        ' loaded and has a terminal process id above zero.
                                        If Not m_CicloFirmasInfo Is Nothing AndAlso m_CicloFirmasInfo.ProcesoTerminalCiclo > 0 Then
                                            Me.TerminarCicloBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                        End If

                                    Case CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL.TipoFirma.Administrador

                                        If .ActivarCancelar Then
                                            Me.CancelBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                        Else
                                            Me.CancelBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                        End If

                                    Case CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL.TipoFirma.Individual

                                        If .ActivarFirma Then
                                            Me.SignDocumentBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                        Else
                                            Me.SignDocumentBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                        End If

                                        If .ActivarDescartar Then
                                            Me.DescartarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                        Else
                                            Me.DescartarBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                        End If

                                        ' The anticipate button is touched only for users at level
                                        ' 1; for any other level its visibility stays as it was.
                                        ' CType throws if the global user is not a CLS_ELEMENTO,
                                        ' and the Catch then skips the substitute button too.
                                        If CType(LORVAVEX.EVRERA.[GLOBAL].gUsuario, LORVAVEX.EVRERA.Classes.CLS_ELEMENTO).Nivel = 1 Then
                                            If .ActivarAnticipar Then
                                                Me.AnticiparFirmaBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                            Else
                                                Me.AnticiparFirmaBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                            End If
                                        End If

                                        If .ActivarSustitucion Then
                                            Me.SustituirBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                        Else
                                            Me.SustituirBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                                        End If

                                    Case CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL.TipoFirma.Genérica

                                        'Terminar Genérica
                                        If Not m_CicloFirmasInfo Is Nothing AndAlso m_CicloFirmasInfo.ProcesoTerminalCiclo > 0 Then
                                            Me.TerminarCicloBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                                        End If

                                End Select

                            End With

                        End If

                        ' The note button is shown whenever a group id is set, even if the group
                        ' record was not found.
                        Me.NotaBarButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

                    End If

                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Opens the detail record for the double-clicked row. A hit test at the mouse location
        ''' must land on a row. The row key is cast to a DataRow, and its NUM_DOC value goes to
        ''' EditObjectDet. Rows without a NUM_DOC column are ignored.
        ''' </summary>
        Private Sub DetSubSetGridView_DoubleClick(sender As Object, e As System.EventArgs) Handles DetSubSetGridView.DoubleClick
            If bEnableEvents Then

                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    Dim ee As DevExpress.Utils.DXMouseEventArgs = TryCast(e, DevExpress.Utils.DXMouseEventArgs)
                    Dim view As DevExpress.XtraGrid.Views.Grid.GridView = TryCast(sender, DevExpress.XtraGrid.Views.Grid.GridView)

                    Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = view.CalcHitInfo(ee.Location)
                    If info.InRow OrElse info.InRowCell Then
                        If Not info.RowInfo Is Nothing Then
                            ' CType assumes the grid's row keys are DataRows, and NUM_DOC must
                            ' convert to Integer; otherwise the error goes to the message box
                            ' below.
                            Dim dataRow As System.Data.DataRow = CType(info.RowInfo.RowKey, System.Data.DataRow)
                            If dataRow.Table.Columns.Contains("NUM_DOC") Then
                                Dim fDocuId As Integer = CType(dataRow("NUM_DOC"), Integer)
                                SubsetWinForms.EditObjectDet(fDocuId)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' The message uses the same "SubSetGridView_DoubleClick" label as the main
                    ' grid handler, so both read alike to the user.
                    MessageBox.Show(String.Format("SubSetGridView_DoubleClick: {0}", ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If
        End Sub

        ''' <summary>
        ''' The focused column picks the action: Nota or NOTA clicks the note button, Adjunto or
        ''' ADJUNTO clicks the attachment button, and any other column edits the record. Both
        ''' branches of the cycle check test the same names, so the cycle setting does not change
        ''' the result.
        ''' </summary>
        Private Sub SubSetGridView_DoubleClick(sender As Object, e As System.EventArgs) Handles SubSetGridView.DoubleClick

            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    If m_Subset.IdCicloDeFirmas > 0 Then

                        ' Exit Sub inside the Try still runs the Finally, so the cursor and
                        ' bEnableEvents are restored. PerformClick runs while bEnableEvents is
                        ' False, so any grid events the button's handler triggers are ignored.
                        If Me.SubSetGridView.FocusedColumn.FieldName = "Nota" Then
                            Me.NotaBarButtonItem.PerformClick()
                            Exit Sub
                        End If

                        If Me.SubSetGridView.FocusedColumn.FieldName = "NOTA" Then
                            Me.NotaBarButtonItem.PerformClick()
                            Exit Sub
                        End If

                        If Me.SubSetGridView.FocusedColumn.FieldName = "Adjunto" Then
                            Me.AgregarDoctoBarButtonItem.PerformClick()
                            Exit Sub
                        End If

                        If Me.SubSetGridView.FocusedColumn.FieldName = "ADJUNTO" Then
                            Me.AgregarDoctoBarButtonItem.PerformClick()
                            Exit Sub
                        End If
                    Else
                        If Me.SubSetGridView.FocusedColumn.FieldName = "Nota" Then
                            Me.NotaBarButtonItem.PerformClick()
                            Exit Sub
                        End If

                        If Me.SubSetGridView.FocusedColumn.FieldName = "NOTA" Then
                            Me.NotaBarButtonItem.PerformClick()
                            Exit Sub
                        End If

                        If Me.SubSetGridView.FocusedColumn.FieldName = "Adjunto" Then
                            Me.AgregarDoctoBarButtonItem.PerformClick()
                            Exit Sub
                        End If

                        If Me.SubSetGridView.FocusedColumn.FieldName = "ADJUNTO" Then
                            Me.AgregarDoctoBarButtonItem.PerformClick()
                            Exit Sub
                        End If
                    End If

                    ' Reached only when the focused column is neither a note nor an attachment
                    ' column.
                    SubsetWinForms.EditObject()

                Catch ex As Exception
                    MessageBox.Show(String.Format("SubSetGridView_DoubleClick: {0}", ex.Message))
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If

        End Sub

#Region "Funciones"

        ''' <summary>
        ''' With a cycle, the caption is the trimmed title plus the group description in brackets,
        ''' and the result is also written back to m_Subset.Title. For example, "Facturas " with
        ''' "Revisores" gives "Facturas - [Revisores]", and a second call gives "Facturas -
        ''' [Revisores] - [Revisores]". It returns "" when cycle info, the group id or the group is
        ''' missing, and on any exception.
        ''' </summary>
        Public Function AsignarNombreGridCaption() As String

            AsignarNombreGridCaption = ""

            Try

                Dim lNombre As String = ""

                If m_Subset.IdCicloDeFirmas > 0 Then

                    If Not CicloFirmasInfo Is Nothing Then

                        If m_GrupoFirmanteId > 0 Then

                            Dim lGrupoFirmantesBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
                            Dim lClsGrupoFirmantes As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo

                            lClsGrupoFirmantes = lGrupoFirmantesBal.GetEntityObject(m_GrupoFirmanteId)

                            If Not lClsGrupoFirmantes Is Nothing Then
                                ' A blank or whitespace description becomes "", which yields a
                                ' caption such as "Facturas - []".
                                Dim lDescripcion As String = If(Not (IsDBNull(lClsGrupoFirmantes.Descripcion) OrElse String.IsNullOrWhiteSpace(lClsGrupoFirmantes.Descripcion)), lClsGrupoFirmantes.Descripcion, "")
                                lNombre = String.Format("{0} - [{1}]", m_Subset.Title.Trim(), lDescripcion)
                                m_Subset.Title = lNombre
                            End If

                        End If

                    End If
                Else
                    ' Without a cycle the title is only trimmed for the caption; m_Subset.Title
                    ' itself is left as it was.
                    lNombre = m_Subset.Title.Trim()
                End If

                Return lNombre

            Catch ex As Exception
                Return ""
            End Try

        End Function

#End Region

    End Class

End Namespace
