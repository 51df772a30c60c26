' A read-only DataGridView that shows records linked to a book document, driven by a complementary
' template control configuration. The constructor places the grid and ties its size to that
' configuration. When the grid's visibility changes, it calls LoadDataSource once. For a report
' source, that method fills the report's questions from the document's folio or fields, as mapped
' through Relations, and binds the query result. In configuration mode, a context menu and
' double-click let the user delete the control or open a properties dialog, which rebuilds
' Relations through a field-mapping dialog.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer.ModCommonFunctions
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.eBookresource
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Exceptions
Imports LORVAVEX.MINETRA.CoreFoundation.Common.BusinessLayer.ExceptionsBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook

Public Class CTRL_ComplementaryDataGridView
	Inherits DataGridView

#Region "Atributos"
	''' <summary>
	''' Template fields sorted by tab index, filled by LoadConfig for a book source and read by
	''' LoadColumns to build typed columns.
	''' </summary>
	Private m_Fields As CLS_Template_Field_Collection
	''' <summary>
	''' Passed as BookId to every text column that LoadColumns creates.
	''' </summary>
	Private m_BookId As Integer
	''' <summary>
	''' Re-entry guard for the VisibleChanged handler, cleared while a load is running and restored
	''' in its Finally block.
	''' </summary>
	Private bContinua As Boolean = True
	''' <summary>
	''' Configuration object shared with the rest of the template; the grid's Width and Height are
	''' data-bound to it.
	''' </summary>
	Private m_ControlConfig As CLS_ComplementaryTemplateControlInfo
	Private m_DocumentUI As CLS_Book_Document
	Private m_ConfigurationMode As Boolean
#End Region

#Region "Propiedades"
	Public Property ControlConfig As CLS_ComplementaryTemplateControlInfo
		Get
			Return m_ControlConfig
		End Get
		Set(value As CLS_ComplementaryTemplateControlInfo)
			m_ControlConfig = value
		End Set
	End Property

	Public Property DocumentUI As CLS_Book_Document
		Get
			Return m_DocumentUI
		End Get
		Set(value As CLS_Book_Document)
			m_DocumentUI = value
		End Set
	End Property

	''' <summary>
	''' Indica si el control está en modo de configuración de plantillas o en modo de uso normal (default)
	''' </summary>
	Public Property ConfigurationMode As Boolean
		Get
			Return m_ConfigurationMode
		End Get
		Set(value As Boolean)
			m_ConfigurationMode = value
		End Set
	End Property
#End Region

