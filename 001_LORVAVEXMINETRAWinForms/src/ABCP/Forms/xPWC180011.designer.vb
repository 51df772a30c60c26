Namespace ABCP.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xPWC180011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pnlCentro As System.Windows.Forms.Panel

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(xPWC180011))
        Me.pnlCentro = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PermisivosGridControl = New DevExpress.XtraGrid.GridControl()
        Me.PermisivosGridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblInitials = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblGroup = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.lblCorreo = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCentro.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PermisivosGridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PermisivosGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RibbonControl
        '
        Me.RibbonControl.ApplicationIcon = CType(resources.GetObject("RibbonControl.ApplicationIcon"), System.Drawing.Bitmap)
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        Me.RibbonControl.Toolbar.ShowCustomizeItem = False
        '
        'ClientPanel
        '
        Me.ClientPanel.Controls.Add(Me.pnlCentro)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 499)
        '
        'GeneralSmallImageCollection
        '
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        '
        'pnlCentro
        '
        Me.pnlCentro.Controls.Add(Me.Panel2)
        Me.pnlCentro.Controls.Add(Me.Panel1)
        Me.pnlCentro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlCentro.Location = New System.Drawing.Point(0, 0)
        Me.pnlCentro.Name = "pnlCentro"
        Me.pnlCentro.Size = New System.Drawing.Size(782, 499)
        Me.pnlCentro.TabIndex = 7
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PermisivosGridControl)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 88)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 411)
        Me.Panel2.TabIndex = 7
        '
        'PermisivosGridControl
        '
        Me.PermisivosGridControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PermisivosGridControl.EmbeddedNavigator.Appearance.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.PermisivosGridControl.EmbeddedNavigator.Appearance.Options.UseForeColor = True
        Me.PermisivosGridControl.Location = New System.Drawing.Point(0, 0)
        Me.PermisivosGridControl.MainView = Me.PermisivosGridView
        Me.PermisivosGridControl.MenuManager = Me.RibbonControl
        Me.PermisivosGridControl.Name = "PermisivosGridControl"
        Me.PermisivosGridControl.Size = New System.Drawing.Size(782, 411)
        Me.PermisivosGridControl.TabIndex = 1
        Me.PermisivosGridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.PermisivosGridView})
        '
        'PermisivosGridView
        '
        Me.PermisivosGridView.GridControl = Me.PermisivosGridControl
        Me.PermisivosGridView.Name = "PermisivosGridView"
        Me.PermisivosGridView.OptionsBehavior.AutoExpandAllGroups = True
        Me.PermisivosGridView.OptionsCustomization.AllowColumnMoving = False
        Me.PermisivosGridView.OptionsCustomization.AllowFilter = False
        Me.PermisivosGridView.OptionsCustomization.AllowGroup = False
        Me.PermisivosGridView.OptionsCustomization.AllowQuickHideColumns = False
        Me.PermisivosGridView.OptionsMenu.EnableGroupPanelMenu = False
        Me.PermisivosGridView.OptionsView.ShowGroupPanel = False
        Me.PermisivosGridView.OptionsView.ShowIndicator = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblInitials)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblGroup)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.lblPosition)
        Me.Panel1.Controls.Add(Me.lblUsuario)
        Me.Panel1.Controls.Add(Me.lblCorreo)
        Me.Panel1.Controls.Add(Me.lblNombre)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(782, 88)
        Me.Panel1.TabIndex = 5
        '
        'lblInitials
        '
        Me.lblInitials.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInitials.Location = New System.Drawing.Point(88, 8)
        Me.lblInitials.Name = "lblInitials"
        Me.lblInitials.Size = New System.Drawing.Size(210, 21)
        Me.lblInitials.TabIndex = 12
        Me.lblInitials.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(334, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "&Grupo:"
        '
        'lblGroup
        '
        Me.lblGroup.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGroup.Location = New System.Drawing.Point(386, 56)
        Me.lblGroup.Name = "lblGroup"
        Me.lblGroup.Size = New System.Drawing.Size(210, 21)
        Me.lblGroup.TabIndex = 10
        Me.lblGroup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(330, 34)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 15)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "&Puesto:"
        '
        'lblPosition
        '
        Me.lblPosition.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPosition.Location = New System.Drawing.Point(386, 32)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(210, 21)
        Me.lblPosition.TabIndex = 8
        Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUsuario
        '
        Me.lblUsuario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUsuario.Location = New System.Drawing.Point(386, 8)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(210, 21)
        Me.lblUsuario.TabIndex = 7
        Me.lblUsuario.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCorreo
        '
        Me.lblCorreo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCorreo.Location = New System.Drawing.Point(88, 56)
        Me.lblCorreo.Name = "lblCorreo"
        Me.lblCorreo.Size = New System.Drawing.Size(210, 21)
        Me.lblCorreo.TabIndex = 6
        Me.lblCorreo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNombre
        '
        Me.lblNombre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNombre.Location = New System.Drawing.Point(88, 32)
        Me.lblNombre.Name = "lblNombre"
        Me.lblNombre.Size = New System.Drawing.Size(210, 21)
        Me.lblNombre.TabIndex = 5
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(322, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Usuario :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Correo :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Nombre :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 15)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Iniciales :"
        '
        'xPWC180011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(782, 579)
        Me.DescripcionFormulario = "Permite visualizar el resumen de permisivos asignados al usuario"
        Me.FechaModificacionFormulario = New Date(2019, 12, 4, 0, 0, 0, 0)
        Me.KeyPreview = True
        Me.Name = "xPWC180011"
        Me.ProgramadorUltimaModificacion = "JUAN CARLOS PEREZ LOPEZ"
        Me.Text = "RESUMEN DE PERMISIVOS DEL USUARIO"
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCentro.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PermisivosGridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PermisivosGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblInitials As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblGroup As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents lblPosition As Label
    Friend WithEvents lblUsuario As Label
    Friend WithEvents lblCorreo As Label
    Friend WithEvents lblNombre As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents PermisivosGridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents PermisivosGridView As DevExpress.XtraGrid.Views.Grid.GridView
End Class
End Namespace
