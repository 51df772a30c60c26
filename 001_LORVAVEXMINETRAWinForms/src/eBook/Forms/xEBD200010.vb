' Lists the accounting systems in a grid and drives every per-system action from the focused row:
' adding, editing, viewing and deleting through dialog forms, monthly opening and closing,
' launching reports, creating the relation book, and installing or removing a generated menu tree.
' LoadData is the single refresh point; it rebinds the grid and its lookup editors and is called
' again after each dialog that can change a system. Most handlers share the bEnableEvents flag as
' a re-entrancy guard, clearing it on entry and restoring it in Finally. The SplashScreenManager1
' wait form is opened and closed around long steps, and every Finally that uses it closes it if it
' is still visible, so an exception never leaves it on screen. Success messages for menu install
' and uninstall are raised as exceptions so that the same Catch block displays them.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Grid rows are the CLS_AccountingSystemInfo objects bound by LoadData. The focused row can
''' therefore be read either as an entity (install, uninstall) or by column value (IdGridColumn for
''' the system Id, IdCapturaContableGridColumn for the capture configuration).
''' </summary>
Public Class xEBD200010

#Region "Form Events ------------------------------------------------------------------------"
    ''' <summary>
    ''' Runs the initial load once. bStart is cleared before the work so that a Load raised again
    ''' during it is ignored, and bEnableEvents is cleared so that guarded handlers do nothing while
    ''' data loads. Both flags, the status text and the cursor are restored in Finally even when
    ''' LoadData throws; the error is shown as an information box and the form stays open.
    ''' </summary>
    Private Sub xEBD200010_Load(sender As Object, e As EventArgs) Handles Me.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                SetProgramMessage("Obteniendo informacion de sistemas contables.")
                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                ' Opens the grid's search panel before the data arrives so the list can be
                ' filtered as soon as it appears.
                SystemGridView.ShowFindPanel()
                Try
                    LoadData()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens xEBD210010 with no entity set, then reloads after it closes whatever its result, so a
    ''' newly saved system appears in the grid.
    ''' </summary>
    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        Using DialogForm As New xEBD210010
            DialogForm.ShowDialog()
            LoadData()
        End Using
    End Sub
    ''' <summary>
    ''' Reads the focused row's Id, fetches a fresh entity from CLS_AccountingSystemBAL instead of
    ''' using the grid object, and hands it to xEBD210010 with IsEditing set to True. The grid is
    ''' reloaded after the dialog closes.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        Try
            ' Each focused-row handler checks GetFocusedRow first, so with an empty grid it does
            ' nothing.
            If SystemGridView.GetFocusedRow IsNot Nothing Then
                Dim AccountingSystemId As Integer = SystemGridView.GetFocusedRowCellValue(IdGridColumn)
                Dim AccountingSystemBAL As New CLS_AccountingSystemBAL
                Dim AccountingSystemInfo As New CLS_AccountingSystemInfo
                AccountingSystemInfo = AccountingSystemBAL.GetEntityObjects(AccountingSystemId)
                Using DialogForm As New xEBD210010
                    DialogForm.AccountingSystemInfo = AccountingSystemInfo
                    DialogForm.IsEditing = True
                    DialogForm.ShowDialog()
                    LoadData()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Opens xEBD160010 modally with no reload afterwards; the catalog lookups bound in LoadData
    ''' refresh only on the next LoadData call.
    ''' </summary>
    Private Sub CatalagosBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CatalagosBarButtonItem.ItemClick
        Using DialogForm As New xEBD160010
            DialogForm.ShowDialog()
        End Using
    End Sub
    ''' <summary>
    ''' Guarded by bEnableEvents so that a second click during the dialog is ignored. The value
    ''' passed is the focused row's capture configuration Id (IdCapturaContableGridColumn), not the
    ''' system Id, and xEBC790010 receives it through ConfigurationId.
    ''' </summary>
    Private Sub ExecuteBarButtonItem_ItemClick_1(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExecuteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If SystemGridView.GetFocusedRow IsNot Nothing Then
                    Dim ConfigurationId As Integer = SystemGridView.GetFocusedRowCellValue(IdCapturaContableGridColumn)
                    Using DialogForm As New xEBC790010
                        DialogForm.ConfigurationId = ConfigurationId
                        DialogForm.ShowDialog()
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}: {1}", "ExecuteBarButtonItem_ItemClick", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Deletion asks for confirmation first. The grid reloads only when Delete returns a value
    ''' above zero; a result of 0 leaves the list unchanged and shows no message.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If SystemGridView.GetFocusedRow IsNot Nothing Then
                    If MessageBox.Show("Confirma que desea eliminar el registro seleccionado,", "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        Dim Id As Integer = SystemGridView.GetFocusedRowCellValue(IdGridColumn)
                        Dim AccountingSystemBAL As New CLS_AccountingSystemBAL
                        Dim Result As Integer = AccountingSystemBAL.Delete(Id)
                        If Result > 0 Then
                            MessageBox.Show("Se ha eliminado el registro correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            LoadData()
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Uses the same lookup and dialog as the edit button, but IsEditing keeps its default, so
    ''' xEBD210010 receives the entity without the editing flag. The grid still reloads afterwards.
    ''' </summary>
    Private Sub SystemGridView_DoubleClick(sender As Object, e As EventArgs) Handles SystemGridView.DoubleClick
        If SystemGridView.GetFocusedRow IsNot Nothing Then
            Dim AccountingSystemId As Integer = SystemGridView.GetFocusedRowCellValue(IdGridColumn)
            Dim AccountingSystemBAL As New CLS_AccountingSystemBAL
            Dim AccountingSystemInfo As New CLS_AccountingSystemInfo
            AccountingSystemInfo = AccountingSystemBAL.GetEntityObjects(AccountingSystemId)
            Using DialogForm As New xEBD210010
                DialogForm.AccountingSystemInfo = AccountingSystemInfo
                DialogForm.ShowDialog()
                LoadData()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Opens xEBD220010 for the focused system with TipoDeProceso set to "CIERRE". The opening
    ''' handler below differs only in passing "APERTURA", so one dialog serves both processes,
    ''' distinguished only by that string.
    ''' </summary>
    Private Sub CierreBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CierreBarButtonItem.ItemClick
        If SystemGridView.GetFocusedRow IsNot Nothing Then
            Using DialogForm As New xEBD220010
                Dim AccountingSystemBAL As New CLS_AccountingSystemBAL
                Dim AccountingSystem As New CLS_AccountingSystemInfo
                Dim AccountingSystemId As Integer = SystemGridView.GetFocusedRowCellValue(IdGridColumn)
                AccountingSystem = AccountingSystemBAL.GetEntityObjects(AccountingSystemId)
                With DialogForm
                    .TipoDeProceso = "CIERRE"
                    .AccountingSystemInfo = AccountingSystem
                    .ShowDialog()
                End With
            End Using
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the closing handler with TipoDeProceso "APERTURA". Neither handler reloads the grid.
    ''' </summary>
    Private Sub OpenBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles OpenBarButtonItem.ItemClick
        If SystemGridView.GetFocusedRow IsNot Nothing Then
            Using DialogForm As New xEBD220010
                Dim AccountingSystemBAL As New CLS_AccountingSystemBAL
                Dim AccountingSystem As New CLS_AccountingSystemInfo
                Dim AccountingSystemId As Integer = SystemGridView.GetFocusedRowCellValue(IdGridColumn)
                AccountingSystem = AccountingSystemBAL.GetEntityObjects(AccountingSystemId)
                With DialogForm
                    .TipoDeProceso = "APERTURA"
                    .AccountingSystemInfo = AccountingSystem
                    .ShowDialog()
                End With
            End Using
        End If
    End Sub
    ''' <summary>
    ''' One handler serves fourteen report buttons and picks the report by the clicked item's Name,
    ''' so renaming a bar item drops it out of the Select Case. An unmatched name leaves ReportInfo
    ''' as the newly created instance, and that instance's Id is what PerformReport receives.
    ''' </summary>
    Private Sub RportBalanzaBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RportBalanzaBarButtonItem.ItemClick, BalanzaAnualBarButtonItem.ItemClick, PolizasxFechaBarButtonItem.ItemClick, PolizasxFechaResumidoBarButtonItem.ItemClick, AuxMensualBarButtonItem.ItemClick, AuxAnualBarButtonItem.ItemClick, AuxiliarMensualDeptoNivelBarButtonItem.ItemClick, AuxiliarMensualDeptoBarButtonItem.ItemClick, AuxiliarAnualDeptoBarButtonItem.ItemClick, AuxiliarAnualDeptoNivelBarButtonItem.ItemClick, PolizasxFechaResumenDeptoBarButtonItem.ItemClick, EstadoDeResultadosBarButtonItem.ItemClick, EstadoDeResultadosxDeptoBarButtonItem.ItemClick, BalanceGeneralBarButtonItem.ItemClick
        Try
            If SystemGridView.GetFocusedRow IsNot Nothing Then
                SplashScreenManager1.ShowWaitForm()
                Me.Cursor = Cursors.WaitCursor
                Dim Id As Integer = SystemGridView.GetFocusedRowCellValue(IdGridColumn)
                Dim AccountinSystemBAL As New CLS_AccountingSystemBAL
                Dim AccountingSystemInfo As New CLS_AccountingSystemInfo
                Dim ReportInfo As New CLS_ReportInfo
                Dim ReportBAL As New CLS_ReportBAL
                Dim oReport As New CLS_Report
                Dim BookBAL As New CLS_Book
                Dim PolicyBAL As New CLS_PolizaBAL(AccountingSystemInfo.IdBookPolizas)
                Dim BookInfo As New CLS_BookInfo
                SplashScreenManager1.SetWaitFormDescription("Cargamos la configuración del reporte...")
                ' The focused system's entity supplies the report Ids. Each case below maps one
                ' button to one of its report Id properties; for example,
                ' BalanzaAnualBarButtonItem reads IdBalanzaComprobacionAnual.
                AccountingSystemInfo = AccountinSystemBAL.GetEntityObjects(Id)
                Select Case e.Item.Name
                    Case "RportBalanzaBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdBalanzaComprobacion)
                    Case "BalanzaAnualBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdBalanzaComprobacionAnual)
                    Case "BalanceGeneralBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdBalanceGeneral)
                    Case "EstadoDeResultadosBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdEstadoResultados)
                    Case "EstadoDeResultadosxDeptoBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdEstadoResultadosxDepto)
                    Case "PolizasxFechaBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdPolizasPorFecha)
                    Case "PolizasxFechaResumidoBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdPolizasXFechaResumen)
                    Case "PolizasxFechaResumenDeptoBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdPolizasXFechaResumenDepto)
                    Case "AuxMensualBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdAuxMensual)
                    Case "AuxiliarMensualDeptoBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdAuxiliarMensualDepto)
                    Case "AuxiliarMensualDeptoNivelBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdAuxiliarMensualDeptoNivel)
                    Case "AuxAnualBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdAuxAnual)
                    Case "AuxiliarAnualDeptoBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdAuxiliarAnualDepto)
                    Case "AuxiliarAnualDeptoNivelBarButtonItem"
                        ReportInfo = ReportBAL.GetReport(AccountingSystemInfo.IdAuxiliarAnualDeptoNivel)
                End Select
                SplashScreenManager1.SetWaitFormDescription("Ejecutando el reporte...")
                ' Closing the wait form before PerformReport keeps it from covering what the
                ' report shows, so the description set just above is visible only briefly.
                SplashScreenManager1.CloseWaitForm()
                ' Runs the selected report with an empty ArrayList and 0 as the remaining
                ' arguments.
                oReport.PerformReport(ReportInfo.Id, New ArrayList, 0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Closes the wait form only when an exception skipped the normal close above; on the
            ' success path it is already hidden.
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
            SetProgramMessage("")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Installs the generated menu for the focused system. The focused row is the bound
    ''' CLS_AccountingSystemInfo itself, so no database lookup happens here, and the new instance
    ''' created above is replaced by that assignment.
    ''' </summary>
    Private Sub InstallBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles InstallBarButtonItem.ItemClick
        Try
            Dim AccountingSystem As New CLS_AccountingSystemInfo
            If SystemGridView.GetFocusedRow IsNot Nothing Then
                AccountingSystem = SystemGridView.GetFocusedRow
                CreateAccountingSistemMenu(AccountingSystem)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub UnInstallBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles UnInstallBarButtonItem.ItemClick
        Try
            Dim AccountingSystem As New CLS_AccountingSystemInfo
            If SystemGridView.GetFocusedRow IsNot Nothing Then
                AccountingSystem = SystemGridView.GetFocusedRow
                With AccountingSystem
                    Dim Result As Boolean = DeleteAccountingSystem(AccountingSystem)
                    If Result Then
                        ' A True result from DeleteAccountingSystem is reported by throwing an
                        ' exception whose message names the system, and the Catch below displays
                        ' it. When the result is False, nothing is shown.
                        Throw New Exception(String.Format("El sistema {0} se ha eliminado del menu. ", .Nombre))
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    ''' <summary>
    ''' Opens xEBC800010 modally without reading the grid, so it works with or without a focused
    ''' row.
    ''' </summary>
    Private Sub CapturaContableBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles CapturaContableBarButtonItem.ItemClick
        Using DialogForm As New xEBC800010
            DialogForm.ShowDialog()
        End Using
    End Sub
    ''' <summary>
    ''' Opens the account–department relation book for the focused system, creating it first when
    ''' the system has none. A BookRelacionCuentaDepto of 0 means no book yet. The user must confirm
    ''' creation, and declining keeps the value at 0, so the dialog at the end is skipped. A system
    ''' Id that returns Nothing is reported through the Catch.
    ''' </summary>
    Private Sub RelCuentaDeptoBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles RelCuentaDeptoBarButtonItem.ItemClick
        Dim Method_Name As String = String.Format("{0}.{1}", Name, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If SystemGridView.GetFocusedRow IsNot Nothing Then
                    SetProgramMessage("Intentando abrir el book relacional...")
                    SplashScreenManager1.ShowWaitForm()
                    Dim AccountingSystemId As Integer = SystemGridView.GetFocusedRowCellValue(IdGridColumn)
                    SplashScreenManager1.SetWaitFormDescription("Obtenemos la información del sistema contable...")
                    Dim AccountingSystemBAL As New CLS_AccountingSystemBAL
                    Dim AccountingSystemInfo As New CLS_AccountingSystemInfo
                    AccountingSystemInfo = AccountingSystemBAL.GetEntityObjects(AccountingSystemId)
                    If AccountingSystemInfo IsNot Nothing Then
                        If AccountingSystemInfo.BookRelacionCuentaDepto = 0 Then
                            If MessageBox.Show(String.Format("No tenía un book de relacion de Cuenta-Departamento. Al crear un book relacional, se valida que use solo los departamentos y las cuentas especificados en esta relación. {0}{0}¿Confirma que desea usar un book de relación Cuenta-Departamento?", System.Environment.NewLine), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                SplashScreenManager1.SetWaitFormDescription("Obtenemos la información de los catálogos...")
                                Dim CatalogoBAL As New CLS_CatalogoConfigBAL
                                Dim CatalogoContableInfo As CLS_CatalogoConfigInfo = CatalogoBAL.GetEntityObject(AccountingSystemInfo.IdCatalogoCuentas)
                                Dim CatalogoDeptosInfo As CLS_CatalogoConfigInfo = CatalogoBAL.GetEntityObject(AccountingSystemInfo.IdCatalogoDeptos)
                                Dim BookBAL As New CLS_Book
                                ' Builds the relation book structure from the system's Clave and
                                ' both catalog codes, each suffixed with "-CuentaContable" (a
                                ' catalog Code of "CTA" yields "CTA-CuentaContable"). It then
                                ' creates the book and stores the returned book Id on the entity.
                                AccountingSystemInfo.BookRelacionCuentaDepto = BookBAL.CreateBook(New CLS_CuentaContableBAL().GetRelacionCuentaDeptoBookStructure("Minetra", AccountingSystemInfo.Clave, String.Format("{0}-CuentaContable", CatalogoContableInfo.Code), String.Format("{0}-CuentaContable", CatalogoDeptosInfo.Code)))
                                SplashScreenManager1.SetWaitFormDescription("Actualizamos la información del sistema contable con su id de book creado...")
                                ' The new book Id is saved before the help fields are added. If a
                                ' later step throws, the saved Id is already non-zero, so the next
                                ' click skips creation and opens the existing book.
                                AccountingSystemBAL.Save(AccountingSystemInfo)
                                SplashScreenManager1.SetWaitFormDescription("Les agregamos la ayuda de Cuentas...")
                                Dim Poliza As New CLS_PolizaBAL(AccountingSystemInfo.IdBookPolizas)
                                ' Attaches field help to the relation book through the poliza
                                ' book's AyudaCampo_CuentaNivel8: first CveCtaContable against the
                                ' accounts catalog name, then CveDepartamento against the
                                ' departments catalog name.
                                Poliza.AyudaCampo_CuentaNivel8(BookBAL.GetBookName(AccountingSystemInfo.BookRelacionCuentaDepto), "CveCtaContable", String.Format("{0}-CuentaContable", CatalogoContableInfo.Code))
                                SplashScreenManager1.SetWaitFormDescription("Les agregamos la ayuda de Cuentas...")
                                Poliza.AyudaCampo_CuentaNivel8(BookBAL.GetBookName(AccountingSystemInfo.BookRelacionCuentaDepto), "CveDepartamento", String.Format("{0}-CuentaContable", CatalogoDeptosInfo.Code))
                            End If
                        End If
                        ' Checked apart from the creation branch so that both an existing book and
                        ' one created just now reach the dialog. The wait form is closed first
                        ' because xEBD240010 is shown modally.
                        If AccountingSystemInfo.BookRelacionCuentaDepto > 0 Then
                            SplashScreenManager1.SetWaitFormDescription("Abrimos el book relacional...")
                            SplashScreenManager1.CloseWaitForm()
                            Using DialogForm As New xEBD240010
                                DialogForm.AccountingSystemInfo = AccountingSystemInfo
                                DialogForm.ShowDialog()
                            End Using
                        End If
                    Else
                        Throw New Exception(String.Format("No fue posible encontrar el sistema contable con id [{0}]", AccountingSystemId))
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("{0}: {1}", "SearchBarButtonItem_ItemClick", ex.Message))
            Finally
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region

#Region "Methods And Functions --------------------------------------------------------------"

    ''' <summary>
    ''' Refreshes everything the grid displays. It binds the system list as the data source, then
    ''' sets up lookup editors that turn the stored Ids in the catalog, book and
    ''' capture-configuration columns into display names. It is called after each dialog that can
    ''' change a system, so everything it binds is rebuilt each time.
    ''' </summary>
    Private Sub LoadData()
        Dim AccountingSystemBAL As New CLS_AccountingSystemBAL
        Dim AccountingSystemInfoList As New List(Of CLS_AccountingSystemInfo)
        AccountingSystemInfoList = AccountingSystemBAL.GetEntityObjects()
        ' BestFitColumns runs after the new data source is bound so the column widths match the
        ' reloaded rows.
        SystemGridControl.DataSource = AccountingSystemInfoList
        SystemGridView.BestFitColumns()
        Dim CatalogoConfigBAL As New CLS_CatalogoConfigBAL
        Dim Catalogos As DataTable = CatalogoConfigBAL.GetEntityObject()
        ' Both catalog lookups share one DataTable keyed by NUM_DOC and showing Name, so a catalog
        ' Id in either column resolves to the same catalog name.
        CatalagoContableRepositoryItemLookUpEdit.DataSource = Catalogos
        CatalagoContableRepositoryItemLookUpEdit.ValueMember = "NUM_DOC"
        CatalagoContableRepositoryItemLookUpEdit.DisplayMember = "Name"
        CatalagodeptosRepositoryItemLookUpEdit.DataSource = Catalogos
        CatalagodeptosRepositoryItemLookUpEdit.ValueMember = "NUM_DOC"
        CatalagodeptosRepositoryItemLookUpEdit.DisplayMember = "Name"
        Dim BooksBAL As New CLS_Book
        Dim Books As DataTable = BooksBAL.GetSimpleHelpTable
        ' Both book lookups share the help table, matching cve_bloq to the stored book Id and
        ' showing des_bloq.
        BookPolizasRepositoryItemLookUpEdit.DataSource = Books
        BookPolizasRepositoryItemLookUpEdit.ValueMember = "cve_bloq"
        BookPolizasRepositoryItemLookUpEdit.DisplayMember = "des_bloq"
        BookSaldosRepositoryItemLookUpEdit.DataSource = Books
        BookSaldosRepositoryItemLookUpEdit.ValueMember = "cve_bloq"
        BookSaldosRepositoryItemLookUpEdit.DisplayMember = "des_bloq"
        Dim PolicyBAL As New CLS_PolicyBAL
        Dim ConfigList As New List(Of CLS_PolicyConfigInfo)
        ConfigList = PolicyBAL.GetAllConfigurations
        ' The capture configuration column resolves its Id against the list of policy
        ' configurations, matching on Id and showing Name.
        CapturaContableRepositoryItemLookUpEdit.DataSource = ConfigList
        CapturaContableRepositoryItemLookUpEdit.ValueMember = "Id"
        CapturaContableRepositoryItemLookUpEdit.DisplayMember = "Name"
    End Sub
    ''' <summary>
    ''' Hands menu removal to CLS_MENU.DeleteSatelliteMenu using the system's Clave, the key every
    ''' menu entry is created with, and returns its Boolean result unchanged.
    ''' </summary>
    Private Function DeleteAccountingSystem(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As Boolean
        Dim MenuBAL As New CLS_MENU
        Return MenuBAL.DeleteSatelliteMenu(AccountingSystemInfo.Clave)
    End Function
    ''' <summary>
    ''' Builds the system's menu tree under a root item named after the system, tagging every item
    ''' and option with .Clave. When a root with that program code already exists, it deletes the
    ''' old tree and calls itself again so the rebuild starts from an empty slot. Messages,
    ''' including success, reach the user through the single Catch, and the returned string is only
    ''' ever assigned from that recursive call.
    ''' </summary>
    Private Function CreateAccountingSistemMenu(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As String
        Dim Result As String = Nothing
        Try
            With AccountingSystemInfo
                SplashScreenManager1.ShowWaitForm()
                ' Shows the system name in upper case in the wait form caption while the menu is
                ' built.
                SplashScreenManager1.SetWaitFormCaption(String.Format("Creando menu {0}", .Nombre.ToUpper))
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")
                Dim MenuInfo As New CLS_MenuInfo
                ' The search key is the program code Clave with ParentId 0, meaning a root item
                ' for this system; any match means the menu is already installed.
                MenuInfo.ProgramCode = .Clave
                MenuInfo.ParentId = 0
                Dim MenuBAL As New CLS_MENU
                Dim MenuInfoList As List(Of CLS_MenuInfo) = MenuBAL.FindBy(MenuInfo)
                If MenuInfoList Is Nothing OrElse MenuInfoList.Count = 0 Then

                    ' CreateMenuItem returns the new item's Id, which becomes the parent for the
                    ' next level. The tree is root > Configuración > Configuración Básica, root >
                    ' Operación > Diaria and Mensual > Presupuesto, and root > Reportes >
                    ' Operativos, Gerenciales and Exclusivos del Cliente.
                    Dim MenuId As Integer = MenuBAL.CreateMenuItem(0, .Nombre, "", .Clave)

                    Dim BookBAL As New CLS_Book
                    Dim ConfigurationId As Integer

                    'CONFIGRACION
                    ConfigurationId = MenuBAL.CreateMenuItem(MenuId, "Configuración", "", .Clave)

                    Dim ConfigurationBasicId As Integer = MenuBAL.CreateMenuItem(ConfigurationId, "Configuración Básica", "", .Clave)

                    ' ARBOL options point at the tree configuration that GetTreeId resolves from
                    ' the catalog Id, not at the catalog Id itself. Icons are stored as PNG byte
                    ' arrays.
                    MenuBAL.CreateMenuOption(ConfigurationBasicId, "Catálogo de Cuentas", "", "ARBOL", GetTreeId(.IdCatalogoCuentas), LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.File_Documents_Search, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(ConfigurationBasicId, "Catálogo de Departamentos", "", "ARBOL", GetTreeId(.IdCatalogoDeptos), LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.File_Documents_New, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    ' The virtual departments option looks up its book by the fixed name
                    ' "DepartamentosVirtual", so every system gets that same book instead of one
                    ' taken from AccountingSystemInfo.
                    MenuBAL.CreateMenuOption(ConfigurationBasicId, "Departamentos Virtuales", "", "BOOK", BookBAL.GetId("DepartamentosVirtual"), LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.File_Documents_New, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    'OPERACION
                    Dim ReportsId As Integer = MenuBAL.CreateMenuItem(MenuId, "Operación", "", .Clave)

                    Dim OperationId As Integer = MenuBAL.CreateMenuItem(ReportsId, "Diaria", "", .Clave)

                    ' CAPTURA options reference the system's capture configuration Id directly.
                    MenuBAL.CreateMenuOption(OperationId, "Captura de pólizas", "", "CAPTURA", .IdCapturaContable, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Window_Dialog, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    Dim MonthId As Integer = MenuBAL.CreateMenuItem(ReportsId, "Mensual", "", .Clave)

                    ' EXE options carry a program name and an argument string built from fixed
                    ' tokens and the system Id. For example, Id 7 gives "&USR &PASS APM 7" for
                    ' opening and "&USR &PASS CM 7" for closing. These options pass Nothing as the
                    ' image.
                    MenuBAL.CreateMenuOption(MonthId, "Apertura de mes", "", "EXE", "eBOOK.exe", String.Format("&USR &PASS APM {0}", .Id), Nothing, "", .Clave)

                    MenuBAL.CreateMenuOption(MonthId, "Cierre de mes", "", "EXE", "eBOOK.exe", String.Format("&USR &PASS CM {0}", .Id), Nothing, "", .Clave)

                    Dim PresupuestoId As Integer = MenuBAL.CreateMenuItem(MonthId, "Presupuesto", "", .Clave)

                    ' The budget EXE options append the Clave instead of the Id; for example,
                    ' Clave "C01" gives "&USR &PASS SINF#5 C01". AccountingSystemInfo.Clave here
                    ' is the same value as .Clave inside the With.
                    MenuBAL.CreateMenuOption(PresupuestoId, "Captura Presupuesto XLS", "", "EXE", "SINF.EXE", "&USR &PASS SINF#5 " & AccountingSystemInfo.Clave, Nothing, "", .Clave)

                    MenuBAL.CreateMenuOption(PresupuestoId, "Subir XLS Presupuesto", "", "EXE", "SINF.EXE", "&USR &PASS SINF#6 " & AccountingSystemInfo.Clave, Nothing, "", .Clave)

                    ' The same budget book Id is registered twice, once with type BOOK and once
                    ' with type TABLA.
                    MenuBAL.CreateMenuOption(PresupuestoId, "Captura/Modificar Presupuesto", "", "BOOK", AccountingSystemInfo.IdBookPresupuestos, Nothing, "", .Clave)

                    MenuBAL.CreateMenuOption(PresupuestoId, "Visualizar Presupuesto", "", "TABLA", AccountingSystemInfo.IdBookPresupuestos, Nothing, "", .Clave)

                    'REPORTES
                    Dim MyReportsId As Integer = MenuBAL.CreateMenuItem(MenuId, "Reportes", "", .Clave)

                    'OPERATIVOS
                    Dim OpertivesId As Integer = MenuBAL.CreateMenuItem(MyReportsId, "Operativos", "", .Clave)

                    'BALANZAS Y AUXILIARES
                    Dim BalanceAndAuxId As Integer = MenuBAL.CreateMenuItem(OpertivesId, "Balanzas y Auxiliares", "", .Clave)

                    ' REPORTE options take their report Ids from the same properties the report
                    ' buttons on this form use, so the installed menu and the buttons open the
                    ' same reports.
                    MenuBAL.CreateMenuOption(BalanceAndAuxId, "Balanza de comprobación", "", "REPORTE", .IdBalanzaComprobacion, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.File_Sharing, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(BalanceAndAuxId, "Auxiliar Mensual", "", "REPORTE", .IdAuxMensual, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Report_Search, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(BalanceAndAuxId, "Auxiliar Anual", "", "REPORTE", .IdAuxAnual, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Report_Information, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(BalanceAndAuxId, "Auxiliar Mensual X Depto", "", "REPORTE", .IdAuxiliarMensualDepto, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Report_New, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(BalanceAndAuxId, "Auxiliar Anual X Depto", "", "REPORTE", .IdAuxiliarAnualDepto, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Report_Information_2, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(BalanceAndAuxId, "Aux. Mensual X Depto y Nivel", "", "REPORTE", .IdAuxiliarMensualDeptoNivel, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Report_Information_2, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(BalanceAndAuxId, "Aux. Anual X Depto y Nivel", "", "REPORTE", .IdAuxiliarAnualDeptoNivel, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Report_Information_2, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    'POLIZAS
                    Dim PolizasId As Integer = MenuBAL.CreateMenuItem(OpertivesId, "Pólizas", "", .Clave)

                    MenuBAL.CreateMenuOption(PolizasId, "Pólizas x Fecha", "", "REPORTE", .IdPolizasPorFecha, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Data_3_List_4, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(PolizasId, "Pólizas x Fecha Resumido", "", "REPORTE", .IdPolizasXFechaResumen, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Data_3_Table_2, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    MenuBAL.CreateMenuOption(PolizasId, "Pólizas Resumida x Depto", "", "REPORTE", .IdPolizasXFechaResumenDepto, LORVAVEX.EVRERA.BusinessLayer.CLS_Image.ConvertImageToByteArray(My.Resources.Data_3_Information_1, System.Drawing.Imaging.ImageFormat.Png), "", .Clave)

                    'OTROS
                    MenuBAL.CreateMenuOption(OpertivesId, "Balance General", "", "REPORTE", .IdBalanceGeneral, Nothing, "", .Clave)

                    MenuBAL.CreateMenuOption(OpertivesId, "Estado de Resultados", "", "REPORTE", .IdEstadoResultados, Nothing, "", .Clave)

                    MenuBAL.CreateMenuOption(OpertivesId, "Estado de Resultados Vista X Depto", "", "REPORTE", .IdEstadoResultadosxDepto, Nothing, "", .Clave)

                    ' Gerenciales and Exclusivos del Cliente are created empty, and their Ids are
                    ' not used any further here.
                    Dim ManagerId As Integer = MenuBAL.CreateMenuItem(MyReportsId, "Gerenciales", "", .Clave)

                    Dim CustomerId As Integer = MenuBAL.CreateMenuItem(MyReportsId, "Exclusivos del Cliente", "", .Clave)
                    SplashScreenManager1.CloseWaitForm()
                    ' Success is signalled by throwing. The wait form is closed first, then the
                    ' Catch shows this message asking the user to exit the system to see the menu.
                    Throw New Exception("Menu creado correctamente, para ver la configuracion del menu en necesario salir del sistema.")
                Else
                    ' An existing root was found, so the old tree is removed and rebuilt. If
                    ' DeleteAccountingSystem returns False, the method ends with no rebuild and no
                    ' message.
                    SplashScreenManager1.SetWaitFormDescription("Actualizamos la información del menu.")
                    Dim Flag As Boolean = DeleteAccountingSystem(AccountingSystemInfo)
                    If Flag Then
                        ' The wait form is closed before recursing because the nested call opens
                        ' its own with ShowWaitForm.
                        SplashScreenManager1.CloseWaitForm()
                        Result = CreateAccountingSistemMenu(AccountingSystemInfo)
                    End If
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Closes any wait form left open by an exception from a CreateMenuItem or
            ' CreateMenuOption call; on the success path it was already closed before the throw.
            If SplashScreenManager1.IsSplashFormVisible Then
                SplashScreenManager1.CloseWaitForm()
            End If
        End Try
        Return Result
    End Function
    ''' <summary>
    ''' Maps a catalog Id to its tree structure configuration Id in two lookups. The catalog
    ''' configuration gives IdTreeConfig, and the tree configuration fetched by that value supplies
    ''' the returned Id.
    ''' </summary>
    Private Function GetTreeId(ByVal IdCatalago As Integer) As Integer
        Dim CatalogConfigBAL As New CLS_CatalogoConfigBAL
        Dim CatalogConfigInfo As New CLS_CatalogoConfigInfo
        CatalogConfigInfo = CatalogConfigBAL.GetEntityObject(IdCatalago)
        Dim BookTreeStructCfgBAL As New CLS_BookTreeStructCfg
        Dim BookTreeStructCfgInfo As New CLS_BookTreeStructCfgInfo
        BookTreeStructCfgInfo = BookTreeStructCfgBAL.GetEntityObject(CatalogConfigInfo.IdTreeConfig)
        Return BookTreeStructCfgInfo.Id
    End Function


#End Region

End Class
End Namespace