#Region "Eventos"

	Public Sub New(ControlConfiguration As CLS_ComplementaryTemplateControlInfo)
		Me.New(ControlConfiguration, False)
	End Sub

	''' <param name="ConfigurationMode">Indica si el control está en modo de configuración de plantillas o en modo de uso normal.</param>
	Public Sub New(ControlConfiguration As CLS_ComplementaryTemplateControlInfo, ConfigurationMode As Boolean)
		' ConfigurationMode must be set before CreateContextMenu runs below, because the menu
		' items are only added when the mode is already true.
		Me.ConfigurationMode = ConfigurationMode
		Me.ReadOnly = True
		Me.AllowUserToAddRows = False
		Me.AllowUserToDeleteRows = False
		Me.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
		Me.ContextMenuStrip = CreateContextMenu()

		m_ControlConfig = ControlConfiguration

		If Not m_ControlConfig Is Nothing Then
			With m_ControlConfig
				' Forces the shared configuration's ControlType to Grid, so whatever later saves
				' this configuration records it as a grid.
				m_ControlConfig.ControlType = CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Grid
				Me.Location = New Point(.CoordX, .CoordY)

				' Two-way bindings: resizing the grid writes back to the configuration's Width and
				' Height, and changes there resize the grid.
				Me.DataBindings.Add("Width", m_ControlConfig, "Width")
				Me.DataBindings.Add("Height", m_ControlConfig, "Height")

				Me.Name = .Name
			End With
		End If
	End Sub

	Private Sub LoadConfig()
		Try

			If Not m_ControlConfig Is Nothing Then
				' A SourceId of zero or less means no source has been chosen, so no columns are
				' built.
				If m_ControlConfig.SourceId > 0 Then

					With m_ControlConfig
						Select Case .SourceType
							Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Book
								Dim oBook As CLS_BookInfo = (New CLS_Book).GetBook(.SourceId)
								' Sorting by tab index makes the column order follow the
								' template's tab order.
								m_Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(CLS_Template_Field_Collection.getTemplateFields(oBook.TemplateId, "E"))
								LoadColumns()

							' XmlFile and Report sources build no columns here; a report grid gets
							' its columns from AutoGenerateColumns in LoadDataSource.
							Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.XmlFile
							Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Report
						End Select
					End With
				End If
			End If

		Catch ex As Exception
			Console.WriteLine("CTRL_ComplementaryDataGridView.LoadColumns: " & ex.Message)
			' Logged to the console and rethrown, so the caller decides how to report the error.
			Throw ex
		End Try
	End Sub

	Private Sub LoadColumns()
		Try
			If Not m_Fields Is Nothing AndAlso m_Fields.Count > 0 Then
				For Each oField As CLS_Template_Fields In m_Fields
					If Not oField Is Nothing Then
						' The type is compared trimmed and upper-cased, so "fecha " matches. Date
						' fields become an hour or calendar column depending on HourType; every
						' other type becomes a text column built from the field.
						Select Case oField.FieldType.Trim.ToUpper
							Case "FECHA"
								If oField.HourType Then
									Dim col As New CLS_HourColumn
										With col
											.DataPropertyName = oField.FieldName
											.HeaderText = oField.Description
											.Name = oField.FieldName
											.ReadOnly = oField.Read_Only
											.Visible = (Not oField.Hide)
											.Width = oField.Width

											Columns.Add(col)
										End With
								Else
									Dim colcal As New CLS_CalendarColumn
										With colcal
											.DataPropertyName = oField.FieldName
											.HeaderText = oField.Description
											.Name = oField.FieldName
											.ReadOnly = oField.Read_Only
											.Visible = (Not oField.Hide)
											.Width = oField.Width

											Columns.Add(colcal)
										End With
								End If

							Case Else
								Dim colOLE As New CLS_FieldTextBoxColumn(oField)
									With oField
										colOLE.HeaderText = .Description
										colOLE.DataPropertyName = .FieldName
										colOLE.Name = .FieldName
										colOLE.ReadOnly = .Read_Only
										' Only text columns are made non-sortable; date columns
										' keep their default sort mode.
										colOLE.SortMode = DataGridViewColumnSortMode.NotSortable
										colOLE.Visible = (Not .Hide)
										colOLE.Width = .Width
										colOLE.BookId = m_BookId

										Columns.Add(colOLE)
									End With

						End Select
					End If
				Next
			End If

		Catch ex As Exception
			Console.WriteLine("CTRL_ComplementaryDataGridView.LoadColumns: " & ex.Message)
			Throw ex
		End Try
	End Sub

	Public Function LoadDataSource() As Integer
		Try
			If Not m_ControlConfig Is Nothing Then
				If m_ControlConfig.SourceId > 0 Then
					' Loads only once: if DataSource is already set, later visibility changes do
					' not run the query again.
					If DataSource Is Nothing Then
						Dim strSQL As String = ""

						If Not m_DocumentUI Is Nothing Then
							If Not m_DocumentUI.NumDocTextBox Is Nothing Then
								' Without a document number (folio) in the text box, no query is
								' built and the grid stays empty.
								If DocumentUI.NumDocTextBox.Text.Trim <> "" Then

									With Me.m_ControlConfig
										Select Case .SourceType
											' The Book and XmlFile branches leave strSQL empty, so
											' only a report source ever binds data.
											Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Book

											Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.XmlFile
											Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Report
												Dim DBal As New CLS_ReportBAL
												Dim report As CLS_ReportInfo = DBal.GetReport(.SourceId)
												Dim ReportVariables As List(Of CLS_ReportQuestionInfo) = DBal.GetReportVariables(.SourceId)

												If report.Id > 0 Then
													With report

														' Only reports with ReporteX set produce SQL; for
														' any other report, strSQL stays empty.
														If .ReporteX Then
															Dim ReportParameters As ArrayList = Nothing

															' Relations are loaded from the database on first
															' use and cached on the configuration. A list set by
															' ShowProperties is used as-is.
															If m_ControlConfig.Relations Is Nothing Then
																Dim oRel As New CLS_ComplementaryTemplateControls
																'Se cargan las relaciones desde la base de datos
																m_ControlConfig.Relations = oRel.GetControlRelations(m_ControlConfig.Id)

															End If

															If Not m_ControlConfig.Relations Is Nothing AndAlso m_ControlConfig.Relations.Count > 0 Then
																' With no relations, ReportParameters stays Nothing
																' and is passed that way to AnswerReportQuestions.
																ReportParameters = New ArrayList


																' Parameters follow the order of Relations. For
																' example, relations [Num_doc, CLIENTE] with folio "
																' 123 " give ["123", document value of CLIENTE]. The
																' NUM_DOC match ignores case and padding.
																For Each oRelation As CLS_ComplementaryTemplateControlRelationInfo In m_ControlConfig.Relations
																	If Not oRelation Is Nothing Then
																		Select Case oRelation.BookSourceField.Trim.ToUpper
																			Case "NUM_DOC"
																				ReportParameters.Add(m_DocumentUI.NumDocTextBox.Text.Trim)
																			Case Else
																				Dim FieldValue As Object = m_DocumentUI.GetFieldValue(oRelation.BookSourceField)
																				ReportParameters.Add(FieldValue)
																		End Select
																	End If
																Next
															End If

															Dim oReport As New CLS_Report
															' The SQL returned, with the report questions
															' answered, becomes the grid's query; the form is
															' passed along so the call can be tied to the
															' current window.
															strSQL = oReport.AnswerReportQuestions(Me.FindForm(), report.SQLStatement, ReportVariables, ReportParameters)
														End If
													End With
												End If
										End Select

										If Not strSQL Is Nothing AndAlso strSQL.Trim <> "" Then
											' Columns are generated from the returned DataTable,
											' so they match whatever columns the report query
											' selects.
											Me.AutoGenerateColumns = True

											If Not m_DocumentUI.StaBar Is Nothing AndAlso m_DocumentUI.StaBar.Items.Count > 0 Then
												' The status bar's fifth item is cast to a progress
												' bar, shown while GetDataTable runs, and hidden
												' again afterwards.
												CType(DocumentUI.StaBar.Items(4), ToolStripProgressBar).Visible = True
												DataSource = GetDataTable(strSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
												CType(DocumentUI.StaBar.Items(4), ToolStripProgressBar).Visible = False
											Else
												DataSource = GetDataTable(strSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
											End If

										End If
									End With
								End If
							End If
						End If
					End If
				End If
			End If

		Catch ex As Exception
			Console.WriteLine("CTRL_ComplementaryDataGridView.LoadDataSource: " & ex.Message)
			Throw ex
		End Try
	End Function

	''' <summary>
	''' Crea el menu contextual del grid.
	''' </summary>
	Private Function CreateContextMenu() As ContextMenuStrip
		Dim cMenu As ContextMenuStrip = Nothing

		Try
			Dim oMenu As New ContextMenuStrip

			' Outside configuration mode the menu is returned empty, so right-click offers
			' nothing.
			If ConfigurationMode Then
				oMenu.Items.Add("Borrar", Nothing)
				oMenu.Items.Add(New ToolStripSeparator)
				oMenu.Items.Add("Propiedades")

				' Index 0 is "Borrar", index 1 the separator, index 2 "Propiedades". Propiedades
				' reuses the double-click handler, which opens ShowProperties.
				AddHandler oMenu.Items(0).Click, AddressOf RemoveGrid
				AddHandler oMenu.Items(2).Click, AddressOf CTRL_ComplementaryDataGridView_DoubleClick

			End If

			cMenu = oMenu

		Catch ex As Exception
			' On failure the error is shown and Nothing is returned, which leaves the grid with no
			' context menu.
			MessageBox.Show("CTRL_ComplementaryDataGridView.CreateContextMenu: " & ex.Message)
		End Try

		Return cMenu
	End Function

	''' <summary>
	''' Muestra las propiedades del grid de campos complementarios.
	''' </summary>
	Private Sub ShowProperties()
		Try
			Using frmProp As New EC610010(ControlConfig)
				With frmProp

					If .ShowDialog() = DialogResult.OK Then
						' Mapping is only offered when the source-type combo is at index 1 and
						' txtSourceId.Tag holds a positive number.
						If .cboSourceType.SelectedIndex = 1 Then

							If Not .txtSourceId.Tag Is Nothing AndAlso IsNumeric(.txtSourceId.Tag) Then
								If CInt(.txtSourceId.Tag) > 0 Then
									Dim oBalReport As New CLS_ReportBAL
									Dim oInfoReport As CLS_ReportInfo = oBalReport.GetReport(CInt(.txtSourceId.Tag))
									Dim eReportVariables As List(Of CLS_ReportQuestionInfo) = oBalReport.GetReportVariables(CInt(.txtSourceId.Tag))

									If Not eReportVariables Is Nothing AndAlso eReportVariables.Count > 0 Then
										'rutina para llamar al set de datos del form de forms
										Using RepAsig As New EC620010
										' One row is added per report variable with only its
										' target name filled, and the user picks the matching
										' source field in the dialog.
										For Each eRow As CLS_ReportQuestionInfo In eReportVariables
											Dim rowA As DataRow = RepAsig.DsGeneralTables.Tables(0).NewRow
											rowA.Item("targetfieldname") = eRow.FieldName
											RepAsig.DsGeneralTables.Tables(0).Rows.Add(rowA)
										Next


										' The source choices are the folio entry plus the field
										' controls found in the grid's container.
										RepAsig.SourceFields = GetTemplateFieldsinContainer()
										RepAsig.SourceFieldNameDataGridViewTextBoxColumn.HeaderText = "Campo Origen del Book"
										RepAsig.TargetFieldNameDataGridViewTextBoxColumn.HeaderText = "Pregunta del Reporte"

										If RepAsig.ShowDialog() = DialogResult.OK Then
											' On OK, Relations is replaced entirely. Rows missing
											' either name are dropped, so an all-blank mapping
											' leaves an empty list.
											m_ControlConfig.Relations = New Generic.List(Of CLS_ComplementaryTemplateControlRelationInfo)
											For Each rowrep As DataRow In RepAsig.DsGeneralTables.Tables(0).Rows
												If rowrep.Item("sourcefieldname").ToString.Trim <> "" AndAlso rowrep.Item("targetfieldname").ToString.Trim <> "" Then
													Dim oRelationInfo As New CLS_ComplementaryTemplateControlRelationInfo
													oRelationInfo.BookSourceField = rowrep.Item("sourcefieldname").ToString.Trim
													oRelationInfo.TargetPrompt = rowrep.Item("targetfieldname").ToString.Trim
													m_ControlConfig.Relations.Add(oRelationInfo)
												End If
											Next
										End If
										End Using
									End If
								End If
							End If

						End If
					End If
				End With
			End Using

		Catch ex As Exception
			Console.WriteLine("CTRL_ComplementaryDataGridView.ShowProperties: " & ex.Message)
			Throw ex
		End Try
	End Sub

	Private Function GetTemplateFieldsinContainer() As Generic.List(Of CLS_Template_Fields)
		Try
			' Outside configuration mode nothing is built and the function returns Nothing.
			If ConfigurationMode Then
				Dim lstTemplateFields As New Generic.List(Of CLS_Template_Fields)
				Dim oRegDefault As New CLS_Template_Fields

				' The list always starts with the folio entry. Its Num_doc name is what
				' LoadDataSource matches as NUM_DOC to use the folio text.
				oRegDefault.Description = "Folio"
				oRegDefault.FieldName = "Num_doc"

				lstTemplateFields.Add(oRegDefault)

				' Compares exact types, so a control derived from Panel or TabPage is not matched
				' and only the folio entry is returned.
				If GetType(Panel).Equals(Parent.GetType) Then
					'Se cargan los campos que estan en el panel y que sean tipo controles
					For Each ctrl As Control In Parent.Controls
						' Controls are recognised by full type name, upper-cased. Label and Nombre
						' are then read late-bound through CObj.
						If ctrl.GetType.ToString.Trim.ToUpper = "LORVAVEX.MINETRA.WINFORMS.CLS_CONTROLES" Then
							Dim oReg As New CLS_Template_Fields
							oReg.Description = CObj(ctrl).Label.Text
							oReg.FieldName = CObj(ctrl).Nombre
							lstTemplateFields.Add(oReg)
						End If
					Next

				ElseIf GetType(TabPage).Equals(Parent.GetType) Then

					' For a tab page, every page of the parent TabControl is scanned, so fields on
					' other tabs can also be mapped.
					For Each tp As TabPage In CType(Parent.Parent, TabControl).TabPages

						For Each ctrl As System.Windows.Forms.Control In tp.Controls
							If ctrl.GetType.ToString.Trim.ToUpper = "LORVAVEX.MINETRA.WINFORMS.CLS_CONTROLES" Then
								Dim otr As New CLS_Template_Fields
								otr.Description = CObj(ctrl).Label.Text
								otr.FieldName = CObj(ctrl).Nombre
								lstTemplateFields.Add(otr)
							End If
						Next
					Next

				End If

				Return lstTemplateFields
			End If

		Catch ex As Exception
			' Errors are shown to the user and the function returns Nothing instead of a list.
			MessageBox.Show("CTRL_ComplementaryDataGridView.GetTemplateFieldsinContainer: " & ex.Message)
		End Try

	End Function

	Private Sub CTRL_ComplementaryDataGridView_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
		If bContinua Then
			Try
				bContinua = False
				Me.Cursor = Cursors.WaitCursor
				Me.UseWaitCursor = True

				' Loading only happens while the parent is visible; a later visibility change
				' retries, since DataSource is still empty.
				If Me.Parent.Visible Then
					LoadDataSource()
				End If
			Catch ex As Exception
				' Load errors end here as a message box; they do not reach the code that changed
				' the grid's visibility.
				MessageBox.Show("CTRL_ComplementaryDataGridView_VisibleChanged: " & ex.Message)
			Finally
				Me.UseWaitCursor = False
				Me.Cursor = Cursors.Default
				bContinua = True
			End Try
		End If
	End Sub

	Private Sub RemoveGrid(sender As Object, e As EventArgs)
		Try
			If MessageBox.Show("¿Desea eliminar este control de la plantilla?", "Pregunta",
												  MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then


				'-------------------------------------------------
				'Borrar el Control de la base de datos 21/11/2019
				'-------------------------------------------------
				If m_ControlConfig.Id > 0 Then
					' Only a control already saved (positive Id) goes to Save, with its Id made
					' negative. A save error is shown, but the grid is still removed from its
					' parent.
					m_ControlConfig.Id *= -1

					Try
						Dim bal As New CLS_ComplementaryTemplateControls
						bal.Save(m_ControlConfig)
					Catch ex As Exception
						MessageBox.Show(ex.Message)
					End Try
				End If
				'-------------------------------------------------

				Me.Parent.Controls.Remove(Me)
			End If

		Catch ex As Exception
			MessageBox.Show("CLS_Complementary_GridView.RemoveGrid: " & ex.Message)
		End Try
	End Sub

	Private Sub CTRL_ComplementaryDataGridView_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
		' Properties can only be edited in configuration mode; in normal use a double-click does
		' nothing.
		If ConfigurationMode Then
			ShowProperties()
		End If
	End Sub
#End Region

End Class
End Namespace
