' Drives a configurable document-list screen whose toolbar, ribbon groups, grid columns and
' filters are set up from a subset configuration object, either passed in or fetched by id through
' the business layer. The Load handler reads that configuration and applies permission and
' signature-cycle rules to the ribbon. It then wires a CLS_Subset helper to the filter bar and
' grid views and has it build process buttons, column styles and static filters. Later button
' clicks hand searching, adding, editing and deleting to that helper and reload its data source
' afterward. Closing saves the grid layout when layout editing is allowed, and asks before
' discarding unsaved grid edits, while a bEnableEvents flag gates each handler so one cannot start
' while another is busy.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Common.Functions
Imports LORVAVEX.EVRERA.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.eBookGlobal

Namespace eBOOK.Forms
Partial Public Class xEBC560013

    Friend WithEvents NotaBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DevolverBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SustituirBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents AnticiparFirmaBarButtonItem As DevExpress.XtraBars.BarButtonItem

    ''' <summary>
    ''' Handed to the CLS_Subset helper during Load; assigning this field after Load does not reach
    ''' the helper.
    ''' </summary>
    Private TempGridCheckMarksSelection As GridCheckMarksSelection
    ''' <summary>
    ''' Business-layer object that fetches a subset configuration by id, used by the id constructor
    ''' and by the SubSetId setter; both constructors create it.
    ''' </summary>
    Private m_SubsetBAL As LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
    ''' <summary>
    ''' Created in Load only when a configuration exists, and stays Nothing otherwise, which is why
    ''' FormClosing checks it before touching its background thread.
    ''' </summary>
    Dim SubsetWinForms As CLS_Subset
    Private gf As CLS_GruposFirmantesInfo = Nothing
    Private Splash As CTRL_LoadingSplash
    ''' <summary>
    ''' Set when Load throws, so FormClosing skips saving a layout from a grid that may be only
    ''' partly configured.
    ''' </summary>
    Private LoadException As Boolean = False
    Private NewLoadLayout As Boolean = False
    Private m_ActualizaRegistro As Boolean = False
    Private m_SubSetId As Int32
    Private m_Subset As CLS_SubsetInfo
    ''' <summary>
    ''' Filter values forwarded to the helper in Load as they are.
    ''' </summary>
    Private m_FilterParameters As Hashtable
    ''' <summary>
    ''' When True, FormClosing stops any running load, drops the Mark column and persists the grid
    ''' layout.
    ''' </summary>
    Private m_AllowEditLayout As Boolean
    ''' <summary>
    ''' Setting the id immediately reloads the configuration through the business layer, replacing
    ''' any object set through SubSet. The getter only returns the stored id, which stays 0 when the
    ''' form was built from a configuration object.
    ''' </summary>
    Public Property SubSetId() As Int32
        Get
            Return m_SubSetId
        End Get
        Set(ByVal value As Int32)
            m_SubSetId = value
            m_Subset = m_SubsetBAL.GetSubSetConfiguration(m_SubSetId)
        End Set
    End Property
    Public Property SubSet() As CLS_SubsetInfo
        Get
            Return m_Subset
        End Get
        Set(ByVal value As CLS_SubsetInfo)
            m_Subset = value
        End Set
    End Property
    Public Property FilterParameters() As Hashtable
        Get
            Return m_FilterParameters
        End Get
        Set(ByVal value As Hashtable)
            m_FilterParameters = value
        End Set
    End Property
    Public Property AllowEditLayout() As Boolean
        Get
            Return m_AllowEditLayout
        End Get
        Set(ByVal value As Boolean)
            m_AllowEditLayout = value
        End Set
    End Property
    ''' <summary>
    ''' Forwarded to the helper in Load.
    ''' </summary>
    Public Property SessionId() As Int32

    ''' <summary>
    ''' Load compares this with 1 to choose how the digitizer group is shown, and with 3 to add the
    ''' batch-sign and return buttons and extra processes.
    ''' </summary>
    Public m_TipoFirma As Int32
    'Int32   1:REVISAR 2:REVISAR  3:FIRMANTE 
    Private m_CicloFirmasInfo As CLS_CicloDeFirmasInfo
    Public Property TipoFirma() As Int32
        Get
            Return m_TipoFirma
        End Get
        Set(ByVal value As Int32)
            m_TipoFirma = value
        End Set
    End Property
    Public Property CicloFirmasInfo() As CLS_CicloDeFirmasInfo
        Get
            Return m_CicloFirmasInfo
        End Get
        Set(ByVal value As CLS_CicloDeFirmasInfo)
            m_CicloFirmasInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Signer group. When it is above 0, Load asks the workflow layer whether the digitizer is
    ''' active for this cycle and group; otherwise Load scans every workflow step of the cycle.
    ''' </summary>
    Public m_GrupoFirmanteId As Int32
    Public Property GrupoFirmanteId() As Int32
        Get
            Return m_GrupoFirmanteId
        End Get
        Set(ByVal value As Int32)
            m_GrupoFirmanteId = value
        End Set
    End Property
    ''' <summary>
    ''' Fetches the configuration only for a positive id; with 0 or less m_Subset stays Nothing and
    ''' Load skips all configuration.
    ''' </summary>
    Public Sub New(SubSetId As Int32)
        InitializeComponent()
        m_SubSetId = SubSetId
        m_SubsetBAL = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
        If m_SubSetId > 0 Then
            m_Subset = m_SubsetBAL.GetSubSetConfiguration(m_SubSetId)
        End If
    End Sub
    ''' <summary>
    ''' Uses the given configuration as is. m_SubSetId stays 0, but the business object is still
    ''' created so SubSetId can be set later.
    ''' </summary>
    Public Sub New(SubSet As CLS_SubsetInfo)
        InitializeComponent()
        m_SubsetBAL = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet
        m_Subset = SubSet
    End Sub
    ''' <summary>
    ''' Layout work comes first and the unsaved-changes prompt last, so the layout is saved even
    ''' when the user then cancels the close.
    ''' </summary>
    Private Sub EC560012_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_AllowEditLayout = True Then
            SetProgramMessage("Guardando los cambios en el layout...")
            Dim ctrlGrdCtrl As CLS_xtraGridControl = New CLS_xtraGridControl()
            ' Any load still running on the helper's background thread is cancelled and aborted
            ' before the grid's columns are touched.
            If SubsetWinForms IsNot Nothing AndAlso SubsetWinForms.CallBack.ThreadToRun IsNot Nothing AndAlso SubsetWinForms.CallBack.ThreadToRun.IsAlive Then
                SubsetWinForms.CallBack.CancelTask()
                SubsetWinForms.CallBack.Abort()
            End If
            ' The column captioned Mark is removed before saving so it is not stored in the
            ' layout; only the first such column is removed.
            If SubSetGridView IsNot Nothing AndAlso SubSetGridView.Columns IsNot Nothing AndAlso SubSetGridView.Columns.Count > 0 Then
                Dim remGridColumn As GridColumn
                For Each c As GridColumn In SubSetGridView.Columns
                    If c.Caption = "Mark" Then
                        remGridColumn = c
                        Exit For
                    End If
                Next
                If remGridColumn IsNot Nothing Then
                    SubSetGridView.Columns.Remove(remGridColumn)
                End If
            End If
            ' The layout is saved under the SUBSET key with the view name and subset id, and only
            ' when GenerateFile is on and Load finished without an exception.
            If SubSet.GenerateFile Then
                If LoadException = False Then
                    If SubsetGridControl IsNot Nothing AndAlso SubSetGridView.Columns.Count > 0 Then
                        CLS_ControlsLayouts.SaveLayout("SUBSET", SubSetGridView.Name, SubSet.Id, SubSetGridView)
                    End If
                End If
            End If
        End If
        SetProgramMessage("Validamos que no haya cambios por guardar...")
        Dim dt As DataTable = SubsetGridControl.DataSource
        ' The check runs only for grids that allow in-place editing. GetChanges returns Nothing
        ' when no row was added, changed or deleted, so a clean table closes without asking.
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso m_Subset.AllowEditOnGrid = True Then
            Dim dtc As DataTable = dt.GetChanges()
            If dtc IsNot Nothing AndAlso dtc.Rows.Count > 0 Then
                Dim result As DialogResult
                result = MessageBox.Show("Existen cambios sin guardar, ¿Desea abandonar la pantalla sin guardar los cambios?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                ' Answering No cancels the close; Yes lets the form close and the pending edits
                ' are lost.
                If result = DialogResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
        SetProgramMessage("")
    End Sub
    Private isFirstTime As Boolean = True

    Private Sub EC560012_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If bEnableEvents Then
            Try
                bEnableEvents = False
                ' Showing the form first gives the loading splash a visible owner while the
                ' configuration work runs.
                Me.Show()
                Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Name
                VersionBarStaticItem.Caption = Application.ProductVersion
                UserNameBarStaticItem.Caption = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Nombre
                Splash = New CTRL_LoadingSplash(Me, CTRL_LoadingSplash.eLoadingType.etLoadingString, DevExpress.Utils.HorzAlignment.Default)
                Splash.Show("Espere un momento", "Procesando...")
                If m_Subset IsNot Nothing Then
                    Splash.SetDescription("Configurando subconjunto...")
                    Me.Text = m_Subset.Title.Trim.ToUpper
                    AsignarNombreGridCaption()
                    SubSetGridView.ViewCaption = m_Subset.Title.Trim.ToUpper
                    ' Buttons are hidden with Never, so a False flag removes the button from the
                    ' toolbar rather than only disabling it.
                    If m_Subset.AllowNew = False Then
                        AddBarButtonItem.Visibility = BarItemVisibility.Never
                    End If
                    If m_Subset.AllowEdit = False Then
                        EditBarButtonItem.Visibility = BarItemVisibility.Never
                    End If
                    If m_Subset.DisplayExcelButton = False Then
                        ExportExcelBarButtonItem.Visibility = BarItemVisibility.Never
                    End If
                    If m_Subset.DisplayEmailButton = False Then
                        SendEmailBarButtonItem.Visibility = BarItemVisibility.Never
                    End If
                    If m_Subset.DisplayPreviewButton = False Then
                        PrintPreviewBarButtonItem.Visibility = BarItemVisibility.Never
                    End If
                    If m_Subset.AllowDelete = False Then
                        DeleteBarButtonItem.Visibility = BarItemVisibility.Never
                    End If
                    If m_Subset.AllowEditOnGrid = False Then
                        SaveBarButtonItem.Visibility = BarItemVisibility.Never
                    End If
                    ' Editable and ReadOnly are both driven by AllowEditOnGrid, the same flag that
                    ' hides the Save button and turns on the unsaved-changes check when closing.
                    Me.SubSetGridView.OptionsBehavior.Editable = m_Subset.AllowEditOnGrid
                    Me.SubSetGridView.OptionsBehavior.ReadOnly = Not m_Subset.AllowEditOnGrid
                    ' A positive PermisoABC looks up the user's permissions for the system entity
                    ' named Welravia. When that permission entry is True, the add, edit and delete
                    ' buttons are disabled; when it is False, they are enabled. If the system
                    ' lookup yields nothing, the buttons keep their designer state.
                    If m_Subset.PermisoABC > 0 Then
                        Dim o_SystemBAL As New CoreFoundation.ABCP.BusinessLayer.CLS_System
                        Dim oSystem As CoreFoundation.ABCP.EntityObjects.CLS_SystemInfo = o_SystemBAL.GetEntityObject("Welravia")
                        If oSystem IsNot Nothing AndAlso oSystem.Id > 0 Then
                            Dim Perms As LORVAVEX.EVRERA.Classes.CLS_PERMISOS = LORVAVEX.EVRERA.Classes.CLS_PERMISOS.GetAllPerms_(oSystem.Id, LORVAVEX.EVRERA.[GLOBAL].gUsuario.ID, LORVAVEX.EVRERA.[GLOBAL].gUsuario.Puesto, LORVAVEX.EVRERA.[GLOBAL].gUsuario.GroupId)
                            AddBarButtonItem.Enabled = Not Perms.Item(m_Subset.PermisoABC)
                            EditBarButtonItem.Enabled = Not Perms.Item(m_Subset.PermisoABC)
                            DeleteBarButtonItem.Enabled = Not Perms.Item(m_Subset.PermisoABC)
                        End If
                    End If

                    ' The Seguimiento group stays visible only when the subset has a signature
                    ' cycle, CicloFirmasInfo is set and the cycle uses a schedule; every other
                    ' branch hides it.
                    If m_Subset.IdCicloDeFirmas > 0 Then
                        If Not CicloFirmasInfo Is Nothing Then
                            ' With a signer group, the digitizer group appears when the workflow
                            ' layer reports it active and TipoFirma is not 1. For example, group 4
                            ' with TipoFirma 3 shows it, while group 4 with TipoFirma 1 does not.
                            If m_GrupoFirmanteId > 0 Then
                                Dim poc As New CLS_PasosFlujoDeTrabajoInfo
                                Dim pbc As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                                If pbc.GetDigitalizadorActive(CicloFirmasInfo.Id, m_GrupoFirmanteId) Then
                                    If Not m_TipoFirma = 1 Then
                                        DigitalizadorRibbonPageGroup.Visible = True
                                    End If

                                End If

                            Else
                                ' Without a signer group, the digitizer group appears only for
                                ' TipoFirma 1, and only if at least one step row of the cycle has
                                ' PermiteImportarDocto equal to 1; the scan stops at the first
                                ' match.
                                Dim flag As Int32 = 0
                                Dim pbc As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                                Dim poc As New CLS_PasosFlujoDeTrabajoInfo
                                Dim dt As DataTable = pbc.GetEntityObject_dt(m_CicloFirmasInfo.Id)
                                If dt IsNot Nothing Then
                                    If dt.Rows.Count > 0 Then
                                        For Each row As DataRow In dt.Rows
                                            If row.Item("PermiteImportarDocto") = 1 Then
                                                flag = 1
                                                Exit For
                                            End If
                                        Next
                                        If flag > 0 Then
                                            If m_TipoFirma = 1 Then
                                                DigitalizadorRibbonPageGroup.Visible = True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If m_CicloFirmasInfo.UseSchedule = False Then
                                SeguimientoRibbonPageGroup.Visible = False
                            End If
                        Else
                            SeguimientoRibbonPageGroup.Visible = False
                        End If
                    Else
                        SeguimientoRibbonPageGroup.Visible = False
                    End If

                    Dim AllBarSubItemHidden As Boolean = True
                    For Each btni As BarButtonItemLink In PrincipalRibbonPageGroup.ItemLinks
                        If btni.Visible = True Then
                            AllBarSubItemHidden = False
                            Exit For
                        End If
                    Next
                    If AllBarSubItemHidden Then
                        PrincipalRibbonPageGroup.Visible = False
                    End If
                    ' The Principal group is visible when any of AllowEdit, AllowNew or
                    ' AllowDelete is True, or when AllowEditOnGrid is True. For example, all four
                    ' False hides it, while only AllowEditOnGrid True shows it.
                    PrincipalRibbonPageGroup.Visible = Not (m_Subset.AllowEdit = False AndAlso m_Subset.AllowNew = False AndAlso m_Subset.AllowDelete = False) OrElse m_Subset.AllowEditOnGrid
                    ' The helper receives the filter bar, both grid views, the check-mark
                    ' selection, filter values, search button and session before any of its Create
                    ' or Load calls below.
                    SubsetWinForms = New CLS_Subset
                    SubsetWinForms.FilterBar = Me.FilterBar
                    SubsetWinForms.Subset = m_Subset
                    SubsetWinForms.SubsetGridView = SubSetGridView
                    SubsetWinForms.TempGridCheckMarksSelection = Me.TempGridCheckMarksSelection
                    SubsetWinForms.FilterParameters = FilterParameters
                    SubsetWinForms.SearchBarButtonItem = SearchBarButtonItem
                    SubsetWinForms.SessionId = SessionId

                    SubsetWinForms.SubsetGridViewDet = DetSubSetGridView
                    ' True exactly when the subset has a signature cycle id above 0.
                    SubsetWinForms.m_IsCicloFirma = CBool(If(m_Subset IsNot Nothing AndAlso m_Subset.IdCicloDeFirmas > 0, 1, 0))

                    SetProgramMessage("Creando botones para procesos...")
                    SubsetWinForms.CreateProcessButtons(Me.ProcessesRibbonPageGroup)

                    ' Signers get the batch-sign and return buttons when the cycle enables them,
                    ' plus any additional processes.
                    If m_TipoFirma = 3 Then
                        If m_CicloFirmasInfo.ActivarFirmaLote = True Then
                            FirmasPorLoteBarButtonItem.Visibility = BarItemVisibility.Always
                        End If
                        If m_CicloFirmasInfo.ActivaDevolucion = True Then
                            DevolverBarButtonItem.Visibility = BarItemVisibility.Always
                        End If
                        LoadAdditionalProcess()
                    End If
                    ' Process buttons for the document-list section of this subset are added after
                    ' the helper's own process buttons, into the same ribbon group.
                    LoadProcessButtons(CLS_ButtonInfo.eProgramName.Documentos.ToString, CLS_ButtonInfo.eSectionProgramName.Documentos_List.ToString, SubSet.Id, Me.ProcessesRibbonPageGroup, Me.LargeImageCollection)

                    SetProgramMessage("Creando la configuración de columnas...")
                    ' Detail column styles are built only when the subset has a detail source,
                    ' matching the detail load done on search.
                    SubsetWinForms.CreateGridStyle()
                    If SubSet.SourceDetail = True Then
                        SubsetWinForms.CreateGridStyleDetail()
                    End If

                    SetProgramMessage("Cargando filtros estáticos...")
                    SubsetWinForms.LoadStaticFilters() ' cargamos los filtros estaticos
                End If
            Catch ex As Exception
                ' Any failure during configuration is reported once and recorded, so closing later
                ' does not save the layout.
                LoadException = True
                MessageBox.Show(String.Format("EC560012_Load: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                SetProgramMessage("Obteniendo datos, espere un momento por favor...")
                ' The detail data loads before the mandatory-filter check, so it is refreshed even
                ' when the main search is then refused.
                If SubSet.SourceDetail Then
                    SubsetWinForms.LoadDataSourceDetail()
                End If
                Dim c As Int32 = 0
                Dim Namefields As String = ""
                ' Looks for the first mandatory filter item with an empty value, so c ends as 0 or
                ' 1 because the loop stops at the first hit. For example, a required item
                ' described as Fecha and left blank gives c = 1, and the message names Fecha.
                For Each b As Object In Me.FilterBar.ItemLinks
                    If GetType(SelectFilterBarEditItem).Equals(b.Item.[GetType]()) Then
                        Dim p As SelectFilterBarEditItem = CType(b.Item, SelectFilterBarEditItem)
                        If p.Obligatorio = True And String.IsNullOrEmpty(p.EditValue) Then
                            c = c + 1
                            Namefields = p.Description
                            Exit For
                        End If
                        p = Nothing
                    End If
                Next
                ' The main data source reloads only when every mandatory filter has a value.
                If c = 0 Then
                    SubsetWinForms.LoadDataSource()
                Else
                    MessageBox.Show(String.Format("El campo {0} es obligario", Namefields), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SearchBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                ' Runs even after an error, so the status message, cursor and event flag are
                ' always restored.
                SetProgramMessage("")
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub AddBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' The grid reloads after the helper's add step so a new record shows without a
                ' manual search.
                SubsetWinForms.AddBarButton()
                SubsetWinForms.LoadDataSource()
            Catch ex As Exception
                MessageBox.Show(String.Format("AddBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub EditBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' Reloading after the edit refreshes the grid with the changed record.
                SubsetWinForms.EditObject()
                SubsetWinForms.LoadDataSource()
            Catch ex As Exception
                MessageBox.Show(String.Format("EditBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Cursor = Cursors.WaitCursor
                ' The record is identified by the focused row's NUM_DOC value; a value of 0 or
                ' less does nothing.
                Dim NumDoc As Int32 = CInt(SubSetGridView.GetFocusedRowCellValue("NUM_DOC"))
                If NumDoc > 0 Then
                    ' Deletion and reload happen only after the user confirms with Yes.
                    If MessageBox.Show(String.Format("Confirma que desa eliminar el registro {0} ?", NumDoc), "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        SubsetWinForms.DeleteObject(NumDoc)
                        SubsetWinForms.LoadDataSource()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EditBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Hit-tests the point against the view and reacts only to a row or row cell. The caption falls
    ''' back to N/A when no column was hit, and no message appears when the cell value is Nothing.
    ''' </summary>
    Private Shared Sub DoRowDoubleClick(view As GridView, pt As Point)
        Dim info As GridHitInfo = view.CalcHitInfo(pt)
        If info.InRow OrElse info.InRowCell Then
            Dim colCaption As String = If(info.Column Is Nothing, "N/A", info.Column.GetCaption())
            Dim val As Object = view.GetRowCellValue(info.RowHandle, info.Column)
            If val IsNot Nothing Then
                MessageBox.Show(String.Format("DoubleClick on row: {0}, column: {1}, value: {2}", info.RowHandle, colCaption, val))
            End If
        End If
    End Sub

End Class
End Namespace
