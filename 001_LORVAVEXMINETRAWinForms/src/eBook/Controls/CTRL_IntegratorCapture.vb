' Hosts a capture screen that joins one header document with configured pages: one-to-one
' captures, one-to-many grids and read-only reports, shown as tabs inside the header's layout.
' LoadData reads the integrator configuration, then builds the header book on a background task
' and hands it back through the callback's SHOWGENERALBOOK step. That step snapshots the header
' key values, hooks Leave handlers on key fields, creates the tab pages and restores the saved
' layout. Each page's editor is built only when its tab is first shown. Header key values are
' pushed into page rows when keys are edited, when grid rows are added or edited, when an editor
' loads and again in Save, which writes the header and all pages inside one transaction scope
' opened through SqlHelper.CHKConnections.
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.Utils
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraBars.Docking
Imports Microsoft.SqlServer.Management.Smo

Namespace eBOOK.Controls
Public Class CTRL_IntegratorCapture
    Inherits DevExpress.XtraEditors.XtraUserControl
    Public Event OnSetProgramMessage(msg As String)
    ''' <summary>
    ''' Re-entrancy guard. It is cleared while the loading splash is up and while a process button
    ''' runs, so ProcessButtons_OnProcessButtonClick ignores clicks during those windows.
    ''' </summary>
    Private bEnableEvents As Boolean = True
    ''' <summary>
    ''' Created in LoadData; the background load tasks report their steps through it to
    ''' Callback_GralCallBack.
    ''' </summary>
    Private Callback As PROCNASA.BackgroundTask.CLS_BackgroundCallBack
    ''' <summary>
    ''' Created in LoadData, then shown and hidden by the SHOWLOADING and HIDELOADING steps of the
    ''' callback.
    ''' </summary>
    Private splash As PROCNASA.Controls.CTRL_LoadingSplash
    Private IntegratorConfigBal As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL
    Private IntegratorPageBAL As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorPage_BAL
    ''' <summary>
    ''' Configuration found by LoadIntegratorConfig. Its Pages drive LoadPages, and the
    ''' ParentFieldName of each page relation defines which header fields act as parent keys in
    ''' GetHeaderKeysValues; most members assume it is set.
    ''' </summary>
    Private IntegradorConfigInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info
    ''' <summary>
    ''' Tab container created on demand by AddTabbedPages inside the header's GeneralLayoutControl;
    ''' it holds the header's details group plus one tab per configured page.
    ''' </summary>
    Private TabbedPagesGroups As TabbedControlGroup
    ''' <summary>
    ''' Book lookups by name, used both for the header book and for the books of the pages.
    ''' </summary>
    Private BookBal As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
    ''' <summary>
    ''' Header book found by the configuration's BookName; its Id and TemplateId feed
    ''' LoadGeneralBook and ViewId.
    ''' </summary>
    Private BookInfo As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
    Private m_eMailList As List(Of String)
    ''' <summary>
    ''' One IntegratorPage per configured page, in configuration order. Save, FormIsValid and
    ''' Editor_Leave walk it and skip pages whose editor has not been built yet.
    ''' </summary>
    Public PagesList As New List(Of IntegratorPage)
    ''' <summary>
    ''' Header key values captured once, when the header book arrives in the SHOWGENERALBOOK step.
    ''' Page filters, report parameters and SaveRelationalKeyValues read this snapshot rather than
    ''' the live header row, so later key edits do not change them.
    ''' </summary>
    Private OriginalKeyValues As New List(Of ParentKeyFieldValue)
    ''' <summary>
    ''' Loads the process buttons on a background task and raises OnProcessButtonClick when one is
    ''' pressed.
    ''' </summary>
    Private ProcessButtons As CLS_ProcessButtons
    ''' <summary>
    ''' Tab page for one configured page. Editor stays Nothing until the tab is first shown;
    ''' PanelEditor is the docked host panel placed in the group, and LoadingEditor stops a second
    ''' Shown event from starting another load while one is running.
    ''' </summary>
    Public Class IntegratorPage
        Inherits DevExpress.XtraLayout.LayoutControlGroup
        Public Property IntegratorPageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info
        Public Property Editor As Control
        Public Property LoadingEditor As Boolean
        Public Property PanelEditor As DevExpress.XtraEditors.PanelControl
    End Class
    ''' <summary>
    ''' Name and raw value of one parent key field in the header row; FieldValue may be DBNull.
    ''' </summary>
    Public Class ParentKeyFieldValue
        Public Property FieldName As String
        Public Property FieldValue As Object
    End Class
    ''' <summary>
    ''' Either IntegratorId or IntegratorKey must be set before LoadData; LoadIntegratorConfig then
    ''' overwrites both with the id and key of the configuration it finds.
    ''' </summary>
    Public Property IntegratorId As Integer
    Public Property IntegratorKey As String
    ''' <summary>
    ''' Document number of the header to open, passed to the header book as DocumentNumber. When it
    ''' is zero or negative, one-to-many pages load with a filter that matches no rows.
    ''' </summary>
    Public Property SelectedId As Integer
    ''' <summary>
    ''' Save focuses it first so the editor being typed in loses focus before validation, which also
    ''' runs Editor_Leave when that editor holds a key field.
    ''' </summary>
    Public Property ParentRibbonControl As DevExpress.XtraBars.Ribbon.RibbonControl
    ''' <summary>
    ''' Header template: the book's TemplateId, replaced by the id found for ViewKey when that
    ''' lookup returns a positive id.
    ''' </summary>
    Private m_ViewId As Integer
    Public ReadOnly Property ViewId As Integer
        Get
            Return m_ViewId
        End Get
    End Property
    ''' <summary>
    ''' Passed with IntegratorId to LoadProcessButtons to choose which process buttons are loaded.
    ''' </summary>
    Public Property OptionKey As String
    Friend Property Permissions As PROCNASA.Classes.CLS_PERMISOS
    ''' <summary>
    ''' Wired to both the add and the edit button of every one-to-many page. It walks up from the
    ''' clicked button to its CTRL_TabularBookCapture, finds the page that owns that grid and
    ''' rewrites the relational columns of all its current rows with the header's present key
    ''' values.
    ''' </summary>
    Private Sub OneToManyAdd_Click(sender As Object, e As EventArgs)
        Try
            ' TryCast yields Nothing when the sender is not a SimpleButton, and FindTabularBook
            ' then returns Nothing, so the click is ignored.
            Dim headerEditor As CTRL_TabularBookCapture = FindTabularBook(TryCast(sender, SimpleButton))
            If headerEditor IsNot Nothing Then
                For Each Page As IntegratorPage In PagesList
                    If Page.Editor IsNot Nothing Then
                        If Page.Editor.Equals(headerEditor) Then
                            ' Keys are read from the header row at click time, so edits made to
                            ' the header since loading are picked up.
                            Dim Claves As List(Of ParentKeyFieldValue) = GetHeaderKeysValues()
                            SetRelationalKeys(headerEditor, Page.IntegratorPageInfo, Claves)
                            Exit For
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("OneToManyAdd_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Runs a process button against the header's first row, but only once the header document
    ''' exists (NUM_DOC greater than zero). bEnableEvents is cleared for the duration so a second
    ''' click meanwhile is dropped, and Finally restores it even when the action throws.
    ''' </summary>
    Private Sub ProcessButtons_OnProcessButtonClick(e As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Try
                    If CtrL_BookCapture1 IsNot Nothing Then
                        ' An empty header table makes Rows(0) throw, which the inner Catch reports
                        ' as a warning.
                        Dim NumDoc As Integer = Convert.ToInt64(CtrL_BookCapture1.BookDoc.dtEnc.Rows(0)("NUM_DOC"))
                        If NumDoc > 0 Then
                            CLS_ProcessButtons.PerformProcessButton(e, CtrL_BookCapture1.BookDoc.dtEnc.Rows(0))
                        End If
                    End If
                Catch ex2 As Exception
                    MessageBox.Show(String.Format("ProcessButtons_OnProcessButtonClick: {0}", ex2.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Handles each step reported by the background tasks, dispatching on StepCustom; steps not
    ''' listed are ignored. An exception while handling a step is shown as a warning rather than
    ''' thrown back into the callback.
    ''' </summary>
    Private Sub Callback_GralCallBack(sender As Object, e As PROCNASA.BackgroundTask.CLS_BackgroundResponse)
        Try
            Select Case e.Response.StepCustom
                Case "ERROR"
                    MessageBox.Show(e.Response.StrValue, "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Case "SHOWLOADING"
                    ' Process-button clicks are blocked for as long as the splash is visible.
                    bEnableEvents = False
                    splash.Show()
                Case "HIDELOADING"
                    ' Re-enables process-button clicks as the splash goes away.
                    bEnableEvents = True
                    splash.Hide()
                ' Order matters here. The key snapshot must exist before AddKeyFieldsLeaveEvent,
                ' which hooks only fields present in it, and before any page editor builds its
                ' filter from it. LoadPages needs CtrL_BookCapture1 for its layout, and
                ' RestoreLayout needs PagesList filled. The control is added to Me last, once
                ' arranged.
                Case "SHOWGENERALBOOK"
                    ' The control may have been closed while the header loaded in the background;
                    ' the result is then dropped.
                    If Not Me.IsDisposed Then
                        If e.Response.Obj IsNot Nothing Then
                            CtrL_BookCapture1 = TryCast(e.Response.Obj, CTRL_BookCapture)
                            If CtrL_BookCapture1 IsNot Nothing Then
                                ' Hooked so pages can be placed again whenever the header layout
                                ' falls back to its default.
                                AddHandler CtrL_BookCapture1.GeneralLayoutControl.DefaultLayoutLoaded, AddressOf GeneralLayoutControl_DefaultLayoutLoaded
                                OriginalKeyValues = GetHeaderKeysValues()
                                AddKeyFieldsLeaveEvent()
                                LoadPages()
                                RestoreLayout()
                                Me.Controls.Add(CtrL_BookCapture1)
                                CtrL_BookCapture1.BringToFront()
                            End If
                        End If
                    End If
                ' Panels built by LoadProcessButtons are docked into ButtonsDockManager using the
                ' dock layout saved for this form and IntegratorKey; an empty list adds nothing.
                Case "SHOWPROCESSBUTTONS"
                    If Not Me.IsDisposed Then
                        If e.Response.Obj IsNot Nothing Then
                            Dim Panels As List(Of DockPanel) = TryCast(e.Response.Obj, List(Of DockPanel))
                            If Panels IsNot Nothing Then
                                If Panels.Count > 0 Then
                                    ' ParentForm must be set here, since its name is part of the
                                    ' saved-layout lookup.
                                    Dim layoutXML As String = CLS_ControlsLayouts.GetLayoutXml(Me.ParentForm.Name, "ButtonsDockManager", Me.IntegratorKey)
                                    ProcessButtons.AddProcessPanels(ButtonsDockManager, TryCast(e.Response.Obj, List(Of DockPanel)), layoutXML)
                                End If
                            End If
                        End If
                    End If
            End Select
        Catch ex As Exception
            MessageBox.Show(String.Format("Callback_GralCallBack: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when the header's layout is reset to its default and some items are hidden. For each
    ''' page with an editor, it detaches the editor from its current layout item and takes that item
    ''' out of HiddenItems. It then empties the page group, adds a fresh item for the editor, and
    ''' removes the page's host panel item from HiddenItems too. Nothing happens when no items are
    ''' hidden or there are no pages.
    ''' </summary>
    Private Sub GeneralLayoutControl_DefaultLayoutLoaded(sender As Object, e As EventArgs)
        If CtrL_BookCapture1.GeneralLayoutControl.HiddenItems.Count > 0 Then
            If PagesList IsNot Nothing Then
                If PagesList.Count > 0 Then
                    Try
                        ' SuspendLayout and BeginUpdate batch all the moves below; the Finally
                        ' block ends them even if one page fails partway.
                        CtrL_BookCapture1.GeneralLayoutControl.SuspendLayout()
                        CtrL_BookCapture1.GeneralLayoutControl.BeginUpdate()
                        For Each PageGroup As IntegratorPage In PagesList
                            If PageGroup IsNot Nothing Then
                                If PageGroup.Editor IsNot Nothing Then
                                    Dim LayoutItem As LayoutControlItem = CtrL_BookCapture1.GeneralLayoutControl.GetItemByControl(PageGroup.Editor)
                                    If LayoutItem IsNot Nothing Then
                                        ' Clearing Control on the old item frees the editor to be
                                        ' hosted by the new item added below.
                                        LayoutItem.Control = Nothing
                                        CtrL_BookCapture1.GeneralLayoutControl.HiddenItems.RemoveAt(CtrL_BookCapture1.GeneralLayoutControl.HiddenItems.IndexOf(LayoutItem))
                                    End If
                                    PageGroup.Clear()
                                    ' Here the editor goes straight into the group, without the
                                    ' PanelEditor host that PageLayoutControlGroup_Shown uses, and
                                    ' with its caption hidden.
                                    PageGroup.AddItem(GetLayoutItem(PageGroup.Editor, PageGroup.IntegratorPageInfo.Name, PageGroup.IntegratorPageInfo.Description, False))
                                    With CtrL_BookCapture1.GeneralLayoutControl
                                        If PageGroup.PanelEditor IsNot Nothing Then
                                            Dim LayoutItemGroup As LayoutControlItem = .GetItemByControl(PageGroup.PanelEditor)
                                            If LayoutItemGroup IsNot Nothing Then
                                                .HiddenItems.RemoveAt(.HiddenItems.IndexOf(LayoutItemGroup))
                                            End If
                                        End If
                                    End With
                                End If
                            End If
                        Next
                    Catch ex As Exception
                        MessageBox.Show(String.Format("GeneralLayoutControl_DefaultLayoutLoaded: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Finally
                        CtrL_BookCapture1.GeneralLayoutControl.EndUpdate()
                        CtrL_BookCapture1.GeneralLayoutControl.ResumeLayout(True)
                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Attached to the Leave event of each header editor whose field is a parent key. When focus
    ''' leaves, the editor's current value is copied into the related column of every loaded page
    ''' editor: the single row of a one-to-one page and every current row of a one-to-many grid. A
    ''' cell is written only when Object.Equals reports a difference. Report pages and pages not yet
    ''' built are skipped.
    ''' </summary>
    Private Sub Editor_Leave(sender As Object, e As EventArgs)
        Try
            If CtrL_BookCapture1.BookDoc.dtEnc.Rows.Count > 0 Then
                Dim parentEditor As Control = TryCast(sender, Control)
                If parentEditor IsNot Nothing Then
                    ' sender is the inner editor, and its Parent is the field wrapper that carries
                    ' the Field metadata; because sender is typed Object, Parent and EditValue are
                    ' resolved late, at run time.
                    Dim Clave As CTRL_FIELDBASE = TryCast(sender.Parent, CTRL_FIELDBASE)
                    If Clave IsNot Nothing Then
                        If Clave.Field IsNot Nothing Then
                            Dim NewValue As Object = sender.EditValue
                            For Each Page As IntegratorPage In PagesList
                                If Page Is Nothing Then
                                    Continue For
                                End If
                                If Page.Editor Is Nothing Then
                                    Continue For
                                End If
                                ' Case GetType compares exact runtime types, so a subclass of
                                ' either capture control matches neither branch.
                                Select Case Page.Editor.GetType
                                    Case GetType(CTRL_BookCapture)
                                        Dim bookControl = TryCast(Page.Editor, CTRL_BookCapture)
                                        If bookControl IsNot Nothing Then
                                            For Each rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In Page.IntegratorPageInfo.FieldsRelations
                                                If Not String.IsNullOrWhiteSpace(rel.ParentFieldName) Then
                                                    If rel.ParentFieldName = Clave.Field.FieldName Then
                                                        ' A one-to-one page whose document has no header row
                                                        ' receives nothing.
                                                        If bookControl.BookDoc.dtEnc.Rows.Count > 0 Then
                                                            Dim OldValue As Object = bookControl.BookDoc.dtEnc(0)(rel.FieldName)
                                                            If Not Object.Equals(NewValue, OldValue) Then
                                                                bookControl.BookDoc.dtEnc(0)(rel.FieldName) = NewValue
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Next
                                        End If
                                    Case GetType(CTRL_TabularBookCapture)
                                        Dim bookDetailControl = TryCast(Page.Editor, CTRL_TabularBookCapture)
                                        If bookDetailControl IsNot Nothing Then
                                            ' Select with no filter and CurrentRows returns added,
                                            ' modified and unchanged rows but leaves out deleted
                                            ' ones, whose fields could not be written.
                                            Dim dataRows() As DataRow = CType(bookDetailControl.BookGridControl.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                                            For Each DataRow As DataRow In dataRows
                                                For Each rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In Page.IntegratorPageInfo.FieldsRelations
                                                    If Not String.IsNullOrWhiteSpace(rel.ParentFieldName) Then
                                                        If rel.ParentFieldName = Clave.Field.FieldName Then
                                                            Dim OldValue As Object = DataRow(rel.FieldName)
                                                            If Not Object.Equals(NewValue, OldValue) Then
                                                                DataRow(rel.FieldName) = NewValue
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            Next
                                        End If
                                End Select
                            Next
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Editor_Leave: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Checks, in order, that every parent key in the header has a non-blank value, that the header
    ''' document passes its own validation, and that each built page is ready. One-to-one pages must
    ''' pass DataIsValid, and a tabular page must not be in the middle of a capture. At the first
    ''' failing page its tab is selected and False is returned; exceptions are rethrown with the
    ''' method name prefixed.
    ''' </summary>
    Public Function FormIsValid() As Boolean
        Try
            Dim ParentKeys As List(Of ParentKeyFieldValue) = GetHeaderKeysValues()
            If ParentKeys.Count > 0 Then
                Dim EmptyFields As New Text.StringBuilder
                For Each ParentKey As ParentKeyFieldValue In ParentKeys
                    ' A key counts as filled only when it is neither DBNull nor Nothing nor
                    ' whitespace once turned into text; a value of 0 passes, a value of "  " does
                    ' not.
                    If Not IsDBNull(ParentKey.FieldValue) AndAlso ParentKey.FieldValue IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ParentKey.FieldValue.ToString) Then
                        Continue For
                    End If
                    ' A comma goes in only between names, giving for example "[A],[B]" for two
                    ' empty keys.
                    If Not String.IsNullOrWhiteSpace(EmptyFields.ToString) Then
                        EmptyFields.Append(",")
                    End If
                    EmptyFields.Append(String.Format("[{0}]", ParentKey.FieldName))
                Next
                If Not String.IsNullOrWhiteSpace(EmptyFields.ToString) Then
                    MessageBox.Show(String.Format("Los campos padre relacionales no pueden estar vacios: {0}", EmptyFields.ToString), "Información", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Return False
                End If
            End If

            ' The header is checked after the keys, so a missing key is reported before the
            ' header's own rules run.
            If Not CtrL_BookCapture1.objDocumentUI.DataIsValid() Then
                Return False
            End If
            For Each Page As IntegratorPage In PagesList
                If Page.Editor Is Nothing Then
                    Continue For
                End If
                Select Case Page.Editor.GetType
                    Case GetType(CTRL_BookCapture)
                        Dim bookControl = TryCast(Page.Editor, CTRL_BookCapture)
                        If bookControl Is Nothing Then
                            Continue For
                        End If
                        If Not bookControl.objDocumentUI.DataIsValid() Then
                            ' The tab is selected only if the page is still in the tab container,
                            ' so the user lands on the failing page.
                            If TabbedPagesGroups.Contains(Page) Then
                                TabbedPagesGroups.SelectedTabPage = Page
                            End If
                            Return False
                        End If
                    ' Case Else also receives report pages; TryCast gives Nothing for them and
                    ' they are skipped.
                    Case Else
                        Dim bookDetailControl = TryCast(Page.Editor, CTRL_TabularBookCapture)
                        If bookDetailControl Is Nothing Then
                            Continue For
                        End If
                        ' An enabled capture group on a tabular page means a row is still being
                        ' captured there, and saving is refused until that capture is finished.
                        If bookDetailControl.CaptureLayoutControlGroup.Enabled Then
                            MessageBox.Show(String.Format("Primero finalice la captura de la página <{0}>.", Page.IntegratorPageInfo.Name), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            If TabbedPagesGroups.Contains(Page) Then
                                TabbedPagesGroups.SelectedTabPage = Page
                            End If
                            Return False
                        End If
                End Select
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(String.Format("FormIsValid: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Validates, then writes the header and every page inside one transaction scope. The header
    ''' document is saved first, and only when it reports SavedDocument are the pages written, each
    ''' after its relational columns are refreshed from the header keys. Any exception rolls the
    ''' whole scope back and is shown as a warning; after a commit the parent form closes with
    ''' DialogResult.OK.
    ''' </summary>
    Public Sub Save()
        Dim Committed As Boolean = False
        Try
            ParentRibbonControl.Focus()
            If Not FormIsValid() Then
                Return
            End If
            Try
                ' A new CHKConnections is placed on SqlHelper so every save below runs on the
                ' connections and transactions it opens; each path then ends it through
                ' CloseWithCommit or CloseWithRollBack.
                PROCNASA.DataAccess.SqlHelper.CHKConnections = New PROCNASA.Clases.CLS_CHKConnections
                PROCNASA.DataAccess.SqlHelper.CHKConnections.StartConnectionsAndTransactions()

                ' Keys are taken once, before the header is saved, from the header row as edited,
                ' and the same list is applied to every page.
                Dim Claves As List(Of ParentKeyFieldValue) = GetHeaderKeysValues()
                ' SavedDocument, set by this call, decides between commit and rollback for the
                ' whole save.
                CtrL_BookCapture1.GuardarDocumento()
                If CtrL_BookCapture1.SavedDocument Then
                    For Each Page In PagesList
                        ' A page never opened has no rows in memory, so for capture pages only the
                        ' key change is sent to the database; report pages have nothing to save.
                        If Page.Editor Is Nothing Then
                            'Solo guarda relaciones de claves padre.
                            If Page.IntegratorPageInfo.PageType = CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.ePageType.Captura Then
                                SaveRelationalKeyValues(Page.IntegratorPageInfo, Claves)
                            End If
                            Continue For
                        End If
                        Select Case Page.Editor.GetType
                            Case GetType(CTRL_BookCapture)
                                Dim bookControl = TryCast(Page.Editor, CTRL_BookCapture)
                                If bookControl IsNot Nothing Then
                                    ' Keys are applied again just before each page is saved, so
                                    ' its rows carry the header's final values.
                                    SetRelationalKeys(bookControl, Page.IntegratorPageInfo, Claves)
                                    bookControl.GuardarDocumento()
                                End If
                            Case GetType(CTRL_TabularBookCapture)
                                Dim bookDetailControl = TryCast(Page.Editor, CTRL_TabularBookCapture)
                                If bookDetailControl IsNot Nothing Then
                                    SetRelationalKeys(bookDetailControl, Page.IntegratorPageInfo, Claves)
                                    ' The grid rows are written first; files named in the saved
                                    ' rows are uploaded afterwards.
                                    bookDetailControl.BookDataset.Update()
                                    upLoadFiles_FromGrid_AdditionalBooks(bookDetailControl, bookDetailControl.BookId)
                                End If
                        End Select
                    Next
                    ' Committed only after the header and every page are written; setting
                    ' Committed lets the Finally block close the form.
                    PROCNASA.DataAccess.SqlHelper.CHKConnections.CloseWithCommit()
                    Committed = True
                    MessageBox.Show(String.Format("Documento grabado correctamente."), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    ' The header was not saved: everything is rolled back, nothing further is
                    ' shown here and the form stays open.
                    PROCNASA.DataAccess.SqlHelper.CHKConnections.CloseWithRollBack()
                End If
            Catch ex As Exception
                PROCNASA.DataAccess.SqlHelper.CHKConnections.CloseWithRollBack()
                Throw ex
            End Try
        Catch ex As Exception
            MessageBox.Show(String.Format("Save: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The form is closed only after a commit; a refused or failed save leaves it open so
            ' the user can correct it.
            If Me.ParentForm IsNot Nothing Then
                If Committed Then
                    Me.ParentForm.DialogResult = DialogResult.OK
                    Me.ParentForm.Close()
                End If
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Builds a table of FieldName, OldValue and NewValue, one row per relation of the page,
    ''' pairing the snapshot value from when the header loaded with the current key value. The table
    ''' goes to SaveRelationalFieldValue for the page's book only when at least one key changed. For
    ''' example, key A unchanged and key B changed from 5 to 6 sends both rows; no change sends
    ''' nothing.
    ''' </summary>
    Private Sub SaveRelationalKeyValues(PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info, Claves As List(Of ParentKeyFieldValue))
        Try
            Dim tblControlledRels As New DataTable
            tblControlledRels.Columns.Add("FieldName", GetType(String))
            tblControlledRels.Columns.Add("OldValue", GetType(String))
            ' The value columns are typed String, so the raw key values are stored as text when
            ' rows are added.
            tblControlledRels.Columns.Add("NewValue", GetType(String))
            Dim nChangedValues As Integer = 0
            For Each Rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In PageInfo.FieldsRelations
                Dim OldFieldValue As ParentKeyFieldValue = OriginalKeyValues.Find(Function(x) x.FieldName = Rel.ParentFieldName)
                Dim NewFieldValue As ParentKeyFieldValue = Claves.Find(Function(x) x.FieldName = Rel.ParentFieldName)
                tblControlledRels.Rows.Add(Rel.FieldName, OldFieldValue.FieldValue, NewFieldValue.FieldValue)
                ' Compares the boxed key values themselves, not their text form, to count changed
                ' keys.
                If Not OldFieldValue.FieldValue.Equals(NewFieldValue.FieldValue) Then
                    nChangedValues += 1
                End If
            Next

            If nChangedValues > 0 Then
                If tblControlledRels.Rows.Count > 0 Then
                    Dim CtrlRels As New CoreFoundation.eBOOK.DataLayer.CLS_INTEGRATOR
                    CtrlRels.SaveRelationalFieldValue(PageInfo.BookName, tblControlledRels)
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("SaveRelationalKeyValues: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' After a one-to-many grid is saved, walks every current row of its header table. For each
    ''' TEXTO or ARCHIVO field it calls UploadFile with the book id, the literal "E", the row's
    ''' cve_enc, the field name, the current user's initials and the trimmed cell text. Rows whose
    ''' cve_enc is DBNull are skipped. Errors are shown rather than thrown, so they do not roll back
    ''' the transaction in Save.
    ''' </summary>
    Private Sub upLoadFiles_FromGrid_AdditionalBooks(ByVal HeaderEditor As CTRL_TabularBookCapture, ByVal BookId As Integer)
        Dim fs As IO.FileStream = Nothing
        Try
            Dim Table As DataTable = HeaderEditor.BookDataset.HeaderTable
            If Table IsNot Nothing Then
                If Table.Rows.Count > 0 Then
                    Dim Rows As DataRow() = Table.Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                    If Rows.Length > 0 Then
                        For Each Row As DataRow In Rows
                            For Each Field As CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields In HeaderEditor.HeaderFields
                                'Verifica si el control es un cuadro de texto o un archivo
                                With Field
                                    If .FieldType = "TEXTO" Or .FieldType = "ARCHIVO" Then
                                        Dim FileAttachmentBal As New CoreFoundation.eBook.BusinessLayer.CLS_FileFieldAttachmentBAL
                                        If Not IsDBNull(Row("cve_enc")) Then
                                            FileAttachmentBal.UploadFile(BookId, "E", CInt(Row("cve_enc").ToString.Trim), .FieldName, PROCNASA.GLOBAL.gUsuario.Iniciales, Row(.FieldName.Trim).ToString.Trim)
                                        End If
                                    End If
                                End With
                            Next
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("upLoadFiles_FromGrid_AdditionalBooks: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub
    ''' <summary>
    ''' Entry point once IntegratorId or IntegratorKey, SelectedId and OptionKey are set. The
    ''' configuration loads synchronously, so its errors reach the caller. The header book and the
    ''' process buttons then load on two separate background tasks that report back through
    ''' Callback, so this method returns before either finishes and their order is not fixed.
    ''' </summary>
    Public Sub LoadData()
        Try
            ' The splash is hidden again by the HIDELOADING step, which LoadGeneralBook fires in
            ' every case, or by the Catch below when loading fails before that.
            splash = New PROCNASA.Controls.CTRL_LoadingSplash(Me, PROCNASA.Controls.CTRL_LoadingSplash.eLoadingType.Circle)
            splash.Show("Espere un momento", "Cargando controles...")

            ' The callback and the process-button helper must exist before the tasks start,
            ' because both tasks use them.
            Callback = New PROCNASA.BackgroundTask.CLS_BackgroundCallBack
            AddHandler Callback.GralCallBack, AddressOf Callback_GralCallBack

            ProcessButtons = New CLS_ProcessButtons
            AddHandler ProcessButtons.OnProcessButtonClick, AddressOf ProcessButtons_OnProcessButtonClick

            ' Must run before LoadGeneralBook, which reads the BookInfo and ViewId set here.
            LoadIntegratorConfig()

            System.Threading.Tasks.Task.Factory.StartNew(Sub()
                                                             LoadGeneralBook()
                                                         End Sub)
            System.Threading.Tasks.Task.Factory.StartNew(Sub()

                                                             ' Loads the buttons for this program section,
                                                             ' integrator and option; Callback_GralCallBack docks
                                                             ' them when the SHOWPROCESSBUTTONS step arrives.
                                                             ProcessButtons.LoadProcessButtons(Callback, CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eProgramName.frmCapturaEncabezado, CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo.eSectionProgramName.CapturaKeyPlatform, Me.IntegratorId, Me.OptionKey)
                                                         End Sub)

        Catch ex As Exception
            If splash IsNot Nothing Then splash.Hide()
            Throw New Exception(String.Format("LoadData: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the configuration by id first and falls back to the key when the id finds nothing;
    ''' with no positive id, only the key is used. For example, IntegratorId 7 not found with a
    ''' blank key fails with "No fue posible cargar el integrador", while IntegratorId 0 with a
    ''' non-blank key loads by key. It then finds the header book by its trimmed name and sets the
    ''' view.
    ''' </summary>
    Private Sub LoadIntegratorConfig()
        If IntegratorId <= 0 AndAlso String.IsNullOrWhiteSpace(IntegratorKey) Then
            Throw New Exception("No se recibió el Id o la clave del integrador.")
        End If
        If IntegratorId > 0 Then
            IntegradorConfigInfo = IntegratorConfigBal.GetIntegratorConfig(IntegratorId)
            If IntegradorConfigInfo Is Nothing Then
                If Not String.IsNullOrWhiteSpace(IntegratorKey) Then
                    IntegradorConfigInfo = IntegratorConfigBal.GetIntegratorConfig(IntegratorKey)
                End If
            End If
        Else
            If Not String.IsNullOrWhiteSpace(IntegratorKey) Then
                IntegradorConfigInfo = IntegratorConfigBal.GetIntegratorConfig(IntegratorKey)
            End If
        End If
        If IntegradorConfigInfo Is Nothing Then
            Throw New Exception("No fue posible cargar el integrador")
        End If

        If String.IsNullOrWhiteSpace(IntegradorConfigInfo.BookName) Then
            Throw New Exception("No se encontró el nombre del book a cargar. Verifique su configuración.")
        End If

        'Obtiene los Ids de book, view, etc
        IntegratorId = IntegradorConfigInfo.Id
        ' Both properties now hold the configuration's own id and key, whichever of the two was
        ' used to find it.
        IntegratorKey = IntegradorConfigInfo.Key

        BookInfo = BookBal.GetBook(IntegradorConfigInfo.BookName.Trim)
        If BookInfo Is Nothing Then
            Throw New Exception(String.Format("No se encontró el Book con el nombre <{0}>", IntegradorConfigInfo.BookName.Trim))
        End If
        m_ViewId = BookInfo.TemplateId
        ' A ViewKey that maps to no positive id leaves the book's TemplateId in place.
        If Not String.IsNullOrWhiteSpace(IntegradorConfigInfo.ViewKey) Then
            Dim Ctrl As New CoreFoundation.eBook.BusinessLayer.CLS_View
            Dim Id As Integer = Ctrl.GetId(IntegradorConfigInfo.ViewKey.Trim)
            If Id > 0 Then
                m_ViewId = Id
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs on a background task. It builds and loads the header CTRL_BookCapture for SelectedId
    ''' and hands it back in a SHOWGENERALBOOK step; on failure an ERROR step carrying the message
    ''' is fired instead.
    ''' </summary>
    Private Sub LoadGeneralBook()
        Try
            Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SHOWLOADING"})

            Dim generalBook As New CTRL_BookCapture
            With generalBook
                .Cursor = Cursors.Default
                .Dock = DockStyle.Fill
                ' Named like the CtrL_BookCapture1 member that receives this instance in
                ' Callback_GralCallBack.
                .Name = "CtrL_BookCapture1"
                .PanelControl1.Visible = False

                .BookId = BookInfo.Id
                .TemplateId = ViewId
                .DocumentNumber = SelectedId
                .OnlyOneDocument = True
                .LoadData()
            End With

            Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "SHOWGENERALBOOK", .Obj = generalBook})
        Catch ex As Exception
            Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("LoadGeneralBook: {0}", ex.Message)})
        Finally
            Callback.FireEvent(New PROCNASA.BackgroundTask.CLS_BackgroundResponseInfo With {.StepCustom = "HIDELOADING"})
        End Try

    End Sub
    ''' <summary>
    ''' Moves the header's details group into the tab container, then adds one IntegratorPage tab
    ''' per configured page, in configuration order, and records each one in PagesList. Editors are
    ''' not created here; each tab's Shown event builds its editor on first display. Each page type
    ''' gets its own caption icon and tab header colour. Does nothing when the configuration has no
    ''' pages.
    ''' </summary>
    Private Sub LoadPages()
        If IntegradorConfigInfo Is Nothing Then
            Return
        End If

        If IntegradorConfigInfo.Pages IsNot Nothing AndAlso IntegradorConfigInfo.Pages.Count > 0 Then
            Try
                MoveDetailsIntoTabbedPages()
                For Each Pages In IntegradorConfigInfo.Pages
                    ' AddTabbedPages creates the container only on its first call; every later
                    ' call does nothing.
                    AddTabbedPages()
                    Dim PageGroup As New IntegratorPage
                    With PageGroup
                        .IntegratorPageInfo = Pages
                        .Padding = New DevExpress.XtraLayout.Utils.Padding(0)
                        .Name = PROCNASA.Funciones.RemoveSpecialCharacters(Pages.Name) & "Group"
                        .AllowCustomizeChildren = False
                        .Text = Pages.Name
                        ' AllowHtmlString lets the <br> and <b> tags in the tooltip text below
                        ' render.
                        .OptionsToolTip.AllowHtmlString = DevExpress.Utils.DefaultBoolean.True
                        .OptionsToolTip.ToolTipTitle = Pages.Name
                        .OptionsToolTip.ToolTip = String.Format("{0}<br><b>RalleNia</b>", Pages.Description)
                        Select Case Pages.PageType
                            Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.ePageType.Captura
                                Select Case Pages.RelationType
                                    Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.eRelationType.OneToOne
                                        .CaptionImageOptions.Image = DevExpress.Images.ImageResourceCache.Default.GetImage("images/scheduling/gotodate_16x16.png")
                                    Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.eRelationType.OneToMany
                                        .CaptionImageOptions.Image = DevExpress.Images.ImageResourceCache.Default.GetImage("images/snap/rowindex_16x16.png")
                                End Select
                                .AppearanceTabPage.Header.BackColor = Color.FromArgb(236, 246, 243)
                            Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.ePageType.Consulta
                                .CaptionImageOptions.Image = DevExpress.Images.ImageResourceCache.Default.GetImage("images/toolbox%20items/report2_16x16.png")
                                .AppearanceTabPage.Header.BackColor = Color.FromArgb(232, 236, 249)
                        End Select

                        ' The Shown handler is what builds the page editor, so a tab never shown
                        ' never gets one.
                        AddHandler .Shown, AddressOf PageLayoutControlGroup_Shown
                    End With
                    TabbedPagesGroups.AddTabPage(PageGroup)
                    PagesList.Add(PageGroup)
                Next
                If TabbedPagesGroups IsNot Nothing Then
                    If TabbedPagesGroups.TabPages.Count > 0 Then
                        ' Selects the first tab, which is the details group whenever
                        ' MoveDetailsIntoTabbedPages added it.
                        TabbedPagesGroups.SelectedTabPageIndex = 0
                    End If
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("LoadPages: {0}", ex.Message))
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Runs on a worker task started by PageLayoutControlGroup_Shown. The builder is chosen by page
    ''' type and, for capture pages, by relation type; any other combination returns Nothing. Errors
    ''' are shown as a message and the function then returns Nothing.
    ''' </summary>
    Private Function LoadPageEditor(PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info) As Control
        Try
            If PageInfo IsNot Nothing Then
                Select Case PageInfo.PageType
                    Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.ePageType.Captura
                        Select Case PageInfo.RelationType
                            Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.eRelationType.OneToOne
                                Return Page_OneToOne(PageInfo)
                            Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.eRelationType.OneToMany
                                Return Page_OneToMany(PageInfo)
                        End Select
                    Case CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.ePageType.Consulta
                        Return Page_Query(PageInfo)
                End Select
            End If
            Return Nothing
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadPageEditor: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Function
    ''' <summary>
    ''' Opens the single related document of a one-to-one page. The filter built from the header key
    ''' snapshot finds its document id in the page's book, and a CTRL_BookCapture is loaded for it
    ''' with the related fields locked. Returns Nothing when the book name gives no positive id.
    ''' </summary>
    Private Function Page_OneToOne(PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info) As Control
        Dim BookId As Integer = BookBal.GetId(PageInfo.BookName)
        If BookId > 0 Then
            ' viewId stays 0 when no ViewKey is set or it is not found; unlike Page_OneToMany, the
            ' book's TemplateId is not used as a fallback.
            Dim viewId As Integer = 0
            If Not String.IsNullOrWhiteSpace(PageInfo.ViewKey) Then
                Dim ctrl As New CoreFoundation.eBook.BusinessLayer.CLS_View
                Dim Id As Integer = ctrl.GetId(PageInfo.ViewKey.Trim)
                If Id > 0 Then
                    viewId = Id
                End If
            End If
            Dim Filter As String = GetFilter(PageInfo.FieldsRelations)
            If String.IsNullOrWhiteSpace(Filter) Then
                ' "0>1" is a condition no row meets; it stands in when there are no usable
                ' relations, so no unrelated document is opened.
                Filter = "0>1"
            End If
            Dim CtrlData As New CoreFoundation.eBOOK.DataLayer.CLS_INTEGRATOR
            Dim DocumentId As Integer = CtrlData.GetDocumentId(PageInfo.BookName, Filter)

            Dim bookControl As New CTRL_BookCapture
            With bookControl
                .Name = PROCNASA.Funciones.RemoveSpecialCharacters(PageInfo.Name) & "BookCapture"
                .PanelControl1.Visible = False

                .BookId = BookId
                .TemplateId = viewId
                .DocumentNumber = DocumentId
                .OnlyOneDocument = True
            End With
            bookControl.LoadData()
            SetReadOnlyRelationalFields(bookControl, PageInfo)

            Return bookControl
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a grid of the rows of the page's book that belong to the header. Each relational
    ''' column defaults to the header's current key value so new rows are linked, related fields are
    ''' locked, and the add and edit buttons apply the keys again through OneToManyAdd_Click.
    ''' Returns Nothing when the book is not found.
    ''' </summary>
    Private Function Page_OneToMany(PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info) As Control
        Dim Book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = BookBal.GetBook(PageInfo.BookName)
        If Book IsNot Nothing Then
            Dim ViewId As Integer = Book.TemplateId
            If Not String.IsNullOrWhiteSpace(PageInfo.ViewKey) Then
                Dim ctrl As New CoreFoundation.eBook.BusinessLayer.CLS_View
                Dim Id As Integer = ctrl.GetId(PageInfo.ViewKey.Trim)
                If Id > 0 Then
                    ViewId = Id
                End If
            End If
            Dim bookControl As New CTRL_TabularBookCapture
            With bookControl
                .Name = PROCNASA.Funciones.RemoveSpecialCharacters(PageInfo.Name) & "TabularControl"
                .TemplateId = ViewId
                Dim Filter As String = GetFilter(PageInfo.FieldsRelations)
                ' For example, a new header (SelectedId 0) shows an empty grid even when a filter
                ' could be built.
                If String.IsNullOrWhiteSpace(Filter) OrElse Me.SelectedId <= 0 Then
                    Filter = "0>1"
                End If
                Dim BookDataset As New CoreFoundation.eBook.BusinessLayer.CLS_BookDataset(Book.Id, Filter, Nothing, True)
                If BookDataset.HeaderTable IsNot Nothing Then
                    For Each rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In PageInfo.FieldsRelations
                        If String.IsNullOrWhiteSpace(rel.ParentFieldName) Then
                            Continue For
                        End If
                        ' Rows added later in the grid take the header's current key value as
                        ' their default.
                        BookDataset.HeaderTable.Columns(rel.FieldName).DefaultValue = GetHeaderKeyValue(rel.ParentFieldName)
                    Next
                    .BookDataset = BookDataset
                    .BookId = Book.Id
                    .Dock = DockStyle.Fill
                    .LoadData()
                End If
                ' Runs even when HeaderTable is Nothing and the grid was therefore not loaded.
                SetReadOnlyRelationalFields(bookControl, PageInfo)
                AddHandler .AgregarSimpleButton.Click, AddressOf OneToManyAdd_Click
                AddHandler .EditarSimpleButton.Click, AddressOf OneToManyAdd_Click
            End With
            Return bookControl
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a report viewer for a Consulta page with its filter bar hidden and its parameters
    ''' taken from the header key snapshot. Each relation maps its FieldName to the parent key's
    ''' original value, or to DBNull.Value when that value is Nothing. Throws when a relation names
    ''' a parent field missing from the snapshot, and returns Nothing when the report key is not
    ''' found.
    ''' </summary>
    Private Function Page_Query(PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info) As Control
        Dim ctrl As New CoreFoundation.eBook.BusinessLayer.CLS_ReportBAL
        Dim Report As CLS_ReportInfo = ctrl.GetReport(PageInfo.ReportKey)
        If Report IsNot Nothing Then
            Dim Parameters As List(Of CLS_ReportQuestionInfo) = ctrl.GetReportVariables(Report.Id)
            Dim reportControl As New CTRL_ReportViewer(Report, New ArrayList)
            With reportControl
                .Name = PROCNASA.Funciones.RemoveSpecialCharacters(PageInfo.Name) & "ReportViewer"

                .FilterBarXtraUserControl1.Enabled = False
                .FilterBarXtraUserControl1.Visible = False

                Dim ht As New Hashtable
                For Each rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In PageInfo.FieldsRelations
                    ' Values come from the snapshot, so the report shows data for the keys as they
                    ' were when the header loaded.
                    Dim OldFieldValue As ParentKeyFieldValue = OriginalKeyValues.Find(Function(x) x.FieldName = rel.ParentFieldName)
                    If OldFieldValue Is Nothing Then
                        Throw New Exception(String.Format("No se encontró el campo padre relacional [{0}].", rel.ParentFieldName))
                    End If
                    ' Two relations with the same FieldName make Hashtable.Add throw.
                    ht.Add(rel.FieldName, If(OldFieldValue.FieldValue IsNot Nothing, OldFieldValue.FieldValue, DBNull.Value))
                Next
                .LoadReportData(ht)
            End With
            Return reportControl
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a filter that joins with AND one [FieldName] = 'value' term per relation whose parent
    ''' key is in the snapshot, quoting every value as text and doubling single quotes. For example,
    ''' relations F1 from P1 and F2 from P2 with snapshot P1 = A'B and P2 = 12 give "[F1] = 'A''B'
    ''' AND [F2] = '12'". A relation with a blank ParentFieldName makes the whole result empty;
    ''' relations whose parent is absent from the snapshot are left out.
    ''' </summary>
    Private Function GetFilter(Relations As List(Of CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info)) As String
        Dim Filter As New Text.StringBuilder
        For Each rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In Relations
            If String.IsNullOrWhiteSpace(rel.ParentFieldName) Then
                Return String.Empty
            End If
            Dim KeyValue As ParentKeyFieldValue = OriginalKeyValues.Find(Function(x) x.FieldName = rel.ParentFieldName)
            If KeyValue IsNot Nothing Then
                If Not String.IsNullOrWhiteSpace(Filter.ToString) Then
                    Filter.Append(" AND ")
                End If
                Dim StrFilter As String = String.Format("[{0}] = '{1}'", rel.FieldName, Convert.ToString(KeyValue.FieldValue).Replace("'", "''"))
                Filter.Append(StrFilter)
            End If
        Next
        Return Filter.ToString
    End Function
    ''' <summary>
    ''' Walks up the Parent chain and returns the nearest ancestor whose exact type is
    ''' CTRL_TabularBookCapture, or Nothing once the top is reached; ctrl itself is never tested.
    ''' </summary>
    Private Function FindTabularBook(ctrl As Control) As CTRL_TabularBookCapture
        Try
            If ctrl IsNot Nothing Then
                If ctrl.Parent IsNot Nothing Then
                    If ctrl.Parent.GetType = GetType(CTRL_TabularBookCapture) Then
                        Return ctrl.Parent
                    Else
                        Return FindTabularBook(ctrl.Parent)
                    End If
                Else
                    Return Nothing
                End If
            End If
            Return Nothing
        Catch ex As Exception
            Throw New Exception(String.Format("FindTabularBook: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Collects the current header-row value of every distinct ParentFieldName used by any page
    ''' relation, in order of first appearance. Names that differ only in case are taken once; for
    ''' example, relations on CVE, cve and FOLIO yield two entries, CVE and FOLIO. Requires the
    ''' header to have a row 0; an empty header or a missing column throws.
    ''' </summary>
    Private Function GetHeaderKeysValues() As List(Of ParentKeyFieldValue)
        Try
            Dim KeysValues As New List(Of ParentKeyFieldValue)
            If IntegradorConfigInfo.Pages IsNot Nothing Then
            For Each Page As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info In IntegradorConfigInfo.Pages
                If Page.FieldsRelations IsNot Nothing Then
                    If Page.FieldsRelations.Count > 0 Then
                        For Each Rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In Page.FieldsRelations
                            Dim KeyValue As ParentKeyFieldValue = KeysValues.Find(Function(x) Not String.IsNullOrWhiteSpace(x.FieldName) AndAlso x.FieldName.Equals(Rel.ParentFieldName, StringComparison.OrdinalIgnoreCase))
                            If KeyValue Is Nothing Then
                                ' Reads row 0 of the header directly, so the value is whatever the
                                ' header row holds now, whether edited or not.
                                Dim FieldValue As Object = CtrL_BookCapture1.BookDoc.dtEnc(0)(Rel.ParentFieldName)
                                KeysValues.Add(New ParentKeyFieldValue With {.FieldName = Rel.ParentFieldName, .FieldValue = FieldValue})
                            End If
                        Next
                    End If
                End If
            Next
            End If
            Return KeysValues
        Catch ex As Exception
            Throw New Exception(String.Format("GetHeaderKeysValues: {0}", ex.Message))
        End Try
    End Function
    Private Sub SetRelationalKeys()
        Try
            If PagesList IsNot Nothing AndAlso PagesList.Count > 0 Then
                For Each Page In PagesList
                    SetRelationalKeys(Page)
                Next
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("SetRelationalKeys: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Reads the header keys again and writes them into a built page editor;
    ''' PageLayoutControlGroup_Shown calls it once an editor finishes loading. Pages with no editor
    ''' are ignored.
    ''' </summary>
    Private Sub SetRelationalKeys(Page As IntegratorPage)
        Try
            If Page Is Nothing OrElse Page.Editor Is Nothing Then
                Return
            End If
            Dim Claves As List(Of ParentKeyFieldValue) = GetHeaderKeysValues()
            Select Case Page.Editor.GetType
                Case GetType(CTRL_BookCapture)
                    Dim bookControl = TryCast(Page.Editor, CTRL_BookCapture)
                    SetRelationalKeys(bookControl, Page.IntegratorPageInfo, Claves)
                Case GetType(CTRL_TabularBookCapture)
                    Dim bookDetailControl = TryCast(Page.Editor, CTRL_TabularBookCapture)
                    SetRelationalKeys(bookDetailControl, Page.IntegratorPageInfo, Claves)
            End Select
        Catch ex As Exception
            Throw New Exception(String.Format("SetRelationalKeys: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Copies each parent key into the related column of a one-to-one document's single header row,
    ''' writing only values that differ. Relations whose parent is absent from ParentKeys are left
    ''' alone, and an empty header table changes nothing.
    ''' </summary>
    Private Sub SetRelationalKeys(ByRef BookCapture As CTRL_BookCapture, PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info, ParentKeys As List(Of ParentKeyFieldValue))
        Try
            If BookCapture Is Nothing OrElse BookCapture.BookDoc Is Nothing OrElse PageInfo Is Nothing Then Return
            If ParentKeys Is Nothing Then Return
            If BookCapture.BookDoc.dtEnc.Rows.Count > 0 Then

                For Each rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In PageInfo.FieldsRelations
                    ' The match ignores case, so a relation naming cve finds a key stored as CVE.
                    Dim parentKey As ParentKeyFieldValue = ParentKeys.Find(Function(x) Not String.IsNullOrWhiteSpace(x.FieldName) AndAlso x.FieldName.Equals(rel.ParentFieldName, StringComparison.OrdinalIgnoreCase))
                    If parentKey IsNot Nothing Then
                        If BookCapture.BookDoc.dtEnc.Rows.Count > 0 Then
                            Dim OldValue As Object = BookCapture.BookDoc.dtEnc(0)(rel.FieldName)
                            If Not Object.Equals(parentKey.FieldValue, OldValue) Then
                                BookCapture.BookDoc.dtEnc(0)(rel.FieldName) = parentKey.FieldValue
                            End If
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("SetRelationalKeys: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Same as the single-row overload, applied to every current (non-deleted) row of the grid's
    ''' DataTable. The grid's DataSource must be a DataTable, or the cast throws.
    ''' </summary>
    Private Sub SetRelationalKeys(ByRef TabularBookCapture As CTRL_TabularBookCapture, PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info, ParentKeys As List(Of ParentKeyFieldValue))
        Try
            If TabularBookCapture Is Nothing OrElse TabularBookCapture.BookGridControl.DataSource Is Nothing OrElse PageInfo Is Nothing Then Return
            If ParentKeys Is Nothing Then Return
            If TabularBookCapture IsNot Nothing Then
                Dim dataRows() As DataRow = CType(TabularBookCapture.BookGridControl.DataSource, DataTable).Select(String.Empty, String.Empty, DataViewRowState.CurrentRows)
                For Each DataRow As DataRow In dataRows
                    For Each rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In PageInfo.FieldsRelations
                        Dim parentKey As ParentKeyFieldValue = ParentKeys.Find(Function(x) Not String.IsNullOrWhiteSpace(x.FieldName) AndAlso x.FieldName.Equals(rel.ParentFieldName, StringComparison.OrdinalIgnoreCase))
                        If parentKey IsNot Nothing Then
                            Dim OldValue As Object = DataRow(rel.FieldName)
                            If Not Object.Equals(parentKey.FieldValue, OldValue) Then
                                DataRow(rel.FieldName) = parentKey.FieldValue
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("SetRelationalKeys: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Locks each header editor of a one-to-one page whose field is the child side of a relation,
    ''' matched by FieldName ignoring case. Locked editors are read-only and disabled, so the key
    ''' copied from the header cannot be typed over. Only direct children of HeaderPanel are
    ''' checked.
    ''' </summary>
    Private Sub SetReadOnlyRelationalFields(ByRef BookCapture As CTRL_BookCapture, PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info)
        Try
            If BookCapture Is Nothing OrElse BookCapture.objDocumentUI Is Nothing OrElse BookCapture.objDocumentUI.HeaderPanel Is Nothing Then Return
            If PageInfo Is Nothing Then Return
            For Each c As Control In BookCapture.objDocumentUI.HeaderPanel.Controls
                Dim CtrlBase As CTRL_BASE = TryCast(c, CTRL_BASE)
                If CtrlBase Is Nothing OrElse CtrlBase.Field Is Nothing Then
                    Continue For
                End If
                Dim Rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info = PageInfo.FieldsRelations.Find(Function(x) Not String.IsNullOrWhiteSpace(x.FieldName) AndAlso x.FieldName.Equals(CtrlBase.Field.FieldName, StringComparison.OrdinalIgnoreCase))
                If Rel IsNot Nothing Then
                    CtrlBase.Editor.Properties.ReadOnly = True
                    CtrlBase.Editor.Enabled = False
                End If
            Next
        Catch ex As Exception
            Throw New Exception("SetReadOnlyRelationalFields")
        End Try
    End Sub
    ''' <summary>
    ''' For each relation, finds the header control of the grid's capture form that is bound to the
    ''' child field and locks it the same way; relations with no matching control are skipped.
    ''' </summary>
    Private Sub SetReadOnlyRelationalFields(ByRef HeaderEditor As CTRL_TabularBookCapture, PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info)
        Try
            If HeaderEditor Is Nothing OrElse PageInfo Is Nothing Then Return
            For Each Rel As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info.CLS_FieldRelation_Info In PageInfo.FieldsRelations
                ' The TypeOf test comes before the cast, and AndAlso keeps entries that are not
                ' CTRL_BASE from reaching .Field.
                Dim HeaderControl As CTRL_BASE = HeaderEditor.CtrL_BookCaptureDoc.HeaderControls.Controls.Find(Function(x) TypeOf x Is CTRL_BASE AndAlso TryCast(x, CTRL_BASE).Field.FieldName.Equals(Rel.FieldName, StringComparison.OrdinalIgnoreCase))
                If HeaderControl IsNot Nothing Then
                    HeaderControl.Editor.Properties.ReadOnly = True
                    HeaderControl.Editor.Enabled = False
                End If
            Next
        Catch ex As Exception
            Throw New Exception(String.Format("SetReadOnlyRelationalFields: {0}", ex.Message))
        End Try
    End Sub
    Private Function FindControlByFieldName(ParentCtrl As Control, FieldName As String) As CTRL_BASE
        Try
            FindControlByFieldName = Nothing
            If ParentCtrl Is Nothing OrElse ParentCtrl.Controls Is Nothing OrElse ParentCtrl.Controls.Count <= 0 Then
                Return Nothing
            End If
            If String.IsNullOrWhiteSpace(FieldName) Then
                Return Nothing
            End If
            For Each ctrl As Control In ParentCtrl.Controls
                Dim CtrlBase As CTRL_BASE = TryCast(ctrl, CTRL_BASE)
                If CtrlBase Is Nothing Then
                    FindControlByFieldName = FindControlByFieldName(ctrl, FieldName)
                Else
                    If CtrlBase.Field IsNot Nothing Then
                        If Not String.IsNullOrWhiteSpace(CtrlBase.Field.FieldName) AndAlso CtrlBase.Field.FieldName.Equals(FieldName) Then
                            FindControlByFieldName = CtrlBase
                        End If
                    End If
                End If
                If FindControlByFieldName IsNot Nothing Then
                    Exit For
                End If
            Next
            Return FindControlByFieldName
        Catch ex As Exception
            Throw New Exception(String.Format("FindControlByFieldName: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' The value is returned as stored, so a column default keeps the key's type.
    ''' </summary>
    Private Function GetHeaderKeyValue(KeyFieldName As String) As Object
        Try
            ' Throws when the header has no row or no such column; the message is wrapped with the
            ' method name.
            Return CtrL_BookCapture1.BookDoc.dtEnc(0)(KeyFieldName)
        Catch ex As Exception
            Throw New Exception(String.Format("GetHeaderKeyValue: {0}", ex.Message))
        End Try
    End Function
    ''' <summary>
    ''' Hooks Editor_Leave on each header editor whose field name appears in the key snapshot, so
    ''' later edits to a parent key reach pages already loaded. Only direct children of HeaderPanel
    ''' are scanned, and an empty snapshot hooks nothing.
    ''' </summary>
    Private Sub AddKeyFieldsLeaveEvent()
        Try
            If OriginalKeyValues IsNot Nothing Then
                If OriginalKeyValues.Count > 0 Then
                    For Each c As Control In CtrL_BookCapture1.objDocumentUI.HeaderPanel.Controls
                        Dim CtrlBase As CTRL_BASE = TryCast(c, CTRL_BASE)
                        If CtrlBase Is Nothing OrElse CtrlBase.Field Is Nothing Then
                            Continue For
                        End If
                        If OriginalKeyValues.Exists(Function(x) x.FieldName = CtrlBase.Field.FieldName) Then
                            Dim EditorParent As Control = TryCast(CtrlBase.Editor, Control)
                            If EditorParent IsNot Nothing Then
                                AddHandler EditorParent.Leave, AddressOf Editor_Leave
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("AddKeyFieldsLeaveEvent: {0}", ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Creates the tab container inside the header's layout on its first call. Its fixed name lets
    ''' AddNewPagesInlayout find it after a saved layout is restored, and the active tab's header is
    ''' bold.
    ''' </summary>
    Private Sub AddTabbedPages()
        If TabbedPagesGroups Is Nothing Then
            TabbedPagesGroups = CtrL_BookCapture1.GeneralLayoutControl.AddTabbedGroup
            TabbedPagesGroups.Name = "GeneralIntegratorPages"
            TabbedPagesGroups.Padding = New DevExpress.XtraLayout.Utils.Padding(0)

            TabbedPagesGroups.AppearanceTabPage.HeaderActive.FontStyleDelta = FontStyle.Bold
        End If
    End Sub
    ''' <summary>
    ''' Turns the header book's details group into the first tab, so the header's own details sit
    ''' beside the pages; requires CtrL_BookCapture1 to be set.
    ''' </summary>
    Private Sub MoveDetailsIntoTabbedPages()
        If CtrL_BookCapture1.DetailsControlGroup IsNot Nothing Then
            AddTabbedPages()
            CtrL_BookCapture1.GeneralLayoutControl.Remove(CtrL_BookCapture1.DetailsControlGroup)
            TabbedPagesGroups.AddTabPage(CtrL_BookCapture1.DetailsControlGroup)
        End If
    End Sub
    Private Function CreatePage(PageInfo As CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorPage_Info) As IntegratorPage
        Dim PageGroup As New IntegratorPage
        With PageGroup
            .Padding = New DevExpress.XtraLayout.Utils.Padding(0)
            .Name = PROCNASA.Funciones.RemoveSpecialCharacters(PageInfo.Name) & "Group"
            .Text = PageInfo.Name
            .AllowCustomizeChildren = False
        End With
        Return PageGroup
    End Function
    ''' <summary>
    ''' Wraps an editor in a padding-free layout item whose name and caption come from Name with
    ''' special characters removed. An editor with no name is given one built the same way plus
    ''' "Control".
    ''' </summary>
    Private Function GetLayoutItem(ByVal Editor As Control, ByVal Name As String, ByVal Description As String, ByVal TextVisible As Boolean) As LayoutControlItem
        If Editor IsNot Nothing Then
            If String.IsNullOrWhiteSpace(Editor.Name) Then
                Editor.Name = PROCNASA.Funciones.RemoveSpecialCharacters(Name) & "Control"
            End If
        End If
        Dim _Item As New LayoutControlItem
        With _Item
            .Control = Editor
            .Padding = New DevExpress.XtraLayout.Utils.Padding(0)
            .Name = PROCNASA.Funciones.RemoveSpecialCharacters(Name) & "Item"
            .CustomizationFormText = PROCNASA.Funciones.RemoveSpecialCharacters(Name)
            .Text = PROCNASA.Funciones.RemoveSpecialCharacters(Name)
            .TextVisible = TextVisible
        End With
        Return _Item
    End Function
    ''' <summary>
    ''' Placeholder label sized to the host panel, with large light-grey text centred both ways. It
    ''' is shown in PanelEditor while a page editor loads and cleared when the editor arrives.
    ''' </summary>
    Private Function GetLoadingControl(Name As String, Text As String, ByVal Panel As Control) As LabelControl
        Dim label As New LabelControl
        With label
            .Name = PROCNASA.Funciones.RemoveSpecialCharacters(Name) & "label"
            .Text = Text
            .AutoSizeMode = LabelAutoSizeMode.None
            .Size = Panel.Size
            With .Appearance
                .FontSizeDelta = 12
                .ForeColor = Color.LightGray
                .Options.UseFont = True
                .Options.UseForeColor = True
                .Options.UseTextOptions = True
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
                .TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
            End With
        End With
        Return label
    End Function
    Private Function GetLoadingItem(Name As String, Caption As String) As LayoutControlItem
        Dim panel As New Panel
        Dim label As New LabelControl
        With label
            .Name = PROCNASA.Funciones.RemoveSpecialCharacters(Name) & "panel"
            .Text = Caption
            .Dock = DockStyle.Fill
            .AutoSizeMode = LabelAutoSizeMode.None
            With .Appearance
                .FontSizeDelta = 12
                .ForeColor = Color.LightGray
                .Options.UseFont = True
                .Options.UseForeColor = True
                .Options.UseTextOptions = True
                .TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            End With
        End With
        panel.Controls.Add(label)
        Return GetLayoutItem(panel, Name, "Panel de carga", False)
    End Function
    ''' <summary>
    ''' Runs after a saved layout is restored. It puts the tab container back when the restored
    ''' layout lacks it, and inserts each page missing from the layout items at its PagesList index,
    ''' capped at the current tab count. For example, with 2 tabs and a missing page at index 4, it
    ''' goes in at position 2. The tab that was selected stays selected.
    ''' </summary>
    Private Sub AddNewPagesInlayout()
        If TabbedPagesGroups IsNot Nothing Then
            If PagesList IsNot Nothing Then
                If PagesList.Count > 0 Then
                    ' FindByName tells whether the restored layout still holds the container; if
                    ' not, the existing instance is added back.
                    If CtrL_BookCapture1.GeneralLayoutControl.Items.FindByName(TabbedPagesGroups.Name) Is Nothing Then
                        CtrL_BookCapture1.GeneralLayoutControl.AddTabbedGroup(TabbedPagesGroups)
                    End If
                    Dim CurrentIndex As Integer = 0
                    Dim CurrentTabPage As LayoutGroup = TabbedPagesGroups.SelectedTabPage
                    For Each TabPage As IntegratorPage In PagesList
                        Try
                            If TabPage.IntegratorPageInfo IsNot Nothing Then
                                ' Looks for the page object itself among the layout's items.
                                Dim OtherItems As List(Of BaseLayoutItem) = CtrL_BookCapture1.GeneralLayoutControl.Items.Where(Function(x) x.Equals(TabPage)).ToList
                                If OtherItems Is Nothing OrElse OtherItems.Count <= 0 Then
                                    TabbedPagesGroups.InsertTabPage(Math.Max(0, Math.Min(TabbedPagesGroups.TabPages.Count, CurrentIndex)), TabPage)
                                End If
                            End If
                        Catch ex As Exception

                        Finally
                            ' Incremented in Finally so the index keeps following the PagesList
                            ' position even when an insert fails.
                            CurrentIndex += 1
                        End Try
                    Next
                    TabbedPagesGroups.SelectedTabPage = CurrentTabPage
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes from a layout every group and tabbed group that, checked recursively, hosts no
    ''' control; tab pages are first detached from their tabbed group. Integrator pages count as
    ''' filled while they carry page info, so unbuilt pages survive. Returns the number of items
    ''' removed.
    ''' </summary>
    Private Shared Function RemoveGroupsWithoutControls(LayoutControl As DevExpress.XtraLayout.LayoutControl) As Integer
        Dim GroupsToRemove As New List(Of DevExpress.XtraLayout.BaseLayoutItem)
        ' Candidates are gathered first and removed in a second pass, so Items is not changed
        ' while it is being enumerated.
        For Each GroupItem In LayoutControl.Items.Where(Function(x) x.IsGroup OrElse x.GetType = GetType(DevExpress.XtraLayout.TabbedControlGroup))
            If Not LayoutItemHasControls(GroupItem) Then
                GroupsToRemove.Add(GroupItem)
            End If
        Next
        For Each GroupItem As DevExpress.XtraLayout.BaseLayoutItem In GroupsToRemove
            If GroupItem.IsGroup Then
                Dim gp As DevExpress.XtraLayout.LayoutControlGroup = TryCast(GroupItem, DevExpress.XtraLayout.LayoutControlGroup)
                ' A page still inside a tabbed group is taken off its tab list before the item is
                ' removed from the layout.
                If gp.IsInTabbedGroup Then
                    gp.ParentTabbedGroup.RemoveTabPage(GroupItem)
                End If
            End If
            LayoutControl.Remove(GroupItem)
        Next
        Return GroupsToRemove.Count
    End Function
    ''' <summary>
    ''' Recursive test on exact runtime types. A tabbed group has controls if any tab page does, a
    ''' plain group if any child item does, an item if it has a Control, and an IntegratorPage if it
    ''' has IntegratorPageInfo. Any other type counts as empty.
    ''' </summary>
    Private Shared Function LayoutItemHasControls(BaseItem As DevExpress.XtraLayout.BaseLayoutItem) As Boolean
        If BaseItem.GetType = GetType(DevExpress.XtraLayout.TabbedControlGroup) Then
            Dim tbg As DevExpress.XtraLayout.TabbedControlGroup = TryCast(BaseItem, DevExpress.XtraLayout.TabbedControlGroup)
            For Each CtrlGroup As DevExpress.XtraLayout.LayoutControlGroup In tbg.TabPages
                If LayoutItemHasControls(CtrlGroup) Then
                    Return True
                End If
            Next
        ElseIf BaseItem.GetType = GetType(DevExpress.XtraLayout.LayoutControlGroup) Then
            Dim gp As DevExpress.XtraLayout.LayoutControlGroup = TryCast(BaseItem, DevExpress.XtraLayout.LayoutControlGroup)
            For Each CurrentItem As DevExpress.XtraLayout.BaseLayoutItem In gp.Items
                If LayoutItemHasControls(CurrentItem) Then
                    Return True
                End If
            Next
        ElseIf BaseItem.GetType = GetType(DevExpress.XtraLayout.LayoutControlItem) Then
            Dim lyItem As DevExpress.XtraLayout.LayoutControlItem = TryCast(BaseItem, DevExpress.XtraLayout.LayoutControlItem)
            If lyItem.Control IsNot Nothing Then
                Return True
            End If
        ElseIf BaseItem.GetType = GetType(IntegratorPage) Then
            Dim lyItem As IntegratorPage = TryCast(BaseItem, IntegratorPage)
            If lyItem IsNot Nothing Then
                If lyItem.IntegratorPageInfo IsNot Nothing Then
                    Return True
                End If
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Restores the layout saved for this form, layout control and IntegratorKey, then adds back
    ''' pages the saved layout lacks and prunes empty groups. Must run after LoadPages so PagesList
    ''' is filled. BeginUpdate and EndUpdate make the layout redraw once, and failures are shown
    ''' rather than thrown.
    ''' </summary>
    Private Sub RestoreLayout()
        Try
            CtrL_BookCapture1.GeneralLayoutControl.BeginUpdate()
            CLS_ControlsLayouts.RestoreLayout(Me.ParentForm.Name, CtrL_BookCapture1.GeneralLayoutControl.Name, IntegratorKey, CtrL_BookCapture1.GeneralLayoutControl)
            AddNewPagesInlayout()
            RemoveGroupsWithoutControls(CtrL_BookCapture1.GeneralLayoutControl)
        Catch ex As Exception
            MessageBox.Show(String.Format("RestoreLayout: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            CtrL_BookCapture1.GeneralLayoutControl.EndUpdate()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a page's editor the first time its tab is shown. A docked host panel showing a
    ''' loading label is placed in the group and LoadPageEditor runs on a worker task. After the
    ''' await, the panel is cleared and filled with the editor, whose inner layout is restored under
    ''' the page's group name and pruned, and the header keys are pushed into it. On error the group
    ''' is cleared and the message shown.
    ''' </summary>
    Private Async Sub PageLayoutControlGroup_Shown(ByVal sender As Object, ByVal e As EventArgs)
        Dim GroupItem As IntegratorPage = TryCast(sender, IntegratorPage)
        Try
            ' LoadingEditor stops overlapping loads, and an existing Editor stops a reload.
            If GroupItem IsNot Nothing AndAlso Not GroupItem.LoadingEditor Then
                If GroupItem.Editor Is Nothing Then
                    Try
                        GroupItem.LoadingEditor = True
                        If GroupItem.PanelEditor Is Nothing Then
                            Dim pnl As New DevExpress.XtraEditors.PanelControl
                            pnl.Name = PROCNASA.Funciones.RemoveSpecialCharacters(GroupItem.IntegratorPageInfo.Name) & "Item"
                            pnl.Dock = DockStyle.Fill
                            ' The host panel item is created once per page; later loads reuse
                            ' PanelEditor.
                            GroupItem.Add(GetLayoutItem(pnl, GroupItem.IntegratorPageInfo.Name, GroupItem.IntegratorPageInfo.Description, False))
                            GroupItem.PanelEditor = pnl
                        End If
                        GroupItem.PanelEditor.Controls.Add(GetLoadingControl(GroupItem.Name, "Cargando...", GroupItem.PanelEditor))

                        Dim LoadEditorTask As Task(Of Control) = Task.Factory.StartNew(Function() LoadPageEditor(GroupItem.IntegratorPageInfo))
                        ' In a WinForms handler, Await resumes on the UI thread, so the control
                        ' work below runs on the thread that owns the panel.
                        Await LoadEditorTask
                        ' The form may have closed while the editor was loading; then nothing is
                        ' placed.
                        If Not Me.IsDisposed Then
                            GroupItem.PanelEditor.Controls.Clear()
                            ' Result is Nothing when LoadPageEditor failed or found nothing; the
                            ' next line then throws and the outer Catch clears the group.
                            GroupItem.Editor = LoadEditorTask.Result
                            GroupItem.Editor.Dock = DockStyle.Fill

                            Dim CaptureBookControl As CTRL_BookCapture = TryCast(GroupItem.Editor, CTRL_BookCapture)
                            If CaptureBookControl IsNot Nothing Then
                                ' Each page's inner layout is saved under the page group's name,
                                ' so every page keeps its own arrangement.
                                CLS_ControlsLayouts.RestoreLayout(Me.ParentForm.Name, GroupItem.Name, Me.IntegratorKey, CaptureBookControl.GeneralLayoutControl)
                                RemoveGroupsWithoutControls(CaptureBookControl.GeneralLayoutControl)
                            End If

                            Dim DetailControl As CTRL_TabularBookCapture = TryCast(GroupItem.Editor, CTRL_TabularBookCapture)
                            If DetailControl IsNot Nothing Then
                                CLS_ControlsLayouts.RestoreLayout(Me.ParentForm.Name, GroupItem.Name, Me.IntegratorKey, DetailControl.CtrL_BookCaptureDoc.GeneralLayoutControl)
                                RemoveGroupsWithoutControls(DetailControl.CtrL_BookCaptureDoc.GeneralLayoutControl)
                            End If

                            ' Keys are read from the header now, not from the snapshot used for
                            ' the filter, so key edits made before the tab was opened still reach
                            ' the editor.
                            SetRelationalKeys(GroupItem)

                            If GroupItem.PanelEditor IsNot Nothing Then
                                GroupItem.PanelEditor.Controls.Add(GroupItem.Editor)
                            End If
                        End If
                    Finally
                        ' Reset only while the control is alive; later Shown events then do
                        ' nothing because Editor is already set.
                        If Not Me.IsDisposed Then
                            GroupItem.LoadingEditor = False
                        End If
                    End Try
                End If
            End If
        Catch ex As Exception
            If Not Me.IsDisposed Then
                If GroupItem IsNot Nothing Then
                    GroupItem.Clear()
                End If
                MessageBox.Show(String.Format("PageLayoutControlGroup_Shown: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

End Class
End Namespace
