' A DevExpress wizard form that creates or edits a policy configuration tied to a book and that
' book's template. The user picks a book, splits the template's fields between a header section
' and a detail section, then places numeric fields into four single-field slots (group, charge,
' credit and IdCaptura), and finally enters a name and code and saves. The tree views hold the
' working state: each page validator reads them back, and the book page's commit rebuilds the
' numeric lists from the current header and detail choices. Validating the last page fills
' PolicyConfigInfo and a list of field configs and passes both to CLS_PolicyBAL.Save. Most
' handlers share one shape: clear bEnableEvents, show the wait cursor, do the work, report errors,
' then restore the flag and cursor in Finally.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks


Namespace eBook
''' <summary>
''' The model state is PolicyConfigInfo, the loaded Fields collection and the four slot names.
''' Everything else the user chooses exists only as nodes in the tree views until SaveConfiguration
''' turns those nodes into field configs.
''' </summary>
Public Class xEBC810010

#Region " Declarations"
    ''' <summary>
    ''' Created in Load. LoadEncDetFields and SaveConfiguration both use it, so neither can run
    ''' before Load.
    ''' </summary>
    Private PolicyConfigBAL As CLS_PolicyBAL
    ''' <summary>
    ''' Filled from the store in edit mode, replaced by AsignaCamposNumericos during the numeric
    ''' step, and replaced again in SaveConfiguration. The list that gets saved is always the one
    ''' built in SaveConfiguration.
    ''' </summary>
    Private PolicyFieldsCfg As List(Of CLS_PolicyFieldConfigInfo)
    ''' <summary>
    ''' Stays 0 until a book is picked through the help or read from an existing configuration.
    ''' </summary>
    Private BookId As Integer = 0
    ''' <summary>
    ''' 0 means there is no template. LoadFields does nothing at 0, and ValidateBookSeleccionStep
    ''' refuses to leave the first page at 0.
    ''' </summary>
    Private TemplateId As Integer = 0
    Private ConfigurationName As String = ""
    ''' <summary>
    ''' The fixed fields merged with the template's fields and sorted by tab index. It is Nothing
    ''' until LoadFields runs with a TemplateId above 0, and BookNameHelp sets it back to Nothing
    ''' whenever a new numeric book tag arrives.
    ''' </summary>
    Private Fields As CLS_Template_Field_Collection

    ''' <summary>
    ''' The names of the four slot fields. An empty string means the slot is unassigned. They are
    ''' compared case-insensitively in SaveConfiguration to set the matching flag on each field
    ''' config.
    ''' </summary>
    Private FieldNameGrupo As String = ""
    Private FieldNameCargo As String = ""
    Private FieldNameAbono As String = ""
    Private FieldNameIdCaptura As String = ""
    ''' <summary>
    ''' A caller can set this before the form loads. An Id above 0 switches the form to edit mode.
    ''' SaveConfiguration writes into this same instance, so after a save the caller holds the saved
    ''' values.
    ''' </summary>
    Public Property PolicyConfigInfo As CLS_PolicyConfigInfo
        Get
            Return m_PolicyConfigInfo
        End Get
        Set(value As CLS_PolicyConfigInfo)
            m_PolicyConfigInfo = value
        End Set
    End Property
    Private m_PolicyConfigInfo As CLS_PolicyConfigInfo
#End Region

