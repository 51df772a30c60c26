Namespace Schedule.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xSCC100011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xSCC100011))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem3 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem4 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem9 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem8 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem10 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem11 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem12 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem13 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.LargeImageCollection = New DevExpress.Utils.ImageCollection()
        Me.GridTitleGroupControl = New DevExpress.XtraEditors.GroupControl()
        Me.HistoryFollowUpGridControl = New DevExpress.XtraGrid.GridControl()
        Me.HistoryFollowUpGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.IdGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StartDateGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.StartTimeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ActivityTypeGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CommentGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.EstatusGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.AssinedUserGridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ActivityHistoryRibbonPage = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.PrincipalRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ScheduleBarEditItem = New DevExpress.XtraBars.BarEditItem()
        Me.ScheduleRepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ViewDetailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.InCurseBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.FinishedBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.CancelledBarCheckItem = New DevExpress.XtraBars.BarCheckItem()
        Me.ReportRibbonPageGroup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.PrintPreviewBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.ExportExcelBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.SendByMailBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.SearchBarButtonItem = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridTitleGroupControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridTitleGroupControl.SuspendLayout()
        CType(Me.HistoryFollowUpGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HistoryFollowUpGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ScheduleRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        '
        '
        '
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.ViewDetailBarButtonItem, Me.PrintPreviewBarButtonItem, Me.ExportExcelBarButtonItem, Me.SendByMailBarButtonItem, Me.InCurseBarCheckItem, Me.FinishedBarCheckItem, Me.CancelledBarCheckItem, Me.ScheduleBarEditItem, Me.SearchBarButtonItem})
        Me.RibbonControl.LargeImages = Me.LargeImageCollection
        Me.RibbonControl.MaxItemId = 19
        Me.RibbonControl.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.ActivityHistoryRibbonPage})
        Me.RibbonControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.ScheduleRepositoryItemComboBox})
        Me.RibbonControl.Size = New System.Drawing.Size(788, 144)
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.GridTitleGroupControl)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 144)
        Me.ClientPanel.Size = New System.Drawing.Size(788, 404)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'LargeImageCollection
        '
        Me.LargeImageCollection.ImageSize = New System.Drawing.Size(32, 32)
        Me.LargeImageCollection.ImageStream = CType(resources.GetObject("LargeImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.LargeImageCollection.Images.SetKeyName(0, "View.png")
        Me.LargeImageCollection.Images.SetKeyName(1, "exit_32_hot.png")
        Me.LargeImageCollection.Images.SetKeyName(2, "Printer Search.png")
        Me.LargeImageCollection.Images.SetKeyName(3, "Email Edit 2.png")
        Me.LargeImageCollection.Images.SetKeyName(4, "Excel.png")
        Me.LargeImageCollection.Images.SetKeyName(5, "Printer.png")
        Me.LargeImageCollection.Images.SetKeyName(6, "Save.png")
        Me.LargeImageCollection.Images.SetKeyName(7, "Search.png")
        Me.LargeImageCollection.Images.SetKeyName(8, "1372128105_find.png")
        '
        'GridTitleGroupControl
        '
        Me.GridTitleGroupControl.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTitleGroupControl.Appearance.Options.UseFont = True
        Me.GridTitleGroupControl.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridTitleGroupControl.AppearanceCaption.Options.UseFont = True
        Me.GridTitleGroupControl.Controls.Add(Me.HistoryFollowUpGridControl)
        Me.GridTitleGroupControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridTitleGroupControl.Location = New System.Drawing.Point(0, 0)
        Me.GridTitleGroupControl.Name = "GridTitleGroupControl"
        Me.GridTitleGroupControl.Size = New System.Drawing.Size(788, 404)
        Me.GridTitleGroupControl.TabIndex = 6
        Me.GridTitleGroupControl.Text = "GridTitle"
        '
        'HistoryFollowUpGridControl
        '
        Me.HistoryFollowUpGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HistoryFollowUpGridControl.Location = New System.Drawing.Point(2, 27)
        Me.HistoryFollowUpGridControl.MainView = Me.HistoryFollowUpGridView
        Me.HistoryFollowUpGridControl.Name = "HistoryFollowUpGridControl"
        Me.HistoryFollowUpGridControl.Size = New System.Drawing.Size(784, 375)
        Me.HistoryFollowUpGridControl.TabIndex = 1
        Me.HistoryFollowUpGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.HistoryFollowUpGridView})
        '
        'HistoryFollowUpGridView
        '
        Me.HistoryFollowUpGridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.IdGridColumn, Me.StartDateGridColumn, Me.StartTimeGridColumn, Me.ActivityTypeGridColumn, Me.CommentGridColumn, Me.EstatusGridColumn, Me.AssinedUserGridColumn})
        Me.HistoryFollowUpGridView.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.HistoryFollowUpGridView.GridControl = Me.HistoryFollowUpGridControl
        Me.HistoryFollowUpGridView.GroupPanelText = "Arrastra el encabezado de una columna aqui para agrupar los datos en base a esa co" &
    "lumna"
        Me.HistoryFollowUpGridView.Name = "HistoryFollowUpGridView"
        Me.HistoryFollowUpGridView.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.HistoryFollowUpGridView.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.HistoryFollowUpGridView.OptionsBehavior.Editable = False
        Me.HistoryFollowUpGridView.OptionsCustomization.AllowRowSizing = True
        Me.HistoryFollowUpGridView.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.HistoryFollowUpGridView.OptionsView.RowAutoHeight = True
        '
        'IdGridColumn
        '
        Me.IdGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IdGridColumn.AppearanceHeader.Options.UseFont = True
        Me.IdGridColumn.Caption = "Id"
        Me.IdGridColumn.FieldName = "num_doc"
        Me.IdGridColumn.Name = "IdGridColumn"
        Me.IdGridColumn.ToolTip = "Id de la cita"
        Me.IdGridColumn.Visible = True
        Me.IdGridColumn.VisibleIndex = 0
        Me.IdGridColumn.Width = 60
        '
        'StartDateGridColumn
        '
        Me.StartDateGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartDateGridColumn.AppearanceHeader.Options.UseFont = True
        Me.StartDateGridColumn.Caption = "Fecha"
        Me.StartDateGridColumn.FieldName = "fechainicio"
        Me.StartDateGridColumn.Name = "StartDateGridColumn"
        Me.StartDateGridColumn.ToolTip = "Fecha de la cita"
        Me.StartDateGridColumn.Visible = True
        Me.StartDateGridColumn.VisibleIndex = 1
        Me.StartDateGridColumn.Width = 100
        '
        'StartTimeGridColumn
        '
        Me.StartTimeGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartTimeGridColumn.AppearanceHeader.Options.UseFont = True
        Me.StartTimeGridColumn.Caption = "Hora"
        Me.StartTimeGridColumn.FieldName = "tiempoinicio"
        Me.StartTimeGridColumn.Name = "StartTimeGridColumn"
        Me.StartTimeGridColumn.ToolTip = "Hora de la cita"
        Me.StartTimeGridColumn.Visible = True
        Me.StartTimeGridColumn.VisibleIndex = 2
        Me.StartTimeGridColumn.Width = 80
        '
        'ActivityTypeGridColumn
        '
        Me.ActivityTypeGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActivityTypeGridColumn.AppearanceHeader.Options.UseFont = True
        Me.ActivityTypeGridColumn.Caption = "Actividad"
        Me.ActivityTypeGridColumn.FieldName = "tipoactividad"
        Me.ActivityTypeGridColumn.Name = "ActivityTypeGridColumn"
        Me.ActivityTypeGridColumn.ToolTip = "Tipo de actividad"
        Me.ActivityTypeGridColumn.Visible = True
        Me.ActivityTypeGridColumn.VisibleIndex = 3
        Me.ActivityTypeGridColumn.Width = 140
        '
        'CommentGridColumn
        '
        Me.CommentGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentGridColumn.AppearanceHeader.Options.UseFont = True
        Me.CommentGridColumn.Caption = "Comentario"
        Me.CommentGridColumn.FieldName = "comentario"
        Me.CommentGridColumn.Name = "CommentGridColumn"
        Me.CommentGridColumn.ToolTip = "Comentario de la cita"
        Me.CommentGridColumn.Visible = True
        Me.CommentGridColumn.VisibleIndex = 4
        Me.CommentGridColumn.Width = 277
        '
        'EstatusGridColumn
        '
        Me.EstatusGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EstatusGridColumn.AppearanceHeader.Options.UseFont = True
        Me.EstatusGridColumn.Caption = "Estatus"
        Me.EstatusGridColumn.FieldName = "estatus"
        Me.EstatusGridColumn.Name = "EstatusGridColumn"
        Me.EstatusGridColumn.ToolTip = "Estatus de la cita"
        Me.EstatusGridColumn.Visible = True
        Me.EstatusGridColumn.VisibleIndex = 5
        Me.EstatusGridColumn.Width = 100
        '
        'AssinedUserGridColumn
        '
        Me.AssinedUserGridColumn.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AssinedUserGridColumn.AppearanceHeader.Options.UseFont = True
        Me.AssinedUserGridColumn.Caption = "Ejecutivo"
        Me.AssinedUserGridColumn.FieldName = "usuarioasignado"
        Me.AssinedUserGridColumn.Name = "AssinedUserGridColumn"
        Me.AssinedUserGridColumn.OptionsColumn.AllowEdit = False
        Me.AssinedUserGridColumn.OptionsColumn.AllowFocus = False
        Me.AssinedUserGridColumn.OptionsColumn.ReadOnly = True
        Me.AssinedUserGridColumn.ToolTip = "Nombre del ejecutivo asignado a esta actividad."
        Me.AssinedUserGridColumn.Visible = True
        Me.AssinedUserGridColumn.VisibleIndex = 6
        '
        'ActivityHistoryRibbonPage
        '
        Me.ActivityHistoryRibbonPage.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.PrincipalRibbonPageGroup, Me.RibbonPageGroup1, Me.ReportRibbonPageGroup})
        Me.ActivityHistoryRibbonPage.Name = "ActivityHistoryRibbonPage"
        Me.ActivityHistoryRibbonPage.Text = "Historial de Actividades"
        '
        'PrincipalRibbonPageGroup
        '
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.ScheduleBarEditItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.ViewDetailBarButtonItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.InCurseBarCheckItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.FinishedBarCheckItem)
        Me.PrincipalRibbonPageGroup.ItemLinks.Add(Me.CancelledBarCheckItem)
        Me.PrincipalRibbonPageGroup.Name = "PrincipalRibbonPageGroup"
        Me.PrincipalRibbonPageGroup.Text = "Principal"
        '
        'ScheduleBarEditItem
        '
        Me.ScheduleBarEditItem.Caption = "Agenda:"
        Me.ScheduleBarEditItem.Edit = Me.ScheduleRepositoryItemComboBox
        Me.ScheduleBarEditItem.Enabled = False
        Me.ScheduleBarEditItem.Id = 17
        Me.ScheduleBarEditItem.Name = "ScheduleBarEditItem"
        ToolTipTitleItem1.Text = "Agenda"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Indica la agenda seleccionada para ver la informacion."
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Contoso"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem5)
        SuperToolTip1.Items.Add(ToolTipSeparatorItem3)
        SuperToolTip1.Items.Add(ToolTipTitleItem4)
        Me.ScheduleBarEditItem.SuperTip = SuperToolTip1
        Me.ScheduleBarEditItem.Width = 130
        '
        'ScheduleRepositoryItemComboBox
        '
        Me.ScheduleRepositoryItemComboBox.AutoHeight = False
        Me.ScheduleRepositoryItemComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ScheduleRepositoryItemComboBox.Name = "ScheduleRepositoryItemComboBox"
        '
        'ViewDetailBarButtonItem
        '
        Me.ViewDetailBarButtonItem.Caption = "Ver Detalle"
        Me.ViewDetailBarButtonItem.Id = 8
        Me.ViewDetailBarButtonItem.LargeImageIndex = 8
        Me.ViewDetailBarButtonItem.Name = "ViewDetailBarButtonItem"
        ToolTipTitleItem5.Text = "Ver Detalle"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Ver el detalle de la actividad seleccionada."
        ToolTipTitleItem10.LeftIndent = 6
        ToolTipTitleItem10.Text = "Contoso"
        SuperToolTip2.Items.Add(ToolTipTitleItem5)
        SuperToolTip2.Items.Add(ToolTipItem6)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem4)
        SuperToolTip2.Items.Add(ToolTipTitleItem10)
        Me.ViewDetailBarButtonItem.SuperTip = SuperToolTip2
        '
        'InCurseBarCheckItem
        '
        Me.InCurseBarCheckItem.Caption = "Programados"
        Me.InCurseBarCheckItem.Checked = True
        Me.InCurseBarCheckItem.Glyph = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.support_24_hot
        Me.InCurseBarCheckItem.Id = 14
        Me.InCurseBarCheckItem.Name = "InCurseBarCheckItem"
        ToolTipTitleItem11.Text = "Programados"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Haga Click en este elemento para especificar si desea ver o ocultar las activida" &
    "des programadas"
        ToolTipTitleItem2.LeftIndent = 6
        ToolTipTitleItem2.Text = "Contoso"
        SuperToolTip3.Items.Add(ToolTipTitleItem11)
        SuperToolTip3.Items.Add(ToolTipItem7)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem9)
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        Me.InCurseBarCheckItem.SuperTip = SuperToolTip3
        '
        'FinishedBarCheckItem
        '
        Me.FinishedBarCheckItem.Caption = "Terminados"
        Me.FinishedBarCheckItem.Checked = True
        Me.FinishedBarCheckItem.Glyph = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.check_24
        Me.FinishedBarCheckItem.Id = 15
        Me.FinishedBarCheckItem.Name = "FinishedBarCheckItem"
        ToolTipTitleItem3.Text = "Terminados"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Haga click aqui para especificar si desea visualizar o ocultar las actividades te" &
    "rminadas."
        ToolTipTitleItem16.LeftIndent = 6
        ToolTipTitleItem16.Text = "Contoso"
        SuperToolTip4.Items.Add(ToolTipTitleItem3)
        SuperToolTip4.Items.Add(ToolTipItem4)
        SuperToolTip4.Items.Add(ToolTipSeparatorItem8)
        SuperToolTip4.Items.Add(ToolTipTitleItem16)
        Me.FinishedBarCheckItem.SuperTip = SuperToolTip4
        '
        'CancelledBarCheckItem
        '
        Me.CancelledBarCheckItem.Caption = "Cancelados"
        Me.CancelledBarCheckItem.Checked = True
        Me.CancelledBarCheckItem.Glyph = Global.LORVAVEX.MINETRA.WinForms.My.Resources.Resources.cancel_24
        Me.CancelledBarCheckItem.Id = 16
        Me.CancelledBarCheckItem.Name = "CancelledBarCheckItem"
        ToolTipTitleItem17.Text = "Cancelados"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Haga click aqui para indicar que desea visualizar o ocultar las actividades cance" &
    "ladas."
        ToolTipTitleItem18.LeftIndent = 6
        ToolTipTitleItem18.Text = "Contoso"
        SuperToolTip5.Items.Add(ToolTipTitleItem17)
        SuperToolTip5.Items.Add(ToolTipItem8)
        SuperToolTip5.Items.Add(ToolTipSeparatorItem10)
        SuperToolTip5.Items.Add(ToolTipTitleItem18)
        Me.CancelledBarCheckItem.SuperTip = SuperToolTip5
        '
        'ReportRibbonPageGroup
        '
        Me.ReportRibbonPageGroup.ItemLinks.Add(Me.PrintPreviewBarButtonItem)
        Me.ReportRibbonPageGroup.ItemLinks.Add(Me.ExportExcelBarButtonItem)
        Me.ReportRibbonPageGroup.ItemLinks.Add(Me.SearchBarButtonItem)
        Me.ReportRibbonPageGroup.Name = "ReportRibbonPageGroup"
        Me.ReportRibbonPageGroup.Text = "Reporte"
        '
        'PrintPreviewBarButtonItem
        '
        Me.PrintPreviewBarButtonItem.Caption = "Vista Preliminar"
        Me.PrintPreviewBarButtonItem.Id = 9
        Me.PrintPreviewBarButtonItem.LargeImageIndex = 5
        Me.PrintPreviewBarButtonItem.Name = "PrintPreviewBarButtonItem"
        ToolTipTitleItem19.Text = "Vista Preliminar"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Con este boton usted puede ver el detalle de la actividad seleccionada."
        ToolTipTitleItem20.LeftIndent = 6
        ToolTipTitleItem20.Text = "Contoso"
        SuperToolTip6.Items.Add(ToolTipTitleItem19)
        SuperToolTip6.Items.Add(ToolTipItem9)
        SuperToolTip6.Items.Add(ToolTipSeparatorItem11)
        SuperToolTip6.Items.Add(ToolTipTitleItem20)
        Me.PrintPreviewBarButtonItem.SuperTip = SuperToolTip6
        '
        'ExportExcelBarButtonItem
        '
        Me.ExportExcelBarButtonItem.Caption = "Exportar Excel"
        Me.ExportExcelBarButtonItem.Id = 10
        Me.ExportExcelBarButtonItem.LargeImageIndex = 4
        Me.ExportExcelBarButtonItem.Name = "ExportExcelBarButtonItem"
        ToolTipTitleItem21.Text = "Exportar Excel"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Exporta la vista actual de actividades a una hoja de Excel."
        ToolTipTitleItem22.LeftIndent = 6
        ToolTipTitleItem22.Text = "Contoso"
        SuperToolTip7.Items.Add(ToolTipTitleItem21)
        SuperToolTip7.Items.Add(ToolTipItem10)
        SuperToolTip7.Items.Add(ToolTipSeparatorItem12)
        SuperToolTip7.Items.Add(ToolTipTitleItem22)
        Me.ExportExcelBarButtonItem.SuperTip = SuperToolTip7
        '
        'SendByMailBarButtonItem
        '
        Me.SendByMailBarButtonItem.Caption = "Enviar Por Correo"
        Me.SendByMailBarButtonItem.Id = 11
        Me.SendByMailBarButtonItem.LargeImageIndex = 3
        Me.SendByMailBarButtonItem.Name = "SendByMailBarButtonItem"
        ToolTipTitleItem23.Text = "Enviar por Correo"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Envia por correo electrónico la vista de las actividades actual."
        ToolTipTitleItem24.LeftIndent = 6
        ToolTipTitleItem24.Text = "Contoso"
        SuperToolTip8.Items.Add(ToolTipTitleItem23)
        SuperToolTip8.Items.Add(ToolTipItem11)
        SuperToolTip8.Items.Add(ToolTipSeparatorItem13)
        SuperToolTip8.Items.Add(ToolTipTitleItem24)
        Me.SendByMailBarButtonItem.SuperTip = SuperToolTip8
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'SearchBarButtonItem
        '
        Me.SearchBarButtonItem.Caption = "Buscar"
        Me.SearchBarButtonItem.Id = 18
        Me.SearchBarButtonItem.LargeImageIndex = 7
        Me.SearchBarButtonItem.Name = "SearchBarButtonItem"
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.ItemLinks.Add(Me.SendByMailBarButtonItem)
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.Text = "Envio"
        '
        'xSCC100011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(788, 579)
        Me.Name = "xSCC100011"
        Me.Text = "HISTORIAL DE ACTIVIDADES DE LA AGENDA"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LargeImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridTitleGroupControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridTitleGroupControl.ResumeLayout(False)
        CType(Me.HistoryFollowUpGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HistoryFollowUpGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ScheduleRepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GridTitleGroupControl As DevExpress.XtraEditors.GroupControl
    Friend WithEvents HistoryFollowUpGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents HistoryFollowUpGridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents IdGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StartDateGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents StartTimeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ActivityTypeGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CommentGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents EstatusGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents AssinedUserGridColumn As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LargeImageCollection As DevExpress.Utils.ImageCollection
    Friend WithEvents ViewDetailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PrintPreviewBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents ActivityHistoryRibbonPage As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents PrincipalRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ReportRibbonPageGroup As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents ExportExcelBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents SendByMailBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents InCurseBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents FinishedBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents CancelledBarCheckItem As DevExpress.XtraBars.BarCheckItem
    Friend WithEvents ScheduleBarEditItem As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ScheduleRepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents SearchBarButtonItem As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
End Class
End Namespace
