Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CTRL_TXTFIELD
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblFieldDescription = New System.Windows.Forms.Label()
        Me.txtFieldData = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblFieldDescription, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtFieldData, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(444, 26)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'lblFieldDescription
        '
        Me.lblFieldDescription.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.lblFieldDescription.AutoSize = True
        Me.lblFieldDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFieldDescription.Location = New System.Drawing.Point(65, 6)
        Me.lblFieldDescription.Name = "lblFieldDescription"
        Me.lblFieldDescription.Size = New System.Drawing.Size(109, 14)
        Me.lblFieldDescription.TabIndex = 0
        Me.lblFieldDescription.Text = "lblFieldDescription"
        '
        'txtFieldData
        '
        Me.txtFieldData.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFieldData.Location = New System.Drawing.Point(180, 3)
        Me.txtFieldData.Name = "txtFieldData"
        Me.txtFieldData.Size = New System.Drawing.Size(261, 20)
        Me.txtFieldData.TabIndex = 1
        '
        'CTRL_TXTFIELD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "CTRL_TXTFIELD"
        Me.Size = New System.Drawing.Size(444, 26)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Public WithEvents lblFieldDescription As Label
    Public WithEvents txtFieldData As TextBox
End Class
