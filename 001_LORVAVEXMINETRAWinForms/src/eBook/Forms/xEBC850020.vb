' Hosts an integrator capture control, hands it the integrator id, key and selected record on
' first activation, and offers ribbon buttons to save the document, save or reset the screen
' layout, and open notes. Setup runs once, guarded by bStart. bEnableEvents is cleared while a
' handler works, so other guarded handlers do nothing until it is restored. Layouts are stored per
' form Name, control or page name, and IntegratorKey. They cover the main capture layout, the
' buttons dock manager and each page editor that is a CTRL_BookCapture or CTRL_TabularBookCapture.
' Closing the form saves them unless design mode is on.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.eBOOK.Controls
Namespace eBOOK.Forms
''' <summary>
''' Clase de captura de integrador de documentos de libros
''' </summary>
''' <remarks></remarks>
Partial Public Class xEBC850020
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Capas
    Private IntegratorConfigBal As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorConfig_BAL
    Private IntegratorPageBAL As New CoreFoundation.eBOOK.BusinessLayer.InternalBooks.CLS_IntegratorPage_BAL

    Private IntegradorConfigInfo As New CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info

    Private BookSpecialEvents As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.BookSpecialEventInfo)
    ''' <summary>
    ''' Raised after a save only when the form's DialogResult is OK at that point; handlers receive
    ''' a plain EventArgs.
    ''' </summary>
    Public Event AfterEditFormSaved(ByVal e As EventArgs)

    ''' <summary>
    ''' Set by the caller before the form is activated; LoadIntegratorCapture overwrites it with the
    ''' value the control holds after LoadData.
    ''' </summary>
    Public Property IntegratorId As Integer
    Public Property IntegratorKey As String
    ''' <summary>
    ''' A value of zero or less is treated as a new record when the save permission is chosen in
    ''' VerifyPermissions.
    ''' </summary>
    Public Property SelectedId As Integer
    Public Property SelectedRow As DataRow

    Private Sub xEBC850020_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The status bar shows the form's Name, not its Text.
            FormNameBarStaticItem.Caption = Me.Name
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBC850020_Load: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub xEBC850020_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Setup runs on the first activation only; bStart is cleared at once, so later activations
        ' skip everything.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                ' Clearing the flag blocks the guarded ribbon handlers during setup; the Finally
                ' block restores it even when setup throws.
                bEnableEvents = False
                Try
                    DesignRibbonPageGroup.Visible = CoreFoundation.eBook.ModFunciones.DesignMode

                    ' Permissions are checked before the control loads its data, so the save
                    ' button state is settled first.
                    VerifyPermissions()

                    LoadIntegratorCapture()

                Catch ex As Exception
                    MessageBox.Show(String.Format("xEBC850020_Activated: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Finally
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Evento de captura de doumento
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GuardarBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles GuardarBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' If Save throws, the Catch shows the message and no event is raised; otherwise
                ' the event depends only on DialogResult.
                CtrL_IntegratorCapture1.Save()
                If Me.DialogResult = Windows.Forms.DialogResult.OK Then
                    RaiseEvent AfterEditFormSaved(New EventArgs)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("GuardarBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub SaveDesignBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles SaveDesignBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                ' Nothing is written unless the user answers Yes.
                If MessageBox.Show("¿Guardar configuración de diseño?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    saveLayout()
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("SaveDesignBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub ResetDesignBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles ResetDesignBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If MessageBox.Show("¿Restaurar configuración de diseño?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    Try
                        ' Layout and painting are suspended on the main layout control so the
                        ' reset does not redraw step by step; the Finally block resumes both even
                        ' if a reset fails.
                        CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl.SuspendLayout()
                        CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl.BeginUpdate()

                        ' Stored layouts for the main layout control and the dock manager are
                        ' deleted under the same keys saveLayout writes, then the main control
                        ' returns to its default arrangement.
                        Common.Classes.CLS_ControlsLayouts.ResetLayout(Name, CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl.Name, IntegratorKey)
                        Common.Classes.CLS_ControlsLayouts.ResetLayout(Name, "ButtonsDockManager", IntegratorKey)
                        CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl.RestoreDefaultLayout()

                        ' Each page's stored layout is deleted by page name; an editor may match
                        ' either capture type, and both checks run on their own.
                        If CtrL_IntegratorCapture1.PagesList IsNot Nothing AndAlso CtrL_IntegratorCapture1.PagesList.Count > 0 Then
                            For Each Page In CtrL_IntegratorCapture1.PagesList
                                Common.Classes.CLS_ControlsLayouts.ResetLayout(Name, Page.Name, IntegratorKey)
                                Dim CTRL_Cap As CTRL_BookCapture = TryCast(Page.Editor, CTRL_BookCapture)
                                If CTRL_Cap IsNot Nothing Then
                                    CTRL_Cap.GeneralLayoutControl.RestoreDefaultLayout()
                                End If

                                Dim D_Cap2 As CTRL_TabularBookCapture = TryCast(Page.Editor, CTRL_TabularBookCapture)
                                If D_Cap2 IsNot Nothing Then
                                    D_Cap2.CtrL_BookCaptureDoc.GeneralLayoutControl.RestoreDefaultLayout()
                                End If

                            Next
                        End If
                    Finally
                        CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl.EndUpdate()
                        CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl.ResumeLayout(True)
                    End Try
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("SaveDesignBarButtonItem_ItemClick: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub xEBC850020_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Outside design mode the layout is saved silently on close; in design mode it is saved
        ' only through the save design button.
        If Not CoreFoundation.eBook.ModFunciones.DesignMode Then
            saveLayout()
        End If
    End Sub

    Private Sub NotasBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles NotasBarButtonItem.ItemClick
        ' Notes open only when both the integrator control and its inner capture control exist.
        If CtrL_IntegratorCapture1 IsNot Nothing AndAlso CtrL_IntegratorCapture1.CtrL_BookCapture1 IsNot Nothing Then
            CtrL_IntegratorCapture1.CtrL_BookCapture1.Notas()
        End If
    End Sub

    Private Sub LoadIntegratorCapture()
        ' The control receives the ribbon and the identifiers before LoadData. The id and key are
        ' then read back, so saveLayout and the reset use the same key the control loaded with.
        CtrL_IntegratorCapture1.ParentRibbonControl = RibbonControl
        CtrL_IntegratorCapture1.IntegratorId = IntegratorId
        CtrL_IntegratorCapture1.IntegratorKey = IntegratorKey
        CtrL_IntegratorCapture1.SelectedId = SelectedId
        CtrL_IntegratorCapture1.LoadData()
        IntegratorId = CtrL_IntegratorCapture1.IntegratorId
        IntegratorKey = CtrL_IntegratorCapture1.IntegratorKey

    End Sub
    ''' <summary>
    ''' Verifica permisos globales para guardar el integrador
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub VerifyPermissions()
        Try
            ' Global permissions for "INTEGRADOR" and the control's OptionKey are fetched only
            ' when none were assigned already.
            If CtrL_IntegratorCapture1.Permissions Is Nothing Then
                CtrL_IntegratorCapture1.Permissions = PROCNASA.Classes.CLS_PERMISOS.GetGlobalPermissions("INTEGRADOR", CtrL_IntegratorCapture1.OptionKey)
            End If

            ' When permission 3 is present, the save button is left as it was. Otherwise a new
            ' record (SelectedId <= 0) needs permission 0 and an existing one needs permission 1.
            ' For example, SelectedId = 0 with permission 0 but not 1 enables the button.
            If Not CtrL_IntegratorCapture1.Permissions.HasPermission(3) Then
                If (SelectedId <= 0 AndAlso CtrL_IntegratorCapture1.Permissions.HasPermission(0)) _
                    OrElse (SelectedId > 0 AndAlso CtrL_IntegratorCapture1.Permissions.HasPermission(1)) Then

                    GuardarBarButtonItem.Enabled = True
                    GuardarBarButtonItem.Visibility = BarItemVisibility.Always

                End If

            End If

            ' Only links with an item whose visibility is Always or OnlyInRuntime count as
            ' visible; links without an item are ignored.
            Dim GeneralRibbonPageGroupVisibleItemlinks = (From x As BarItemLink In GeneralRibbonPageGroup.ItemLinks
                                   Where x.Item IsNot Nothing AndAlso (x.Item.Visibility = BarItemVisibility.Always OrElse x.Item.Visibility = BarItemVisibility.OnlyInRuntime)).ToList()

            ' The general group is hidden when none of its buttons would show, so no empty group
            ' appears in the ribbon.
            If GeneralRibbonPageGroupVisibleItemlinks Is Nothing OrElse GeneralRibbonPageGroupVisibleItemlinks.Count <= 0 Then
                GeneralRibbonPageGroup.Visible = False
            End If
        Catch ex As Exception
            ' The message gets this method's prefix, so the Activated handler shows
            ' "xEBC850020_Activated: VerifyPermissions: …".
            Throw New Exception(String.Format("VerifyPermissions: {0}", ex.Message))
        End Try
    End Sub

    Public Sub saveLayout()
        ' The main layout and the dock manager are stored under the form Name, a control name and
        ' IntegratorKey, the same keys the reset handler clears.
        Common.Classes.CLS_ControlsLayouts.SaveLayout(Name, CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl.Name, IntegratorKey, CtrL_IntegratorCapture1.CtrL_BookCapture1.GeneralLayoutControl)
        Common.Classes.CLS_ControlsLayouts.SaveLayout(Name, "ButtonsDockManager", IntegratorKey, CtrL_IntegratorCapture1.ButtonsDockManager)

        If CtrL_IntegratorCapture1.PagesList IsNot Nothing AndAlso CtrL_IntegratorCapture1.PagesList.Count > 0 Then
            For Each Page In CtrL_IntegratorCapture1.PagesList
                ' Pages with no editor are skipped; the rest are saved under their page name, by
                ' whichever capture type the editor matches.
                If Page.Editor Is Nothing Then Continue For
                Dim CTRL_Cap As CTRL_BookCapture = TryCast(Page.Editor, CTRL_BookCapture)
                If CTRL_Cap IsNot Nothing Then
                    Common.Classes.CLS_ControlsLayouts.SaveLayout(Name, Page.Name, IntegratorKey, CTRL_Cap.GeneralLayoutControl)
                End If

                Dim D_Cap2 As CTRL_TabularBookCapture = TryCast(Page.Editor, CTRL_TabularBookCapture)
                If D_Cap2 IsNot Nothing Then
                    Common.Classes.CLS_ControlsLayouts.SaveLayout(Name, Page.Name, IntegratorKey, D_Cap2.CtrL_BookCaptureDoc.GeneralLayoutControl)
                End If

            Next
        End If
    End Sub

End Class
End Namespace
