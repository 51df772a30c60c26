' Runs a form for creating or editing a dashboard: loading fills the editors from an existing
' dashboard record or starts a new one, binds the list of dashboard questions (parameters) to a
' grid, and saving sends both through the dashboard business layer. Toolbar handlers add, edit and
' delete parameter rows, and accept or cancel the pending edits of the bound editors. The designer
' button opens an XML import dialog, and the chosen XML name and content are kept in the XML
' editor's Text and Tag. The parameters button parses that content for query parameters and
' appends them as questions. The guarded handlers share bEnableEvents: it is cleared on entry and
' restored in Finally, so nested programmatic clicks are ignored unless the flag is set back
' first.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBOOK.Forms
Partial Public Class xEBD470010

#Region "Declaraciones"

#End Region

#Region "Carga de Formulario"
    ''' <summary>
    ''' The body runs only when both bStart and bEnableEvents are true. Both flags are cleared
    ''' during the work and restored in Finally, so re-entering while loading does nothing.
    ''' </summary>
    Private Sub xEBD470010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            If bEnableEvents = True Then
                bEnableEvents = False
                FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' This business-layer instance carries the system connection string and is the
                    ' one Save uses later.
                    Me.DashboardBal = New CLS_DashboardBAL With {.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString}
                    ' The parameter editors start disabled and are enabled only by the add or edit
                    ' actions.
                    DisableParamsEditingControl()
                    ' A non-null m_DashboardInfo selects edit mode. This branch does not assign
                    ' m_DashboardQuestionInfo, so the grid binds whatever list it already holds.
                    If m_DashboardInfo IsNot Nothing Then
                        'DashBoard existente para modificar
                        NameTextEdit.EditValue = m_DashboardInfo.Name
                        DescriptionTextEdit.EditValue = m_DashboardInfo.Description
                        UpdateChkCheckEdit.Checked = m_DashboardInfo.UpdateByChk
                        'Mostramos la info XML conteniendo el Designer definido previamente para el Dashboard
                        XMLFileButtonEdit.Text = m_DashboardInfo.XMLName
                        ' The XML content is stored in Tag while Text shows only the name; save,
                        ' the designer and parameter extraction all read the content from Tag.
                        XMLFileButtonEdit.Tag = m_DashboardInfo.XMLContent
                        Text = "Edición de Dashboard"
                    Else
                        'Dashboard Nuevo
                        m_DashboardInfo = New CLS_DashboardInfo
                        m_DashboardQuestionInfo = New List(Of CLS_DashboardQuestionInfo)
                        isNew = True
                        Text = "Creación de Dashboard"
                    End If
                    ' The grid is bound to the same List instance that Save later sends, so rows
                    ' added through the DataSource cast elsewhere are the rows that get persisted.
                    Me.ParameterGridControl.DataSource = m_DashboardQuestionInfo
                    Me.LoadQuestions()
                    Me.LoadEnvionmentVariables()

                Catch ex As Exception
                    ' A load error is shown and the form stays open; Finally still restores the
                    ' flags and the cursor.
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    ' This prompt comes after bEnableEvents is set back to True. Because of that
                    ' order, PerformClick actually runs the designer handler instead of being
                    ' swallowed by its guard.
                    If isNew Then
                        If MessageBox.Show("¿Desea diseñar un Dashboard a partir de un XML nuevo? ", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                            DesignerBarButtonItem.PerformClick()
                        End If
                    End If
                End Try
            End If
        End If
    End Sub
#End Region

#Region "Barra de Herramientas"
    ''' <summary>
    ''' Saves the dashboard header and its question list together, then closes the form with an OK
    ''' result.
    ''' </summary>
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Guardando la configuración del dashboard...")
                Try
                    ' When validation fails nothing is written and the form stays open for
                    ' correction.
                    If DashboardConfigurationIsValid() Then
                        With m_DashboardInfo
                            ' Only the name goes through StringClean; the description is stored as
                            ' entered.
                            .Name = StringClean(NameTextEdit.EditValue)
                            .Description = DescriptionTextEdit.EditValue
                            .XMLName = XMLFileButtonEdit.Text
                            ' If Tag is Nothing, ToString raises; the inner Catch reports it and
                            ' the form stays open without saving.
                            .XMLContent = XMLFileButtonEdit.Tag.ToString
                            .UpdateByChk = UpdateChkCheckEdit.Checked
                            ' Every save from this form marks the dashboard type as Original.
                            .DashboardType = CLS_DashboardInfo.eDashboardType.Original
                            ' Header and questions go to Save in one call, using the list the grid
                            ' is bound to.
                            Me.DashboardBal.Save(m_DashboardInfo, m_DashboardQuestionInfo)
                            ' The OK result tells the caller the save succeeded; it is set only
                            ' after Save returns without raising.
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                        End With
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            Catch ex As Exception
                ' The outer handler catches failures outside the inner block, such as setting the
                ' cursor or the status message.
                MessageBox.Show(String.Format("SaveBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Appends a blank question to the bound list and marks it as new, so Cancel can remove it if
    ''' it is not accepted.
    ''' </summary>
    Private Sub tsbAddParameter_Click(sender As Object, e As EventArgs) Handles tsbAddParameter.Click
        Try
            Dim QuestionInfo As CLS_DashboardQuestionInfo
            'Creamos una nueva preguntaInfo
            QuestionInfo = New CLS_DashboardQuestionInfo()
            'Agregamos una nueva pregunta a la lista de Preguntas 

            DirectCast(Me.ParameterGridControl.DataSource, _
                List(Of CLS_DashboardQuestionInfo)).Add(QuestionInfo)
            'Forzamos actualizar la BindingList
            Me.ParameterGridControl.RefreshDataSource()
            'Colocamos el foco en el nuevo row creado
            Me.ParameterGridView.MoveLast()
            ' Focus is already on the new last row, so the enabled editors act on that row.
            Me.EnableParamsEditingControl()
            ' The new-row flag is what lets tsbCancelParameter_Click delete this row instead of
            ' only reverting it.
            Me.bParameterNewRow = True
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAddParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Editing only enables the editors when rows exist. It does not set the new-row flag, so
    ''' Cancel reverts the values but keeps the row.
    ''' </summary>
    Private Sub tsbEditParameter_Click(sender As Object, e As EventArgs) Handles tsbEditParameter.Click
        Try
            If Me.ParameterGridControl.DataSource IsNot Nothing AndAlso Me.ParameterGridView.DataRowCount > 0 Then
                'Habilitamos los controles para editar la pregunta
                Me.EnableParamsEditingControl()
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbEditParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the focused parameter after confirmation, from the database when the dashboard
    ''' already exists and always from the grid.
    ''' </summary>
    Private Sub tsbDeleteParameter_Click(sender As Object, e As EventArgs) Handles tsbDeleteParameter.Click
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                'Eliminamos la pregunta actual
                If Me.ParameterGridControl.DataSource IsNot Nothing AndAlso Me.ParameterGridView.RowCount > 0 Then
                    'Solicitamos confirmación antes de borrar el parámetro
                    If MessageBox.Show(String.Format("¿Confirma que desea eliminar el parámetro?"), _
                            "Pregunta", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' This uses a fresh business-layer instance instead of the DashboardBal
                        ' created at load.
                        Dim BAL As New CLS_DashboardBAL
                        Dim QuestionId As Integer
                        ' The Id cell of the focused row is converted implicitly to Integer.
                        QuestionId = Me.ParameterGridView.GetFocusedRowCellValue("Id")
                        Try
                            ' A new dashboard has nothing stored yet, so only the grid row is
                            ' removed. For an existing one the database delete runs first, and if
                            ' it raises the grid row is kept.
                            If Not Me.isNew Then
                                BAL.DeleteQuestion(QuestionId)
                            End If
                            ' DeleteRow removes the item from the bound list, and the refresh that
                            ' follows redraws the grid.
                            Me.ParameterGridView.DeleteRow(Me.ParameterGridView.FocusedRowHandle)
                            Me.ParameterGridControl.RefreshDataSource()
                        Catch ex As Exception
                            MessageBox.Show(String.Format("No fue posible borrar el parámetro debido al siguiente problema: {0}", ex.Message))
                        End Try
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("tsbDeleteParameter_Click: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Commits the editor values into the focused question, but only after
    ''' ParameterConfigurationIsValid passes.
    ''' </summary>
    Private Sub tsbAcceptParameter_Click(sender As Object, e As EventArgs) Handles tsbAcceptParameter.Click
        Try
            'Validamos los cambios realizados al parámetro antes de aceptarlos
            If Not ParameterConfigurationIsValid() Then Exit Sub
            'Confirmamos los cambios hechos a la pregunta
            Me.EndControlCurrentEdit(Me.ParameterNameTextEdit, "Text")
            ' Each call pushes one editor's bound property into the focused question. Text editors
            ' use Text, the help editor uses Tag (the help id), the lists use SelectedIndex and
            ' the parent filter uses EditValue.
            Me.EndControlCurrentEdit(Me.DescriptionParamTextEdit, "Text")
            Me.EndControlCurrentEdit(Me.FieldTypeComboBoxEdit, "Text")
            Me.EndControlCurrentEdit(Me.CompareOperatorComboBoxEdit, "Text")
            Me.EndControlCurrentEdit(Me.DefaultValueTextEdit, "Text")
            Me.EndControlCurrentEdit(Me.ParameterHelpTextEdit, "Tag")
            Me.EndControlCurrentEdit(Me.EnvironmentVariableComboBoxEdit, "SelectedIndex")
            Me.EndControlCurrentEdit(Me.ObligatorioComboBoxEdit, "SelectedIndex")
            Me.EndControlCurrentEdit(Me.ReadOnlyComboBoxEdit, "SelectedIndex")
            Me.EndControlCurrentEdit(Me.FiltroPadreComboBoxEdit, "EditValue")
            Me.EndControlCurrentEdit(Me.AyudaMultipleComboBoxEdit, "SelectedIndex")

            'Obtenemos el listado de las Ayudas disponibles en el sistema
            Dim HelpBal As New CLS_HELP
            ' The help table is reloaded on each accept so the grid's help lookup column can show
            ' descriptions for the stored ids.
            Me.HelpTable = HelpBal.GetSimpleHelpTable
            With Me.HelpRepositoryItemLookUpEdit
                .DataSource = Me.HelpTable
                ' Column 1 is displayed and column 0 is stored as the value, which depends on the
                ' column order returned by GetSimpleHelpTable.
                .DisplayMember = Me.HelpTable.Columns.Item(1).ColumnName
                .ValueMember = Me.HelpTable.Columns.Item(0).ColumnName
            End With

            'Inhabilitamos la grilla para edición
            Me.DisableParamsEditingControl()
            Me.bParameterNewRow = False
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbAcceptParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Reverts the pending edits of the same editors and properties that Accept commits.
    ''' </summary>
    Private Sub tsbCancelParameter_Click(sender As Object, e As EventArgs) Handles tsbCancelParameter.Click
        Try
            'Revertimos los cambios que están pendientes
            Me.CancelControlCurrentEdit(Me.ParameterNameTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.DescriptionParamTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.FieldTypeComboBoxEdit, "Text")
            Me.CancelControlCurrentEdit(Me.CompareOperatorComboBoxEdit, "Text")
            Me.CancelControlCurrentEdit(Me.DefaultValueTextEdit, "Text")
            Me.CancelControlCurrentEdit(Me.ParameterHelpTextEdit, "Tag")
            Me.CancelControlCurrentEdit(Me.EnvironmentVariableComboBoxEdit, "SelectedIndex")
            Me.CancelControlCurrentEdit(Me.ObligatorioComboBoxEdit, "SelectedIndex")
            Me.CancelControlCurrentEdit(Me.ReadOnlyComboBoxEdit, "SelectedIndex")
            Me.CancelControlCurrentEdit(Me.FiltroPadreComboBoxEdit, "EditValue")
            Me.CancelControlCurrentEdit(Me.AyudaMultipleComboBoxEdit, "SelectedIndex")

            'Si era un row en estado nuevo (isNewRow=true), entonces lo eliminamos
            If Me.bParameterNewRow AndAlso Me.ParameterGridView.DataSource IsNot Nothing AndAlso Me.ParameterGridView.DataRowCount > 0 Then
                Me.ParameterGridView.DeleteRow(Me.ParameterGridView.FocusedRowHandle)
            End If
            ' The flag is cleared in every case, so the next Cancel will not remove a row unless
            ' Add runs again.
            Me.bParameterNewRow = False

            'Inhabilitamos la grilla para edición
            Me.DisableParamsEditingControl()
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbCancelParameter_Click: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The button click and double click both open the help lookup without the bEnableEvents guard.
    ''' </summary>
    Private Sub ParameterHelpTextEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles ParameterHelpTextEdit.ButtonClick
        GetHelp(sender)
    End Sub

    Private Sub ParameterHelpTextEdit_DoubleClick(sender As Object, e As EventArgs) Handles ParameterHelpTextEdit.DoubleClick
        GetHelp(sender)
    End Sub

    ''' <summary>
    ''' Only F4 opens the help, and this handler runs only under the shared event guard.
    ''' </summary>
    Private Sub ParameterHelpTextEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles ParameterHelpTextEdit.KeyDown
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                If e.KeyCode = Keys.F4 Then
                    GetHelp(sender)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("HelpTextEdit_KeyDown: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the F4 hint while the editor has focus; Validated clears it.
    ''' </summary>
    Private Sub ParameterHelpTextEdit_Enter(sender As Object, e As EventArgs) Handles ParameterHelpTextEdit.Enter
        SetProgramMessage("<F4> para obtener ayuda")
    End Sub

    ''' <summary>
    ''' Empty text resets Tag to 0, the value that Validating treats as an unresolved help entry.
    ''' </summary>
    Private Sub ParameterHelpTextEdit_Validated(sender As Object, e As EventArgs) Handles ParameterHelpTextEdit.Validated
        SetProgramMessage("")

        If String.IsNullOrEmpty(Me.ParameterHelpTextEdit.Text) Then
            Me.ParameterHelpTextEdit.Tag = 0

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Resolves typed text to a help id when Tag is still 0. Single quotes are doubled for the
    ''' Select filter, so a'b is searched as 'a''b'. When no row matches, Tag stays 0. When Tag
    ''' already holds a non-zero id, nothing is looked up.
    ''' </summary>
    Private Sub ParameterHelpTextEdit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ParameterHelpTextEdit.Validating
        Try
            If Not String.IsNullOrEmpty(Me.ParameterHelpTextEdit.Text) AndAlso Me.ParameterHelpTextEdit.Tag IsNot Nothing AndAlso Me.ParameterHelpTextEdit.Tag = 0 Then
                Dim HelpRows() As DataRow = Me.HelpTable.Select(String.Format("description = '{0}'", _
                                                                              Me.ParameterHelpTextEdit.Text.Replace("'", "''")), _
                                                                "", DataViewRowState.CurrentRows)

                If HelpRows.Length > 0 Then
                    ' A DBNull id is ignored, which leaves Tag at 0.
                    If Not IsDBNull(HelpRows(0).Item("id")) Then
                        Me.ParameterHelpTextEdit.Tag = HelpRows(0).Item("id")
                    End If
                End If

            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("HelpTextEdit_Validating: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The double click and the button click both go to SelectFile.
    ''' </summary>
    Private Sub XMLFileButtonEdit_DoubleClick(sender As Object, e As EventArgs) Handles XMLFileButtonEdit.DoubleClick
        SelectFile()
    End Sub

    Private Sub XMLFileButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles XMLFileButtonEdit.ButtonClick
        SelectFile()
    End Sub

    ''' <summary>
    ''' Opens the XML designer or import dialog, passing along any existing XML and questions.
    ''' Afterwards it may offer to build the parameters from the result.
    ''' </summary>
    Private Sub DesignerBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DesignerBarButtonItem.ItemClick
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                Dim AllReportQuestions As New List(Of CLS_ReportQuestionInfo)
                'Pasamos a formato de preguntas de kits si hay un XML existente creado previamente 
                If Not String.IsNullOrEmpty(CStr(XMLFileButtonEdit.Tag)) AndAlso DashboardQuestionInfo.Count > 0 Then
                    For Each DashQuestion As CLS_DashboardQuestionInfo In DashboardQuestionInfo
                        AllReportQuestions.Add(CLS_DashboardBAL.GetAsReportQuestion(DashQuestion))
                    Next DashQuestion
                End If
                'Lanzamos el formulario que nos permite escoger o importar el XML que define 
                'el Dashboard a diseñar
                Using XMLImportForm As New xEBD480010 With {.FromDashboard = True, _
                        .DashboardXMLContent = If(Not String.IsNullOrEmpty(CStr(XMLFileButtonEdit.Tag)), XMLFileButtonEdit.Tag.ToString(), String.Empty), _
                        .AllQuestions = If(Not String.IsNullOrEmpty(CStr(XMLFileButtonEdit.Tag)), AllReportQuestions, Nothing)}
                    ' After the dialog closes its properties are read. An empty DashboardXMLName
                    ' means nothing was chosen, and the XML editor is left unchanged.
                    XMLImportForm.ShowDialog()
                    If Not String.IsNullOrEmpty(XMLImportForm.DashboardXMLName) Then
                        'Asignamos el nombre del archivo XML
                        XMLFileButtonEdit.Text = XMLImportForm.DashboardXMLName
                        'Asignamos el contenido del archivo xml que luego guardaremos
                        XMLFileButtonEdit.Tag = XMLImportForm.DashboardXMLContent
                        'Consultamos solo la primera vez si desean intentar cargar los parámetros automáticamente
                        If ((DashboardQuestionInfo.Count = 0) _
                            Or (DashboardQuestionInfo.Count > 0 AndAlso Not DashboardQuestionInfo.Count = XMLImportForm.AllQuestions.Count)) Then
                            ' The offer appears when the grid has no questions or when its count
                            ' differs from the dialog's AllQuestions count. For example, 3
                            ' existing questions against 5 in the dialog prompts, while 5 against
                            ' 5 does not.
                            If MessageBox.Show("¿Desea obtener los nombres parámetros sugeridos de forma automática? ", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                ' Kept on the form so ParamsBarButtonItem_ItemClick can copy the
                                ' full settings of matching questions.
                                Me.AllQuestions = XMLImportForm.AllQuestions
                                ' The guard is reopened here so PerformClick gets past the
                                ' parameters handler's own check. Both that handler's Finally and
                                ' this one leave it True.
                                Me.bEnableEvents = True
                                Me.ParamsBarButtonItem.PerformClick()
                            End If
                        End If
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(String.Format("DesignerBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Extracts the distinct parameter names from the stored dashboard XML and appends questions
    ''' for those not yet in the grid.
    ''' </summary>
    Private Sub ParamsBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ParamsBarButtonItem.ItemClick
        If bEnableEvents = True Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' Without XML content in Tag there is nothing to parse, so this raises and the
                ' Catch shows the message.
                If String.IsNullOrEmpty(CStr(XMLFileButtonEdit.Tag)) Then Throw New Exception("No ha seleccionado el archivo el XML del cual se obtendrán los parámetros")
                'Extraemos los nombres de los parámetros en el archivo XML 
                Dim ParamsInFile As New DataTable()
                ' The two-column table acts as an ordered set of distinct names, each with the
                ' type of its first occurrence.
                Dim ParamNameColumn As New DataColumn("ParamName")
                Dim ParamTypeColumn As New DataColumn("ParamType")
                ParamsInFile.Columns.Add(ParamNameColumn)
                ParamsInFile.Columns.Add(ParamTypeColumn)

                ' Parameters are read along the path Dashboard, DataSources, SqlDataSource, Query,
                ' Parameter. A root other than Dashboard makes Element return Nothing, and the
                ' next call raises into the Catch.
                Dim xDoc As XDocument = XDocument.Parse(XMLFileButtonEdit.Tag.ToString())
                Dim DashboardElement As XElement = xDoc.Element("Dashboard")
                Dim xDetalle As XElement = DashboardElement.Element("DataSources")
                Dim Data As String
                Dim Type As String
                If (Not xDetalle Is Nothing) Then
                    For Each Source As XElement In xDetalle.Elements("SqlDataSource")
                        For Each Query As XElement In Source.Elements("Query")
                            For Each Parameter As XElement In Query.Elements("Parameter")
                                ' Names are upper-cased, so @Fecha and @FECHA merge into one
                                ' entry. A Parameter element without a Name or Type attribute
                                ' raises.
                                Data = Parameter.Attribute("Name").Value.ToUpper
                                Type = Parameter.Attribute("Type").Value
                                ' Deduplicates across queries. For example, @ID used in two
                                ' queries is added once, with the first query's type.
                                If ParamsInFile.Select(String.Format("ParamName='{0}'", _
                                                                     Data)).Length = 0 Then
                                    'No lo hemos agregado todavia
                                    ParamsInFile.Rows.Add(Data, Type)
                                End If
                            Next
                        Next
                    Next
                End If


                'Agregamos objetos ApplicationQuestionInfo 
                For Each ParamRow As DataRow In ParamsInFile.Rows
                    ' A question starts with defaults: compare operator "Igual a", not mandatory,
                    ' not read-only and no multiple help.
                    Dim ParamInfo As New CLS_DashboardQuestionInfo
                    With ParamInfo
                        .FilterName = ParamRow("ParamName")
                        ' The prompt is the name without @, so @CLIENTE gives CLIENTE.
                        .FilterPrompt = ParamRow("ParamName").ToString.Replace("@", "")
                        .CompareOperator = "Igual a"
                        .AyudaMultiple = False
                        .Obligatorio = False
                        .SoloLectura = False
                        ' The Type attribute maps to the field type. The four listed numeric types
                        ' give NUMERO, System.DateTime gives FECHA, and anything else, such as
                        ' System.String, gives TEXTO.
                        Select Case ParamRow("ParamType")
                            Case "System.Double", "System.Int32", "System.Float", "System.Decimal"
                                .FieldType = "NUMERO"
                            Case "System.DateTime"
                                .FieldType = "FECHA"
                            Case Else
                                .FieldType = "TEXTO"
                        End Select
                    End With
                    'Si hay una lista intentamos serchear por el path en la lista
                    If AllQuestions IsNot Nothing AndAlso AllQuestions.Exists(Function(x) x.FilterName = ParamInfo.FilterName) Then
                        ' When a question from the dialog has exactly this upper-cased name, its
                        ' converted form replaces the defaults built above.
                        Dim ApplicationQuestion = AllQuestions.Find(Function(x) x.FilterName = ParamInfo.FilterName)
                        'desde la pregunta tomamos todas las propiedades que podemos alterar
                        ParamInfo = CLS_DashboardBAL.GetAsDashboardQuestion(ApplicationQuestion)
                    End If
                    ' Names already in the grid are skipped, so repeating the action adds no
                    ' duplicates. The comparison is an exact match on FilterName.
                    If Not DirectCast(ParameterGridControl.DataSource, List(Of CLS_DashboardQuestionInfo)).Exists(Function(x) x.FilterName = ParamInfo.FilterName) Then
                        DirectCast(ParameterGridControl.DataSource, List(Of CLS_DashboardQuestionInfo)).Add(ParamInfo)

                        'Forzamos actualizar la BindingList
                        ParameterGridControl.RefreshDataSource()
                        'Colocamos el foco en el nuevo row creado
                        Me.ParameterGridView.MoveLast()
                    End If
                Next

            Catch ex As Exception
                ' Any parse or conversion failure stops the loop. Questions appended before the
                ' failure stay in the grid.
                MessageBox.Show(String.Format("ParamsBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If

    End Sub

#End Region

End Class
End Namespace
