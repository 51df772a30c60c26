<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xEP110021
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xEP110021))
        Me.WizardControl1 = New DevExpress.XtraWizard.WizardControl()
        Me.WelcomeWizardPage1 = New DevExpress.XtraWizard.WelcomeWizardPage()
        Me.wpSeleccionModo = New DevExpress.XtraWizard.WizardPage()
        Me.RadioGroup1 = New DevExpress.XtraEditors.RadioGroup()
        Me.CompletionWizardPage1 = New DevExpress.XtraWizard.CompletionWizardPage()
        Me.wpSeleccionArchivo = New DevExpress.XtraWizard.WizardPage()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ebtnArchivo = New DevExpress.XtraEditors.ButtonEdit()
        Me.wpSeleccionWorksheet = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lboxWorksheets = New DevExpress.XtraEditors.ListBoxControl()
        Me.wpSeleccionaBook = New DevExpress.XtraWizard.WizardPage()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ebtnBook = New DevExpress.XtraEditors.ButtonEdit()
        Me.wpSeleccionaRelacion = New DevExpress.XtraWizard.WizardPage()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WizardControl1.SuspendLayout()
        Me.wpSeleccionModo.SuspendLayout()
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wpSeleccionArchivo.SuspendLayout()
        CType(Me.ebtnArchivo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wpSeleccionWorksheet.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lboxWorksheets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wpSeleccionaBook.SuspendLayout()
        CType(Me.ebtnBook.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.wpSeleccionaRelacion.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WizardControl1
        '
        Me.WizardControl1.CancelText = "Cancelar"
        Me.WizardControl1.Controls.Add(Me.WelcomeWizardPage1)
        Me.WizardControl1.Controls.Add(Me.wpSeleccionModo)
        Me.WizardControl1.Controls.Add(Me.CompletionWizardPage1)
        Me.WizardControl1.Controls.Add(Me.wpSeleccionArchivo)
        Me.WizardControl1.Controls.Add(Me.wpSeleccionWorksheet)
        Me.WizardControl1.Controls.Add(Me.wpSeleccionaBook)
        Me.WizardControl1.Controls.Add(Me.wpSeleccionaRelacion)
        Me.WizardControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WizardControl1.FinishText = "&Finalizar"
        Me.WizardControl1.HelpText = "&Ayuda"
        Me.WizardControl1.Location = New System.Drawing.Point(0, 0)
        Me.WizardControl1.Name = "WizardControl1"
        Me.WizardControl1.NextText = "&Siguiente >"
        Me.WizardControl1.Pages.AddRange(New DevExpress.XtraWizard.BaseWizardPage() {Me.WelcomeWizardPage1, Me.wpSeleccionModo, Me.wpSeleccionArchivo, Me.wpSeleccionWorksheet, Me.wpSeleccionaBook, Me.wpSeleccionaRelacion, Me.CompletionWizardPage1})
        Me.WizardControl1.PreviousText = "< &Regresar"
        Me.WizardControl1.Size = New System.Drawing.Size(774, 544)
        Me.WizardControl1.Text = "Inportacion de informacion"
        '
        'WelcomeWizardPage1
        '
        Me.WelcomeWizardPage1.IntroductionText = "Este asistente lo giara paso a paso en el proceso de configuracion e importacion " &
    "de datos desde un archivo de Excel."
        Me.WelcomeWizardPage1.Name = "WelcomeWizardPage1"
        Me.WelcomeWizardPage1.ProceedText = "Para continuar, presione Siguiente"
        Me.WelcomeWizardPage1.Size = New System.Drawing.Size(557, 411)
        Me.WelcomeWizardPage1.Text = "Asistente para la importacion de archivos Excel"
        '
        'wpSeleccionModo
        '
        Me.wpSeleccionModo.Controls.Add(Me.RadioGroup1)
        Me.wpSeleccionModo.DescriptionText = "Indique el destino para la informacion que desea improtar"
        Me.wpSeleccionModo.Name = "wpSeleccionModo"
        Me.wpSeleccionModo.Size = New System.Drawing.Size(742, 399)
        Me.wpSeleccionModo.Text = "Seleccione el modo de importacion"
        '
        'RadioGroup1
        '
        Me.RadioGroup1.EditValue = CType(0, Object)
        Me.RadioGroup1.Location = New System.Drawing.Point(50, 67)
        Me.RadioGroup1.Name = "RadioGroup1"
        Me.RadioGroup1.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(0, Object), "Importar la informacion a un Book existente."), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(1, Object), "Crear un nuevo Book basado en el archivo Excel a importar.", False), New DevExpress.XtraEditors.Controls.RadioGroupItem(CType(2, Object), "Actualizar Book existente. Creado a partir de un archivo de Excel.", False)})
        Me.RadioGroup1.Size = New System.Drawing.Size(642, 265)
        Me.RadioGroup1.TabIndex = 0
        '
        'CompletionWizardPage1
        '
        Me.CompletionWizardPage1.Name = "CompletionWizardPage1"
        Me.CompletionWizardPage1.Size = New System.Drawing.Size(557, 411)
        '
        'wpSeleccionArchivo
        '
        Me.wpSeleccionArchivo.Controls.Add(Me.LabelControl1)
        Me.wpSeleccionArchivo.Controls.Add(Me.ebtnArchivo)
        Me.wpSeleccionArchivo.DescriptionText = "Seleccione el archivo Excel que desea importar"
        Me.wpSeleccionArchivo.Name = "wpSeleccionArchivo"
        Me.wpSeleccionArchivo.Size = New System.Drawing.Size(742, 399)
        Me.wpSeleccionArchivo.Text = "Archivo a importar"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(32, 36)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(43, 13)
        Me.LabelControl1.TabIndex = 1
        Me.LabelControl1.Text = "Archivo :"
        '
        'ebtnArchivo
        '
        Me.ebtnArchivo.Location = New System.Drawing.Point(93, 33)
        Me.ebtnArchivo.Name = "ebtnArchivo"
        Me.ebtnArchivo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ebtnArchivo.Size = New System.Drawing.Size(604, 20)
        Me.ebtnArchivo.TabIndex = 0
        Me.ebtnArchivo.Tag = """"""
        '
        'wpSeleccionWorksheet
        '
        Me.wpSeleccionWorksheet.Controls.Add(Me.GroupControl1)
        Me.wpSeleccionWorksheet.DescriptionText = "Seleccione la hoja de trabajo a importar"
        Me.wpSeleccionWorksheet.Name = "wpSeleccionWorksheet"
        Me.wpSeleccionWorksheet.Size = New System.Drawing.Size(742, 399)
        Me.wpSeleccionWorksheet.Text = "Hoja de trabajo"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.lboxWorksheets)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(742, 399)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Contenido"
        '
        'lboxWorksheets
        '
        Me.lboxWorksheets.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lboxWorksheets.Location = New System.Drawing.Point(2, 22)
        Me.lboxWorksheets.Name = "lboxWorksheets"
        Me.lboxWorksheets.Size = New System.Drawing.Size(738, 375)
        Me.lboxWorksheets.TabIndex = 0
        '
        'wpSeleccionaBook
        '
        Me.wpSeleccionaBook.Controls.Add(Me.LabelControl2)
        Me.wpSeleccionaBook.Controls.Add(Me.ebtnBook)
        Me.wpSeleccionaBook.DescriptionText = "Seleccione el Book en el que desea almacenar la informacion"
        Me.wpSeleccionaBook.Name = "wpSeleccionaBook"
        Me.wpSeleccionaBook.Size = New System.Drawing.Size(742, 399)
        Me.wpSeleccionaBook.Text = "Book a relacionar"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(32, 36)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(30, 13)
        Me.LabelControl2.TabIndex = 3
        Me.LabelControl2.Text = "Book :"
        '
        'ebtnBook
        '
        Me.ebtnBook.Location = New System.Drawing.Point(93, 33)
        Me.ebtnBook.Name = "ebtnBook"
        Me.ebtnBook.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ebtnBook.Size = New System.Drawing.Size(604, 20)
        Me.ebtnBook.TabIndex = 2
        Me.ebtnBook.Tag = """"""
        '
        'wpSeleccionaRelacion
        '
        Me.wpSeleccionaRelacion.Controls.Add(Me.GroupControl3)
        Me.wpSeleccionaRelacion.Controls.Add(Me.SplitterControl1)
        Me.wpSeleccionaRelacion.Controls.Add(Me.GroupControl2)
        Me.wpSeleccionaRelacion.Name = "wpSeleccionaRelacion"
        Me.wpSeleccionaRelacion.Size = New System.Drawing.Size(742, 399)
        '
        'GroupControl3
        '
        Me.GroupControl3.Controls.Add(Me.GridControl1)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(742, 207)
        Me.GroupControl3.TabIndex = 2
        Me.GroupControl3.Text = "Columnas y tipos"
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.Location = New System.Drawing.Point(2, 22)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(738, 183)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsView.ShowGroupPanel = False
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 207)
        Me.SplitterControl1.MinExtra = 20
        Me.SplitterControl1.MinSize = 20
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(742, 5)
        Me.SplitterControl1.TabIndex = 1
        Me.SplitterControl1.TabStop = False
        '
        'GroupControl2
        '
        Me.GroupControl2.Controls.Add(Me.GridControl2)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl2.Location = New System.Drawing.Point(0, 213)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(742, 186)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "Datos en la hoja de trabajo"
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(2, 22)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(738, 162)
        Me.GridControl2.TabIndex = 0
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsView.ShowGroupPanel = False
        '
        'xEP110021
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 544)
        Me.Controls.Add(Me.WizardControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "xEP110021"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importacion de Archivos Excel."
        CType(Me.WizardControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WizardControl1.ResumeLayout(False)
        Me.wpSeleccionModo.ResumeLayout(False)
        CType(Me.RadioGroup1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wpSeleccionArchivo.ResumeLayout(False)
        Me.wpSeleccionArchivo.PerformLayout()
        CType(Me.ebtnArchivo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wpSeleccionWorksheet.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.lboxWorksheets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wpSeleccionaBook.ResumeLayout(False)
        Me.wpSeleccionaBook.PerformLayout()
        CType(Me.ebtnBook.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.wpSeleccionaRelacion.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WizardControl1 As DevExpress.XtraWizard.WizardControl
    Friend WithEvents WelcomeWizardPage1 As DevExpress.XtraWizard.WelcomeWizardPage
    Friend WithEvents wpSeleccionModo As DevExpress.XtraWizard.WizardPage
    Friend WithEvents CompletionWizardPage1 As DevExpress.XtraWizard.CompletionWizardPage
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents wpSeleccionArchivo As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ebtnArchivo As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents wpSeleccionWorksheet As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lboxWorksheets As DevExpress.XtraEditors.ListBoxControl
    Friend WithEvents wpSeleccionaBook As DevExpress.XtraWizard.WizardPage
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ebtnBook As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents wpSeleccionaRelacion As DevExpress.XtraWizard.WizardPage
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitterControl1 As DevExpress.XtraEditors.SplitterControl
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
End Class
