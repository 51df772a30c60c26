Namespace eBOOK
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTablerosdeControl
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTablerosdeControl))
        Me.pnlPaso4 = New System.Windows.Forms.Panel()
        Me.grpAreaTrabajo = New DevExpress.XtraEditors.GroupControl()
        Me.GroupBox2 = New DevExpress.XtraEditors.GroupControl()
        Me.btnVisor = New System.Windows.Forms.Button()
        Me.GroupBox1 = New DevExpress.XtraEditors.GroupControl()
        Me.btnSelectNiveles = New System.Windows.Forms.Button()
        Me.grpGeneraArea = New DevExpress.XtraEditors.GroupControl()
        Me.btnAreaTrabajo = New System.Windows.Forms.Button()
        Me.GroupBox8 = New DevExpress.XtraEditors.GroupControl()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.lstCamposReservados = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupBox4 = New DevExpress.XtraEditors.GroupControl()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New DevExpress.XtraEditors.GroupControl()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox6 = New DevExpress.XtraEditors.GroupControl()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ClientPanel.SuspendLayout()
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPaso4.SuspendLayout()
        CType(Me.grpAreaTrabajo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpAreaTrabajo.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.grpGeneraArea, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGeneraArea.SuspendLayout()
        CType(Me.GroupBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.GroupBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        Me.RibbonControl.ExpandCollapseItem.Id = 0
        Me.RibbonControl.Size = New System.Drawing.Size(782, 49)
        Me.ClientPanel.Controls.Add(Me.Panel1)
        Me.ClientPanel.Location = New System.Drawing.Point(0, 49)
        Me.ClientPanel.Size = New System.Drawing.Size(782, 466)
        Me.GeneralSmallImageCollection.ImageStream = CType(resources.GetObject("GeneralSmallImageCollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.GeneralSmallImageCollection.Images.SetKeyName(0, "exit_24_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(1, "user_32.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(2, "win_32_hot.png")
        Me.GeneralSmallImageCollection.Images.SetKeyName(3, "Help.png")
        Me.pnlPaso4.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.pnlPaso4.Controls.Add(Me.grpAreaTrabajo)
        Me.pnlPaso4.Controls.Add(Me.GroupBox8)
        Me.pnlPaso4.Controls.Add(Me.lstCamposReservados)
        Me.pnlPaso4.Location = New System.Drawing.Point(8, 52)
        Me.pnlPaso4.Name = "pnlPaso4"
        Me.pnlPaso4.Size = New System.Drawing.Size(766, 470)
        Me.pnlPaso4.TabIndex = 59
        Me.grpAreaTrabajo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.grpAreaTrabajo.Controls.Add(Me.GroupBox2)
        Me.grpAreaTrabajo.Controls.Add(Me.GroupBox1)
        Me.grpAreaTrabajo.Controls.Add(Me.grpGeneraArea)
        Me.grpAreaTrabajo.Location = New System.Drawing.Point(0, 43)
        Me.grpAreaTrabajo.Name = "grpAreaTrabajo"
        Me.grpAreaTrabajo.Size = New System.Drawing.Size(766, 354)
        Me.grpAreaTrabajo.TabIndex = 66
        Me.GroupBox2.Controls.Add(Me.btnVisor)
        Me.GroupBox2.Location = New System.Drawing.Point(120, 267)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(552, 121)
        Me.GroupBox2.TabIndex = 9
        Me.btnVisor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVisor.Location = New System.Drawing.Point(8, 17)
        Me.btnVisor.Name = "btnVisor"
        Me.btnVisor.Size = New System.Drawing.Size(536, 95)
        Me.btnVisor.TabIndex = 6
        Me.btnVisor.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.GroupBox1.Controls.Add(Me.btnSelectNiveles)
        Me.GroupBox1.Location = New System.Drawing.Point(120, 146)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 121)
        Me.GroupBox1.TabIndex = 8
        Me.btnSelectNiveles.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectNiveles.Location = New System.Drawing.Point(8, 17)
        Me.btnSelectNiveles.Name = "btnSelectNiveles"
        Me.btnSelectNiveles.Size = New System.Drawing.Size(536, 95)
        Me.btnSelectNiveles.TabIndex = 4
        Me.btnSelectNiveles.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.grpGeneraArea.Controls.Add(Me.btnAreaTrabajo)
        Me.grpGeneraArea.Location = New System.Drawing.Point(120, 26)
        Me.grpGeneraArea.Name = "grpGeneraArea"
        Me.grpGeneraArea.Size = New System.Drawing.Size(552, 120)
        Me.grpGeneraArea.TabIndex = 7
        Me.btnAreaTrabajo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAreaTrabajo.Location = New System.Drawing.Point(8, 17)
        Me.btnAreaTrabajo.Name = "btnAreaTrabajo"
        Me.btnAreaTrabajo.Size = New System.Drawing.Size(536, 95)
        Me.btnAreaTrabajo.TabIndex = 0
        Me.btnAreaTrabajo.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.GroupBox8.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox8.Controls.Add(Me.btnSalir)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 397)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(760, 61)
        Me.GroupBox8.TabIndex = 43
        Me.btnSalir.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right
        Me.btnSalir.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSalir.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalir.Location = New System.Drawing.Point(648, 17)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(104, 35)
        Me.btnSalir.TabIndex = 4
        Me.btnSalir.Text = "     &Salir"
        Me.lstCamposReservados.Items.AddRange(New Object() {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "IDDET", "ESTATUS_ACT", "CONT_ENC", "CONT_DET"})
        Me.lstCamposReservados.Location = New System.Drawing.Point(8, 474)
        Me.lstCamposReservados.Name = "lstCamposReservados"
        Me.lstCamposReservados.Size = New System.Drawing.Size(56, 17)
        Me.lstCamposReservados.TabIndex = 56
        Me.lstCamposReservados.Visible = False
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Location = New System.Drawing.Point(8, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(766, 470)
        Me.Panel1.TabIndex = 60
        Me.GroupBox3.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.GroupBox6)
        Me.GroupBox3.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(766, 463)
        Me.GroupBox3.TabIndex = 66
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Location = New System.Drawing.Point(128, 302)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(552, 120)
        Me.GroupBox4.TabIndex = 9
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(8, 24)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(536, 88)
        Me.Button1.TabIndex = 6
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Location = New System.Drawing.Point(128, 174)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(552, 122)
        Me.GroupBox5.TabIndex = 8
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(8, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(536, 88)
        Me.Button2.TabIndex = 4
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Location = New System.Drawing.Point(128, 40)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(552, 123)
        Me.GroupBox6.TabIndex = 7
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(8, 25)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(536, 88)
        Me.Button3.TabIndex = 0
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ListBox1.Items.AddRange(New Object() {"CVE_ENC", "CVE_BLOQ", "NUM_DOC", "FHA_ALTA", "FHA_CAMBIO", "USUARIO", "ULTIMOUSR", "ACTUALIZADO", "NUMDOCPADRE", "BLQPADRE", "IDDET", "ESTATUS_ACT", "CONT_ENC", "CONT_DET"})
        Me.ListBox1.Location = New System.Drawing.Point(8, 440)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(56, 17)
        Me.ListBox1.TabIndex = 56
        Me.ListBox1.Visible = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.btnSalir
        Me.ClientSize = New System.Drawing.Size(782, 546)
        Me.Controls.Add(Me.pnlPaso4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTablerosdeControl"
        Me.Text = "Modulo de tableros de control"
        Me.UrlDocumentation = "http://docs.example/Extranet/FindDocumentation.aspx?MN=Vendor&FN=eBookGeneralRibbonForm"
        Me.Controls.SetChildIndex(Me.pnlPaso4, 0)
        Me.Controls.SetChildIndex(Me.RibbonControl, 0)
        Me.Controls.SetChildIndex(Me.ClientPanel, 0)
        CType(Me.RibbonControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ClientPanel.ResumeLayout(False)
        CType(Me.GeneralSmallImageCollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPaso4.ResumeLayout(False)
        CType(Me.grpAreaTrabajo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpAreaTrabajo.ResumeLayout(False)
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grpGeneraArea, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGeneraArea.ResumeLayout(False)
        CType(Me.GroupBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.GroupBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.GroupBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.GroupBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.GroupBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlPaso4 As System.Windows.Forms.Panel
    Friend WithEvents grpAreaTrabajo As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupBox8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents lstCamposReservados As System.Windows.Forms.ListBox
    Friend WithEvents btnSelectNiveles As System.Windows.Forms.Button
    Friend WithEvents btnVisor As System.Windows.Forms.Button
    Friend WithEvents btnAreaTrabajo As System.Windows.Forms.Button
    Friend WithEvents grpGeneraArea As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupBox1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupBox4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As DevExpress.XtraEditors.GroupControl
End Class
End Namespace
