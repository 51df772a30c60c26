<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EC200030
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EC200030))
        Dim SuperToolTip37 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem37 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem37 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem37 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem38 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip38 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem39 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem38 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem38 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem40 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip39 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem41 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem39 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem39 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem42 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip40 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem43 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem40 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem40 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem44 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip41 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem45 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem41 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem41 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem46 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip42 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem47 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem42 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem42 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem48 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Me.NameLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.NameTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.DescriptionLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.TemplateLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.TemplatesLookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.NextFolioTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.NextFolioLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Report1LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.Report1LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Report2LookUpEdit = New DevExpress.XtraEditors.LookUpEdit()
        Me.Report2LabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.MandatoryProcessTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.MandatoryProcessLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.MandatoryParametersTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.MandatoryParametersLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.OptionalProcessTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OptionaProcessLabelControl = New DevExpress.XtraEditors.LabelControl()
        Me.OptionalParametersTextEdit = New DevExpress.XtraEditors.TextEdit()
        Me.OptionalParametersLabelControl = New DevExpress.XtraEditors.LabelControl()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TemplatesLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NextFolioTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Report1LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Report2LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MandatoryProcessTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MandatoryParametersTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionalProcessTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OptionalParametersTextEdit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.ExpandCollapseItem.Name = ""
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.OptionalParametersTextEdit)
        Me.ClientPanel.Controls.Add(Me.OptionalParametersLabelControl)
        Me.ClientPanel.Controls.Add(Me.OptionalProcessTextEdit)
        Me.ClientPanel.Controls.Add(Me.OptionaProcessLabelControl)
        Me.ClientPanel.Controls.Add(Me.MandatoryParametersTextEdit)
        Me.ClientPanel.Controls.Add(Me.MandatoryParametersLabelControl)
        Me.ClientPanel.Controls.Add(Me.MandatoryProcessTextEdit)
        Me.ClientPanel.Controls.Add(Me.MandatoryProcessLabelControl)
        Me.ClientPanel.Controls.Add(Me.Report2LabelControl)
        Me.ClientPanel.Controls.Add(Me.Report2LookUpEdit)
        Me.ClientPanel.Controls.Add(Me.Report1LookUpEdit)
        Me.ClientPanel.Controls.Add(Me.Report1LabelControl)
        Me.ClientPanel.Controls.Add(Me.NextFolioTextEdit)
        Me.ClientPanel.Controls.Add(Me.NextFolioLabelControl)
        Me.ClientPanel.Controls.Add(Me.TemplatesLookUpEdit)
        Me.ClientPanel.Controls.Add(Me.TemplateLabelControl)
        Me.ClientPanel.Controls.Add(Me.DescriptionTextEdit)
        Me.ClientPanel.Controls.Add(Me.DescriptionLabelControl)
        Me.ClientPanel.Controls.Add(Me.NameTextEdit)
        Me.ClientPanel.Controls.Add(Me.NameLabelControl)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        '
        'NameLabelControl
        '
        Me.NameLabelControl.Location = New System.Drawing.Point(75, 30)
        Me.NameLabelControl.Name = "NameLabelControl"
        Me.NameLabelControl.Size = New System.Drawing.Size(41, 13)
        Me.NameLabelControl.TabIndex = 0
        Me.NameLabelControl.Text = "Nombre:"
        '
        'NameTextEdit
        '
        Me.NameTextEdit.Location = New System.Drawing.Point(122, 27)
        Me.NameTextEdit.MenuManager = Me.RibbonControl
        Me.NameTextEdit.Name = "NameTextEdit"
        Me.NameTextEdit.Size = New System.Drawing.Size(160, 20)
        ToolTipTitleItem37.Text = "Nombre del book"
        ToolTipItem37.LeftIndent = 6
        ToolTipItem37.Text = "Especifica el nombre unico que se utiliza para identificar este book."
        ToolTipTitleItem38.LeftIndent = 6
        ToolTipTitleItem38.Text = "Fabrikam Soft"
        SuperToolTip37.Items.Add(ToolTipTitleItem37)
        SuperToolTip37.Items.Add(ToolTipItem37)
        SuperToolTip37.Items.Add(ToolTipSeparatorItem37)
        SuperToolTip37.Items.Add(ToolTipTitleItem38)
        Me.NameTextEdit.SuperTip = SuperToolTip37
        Me.NameTextEdit.TabIndex = 1
        '
        'DescriptionTextEdit
        '
        Me.DescriptionTextEdit.Location = New System.Drawing.Point(122, 56)
        Me.DescriptionTextEdit.MenuManager = Me.RibbonControl
        Me.DescriptionTextEdit.Name = "DescriptionTextEdit"
        Me.DescriptionTextEdit.Size = New System.Drawing.Size(160, 20)
        Me.DescriptionTextEdit.TabIndex = 3
        '
        'DescriptionLabelControl
        '
        Me.DescriptionLabelControl.Location = New System.Drawing.Point(58, 59)
        Me.DescriptionLabelControl.Name = "DescriptionLabelControl"
        Me.DescriptionLabelControl.Size = New System.Drawing.Size(58, 13)
        Me.DescriptionLabelControl.TabIndex = 2
        Me.DescriptionLabelControl.Text = "Descripcion:"
        '
        'TemplateLabelControl
        '
        Me.TemplateLabelControl.Location = New System.Drawing.Point(76, 87)
        Me.TemplateLabelControl.Name = "TemplateLabelControl"
        Me.TemplateLabelControl.Size = New System.Drawing.Size(40, 13)
        Me.TemplateLabelControl.TabIndex = 4
        Me.TemplateLabelControl.Text = "Plantilla:"
        '
        'TemplatesLookUpEdit
        '
        Me.TemplatesLookUpEdit.EditValue = 1
        Me.TemplatesLookUpEdit.Location = New System.Drawing.Point(122, 84)
        Me.TemplatesLookUpEdit.MenuManager = Me.RibbonControl
        Me.TemplatesLookUpEdit.Name = "TemplatesLookUpEdit"
        Me.TemplatesLookUpEdit.Properties.AutoSearchColumnIndex = 1
        Me.TemplatesLookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.TemplatesLookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TemplatesLookUpEdit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cve_doc", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("desc_doc", "Descripcion")})
        Me.TemplatesLookUpEdit.Properties.NullText = "Selecciona plantilla"
        Me.TemplatesLookUpEdit.Size = New System.Drawing.Size(160, 20)
        Me.TemplatesLookUpEdit.TabIndex = 6
        '
        'NextFolioTextEdit
        '
        Me.NextFolioTextEdit.Location = New System.Drawing.Point(122, 112)
        Me.NextFolioTextEdit.MenuManager = Me.RibbonControl
        Me.NextFolioTextEdit.Name = "NextFolioTextEdit"
        Me.NextFolioTextEdit.Properties.ReadOnly = True
        Me.NextFolioTextEdit.Size = New System.Drawing.Size(160, 20)
        ToolTipTitleItem39.Text = "Nombre del book"
        ToolTipItem38.LeftIndent = 6
        ToolTipItem38.Text = "Especifica el nombre unico que se utiliza para identificar este book."
        ToolTipTitleItem40.LeftIndent = 6
        ToolTipTitleItem40.Text = "Fabrikam Soft"
        SuperToolTip38.Items.Add(ToolTipTitleItem39)
        SuperToolTip38.Items.Add(ToolTipItem38)
        SuperToolTip38.Items.Add(ToolTipSeparatorItem38)
        SuperToolTip38.Items.Add(ToolTipTitleItem40)
        Me.NextFolioTextEdit.SuperTip = SuperToolTip38
        Me.NextFolioTextEdit.TabIndex = 8
        '
        'NextFolioLabelControl
        '
        Me.NextFolioLabelControl.Location = New System.Drawing.Point(57, 115)
        Me.NextFolioLabelControl.Name = "NextFolioLabelControl"
        Me.NextFolioLabelControl.Size = New System.Drawing.Size(59, 13)
        Me.NextFolioLabelControl.TabIndex = 7
        Me.NextFolioLabelControl.Text = "Folio Actual:"
        '
        'Report1LabelControl
        '
        Me.Report1LabelControl.Location = New System.Drawing.Point(67, 145)
        Me.Report1LabelControl.Name = "Report1LabelControl"
        Me.Report1LabelControl.Size = New System.Drawing.Size(49, 13)
        Me.Report1LabelControl.TabIndex = 9
        Me.Report1LabelControl.Text = "Reporte1:"
        '
        'Report1LookUpEdit
        '
        Me.Report1LookUpEdit.Location = New System.Drawing.Point(122, 142)
        Me.Report1LookUpEdit.MenuManager = Me.RibbonControl
        Me.Report1LookUpEdit.Name = "Report1LookUpEdit"
        Me.Report1LookUpEdit.Properties.AutoSearchColumnIndex = 1
        Me.Report1LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.Report1LookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Report1LookUpEdit.Properties.NullText = "Selecciona reporte"
        Me.Report1LookUpEdit.Size = New System.Drawing.Size(160, 20)
        Me.Report1LookUpEdit.TabIndex = 10
        '
        'Report2LookUpEdit
        '
        Me.Report2LookUpEdit.Location = New System.Drawing.Point(122, 177)
        Me.Report2LookUpEdit.MenuManager = Me.RibbonControl
        Me.Report2LookUpEdit.Name = "Report2LookUpEdit"
        Me.Report2LookUpEdit.Properties.AutoSearchColumnIndex = 1
        Me.Report2LookUpEdit.Properties.BestFitMode = DevExpress.XtraEditors.Controls.BestFitMode.BestFitResizePopup
        Me.Report2LookUpEdit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Report2LookUpEdit.Properties.NullText = "Selecciona reporte"
        Me.Report2LookUpEdit.Size = New System.Drawing.Size(160, 20)
        Me.Report2LookUpEdit.TabIndex = 11
        '
        'Report2LabelControl
        '
        Me.Report2LabelControl.Location = New System.Drawing.Point(67, 180)
        Me.Report2LabelControl.Name = "Report2LabelControl"
        Me.Report2LabelControl.Size = New System.Drawing.Size(49, 13)
        Me.Report2LabelControl.TabIndex = 12
        Me.Report2LabelControl.Text = "Reporte2:"
        '
        'MandatoryProcessTextEdit
        '
        Me.MandatoryProcessTextEdit.Location = New System.Drawing.Point(465, 56)
        Me.MandatoryProcessTextEdit.MenuManager = Me.RibbonControl
        Me.MandatoryProcessTextEdit.Name = "MandatoryProcessTextEdit"
        Me.MandatoryProcessTextEdit.Size = New System.Drawing.Size(235, 20)
        ToolTipTitleItem41.Text = "Nombre del book"
        ToolTipItem39.LeftIndent = 6
        ToolTipItem39.Text = "Especifica el nombre unico que se utiliza para identificar este book."
        ToolTipTitleItem42.LeftIndent = 6
        ToolTipTitleItem42.Text = "Fabrikam Soft"
        SuperToolTip39.Items.Add(ToolTipTitleItem41)
        SuperToolTip39.Items.Add(ToolTipItem39)
        SuperToolTip39.Items.Add(ToolTipSeparatorItem39)
        SuperToolTip39.Items.Add(ToolTipTitleItem42)
        Me.MandatoryProcessTextEdit.SuperTip = SuperToolTip39
        Me.MandatoryProcessTextEdit.TabIndex = 14
        '
        'MandatoryProcessLabelControl
        '
        Me.MandatoryProcessLabelControl.Location = New System.Drawing.Point(362, 59)
        Me.MandatoryProcessLabelControl.Name = "MandatoryProcessLabelControl"
        Me.MandatoryProcessLabelControl.Size = New System.Drawing.Size(97, 13)
        Me.MandatoryProcessLabelControl.TabIndex = 13
        Me.MandatoryProcessLabelControl.Text = "Proceso Obligatorio:"
        '
        'MandatoryParametersTextEdit
        '
        Me.MandatoryParametersTextEdit.Location = New System.Drawing.Point(465, 84)
        Me.MandatoryParametersTextEdit.MenuManager = Me.RibbonControl
        Me.MandatoryParametersTextEdit.Name = "MandatoryParametersTextEdit"
        Me.MandatoryParametersTextEdit.Size = New System.Drawing.Size(235, 20)
        ToolTipTitleItem43.Text = "Nombre del book"
        ToolTipItem40.LeftIndent = 6
        ToolTipItem40.Text = "Especifica el nombre unico que se utiliza para identificar este book."
        ToolTipTitleItem44.LeftIndent = 6
        ToolTipTitleItem44.Text = "Fabrikam Soft"
        SuperToolTip40.Items.Add(ToolTipTitleItem43)
        SuperToolTip40.Items.Add(ToolTipItem40)
        SuperToolTip40.Items.Add(ToolTipSeparatorItem40)
        SuperToolTip40.Items.Add(ToolTipTitleItem44)
        Me.MandatoryParametersTextEdit.SuperTip = SuperToolTip40
        Me.MandatoryParametersTextEdit.TabIndex = 16
        '
        'MandatoryParametersLabelControl
        '
        Me.MandatoryParametersLabelControl.Location = New System.Drawing.Point(340, 87)
        Me.MandatoryParametersLabelControl.Name = "MandatoryParametersLabelControl"
        Me.MandatoryParametersLabelControl.Size = New System.Drawing.Size(119, 13)
        Me.MandatoryParametersLabelControl.TabIndex = 15
        Me.MandatoryParametersLabelControl.Text = "Parametros Obligatorios:"
        '
        'OptionalProcessTextEdit
        '
        Me.OptionalProcessTextEdit.Location = New System.Drawing.Point(465, 112)
        Me.OptionalProcessTextEdit.MenuManager = Me.RibbonControl
        Me.OptionalProcessTextEdit.Name = "OptionalProcessTextEdit"
        Me.OptionalProcessTextEdit.Size = New System.Drawing.Size(235, 20)
        ToolTipTitleItem45.Text = "Nombre del book"
        ToolTipItem41.LeftIndent = 6
        ToolTipItem41.Text = "Especifica el nombre unico que se utiliza para identificar este book."
        ToolTipTitleItem46.LeftIndent = 6
        ToolTipTitleItem46.Text = "Fabrikam Soft"
        SuperToolTip41.Items.Add(ToolTipTitleItem45)
        SuperToolTip41.Items.Add(ToolTipItem41)
        SuperToolTip41.Items.Add(ToolTipSeparatorItem41)
        SuperToolTip41.Items.Add(ToolTipTitleItem46)
        Me.OptionalProcessTextEdit.SuperTip = SuperToolTip41
        Me.OptionalProcessTextEdit.TabIndex = 18
        '
        'OptionaProcessLabelControl
        '
        Me.OptionaProcessLabelControl.Location = New System.Drawing.Point(373, 115)
        Me.OptionaProcessLabelControl.Name = "OptionaProcessLabelControl"
        Me.OptionaProcessLabelControl.Size = New System.Drawing.Size(86, 13)
        Me.OptionaProcessLabelControl.TabIndex = 17
        Me.OptionaProcessLabelControl.Text = "Proceso Opcional:"
        '
        'OptionalParametersTextEdit
        '
        Me.OptionalParametersTextEdit.Location = New System.Drawing.Point(465, 142)
        Me.OptionalParametersTextEdit.MenuManager = Me.RibbonControl
        Me.OptionalParametersTextEdit.Name = "OptionalParametersTextEdit"
        Me.OptionalParametersTextEdit.Size = New System.Drawing.Size(235, 20)
        ToolTipTitleItem47.Text = "Nombre del book"
        ToolTipItem42.LeftIndent = 6
        ToolTipItem42.Text = "Especifica el nombre unico que se utiliza para identificar este book."
        ToolTipTitleItem48.LeftIndent = 6
        ToolTipTitleItem48.Text = "Fabrikam Soft"
        SuperToolTip42.Items.Add(ToolTipTitleItem47)
        SuperToolTip42.Items.Add(ToolTipItem42)
        SuperToolTip42.Items.Add(ToolTipSeparatorItem42)
        SuperToolTip42.Items.Add(ToolTipTitleItem48)
        Me.OptionalParametersTextEdit.SuperTip = SuperToolTip42
        Me.OptionalParametersTextEdit.TabIndex = 20
        '
        'OptionalParametersLabelControl
        '
        Me.OptionalParametersLabelControl.Location = New System.Drawing.Point(345, 145)
        Me.OptionalParametersLabelControl.Name = "OptionalParametersLabelControl"
        Me.OptionalParametersLabelControl.Size = New System.Drawing.Size(114, 13)
        Me.OptionalParametersLabelControl.TabIndex = 19
        Me.OptionalParametersLabelControl.Text = "Parametros Opcionales:"
        '
        'EC200030
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.Name = "EC200030"
        Me.Text = "CONFIGURACION DE BOOK"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        Me.ClientPanel.PerformLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NameTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DescriptionTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TemplatesLookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NextFolioTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Report1LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Report2LookUpEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MandatoryProcessTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MandatoryParametersTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionalProcessTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OptionalParametersTextEdit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NameLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents DescriptionTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DescriptionLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NameTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TemplateLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents TemplatesLookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents NextFolioTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NextFolioLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Report2LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Report2LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Report1LookUpEdit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents Report1LabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MandatoryProcessTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MandatoryProcessLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents MandatoryParametersTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents MandatoryParametersLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents OptionalProcessTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OptionaProcessLabelControl As DevExpress.XtraEditors.LabelControl
    Friend WithEvents OptionalParametersTextEdit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents OptionalParametersLabelControl As DevExpress.XtraEditors.LabelControl
End Class