#Region " Form Events"


    ''' <summary>
    ''' bStart makes the body run on the first Load only. bEnableEvents is kept off during setup so
    ''' that handlers raised while the trees fill do nothing.
    ''' </summary>
    Private Sub xEBC810010_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        If bStart = True Then
            bStart = False
            If bEnableEvents = True Then
                bEnableEvents = False
                Cursor = Cursors.WaitCursor

                'Status Bar
                FormNameBarStaticItem.Caption = Name

                Try
                    '-----------------------------------------------------------------------------------------


                    PolicyConfigBAL = New CLS_PolicyBAL
                    ' Making sure an instance exists lets GetBookHelp and SaveConfiguration read
                    ' and write PolicyConfigInfo without checking for Nothing.
                    If PolicyConfigInfo Is Nothing Then PolicyConfigInfo = New CLS_PolicyConfigInfo
                    ' Only a configuration with an Id above 0 is reloaded. A new configuration
                    ' starts with empty trees until a book is chosen.
                    If PolicyConfigInfo IsNot Nothing AndAlso PolicyConfigInfo.Id > 0 Then
                        LoadPolicyEdit()
                    End If

                    '-----------------------------------------------------------------------------------------
                Catch ex As Exception
                    MessageBox.Show(String.Format("xEBC810010_Load: {0}", ex.Message))
                Finally
                    ' Clears the status message whether or not the load failed.
                    SetProgramMessage("")
                    bEnableEvents = True
                    Cursor = Cursors.Default
                End Try
            End If


        End If
    End Sub
    ''' <summary>
    ''' A button click, a double click and F4 all lead to GetBookHelp. The bEnableEvents check stops
    ''' a second help from opening while one is still running.
    ''' </summary>
    Private Sub BookButtonEdit_ButtonClick(sender As System.Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles BookButtonEdit.ButtonClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------


                GetBookHelp()
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("BookButtonEdit_ButtonClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub BookButtonEdit_DoubleClick(sender As System.Object, e As System.EventArgs) Handles BookButtonEdit.DoubleClick
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------


                GetBookHelp()
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("BookButtonEdit_DoubleClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Keys other than F4 only toggle the flag and the cursor.
    ''' </summary>
    Private Sub BookButtonEdit_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles BookButtonEdit.KeyDown
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                If e.KeyCode = Keys.F4 Then GetBookHelp()
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("BookButtonEdit_KeyDown: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs after PageValidating has accepted a forward move. Rebuilding the numeric lists here
    ''' means header and detail changes made on the first page show up each time the user moves past
    ''' it.
    ''' </summary>
    Private Sub BookSelectionWizardPage_PageCommit(sender As System.Object, e As System.EventArgs) Handles BookSelectionWizardPage.PageCommit
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                LoadTreeViewNumericos()
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("BookSelectionWizardPage_PageCommit: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moving backward is never blocked. Going forward, the validator throws instead of returning
    ''' False, and the Catch turns its message into e.ErrorText with e.Valid False, which keeps the
    ''' wizard on this page.
    ''' </summary>
    Private Sub BookSelectionWizardPage_PageValidating(sender As System.Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles BookSelectionWizardPage.PageValidating
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                    e.Valid = ValidateBookSeleccionStep()
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                e.ErrorText = ex.Message
                e.Valid = False
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected header numeric field into the IdCaptura slot. The move copies Text and
    ''' Tag (the field Id) into a new node, removes the original and adds the copy. Unlike the other
    ''' move handlers, this one neither checks nor clears bEnableEvents.
    ''' </summary>
    Private Sub AddIdCapturaButton_Click(sender As Object, e As EventArgs) Handles AddIdCapturaButton.Click

        Try
            If HeaderNumericalsTreeView.SelectedNode IsNot Nothing Then
                ' GetNodeCount(False) counts only top-level nodes. Requiring fewer than 1 keeps
                ' the slot at a single field, which GetIdCapturaField depends on when it reads
                ' Nodes(0).
                If Me.IdCapturaTreeView.GetNodeCount(False) < 1 Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = HeaderNumericalsTreeView.SelectedNode.Text
                    NewNode.Tag = HeaderNumericalsTreeView.SelectedNode.Tag
                    HeaderNumericalsTreeView.Nodes.Remove(HeaderNumericalsTreeView.SelectedNode)
                    Me.IdCapturaTreeView.Nodes.Add(NewNode)
                    Me.IdCapturaTreeView.Focus()
                Else
                    MessageBox.Show("Solo se puede configurar un Campo de IdCaptura.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("AddIdCapturaButton_Click({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Focusing the tree first makes its own selection the one that is read. The node returned to
    ''' HeaderNumericalsTreeView goes to the end of that list, so its earlier position is lost.
    ''' </summary>
    Private Sub RemoveIdCapturaButton_Click(sender As Object, e As EventArgs) Handles RemoveIdCapturaButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                Me.IdCapturaTreeView.Focus()
                '-------------------------------------
                If Me.IdCapturaTreeView.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = Me.IdCapturaTreeView.SelectedNode.Text
                    NewNode.Tag = Me.IdCapturaTreeView.SelectedNode.Tag
                    IdCapturaTreeView.Nodes.Remove(IdCapturaTreeView.SelectedNode)
                    HeaderNumericalsTreeView.Nodes.Add(NewNode)
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("RemoveIdCapturaButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Moves the selected field from TV1 into the header section (TVEnc). Only Text and Tag carry
    ''' over to the new node.
    ''' </summary>
    Private Sub btnAddEnc_Click(sender As Object, e As EventArgs) Handles btnAddEnc.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '-------------------------------------
                If TV1.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = TV1.SelectedNode.Text
                    NewNode.Tag = TV1.SelectedNode.Tag
                    TV1.Nodes.Remove(TV1.SelectedNode)
                    TVEnc.Nodes.Add(NewNode)
                End If

                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("btnAddEnc_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns a header field to TV1. It is appended at the end, so TV1 no longer follows the
    ''' tab-index order that LoadTreeView gave it.
    ''' </summary>
    Private Sub btnRemoveEnc_Click(sender As Object, e As EventArgs) Handles btnRemoveEnc.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------

                '-------------------------------------
                If TVEnc.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = TVEnc.SelectedNode.Text
                    NewNode.Tag = TVEnc.SelectedNode.Tag
                    TVEnc.Nodes.Remove(TVEnc.SelectedNode)
                    TV1.Nodes.Add(NewNode)
                End If

                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("btnRemoveEnc_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected field from TV1 into the detail section. A field can therefore sit in
    ''' header or in detail, never both, because each move removes it from TV1.
    ''' </summary>
    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------

                '-------------------------------------
                If TV1.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = TV1.SelectedNode.Text
                    NewNode.Tag = TV1.SelectedNode.Tag
                    TV1.Nodes.Remove(TV1.SelectedNode)
                    DetailTreeView.Nodes.Add(NewNode)
                End If

                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("btnAdd_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns a detail field to TV1, appended at the end.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------

                '-------------------------------------
                If DetailTreeView.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = DetailTreeView.SelectedNode.Text
                    NewNode.Tag = DetailTreeView.SelectedNode.Tag
                    DetailTreeView.Nodes.Remove(DetailTreeView.SelectedNode)
                    TV1.Nodes.Add(NewNode)
                End If

                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("btnRemove_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The group slot takes fields from the header numeric list only, and holds at most one field,
    ''' like the IdCaptura slot.
    ''' </summary>
    Private Sub AddGroupFieldButton_Click(sender As Object, e As EventArgs) Handles AddGroupFieldButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                If HeaderNumericalsTreeView.SelectedNode IsNot Nothing Then
                    If Me.TreeView2.GetNodeCount(False) < 1 Then
                        Dim NewNode As New TreeNode
                        NewNode.Text = HeaderNumericalsTreeView.SelectedNode.Text
                        NewNode.Tag = HeaderNumericalsTreeView.SelectedNode.Tag
                        HeaderNumericalsTreeView.Nodes.Remove(HeaderNumericalsTreeView.SelectedNode)
                        Me.TreeView2.Nodes.Add(NewNode)
                        Me.TreeView2.Focus()
                    Else
                        MessageBox.Show("Solo se puede configurar un Campo de Agrupación.")
                    End If
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("AddGroupFieldButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Puts the group field back into the header numeric list, where LoadTreeViewNumericos would
    ''' also have placed it.
    ''' </summary>
    Private Sub RemoveGroupFieldButton_Click(sender As Object, e As EventArgs) Handles RemoveGroupFieldButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                Me.TreeView2.Focus()
                '-------------------------------------
                If TreeView2.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = TreeView2.SelectedNode.Text
                    NewNode.Tag = TreeView2.SelectedNode.Tag
                    TreeView2.Nodes.Remove(TreeView2.SelectedNode)
                    HeaderNumericalsTreeView.Nodes.Add(NewNode)
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("RemoveGroupFieldButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The charge slot takes fields from the detail numeric list, unlike the group and IdCaptura
    ''' slots, and holds at most one field.
    ''' </summary>
    Private Sub AddChargeFieldButton_Click(sender As Object, e As EventArgs) Handles AddChargeFieldButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                If DetailNumericalTreeView.SelectedNode IsNot Nothing Then
                    If Me.TreeView3.GetNodeCount(False) < 1 Then
                        Dim NewNode As New TreeNode
                        NewNode.Text = DetailNumericalTreeView.SelectedNode.Text
                        NewNode.Tag = DetailNumericalTreeView.SelectedNode.Tag
                        DetailNumericalTreeView.Nodes.Remove(DetailNumericalTreeView.SelectedNode)
                        Me.TreeView3.Nodes.Add(NewNode)
                        Me.TreeView3.Focus()
                    Else
                        MessageBox.Show("Solo se puede configurar un Campo de CARGOS.")
                    End If
                End If

                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("xEBC800010_Load: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the charge field to the detail numeric list.
    ''' </summary>
    Private Sub RemoveChargeFieldButton_Click(sender As Object, e As EventArgs) Handles RemoveChargeFieldButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                Me.TreeView3.Focus()
                '-------------------------------------
                If TreeView3.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = TreeView3.SelectedNode.Text
                    NewNode.Tag = TreeView3.SelectedNode.Tag
                    TreeView3.Nodes.Remove(TreeView3.SelectedNode)
                    DetailNumericalTreeView.Nodes.Add(NewNode)
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("RemoveChargeFieldButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The credit slot also takes fields from the detail numeric list and holds at most one field.
    ''' </summary>
    Private Sub AddCreditFieldButton_Click(sender As Object, e As EventArgs) Handles AddCreditFieldButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                If DetailNumericalTreeView.SelectedNode IsNot Nothing Then
                    If Me.TreeView4.GetNodeCount(False) < 1 Then
                        Dim NewNode As New TreeNode
                        NewNode.Text = DetailNumericalTreeView.SelectedNode.Text
                        NewNode.Tag = DetailNumericalTreeView.SelectedNode.Tag
                        DetailNumericalTreeView.Nodes.Remove(DetailNumericalTreeView.SelectedNode)
                        Me.TreeView4.Nodes.Add(NewNode)
                        Me.TreeView4.Focus()
                    Else
                        MessageBox.Show("Solo se puede configurar un Campo de ABONOS.")
                    End If
                End If
                '-------------------------------------

                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("AddCreditFieldButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the credit field to the detail numeric list.
    ''' </summary>
    Private Sub RemoveCreditFieldButton_Click(sender As Object, e As EventArgs) Handles RemoveCreditFieldButton.Click
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                Me.TreeView4.Focus()
                '-------------------------------------
                If TreeView4.SelectedNode IsNot Nothing Then
                    Dim NewNode As New TreeNode
                    NewNode.Text = TreeView4.SelectedNode.Text
                    NewNode.Tag = TreeView4.SelectedNode.Tag
                    TreeView4.Nodes.Remove(TreeView4.SelectedNode)
                    DetailNumericalTreeView.Nodes.Add(NewNode)
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                MessageBox.Show(String.Format("RemoveCreditFieldButton_Click: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Forward moves from the numeric page run every slot check. Any thrown message is shown
    ''' through e.ErrorText and keeps the user on the page.
    ''' </summary>
    Private Sub NumericFieldSelectionWizardPage_PageValidating(sender As System.Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles NumericFieldSelectionWizardPage.PageValidating
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                    e.Valid = ValidateNumericSelectionStep()
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                e.ErrorText = ex.Message
                e.Valid = False
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Going forward from the name page validates the name and code, then saves. A failure in
    ''' either shows up as e.ErrorText and leaves the wizard on this page. The Boolean results are
    ''' not read, because both steps report problems by throwing.
    ''' </summary>
    Private Sub ConfigurationNameWizardPage_PageValidating(sender As System.Object, e As DevExpress.XtraWizard.WizardPageValidatingEventArgs) Handles ConfigurationNameWizardPage.PageValidating
        If bEnableEvents = True Then
            bEnableEvents = False
            Cursor = Cursors.WaitCursor
            Try
                '------------------------------------------------------------------
                If e.Direction = DevExpress.XtraWizard.Direction.Forward Then
                    ValidateConfigurationNameStep()
                    SaveConfiguration()
                    e.Valid = True
                End If
                '------------------------------------------------------------------
            Catch ex As Exception
                e.ErrorText = ex.Message
                e.Valid = False
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Load Configuration for Edit"
    ''' <summary>
    ''' LoadFields has to come before LoadEncDetFields, which looks up each saved field name in
    ''' Fields. The book editor shows the configuration name and is made read-only; GetBookHelp also
    ''' refuses to change the book in edit mode.
    ''' </summary>
    Private Sub LoadPolicyEdit()
        Try
            BookId = PolicyConfigInfo.BookId
            TemplateId = PolicyConfigInfo.TemplateId
            CodeTextEdit.Text = PolicyConfigInfo.Code
            ConfigurationName = PolicyConfigInfo.Name
            ConfigurationNameTextEdit.Text = ConfigurationName
            BookButtonEdit.Text = ConfigurationName
            BookButtonEdit.Properties.ReadOnly = True

            LoadFields()
            LoadEncDetFields()

            '---------------
        Catch ex As Exception
            MessageBox.Show("LoadPolicyEdit:" & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the trees from a saved configuration. Each saved field goes into the header or
    ''' detail tree, and a clone also goes into its slot tree. TV1 then receives every template
    ''' field the configuration does not already use.
    ''' </summary>
    Private Sub LoadEncDetFields()
        Try
            TV1.Nodes.Clear()
            TVEnc.Nodes.Clear()
            DetailTreeView.Nodes.Clear()

            ' Loads the saved field configs for this configuration Id. FieldExistsInConfiguration
            ' uses this same list further down.
            PolicyFieldsCfg = PolicyConfigBAL.GetFieldsConfiguration(PolicyConfigInfo.Id)
            '---------------
            If Fields.Count > 0 Then
                If PolicyFieldsCfg IsNot Nothing AndAlso PolicyFieldsCfg.Count > 0 Then

                    For Each PFC As CLS_PolicyFieldConfigInfo In PolicyFieldsCfg
                        Dim FieldName As String = ""

                        FieldName = PFC.FieldName
                        Dim ReqField As New CLS_Template_Fields
                        ' Saved names that are not found in Fields are skipped. They are not
                        ' shown, and because SaveConfiguration rebuilds the list from the trees,
                        ' they are dropped at the next save.
                        ReqField = Fields.GetField(FieldName, "E"c)
                        If ReqField IsNot Nothing Then
                            Dim n As TreeNode
                            n = New TreeNode
                            n.Text = ReqField.FieldName
                            n.Tag = ReqField.Id
                            Dim NN As TreeNode = n
                            ' SectionType "E" goes to the header. Any other value, including "D",
                            ' goes to the detail tree.
                            Select Case PFC.SectionType
                                Case "E"
                                    TVEnc.Nodes.Add(NN)
                                Case Else
                                    DetailTreeView.Nodes.Add(NN)
                            End Select
                            ' The ElseIf chain places a field in one slot at most, checked in the
                            ' order group, charge, credit, IdCaptura. For example, a saved field
                            ' with both IsGroup and IsCharge True lands only in TreeView2, and
                            ' FieldNameCargo stays empty.
                            If PFC.IsGroup = True Then
                                FieldNameGrupo = PFC.FieldName
                                ' Clone is used because the original node is already in a section
                                ' tree and a TreeNode can belong to only one tree.
                                TreeView2.Nodes.Add(NN.Clone)
                            ElseIf PFC.IsCharge = True Then
                                FieldNameCargo = PFC.FieldName
                                TreeView3.Nodes.Add(NN.Clone)
                            ElseIf PFC.IsCredit = True Then
                                FieldNameAbono = PFC.FieldName
                                TreeView4.Nodes.Add(NN.Clone)
                            ElseIf PFC.IsIdCaptura = True Then
                                FieldNameIdCaptura = PFC.FieldName
                                IdCapturaTreeView.Nodes.Add(NN.Clone)
                            End If

                        Else
                            'skip unknown field
                        End If
                    Next
                End If
            End If

            '---------------
            If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                ' Only fields with an Id above 0 are offered, and the same filter applies in
                ' LoadTreeView and LoadTreeViewNumericos.
                For Each FLD As CLS_Template_Fields In Fields
                    If FLD.Id > 0 Then
                        ' The test ignores case, so a saved "Importe" keeps a template field named
                        ' "IMPORTE" out of TV1.
                        If (FieldExistsInConfiguration(FLD.FieldName) = False) Then
                            TV1.Nodes.Add(New TreeNode With {.Text = FLD.FieldName, .Tag = FLD.Id})
                        End If
                    End If
                Next
            End If

            TV1.Focus()
            ' Pumps pending messages so that the refilled trees repaint before Load goes on.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show("LoadEncDetFields:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Joins CLS_Book's fixed fields for section "E" with the template's fields through the
    ''' collection's + operator, then sorts the result by tab index. When TemplateId is 0, Fields
    ''' keeps whatever value it had.
    ''' </summary>
    Private Sub LoadFields()
        Try
            If TemplateId > 0 Then
                Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(New CLS_Book().GetFixedFields("E") + CLS_Template_Field_Collection.getTemplateFields_SimpleHelp(TemplateId, "E"))
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadFields: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when the list is Nothing or empty, when no name matches, or after an
    ''' exception, because a Function with no Return gives its default value.
    ''' </summary>
    Private Function FieldExistsInConfiguration(FieldName As String) As Boolean
        Try
            If PolicyFieldsCfg IsNot Nothing AndAlso PolicyFieldsCfg.Count > 0 Then
                For Each PFC As CLS_PolicyFieldConfigInfo In PolicyFieldsCfg
                    If String.Compare(PFC.FieldName, FieldName, True) = 0 Then
                        Return True
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("FieldExistsInConfiguration: {0}", ex.Message))
        End Try

    End Function

#End Region

#Region "Load Fields"

    ''' <summary>
    ''' The order matters: the help sets BookId and TemplateId, LoadFields rebuilds Fields from the
    ''' new template, and LoadTreeView resets the sections. Picking a book therefore discards any
    ''' earlier header and detail choices. The four slot trees are not touched.
    ''' </summary>
    Private Sub GetBookHelp()
        Try

            If PolicyConfigInfo.Id > 0 Then
                MessageBox.Show("En Edición ya no es posible modificar el Book.")
                Exit Sub
            End If
            BookNameHelp()
            LoadFields()
            LoadTreeView()

        Catch ex As Exception
            MessageBox.Show(String.Format("GetBookHelp: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' BookId is taken from the tag left by the help only when that tag is numeric. TemplateId
    ''' takes the chosen book's template when it is above 0. Otherwise TemplateId and Fields are
    ''' cleared, so no earlier template's fields remain.
    ''' </summary>
    Private Sub BookNameHelp()
        Try
            'Books Helping
            CLS_BasicHelps.BookHelp(BookButtonEdit)
            ' If the help leaves no Tag, or a Tag that is not numeric, BookId, TemplateId and
            ' Fields all keep their earlier values.
            If Not BookButtonEdit.Tag Is Nothing Then
                If IsNumeric(BookButtonEdit.Tag) = True Then
                    BookId = CInt(BookButtonEdit.Tag)
                    Dim BOKB As New CLS_Book
                    Dim BOK As CLS_BookInfo = BOKB.GetBook(BookId)
                    TemplateId = 0
                    Fields = Nothing
                    If BOK IsNot Nothing AndAlso BOK.TemplateId > 0 Then
                        TemplateId = BOK.TemplateId
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("LoadFields: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Empties both sections and puts every field with an Id above 0 into TV1, in the sorted order
    ''' of Fields.
    ''' </summary>
    Private Sub LoadTreeView()
        Try
            TV1.Nodes.Clear()
            TVEnc.Nodes.Clear()
            DetailTreeView.Nodes.Clear()
            'children node
            If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                For Each FLD As CLS_Template_Fields In Fields
                    If FLD.Id > 0 Then
                        TV1.Nodes.Add(New TreeNode With {.Text = FLD.FieldName, .Tag = FLD.Id})
                    End If
                Next
            End If
            TV1.Focus()
        Catch ex As Exception
            MessageBox.Show("Error: loadTreeView:" & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds the two numeric lists. Only fields of type "NUMERO" (case ignored) that are not
    ''' already in a slot are listed. A field whose name matches a TVEnc node goes to the header
    ''' list, and every other such field goes to the detail list.
    ''' </summary>
    Private Sub LoadTreeViewNumericos()
        Try
            HeaderNumericalsTreeView.Nodes.Clear()
            DetailNumericalTreeView.Nodes.Clear()
            'children node
            If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                For Each FLD As CLS_Template_Fields In Fields
                    If FLD.Id > 0 Then
                        If String.Compare(FLD.FieldType, "NUMERO", True) = 0 Then
                            ' Leaving out the slot fields keeps a field from appearing twice when
                            ' the page is committed again. For example, if "Importe" is already in
                            ' TreeView3, it stays out of DetailNumericalTreeView.
                            If String.Compare(FLD.FieldName, GetCreditField(), True) <> 0 Then
                                If String.Compare(FLD.FieldName, GetChargeField(), True) <> 0 Then
                                    If String.Compare(FLD.FieldName, GetGroupField(), True) <> 0 Then
                                        If String.Compare(FLD.FieldName, GetIdCapturaField(), True) <> 0 Then
                                            ' Only header membership is tested here. A numeric
                                            ' field that is still in TV1 therefore also lands in
                                            ' the detail list; ValidaCampoCargo and
                                            ' ValidaCampoAbono later check the charge and credit
                                            ' picks against the sections.
                                            If FieldIsInHeaderFields(FLD.FieldName) = True Then
                                                HeaderNumericalsTreeView.Nodes.Add(New TreeNode With {.Text = FLD.FieldName, .Tag = FLD.Id})
                                            Else
                                                DetailNumericalTreeView.Nodes.Add(New TreeNode With {.Text = FLD.FieldName, .Tag = FLD.Id})
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            HeaderNumericalsTreeView.Focus()
        Catch ex As Exception
            MessageBox.Show("Error: LoadTreeViewNumericos:" & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when the name is a header field or a detail field, and False otherwise,
    ''' including after an exception.
    ''' </summary>
    Private Function FieldIsInHeaderOrdetail(FieldName As String) As Boolean
        Try
            If FieldIsInHeaderFields(FieldName) = True Then
                Return True
            End If
            If FieldIsInDetailFields(FieldName) = True Then
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("FieldIsInHeaderOrdetail: {0}", ex.Message))
        End Try

    End Function
    ''' <summary>
    ''' Compares the trimmed node text to the name, ignoring case. It returns False when nothing
    ''' matches, and that includes an empty name unless some node's text is blank.
    ''' </summary>
    Public Function FieldIsInHeaderFields(FieldName As String) As Boolean
        For Each TN As TreeNode In Me.TVEnc.Nodes
            If String.Compare(TN.Text.Trim, FieldName, True) = 0 Then
                Return True
            End If
        Next
    End Function

    ''' <summary>
    ''' Same test as FieldIsInHeaderFields, applied to the detail section.
    ''' </summary>
    Public Function FieldIsInDetailFields(FieldName As String) As Boolean
        For Each TN As TreeNode In Me.DetailTreeView.Nodes
            If String.Compare(TN.Text.Trim, FieldName, True) = 0 Then
                Return True
            End If
        Next
    End Function
    ''' <summary>
    ''' Returns the trimmed text of the only node in the slot, or "" when the slot is empty. The
    ''' same pattern is used for the group, charge and credit slots below.
    ''' </summary>
    Private Function GetIdCapturaField() As String
        Dim RS As String = ""

        If IdCapturaTreeView.Nodes IsNot Nothing AndAlso IdCapturaTreeView.Nodes.Count > 0 Then
            RS = IdCapturaTreeView.Nodes(0).Text.Trim
        End If
        Return RS
    End Function

    Private Function GetGroupField() As String
        Dim RS As String = ""
        If TreeView2.Nodes IsNot Nothing AndAlso TreeView2.Nodes.Count > 0 Then
            RS = TreeView2.Nodes(0).Text.Trim
        End If
        Return RS
    End Function

    Private Function GetChargeField() As String
        Dim RS As String = ""
        If TreeView3.Nodes IsNot Nothing AndAlso TreeView3.Nodes.Count > 0 Then
            RS = TreeView3.Nodes(0).Text.Trim
        End If
        Return RS
    End Function

    Private Function GetCreditField() As String
        Dim RS As String = ""
        If TreeView4.Nodes IsNot Nothing AndAlso TreeView4.Nodes.Count > 0 Then
            RS = TreeView4.Nodes(0).Text.Trim
        End If
        Return RS
    End Function

    ''' <summary>
    ''' Refreshes the four slot names from the slot trees, then builds field configs for header
    ''' fields followed by detail fields. The names must be refreshed here because ValidaCampoCargo,
    ''' ValidaCampoAbono and the header checks that follow compare against them.
    ''' </summary>
    Private Sub AsignaCamposNumericos()
        Try
            FieldNameAbono = GetCreditField()
            FieldNameCargo = GetChargeField()
            FieldNameGrupo = GetGroupField()
            FieldNameIdCaptura = GetIdCapturaField()
            '----------------------------------------------------
            PolicyFieldsCfg = New List(Of CLS_PolicyFieldConfigInfo)
            For Each N As TreeNode In TVEnc.Nodes
                Dim FLD_NM As String = N.Text
                ' Both header and detail names are looked up with "E", which matches how
                ' LoadEncDetFields and SaveConfiguration look them up.
                Dim FLD As CLS_Template_Fields = Fields.GetField(FLD_NM, "E"c)
                Dim PFC As New CLS_PolicyFieldConfigInfo With {
                    .FieldName = FLD_NM,
                    .FieldType = FLD.FieldType,
                    .SectionType = "E"
                }
                ' The three tests are independent, so one name can set more than one flag here,
                ' unlike the exclusive ElseIf chain used when loading.
                If String.Compare(FLD_NM, FieldNameGrupo, True) = 0 Then
                    PFC.IsGroup = True
                End If
                If String.Compare(FLD_NM, FieldNameCargo, True) = 0 Then
                    PFC.IsCharge = True
                End If
                If String.Compare(FLD_NM, FieldNameAbono, True) = 0 Then
                    PFC.IsCredit = True
                End If
                PolicyFieldsCfg.Add(PFC)
            Next

            '--------------------------------------------------
            For Each N As TreeNode In DetailTreeView.Nodes
                Dim FLD_NM As String = N.Text
                Dim FLD As CLS_Template_Fields = Fields.GetField(FLD_NM, "E"c)
                Dim PFC As New CLS_PolicyFieldConfigInfo With {
                    .FieldName = FLD_NM,
                    .FieldType = FLD.FieldType,
                    .SectionType = "D"
                }
                If String.Compare(FLD_NM, FieldNameGrupo, True) = 0 Then
                    PFC.IsGroup = True
                End If
                If String.Compare(FLD_NM, FieldNameCargo, True) = 0 Then
                    PFC.IsCharge = True
                End If
                If String.Compare(FLD_NM, FieldNameAbono, True) = 0 Then
                    PFC.IsCredit = True
                End If
                PolicyFieldsCfg.Add(PFC)
            Next
        Catch ex As Exception
            MessageBox.Show("AsignaCamposNumericos: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when FieldNameCargo matches the trimmed text of any header or detail node. Exit
    ''' Try skips the RS = False line, so a match survives. For example, with FieldNameCargo
    ''' "Importe" and a detail node " Importe", the second loop matches and True is returned. The
    ''' comparison uses the = operator, not the case-insensitive Compare used elsewhere.
    ''' </summary>
    Private Function ValidaCampoCargo() As Boolean
        Dim RS As Boolean
        Try
            For Each N As TreeNode In TVEnc.Nodes
                Dim VL As String = Trim(N.Text)
                If VL = FieldNameCargo Then
                    RS = True
                    Exit Try
                End If
            Next
            For Each N As TreeNode In DetailTreeView.Nodes
                Dim VL As String = Trim(N.Text)
                If VL = FieldNameCargo Then
                    RS = True
                    Exit Try
                End If
            Next
            ' Reached only when neither loop found a match.
            RS = False
        Catch ex As Exception
            MessageBox.Show("CLS_CONFIG_CAPTURAS.validaCampoCargo: " & ex.Message)
        End Try

        Return RS
    End Function

    ''' <summary>
    ''' Same check as ValidaCampoCargo, but against FieldNameAbono.
    ''' </summary>
    Private Function ValidaCampoAbono() As Boolean
        Dim RS As Boolean
        Try
            For Each N As TreeNode In TVEnc.Nodes
                Dim VL As String = Trim(N.Text)
                If VL = FieldNameAbono Then
                    RS = True
                    Exit Try
                End If
            Next
            For Each N As TreeNode In DetailTreeView.Nodes
                Dim VL As String = Trim(N.Text)
                If VL = FieldNameAbono Then
                    RS = True
                    Exit Try
                End If
            Next
            RS = False
        Catch ex As Exception
            MessageBox.Show("CLS_CONFIG_CAPTURAS.validaCampoAbono: " & ex.Message)
        End Try

        Return RS
    End Function

#End Region

#Region "Validations"
    ''' <summary>
    ''' Checks run in the order template, header, detail, and the first one that fails is the one
    ''' reported. When all pass, the function returns True.
    ''' </summary>
    Private Function ValidateBookSeleccionStep() As Boolean
        Dim RS As Boolean

        If TemplateId = 0 Then
            Throw New Exception("No ha seleccionado Plantilla para elegir los campos.")
        End If

        If TVEnc.Nodes.Count = 0 Then
            Throw New Exception("No ha configurado campos en la sección de Encabezado.")
        End If

        If DetailTreeView.Nodes.Count = 0 Then
            Throw New Exception("No ha configurado campos en la sección de Detalle.")
        End If

        RS = True
        Return RS
    End Function

    ''' <summary>
    ''' Every slot must hold a field before the names are refreshed and cross-checked. The first
    ''' failing check decides the message shown.
    ''' </summary>
    Private Function ValidateNumericSelectionStep() As Boolean
        Dim RS As Boolean

        If IdCapturaTreeView.Nodes.Count = 0 Then
            Throw New Exception("No ha configurado el campo en la sección de Id Captura.")
        End If

        If TreeView2.Nodes.Count = 0 Then
            Throw New Exception("No ha configurado el campo en la sección de Agrupación.")
        End If

        If TreeView3.Nodes.Count = 0 Then
            Throw New Exception("No ha configurado el campo en la sección de CARGOS.")
        End If

        If TreeView4.Nodes.Count = 0 Then
            Throw New Exception("No ha configurado el campo en la sección de ABONOS.")
        End If

        ' Must run before the checks below, which read the slot names this call sets.
        AsignaCamposNumericos()

        ' Nothing clears the slots when the user goes back and changes the sections. A charge or
        ' credit field picked earlier may therefore no longer be a header or detail field. Charge
        ' and credit are rechecked here, and group and IdCaptura against the header fields.
        If ValidaCampoCargo() = False Then
            Throw New Exception("El campo elegido para Cargo, no está seleccionado en el primer panel de esta configuración.")
        End If

        If ValidaCampoAbono() = False Then
            Throw New Exception("El campo elegido para Abono, no está seleccionado en el primer panel de esta configuración.")
        End If

        ' Group and IdCaptura must be header fields, while charge and credit may be in either
        ' section. This mirrors where each slot's nodes are drawn from.
        If FieldIsInHeaderFields(FieldNameGrupo) = False Then
            Throw New Exception("El campo elegido para Agrupación, no está seleccionado en el primer panel de esta configuración.")
        End If

        If FieldIsInHeaderFields(FieldNameIdCaptura) = False Then
            Throw New Exception("El campo elegido para Id Captura, no está seleccionado en el primer panel de esta configuración.")
        End If

        RS = True
        Return RS
    End Function

    ''' <summary>
    ''' The trimmed name is also stored in ConfigurationName. The code is tested without trimming,
    ''' so a code made only of spaces passes.
    ''' </summary>
    Private Function ValidateConfigurationNameStep() As Boolean
        Dim RS As Boolean

        ConfigurationName = ConfigurationNameTextEdit.Text.Trim
        If String.IsNullOrEmpty(ConfigurationName) Then
            Throw New Exception("Debe elegir un nombre para grabar esta configuración.")
        End If
        If String.IsNullOrEmpty(CodeTextEdit.Text) Then
            Throw New Exception("Debe elegir la clave para grabar esta configuración.")
        End If

        RS = True
        Return RS
    End Function

    ''' <summary>
    ''' Copies the header values into PolicyConfigInfo and rebuilds the field list from the trees,
    ''' header first and then detail. It has no Try, so any failure, including one from Save, goes
    ''' up to the page handler as e.ErrorText.
    ''' </summary>
    Private Function SaveConfiguration() As Boolean
        Dim RS As Boolean
        '-------------generate header-------------------
        With PolicyConfigInfo
            .BookId = BookId
            .Code = CodeTextEdit.Text
            .Name = ConfigurationNameTextEdit.Text
            .Status = CLS_PolicyConfigInfo.eStatus.Active
            .TemplateId = TemplateId
            ' ActualFolio starts at 1 only for a new configuration. An edited one keeps the folio
            ' it already had.
            If .Id = 0 Then
                .ActualFolio = 1
            End If
        End With

        '----------------Set fields--------------------

        PolicyFieldsCfg = New List(Of CLS_PolicyFieldConfigInfo)
        For Each N As TreeNode In TVEnc.Nodes
            ' Header nodes whose names are not in Fields are left out of the saved list.
            Dim FLD As CLS_Template_Fields = Fields.GetField(N.Text, "E"c)
            'Guardar los campos del encabezado.
            If Not FLD Is Nothing Then
                ' Each flag is a case-insensitive name match. For example, header "Cuenta" with
                ' FieldNameGrupo "cuenta" gets IsGroup True, and an empty slot name matches no
                ' field.
                PolicyFieldsCfg.Add(New CLS_PolicyFieldConfigInfo With {
                    .FieldName = FLD.FieldName,
                    .FieldType = FLD.FieldType,
                    .IsCharge = (String.Compare(FLD.FieldName, FieldNameCargo, True) = 0),
                    .IsCredit = (String.Compare(FLD.FieldName, FieldNameAbono, True) = 0),
                    .IsGroup = (String.Compare(FLD.FieldName, FieldNameGrupo, True) = 0),
                    .IsIdCaptura = (String.Compare(FLD.FieldName, FieldNameIdCaptura, True) = 0),
                    .SectionType = "E"})
            End If
        Next
        'Fields for Detail

        For Each N As TreeNode In DetailTreeView.Nodes
            ' Detail nodes are also looked up with "E", and any name not found in Fields is
            ' skipped.
            Dim FLD As CLS_Template_Fields = Fields.GetField(N.Text, "E"c)
            If Not FLD Is Nothing Then
                PolicyFieldsCfg.Add(New CLS_PolicyFieldConfigInfo With {
                    .FieldName = FLD.FieldName,
                    .FieldType = FLD.FieldType,
                    .IsCharge = (String.Compare(FLD.FieldName, FieldNameCargo, True) = 0),
                    .IsCredit = (String.Compare(FLD.FieldName, FieldNameAbono, True) = 0),
                    .IsGroup = (String.Compare(FLD.FieldName, FieldNameGrupo, True) = 0),
                    .IsIdCaptura = (String.Compare(FLD.FieldName, FieldNameIdCaptura, True) = 0),
                    .SectionType = "D"})
            End If
        Next

        '---------------------------------
        PolicyConfigBAL.Save(PolicyConfigInfo, PolicyFieldsCfg)
        '---------------------------------

        RS = True
        Return RS
    End Function
#End Region


End Class
End Namespace
