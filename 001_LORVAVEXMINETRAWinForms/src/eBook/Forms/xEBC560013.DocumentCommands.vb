' Handlers for the toolbar and grid of a signing-cycle form that lists documents in SubSetGridView
' and acts on them through modal dialogs: attaching files, adding notes, returning documents and
' substituting them. A background worker writes signature-history and log entries for the current
' user on the listed documents. The handlers share the current cycle (m_CicloFirmasInfo), the
' signer group id, the signature type, the subset's MultiSelect flag and the
' TempGridCheckMarksSelection check marks. Each command finds the document-id column by trying
' several field names in turn, and reads the focused or checked rows. After its dialog closes, it
' either writes a flag back into the focused row or refreshes the grid through
' UpdateBarButtonItem.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports LORVAVEX.EVRERA

#Region "Imports MINETRA"
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common
#End Region

Namespace eBOOK.Forms
Partial Public Class xEBC560013

    ''' <summary>
    ''' Opens the attachment dialog for the single focused document, then copies the dialog's
    ''' m_HasFileAttach result into that row's attachment cell so the grid shows the new state
    ''' without a reload.
    ''' </summary>
    Private Sub AgregarDoctoBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AgregarDoctoBarButtonItem.ItemClick


		Dim diDoctos As New CLS_iDigitalizador_DoctosInfo

		Try

			' With no cycle loaded, control jumps to FIN, which sits just before the Catch, so the
			' click ends without any message.
			If m_CicloFirmasInfo Is Nothing Then
				GoTo FIN
			End If

			If Me.SubSetGridView.RowCount > 0 Then

				' A multi-row selection is rejected, because only the focused row's id is passed
				' to the dialog.
				If SubSetGridView.SelectedRowsCount > 1 Then
					MessageBox.Show("Seleccione solo un documento")
					Exit Sub
                End If

                Dim LntDocId As Integer

                Dim DocIDColumnView As DevExpress.XtraGrid.Columns.GridColumn
                Dim AdjuntoColumnView As DevExpress.XtraGrid.Columns.GridColumn


                ' The id column is looked up as "Id", then "ID", then "NUM_DOC", then "Folio", and
                ' the first match wins; if none exists, the click does nothing.
                DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("Id")
                AdjuntoColumnView = SubSetGridView.Columns.ColumnByFieldName("Adjunto")

                If DocIDColumnView Is Nothing Then
                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("ID")
                End If

                If DocIDColumnView Is Nothing Then
                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If

                If DocIDColumnView Is Nothing Then
                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("Folio")
                End If


                If Not DocIDColumnView Is Nothing Then

                    ' The cell value is an Object that is converted implicitly to Integer, so a
                    ' DBNull or non-numeric cell throws and is reported by the outer Catch.
                    LntDocId = SubSetGridView.GetFocusedRowCellValue(DocIDColumnView)

					If LntDocId = 0 Then

						System.Windows.Forms.MessageBox.Show("No hay elementos seleccionados", "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)

						Exit Sub

					End If


					' A negative id passes the zero check above but skips the dialog, so the click
					' ends silently.
					If LntDocId > 0 Then

						Using lDlg As New xEBD500010
							Try

								With lDlg
									.CicloId = Me.m_CicloFirmasInfo.Id
									.BookId = Me.m_CicloFirmasInfo.BookId
									.DocId = LntDocId
                                    .GrupoId = GrupoFirmanteId
                                    .TipoFirma = m_TipoFirma
                                End With

								lDlg.ShowDialog()


                                ' The flag is written to "Adjunto" when that column exists, and
                                ' otherwise to the field name "ADJUNTO".
                                If Not AdjuntoColumnView Is Nothing Then
                                    SubSetGridView.SetFocusedRowCellValue("Adjunto", lDlg.m_HasFileAttach)
                                Else
                                    SubSetGridView.SetFocusedRowCellValue("ADJUNTO", lDlg.m_HasFileAttach)
                                End If

                                ' In multi-select mode the check marks are cleared after the
                                ' dialog, so the next command starts with no stale selection.
                                If m_Subset.MultiSelect Then
                                    TempGridCheckMarksSelection.ClearSelection()
                                End If

                            Catch ex As Exception

								MessageBox.Show(String.Format("AgregarDoctoBarButtonItem_ItemClick: {0}", ex.Message))
							End Try
						End Using
					End If


				End If      'DocIDColumnView
			End If      'RowCount
FIN:
		Catch ex As Exception

			MessageBox.Show(String.Format("AgregarDoctoBarButtonItem_ItemClick: {0}", ex.Message), "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)

		End Try

    End Sub

    ''' <summary>
    ''' Runs off the UI thread and, for sequential signing only, writes a history record and a log
    ''' entry for each listed document where the current user is a signer and has neither signed nor
    ''' been recorded yet. Every exception is swallowed, so the form gets no feedback from this
    ''' work.
    ''' </summary>
    Private Sub CicloFirmasDPFBackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles CicloFirmasDPFBackgroundWorker.DoWork

        Dim FirmarIniciales = gUsuario.Iniciales
        Dim grupoFirmantesID = 0
        Dim bizDocFirmas As New CLS_FIrmaDeDocumento
        Dim gru As CLS_GruposFirmantesInfo = Nothing
        Dim hisInfo As New CLS_HistorialDeFirmasInfo
        Dim hisBal As New CLS_HistorialDeFirmasBAL
        Dim gpsBal As CLS_GruposFirmantesBAL
        Dim dt As DataTable

        Try

            gpsBal = New CLS_GruposFirmantesBAL

            dt = Nothing

            If Not Me.m_CicloFirmasInfo Is Nothing Then

                ' For ByUsuario_ByGrupo cycles the groups are filtered by the user's initials; for
                ' every other type, all groups of the cycle are loaded.
                If Me.m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.ByUsuario_ByGrupo Then

                    dt = gpsBal.GetEntityObjects(Me.m_CicloFirmasInfo.Id, FirmarIniciales)
                Else

                    dt = gpsBal.GetEntityObjects(Me.m_CicloFirmasInfo.Id)

                End If
            End If

            ' This exception lands in the empty outer Catch, so a cycle without groups just ends
            ' the work quietly.
            If dt Is Nothing OrElse dt.Rows.Count <= 0 Then
                Throw New Exception("No existen grupos firmantes asociados a este ciclo")
            End If


            ' Non-sequential signature types do nothing beyond loading the groups.
            If Me.m_TipoFirma = TiposDeFirma.Secuencial Then

                Dim docs() As Integer = Nothing

                ' Grid controls must be read on the UI thread, so the document ids are collected
                ' inside Invoke, which blocks this worker until the lambda has filled docs.
                Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub()
                Dim docColumnView As DevExpress.XtraGrid.Columns.GridColumn = SubSetGridView.Columns.ColumnByFieldName("Id")

                If docColumnView Is Nothing Then
                    docColumnView = SubSetGridView.Columns.ColumnByFieldName("ID")
                End If

                If docColumnView Is Nothing Then
                    docColumnView = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If

                If Not docColumnView Is Nothing Then

                    ' In multi-select mode the id of every row in the view is taken, not only the
                    ' checked ones; otherwise only the focused row's id is used.
                    If Me.m_Subset.MultiSelect Then

                        If Me.SubSetGridView.RowCount > 0 Then
                            ' For example, RowCount 3 gives obj(0 To 2), filled from row handles
                            ' 0, 1 and 2 in view order.
                            Dim obj(Me.SubSetGridView.RowCount - 1) As Integer
                            For i As Integer = 0 To Me.SubSetGridView.RowCount - 1
                                obj(i) = CType(CType(Me.SubSetGridView.GetRow(i), System.Data.DataRowView).Item(docColumnView.FieldName), Integer)
                            Next
                            docs = obj

                        End If
                    Else

                        Dim obj(0) As Integer
                        obj(0) = SubSetGridView.GetFocusedRowCellValue(docColumnView)
                        docs = obj

                    End If

				End If
				End Sub))

				' gru is reset for each document, so a group found for an earlier document
				' is not reused when no group matches this one.
				For Each docID As Integer In docs

					gru = Nothing

					' User-based cycles pick one group per document, from the explicit group id if
					' one is set or else from the first suitable group row.
					If Me.m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.ByUsuario Or Me.m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.ByUsuario_ByGrupo Then

						' A positive m_GrupoFirmanteId takes precedence over searching the group
						' list.
						If Me.m_GrupoFirmanteId > 0 Then

							gru = gpsBal.GetEntityObject(Me.m_GrupoFirmanteId)

						Else

							' grupoFirmantesID starts at 0 and is never changed here, so a group
							' is skipped only when both tables are returned and GetFirmas has rows
							' for it. For example, if group 7 already has a signature on the
							' document and group 9 has none, group 9 is picked.
							For Each row As DataRowView In dt.DefaultView
								Dim f As DataTable = bizDocFirmas.GetFirmas(Me.m_CicloFirmasInfo.Id, row("NUM_DOC"), docID)
								Dim usrs As DataTable = bizDocFirmas.GetUsuariosFirmantes(row("NUM_DOC"))

								If Not f Is Nothing AndAlso Not usrs Is Nothing AndAlso f.Rows.Count > 0 AndAlso grupoFirmantesID.Equals(0) Then
									Continue For

								Else
									gru = gpsBal.GetEntityObject(CInt(row("NUM_DOC")))

									Exit For


                                End If
                            Next

                        End If

					Else

						' Other cycle types take the first group whose first signer user has the
						' current initials and for which GetFirmas returned Nothing for this
						' document.
						For Each row As DataRowView In dt.DefaultView
							Dim f As DataTable = bizDocFirmas.GetFirmas(Me.m_CicloFirmasInfo.Id, row("NUM_DOC"), docID)
							Dim usrs As DataTable = bizDocFirmas.GetUsuariosFirmantes(row("NUM_DOC"))

							' The final And is not short-circuiting, but its left side is an
							' AndAlso chain, so the row lookup on usrs only runs when usrs has
							' rows.
							If Not usrs Is Nothing AndAlso usrs.Rows.Count > 0 AndAlso usrs.AsEnumerable().ElementAtOrDefault(0)("Iniciales") = FirmarIniciales And f Is Nothing Then
								gru = gpsBal.GetEntityObject(CInt(row("NUM_DOC")))

								Exit For
							End If
						Next

						' Throwing here leaves the document loop through the outer Catch, so the
						' remaining documents are not processed either.
						If gru Is Nothing Then
                            Throw New Exception("El usuario no pertenece a ningún grupo firmante del ciclo de firma.")
                        End If
                    End If

                    If Not gru Is Nothing Then

                        Try
                            ' The chosen group is also stored in the form's gf field, so after the
                            ' loop gf holds the last group that was processed.
                            gf = gru

                            Dim idfir As Integer = 0
                            ' A record is written only when the history lookup returns Nothing,
                            ' which keeps repeated runs from recording the same document and user
                            ' twice.
                            Dim historialDT As DataTable = hisBal.GetEntityObjectByCicloDocumento(Me.m_CicloFirmasInfo.Id, docID, FirmarIniciales, gf.Id)
							If historialDT Is Nothing Then

								' Both calls always run because And does not short-circuit. idfir
								' starts at 0 and is passed both to IsDocFirmado and to the new
								' history record.
								If Not bizDocFirmas.GetUsuarioFirmante(gru.Id, FirmarIniciales) Is Nothing And Not bizDocFirmas.IsDocFirmado(Me.m_CicloFirmasInfo.Id, gru.Id, docID, FirmarIniciales, idfir) Then
                                    hisBal.Save(hisBal.CreateRegistroHistorialFirmasWF(Me.m_CicloFirmasInfo.Id, gru.Id, docID, FirmarIniciales, 0, idfir, gru.OrdenJerarquico, Me.m_CicloFirmasInfo.BookId, False))
                                    Dim bita As New CLS_Bitacora
                                    ' For example, document 15, initials ABC and group 4 give "Se
                                    ' visualizó el documento [15] por el usuario con iniciales
                                    ' [ABC], grupofirmanteId [4]."; with a group id of 0 or less,
                                    ' the group suffix is left out.
                                    bita.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.LecturaLogica, String.Format("Se visualizó el documento [{0}] por el usuario con iniciales [{1}]{2}.", docID, FirmarIniciales, If(gru.Id > 0, String.Format(", grupofirmanteId [{0}]", gru.Id), "")))

								End If
                            End If

                        Catch ex2 As Exception
                        End Try


                    End If

                Next


            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Nothing runs when the worker finishes; all of its effects are the database writes made in
    ''' DoWork.
    ''' </summary>
    Private Sub CicloFirmasDPFBackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles CicloFirmasDPFBackgroundWorker.RunWorkerCompleted


    End Sub

    ''' <summary>
    ''' Opens the notes dialog for the single focused document and writes its m_HasNotes flag into
    ''' the row's "Nota" cell. Unlike the attachment command, there is no row-count check.
    ''' </summary>
    Private Sub NotaBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles NotaBarButtonItem.ItemClick

		Try


			If Me.m_CicloFirmasInfo IsNot Nothing Then

                If SubSetGridView.SelectedRowsCount > 1 Then
                    MessageBox.Show("Seleccione solo un documento")
                    Exit Sub
                End If


                Dim LntDocId As Integer

                Dim DocIDColumnView As DevExpress.XtraGrid.Columns.GridColumn

                DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("Id")

                If DocIDColumnView Is Nothing Then
                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("ID")
                End If

                If DocIDColumnView Is Nothing Then
                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                End If

                If DocIDColumnView Is Nothing Then
                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("Folio")
                End If


                ' If none of the four id columns exists, LntDocId stays 0 and the dialog below is
                ' skipped without a message.
                If Not DocIDColumnView Is Nothing Then

                    LntDocId = SubSetGridView.GetFocusedRowCellValue(DocIDColumnView)

                    If LntDocId = 0 Then

                        System.Windows.Forms.MessageBox.Show("No hay elementos seleccionados", "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)

                        Exit Sub

                    End If

                End If

                If LntDocId > 0 Then

					Using dlg As New xEBD520010

						dlg.IdCiclo = Me.m_CicloFirmasInfo.Id
						dlg.BookId = Me.m_CicloFirmasInfo.BookId
						dlg.IdDocumento = LntDocId
						dlg.ShowDialog()

						' The cell is named "Nota" here with no alternate spelling, unlike the
						' attachment column.
						SubSetGridView.SetFocusedRowCellValue("Nota", dlg.m_HasNotes)

						If Me.m_Subset.MultiSelect Then
							TempGridCheckMarksSelection.ClearSelection()
						End If

					End Using
				End If


			End If


		Catch ex As Exception
			MessageBox.Show(String.Format("NotaBarButtonItem_ItemClick: {0}", ex.Message), "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)

		End Try


	End Sub

    ''' <summary>
    ''' Runs only while bEnableEvents is set. It makes sure the signer group has a series
    ''' (matricula) whose Serie equals the group's Clave, creating one if the user agrees, then
    ''' opens the return dialog for the checked documents and refreshes the grid.
    ''' </summary>
    Private Sub DevolverBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DevolverBarButtonItem.ItemClick

        If Me.bEnableEvents Then

            Try

				' Assigning Nothing to a Boolean gives False, so only a found or newly inserted
				' series allows the return to go on.
				Dim ExisteMatricula As Boolean = Nothing
				Dim MatriculaInfo As New CLS_MatriculaInfo
				Dim MatriculaBAL As New CLS_MatriculaBAL

				Dim GruposFirmantesEstado As New CLS_GruposFirmantesInfo
				Dim GruposFirmantesBAL As New CLS_GruposFirmantesBAL

				' The group is read through the GrupoFirmanteId property, while the dialog below
				' receives the m_GrupoFirmanteId field.
				GruposFirmantesEstado = GruposFirmantesBAL.GetEntityObject(Me.GrupoFirmanteId)

                If GruposFirmantesEstado IsNot Nothing Then
					MatriculaInfo = MatriculaBAL.GetMatriculas(GruposFirmantesEstado.Clave)
				Else
					MessageBox.Show("No se encontró el grupo firmante.")
					Exit Sub
				End If

				If MatriculaInfo Is Nothing Then
					If MessageBox.Show(String.Format("No se encontró una serie asociada a este grupo firmante,{1}es necesario contar con una serie para poder continuar el proceso de devolución{1}¿Desea generar la serie [{0}] y asociarla a este grupo firmante?", GruposFirmantesEstado.Clave, vbNewLine), "Información", System.Windows.Forms.MessageBoxButtons.OKCancel, System.Windows.Forms.MessageBoxIcon.Information) =
											DialogResult.OK Then
						MatriculaInfo = New CLS_MatriculaInfo
						Dim MatriculaId As Integer
						With MatriculaInfo
							.Serie = GruposFirmantesEstado.Clave
							.Descripcion = GruposFirmantesEstado.Descripcion
							' A new series starts numbering at folio 1 and takes the group's Clave
							' and Descripcion.
							.NextFol = 1
						End With
						MatriculaId = MatriculaBAL.Insert(MatriculaInfo)
						' When Insert returns 0 or less, ExisteMatricula stays False and the
						' method ends without a message.
						If MatriculaId > 0 Then ExisteMatricula = True
					Else
						Exit Sub
					End If
				Else
					ExisteMatricula = True
				End If


				If ExisteMatricula Then

					Dim docs() As Integer = Nothing
                    Dim DocIDColumnView As DevExpress.XtraGrid.Columns.GridColumn

                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("Id")

                    If DocIDColumnView Is Nothing Then
                        DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("ID")
                    End If

                    If DocIDColumnView Is Nothing Then
                        DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If

                    If Not DocIDColumnView Is Nothing Then

                        ' The empty second argument asks GetSelectedIds for the ids without the
                        ' "Sustitucion" filter that the substitution command can pass.
                        docs = GetSelectedIds(DocIDColumnView, "")

                        If docs Is Nothing Then

                            System.Windows.Forms.MessageBox.Show("No hay elementos seleccionados", "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)

                            Exit Sub

                        End If
                    End If

                    ' When no id column was found, docs is still Nothing and the user gets the
                    ' "select at least one document" message.
                    If Not docs Is Nothing AndAlso docs.Length > 0 Then
                        Dim S As New xEBD530010
                        S.CicloDeFirmas = Me.m_CicloFirmasInfo
                        S.GrupoFirmanteId = Me.m_GrupoFirmanteId
						S.Usuario = gUsuario.Iniciales
                        S.DocIds = docs
						S.MatriculaInfo = MatriculaInfo
						S.ClaveGrupoFirmante = GruposFirmantesEstado.Clave
						S.ShowDialog()
						S.Dispose()

                        ' Clicking the update button reloads the grid; the data table is then
                        ' taken again from the grid, and the "Mensaje" column is added if the
                        ' reload dropped it, before the image and substitution columns are
                        ' rebuilt.
                        Me.UpdateBarButtonItem.PerformClick()
                        Me.SubsetDataTable = Me.SubSetGridView.GridControl.DataSource
                        If Not Me.SubsetDataTable.Columns.Contains("Mensaje") Then
                            Me.SubsetDataTable.Columns.Add("Mensaje")
                        End If
                        ImagColumNotaAdjunto()
                        AgregaCampoSustitucion()
                    Else
                        MessageBox.Show("Debe seleccionar al menos un documento.")
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                ' This cleanup always runs, so the events flag, status message and cursor are
                ' restored even when the dialog or the refresh throws.
                Me.bEnableEvents = True
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens the substitution dialog. For first-step groups (OrdenJerarquico 1) a document is
    ''' optional and the whole grid is passed along; later steps need exactly one checked document.
    ''' </summary>
    Private Sub SustituirBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SustituirBarButtonItem.ItemClick

        If Me.bEnableEvents Then

            Try

                If Me.SubSetGridView.RowCount > 0 Then

                    Dim EsPasoUno As Boolean = False
                    Dim docs() As Integer = Nothing
                    Dim GruposFirmantesBAL As New CLS_GruposFirmantesBAL
                    Dim GruposFirmantesEstado As New CLS_GruposFirmantesInfo

                    GruposFirmantesEstado = GruposFirmantesBAL.GetEntityObject(Me.m_GrupoFirmanteId)


                    ' Runs on every click that has rows, before the group is checked.
                    ValidarCamposObligatorios()

                    If Not GruposFirmantesEstado Is Nothing Then

                        If GruposFirmantesEstado.OrdenJerarquico = 1 Then

                            EsPasoUno = True

                        Else
                            EsPasoUno = False


                            ' Zero or several check marks raise an exception, which the Catch
                            ' below shows as a message.
                            If Me.TempGridCheckMarksSelection.SelectedCount <= 0 OrElse Me.TempGridCheckMarksSelection.SelectedCount > 1 Then

                                Throw New Exception("Seleccione solo un documento.")

                            End If

                        End If

                    Else

                        MessageBox.Show("No se encontró el grupo firmante.")

                        Exit Sub

                    End If

                    Dim esPendienteDeSustitucion As Boolean = Nothing
                    Dim SustitutionColumnView As DevExpress.XtraGrid.Columns.GridColumn
                    SustitutionColumnView = SubSetGridView.Columns.ColumnByFieldName("Sustitucion")

                    ' False for step one or when nothing is checked, False when the grid has no
                    ' "Sustitucion" column, and otherwise the "Sustitucion" value of the first
                    ' checked row; a DBNull there fails the conversion and is reported by the
                    ' Catch.
                    esPendienteDeSustitucion = If(EsPasoUno OrElse Me.TempGridCheckMarksSelection.SelectedCount <= 0, False, If(SustitutionColumnView Is Nothing, False, CType(Me.TempGridCheckMarksSelection.GetSelectedRow(0), DataRowView).Item(SustitutionColumnView.FieldName)))

                    Dim DocIDColumnView As DevExpress.XtraGrid.Columns.GridColumn
                    DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("Id")
                    If DocIDColumnView Is Nothing Then
                        DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("ID")
                    End If

                    If DocIDColumnView Is Nothing Then
                        DocIDColumnView = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If

                    If Not DocIDColumnView Is Nothing Then

                        ' For a pending substitution the "Sustitucion" filter is passed to
                        ' GetSelectedIds; otherwise the filter is empty.
                        docs = GetSelectedIds(DocIDColumnView, If(esPendienteDeSustitucion, "Sustitucion", ""))

                        ' A first step may go on with no document; later steps stop here.
                        If docs Is Nothing AndAlso Not EsPasoUno Then
                            System.Windows.Forms.MessageBox.Show("No hay elementos seleccionados", "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
                            Exit Sub
                        End If
                    End If

                    If Not docs Is Nothing Then
                        If docs.Length > 1 Then
                            System.Windows.Forms.MessageBox.Show("Seleccione solo un documento.")
                            Exit Sub
                        End If
                    End If

                    Dim S As New xEBD540010
                    With S

                        ' For example, a first-step group with nothing checked sends DocId 0
                        ' together with the full grid source in dtPendienteXFirmar.
                        .DocId = If(docs Is Nothing, 0, docs(0))
                        .EsPendSustitucion = esPendienteDeSustitucion
                        .EsPasoUno = EsPasoUno


                        .GF = GruposFirmantesEstado
                        ' Only first-step groups receive the pending table; later steps receive
                        ' Nothing.
                        .dtPendienteXFirmar = If(EsPasoUno, Me.SubSetGridView.DataSource, Nothing)
                        .CicloDeFirmas = Me.m_CicloFirmasInfo
                    End With

                    S.ShowDialog()
                    S.Dispose()

                    Me.UpdateBarButtonItem.PerformClick()
                    Me.SubsetDataTable = Me.SubSetGridView.GridControl.DataSource
                    If Not Me.SubsetDataTable.Columns.Contains("Mensaje") Then
                        Me.SubsetDataTable.Columns.Add("Mensaje")
                    End If
                    ImagColumNotaAdjunto()
                    AgregaCampoSustitucion()
                    ' Unlike the return command, this one also clears the check marks after the
                    ' refresh.
                    Me.TempGridCheckMarksSelection.ClearSelection()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Información", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
            Finally
                Me.bEnableEvents = True
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Paints rows flagged for substitution light gray so they stand out in the list.
    ''' </summary>
    Private Sub SubSetGridView_RowStyle(sender As Object, e As RowStyleEventArgs) Handles SubSetGridView.RowStyle
        Dim View As GridView = CType(sender, GridView)
        ' Negative row handles are not data rows, so they get no substitution shading.
        If e.RowHandle >= 0 Then
            ' A DBNull in "Sustitucion" counts as False; any other value is converted to Boolean.
            Dim EsSustitucion As Boolean = If(Not IsDBNull(View.GetRowCellValue(e.RowHandle, View.Columns("Sustitucion"))), View.GetRowCellValue(e.RowHandle, View.Columns("Sustitucion")), False)
            If EsSustitucion Then
                ' Setting both BackColor and BackColor2 gives a solid color in place of a
                ' gradient.
                e.Appearance.BackColor = Color.LightGray
                e.Appearance.BackColor2 = Color.LightGray
            End If
        End If

    End Sub

End Class
End Namespace
