' Builds a fixed base screen in code. InitializeComponent places the title, the work area and the
' button area inside one panel at absolute positions, with a two-panel status bar below it. The
' only behavior is the Salir button closing the screen and Dispose releasing components.
Namespace Forms.Generic
''' <summary>
''' Base of the classic eBook screens: a title, a work area, a button area with the Salir button,
''' and a status bar with a message panel and a status panel. bInicio is True until the screen
''' first comes to front and its derived screen clears it.
''' </summary>
Public Class FRM_EBook_Grl1
    Inherits Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Protected Friend lets derived screens and other code in the assembly reach these controls
    ''' and fill them.
    ''' </summary>
    Protected Friend WithEvents pnlPantalla As Panel
    Protected Friend WithEvents lblTitulo As Label
    Protected Friend WithEvents grpAreaTrabajo As GroupBox
    Protected Friend WithEvents grpBotones As GroupBox
    Protected Friend WithEvents btnCancelar As Button
    Protected Friend WithEvents StaBar As StatusBar
    Protected Friend WithEvents StbpnlMensaje As StatusBarPanel
    Protected Friend WithEvents StbpnlEstatus As StatusBarPanel

    ''' <summary>
    ''' Nothing in this class reads or clears it, so each new screen starts with True.
    ''' </summary>
    Public Property bInicio As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        pnlPantalla = New Panel
        lblTitulo = New Label
        grpAreaTrabajo = New GroupBox
        grpBotones = New GroupBox
        btnCancelar = New Button
        StaBar = New StatusBar
        StbpnlMensaje = New StatusBarPanel
        StbpnlEstatus = New StatusBarPanel
        CType(StbpnlMensaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StbpnlEstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        pnlPantalla.SuspendLayout()
        grpBotones.SuspendLayout()
        SuspendLayout()

        lblTitulo.Font = New Font("Arial", 12.0!, FontStyle.Bold)
        lblTitulo.Location = New Point(8, 0)
        lblTitulo.Size = New Size(688, 30)
        lblTitulo.TextAlign = ContentAlignment.MiddleCenter
        lblTitulo.Name = "lblTitulo"

        grpAreaTrabajo.Location = New Point(0, 32)
        grpAreaTrabajo.Size = New Size(690, 392)
        grpAreaTrabajo.Name = "grpAreaTrabajo"

        btnCancelar.Location = New Point(578, 32)
        btnCancelar.Size = New Size(104, 32)
        btnCancelar.Text = "&Salir"
        btnCancelar.Name = "btnCancelar"
        grpBotones.Controls.Add(btnCancelar)
        grpBotones.Location = New Point(0, 424)
        grpBotones.Size = New Size(690, 72)
        grpBotones.Name = "grpBotones"

        pnlPantalla.Controls.Add(lblTitulo)
        pnlPantalla.Controls.Add(grpAreaTrabajo)
        pnlPantalla.Controls.Add(grpBotones)
        pnlPantalla.Location = New Point(8, 8)
        pnlPantalla.Size = New Size(690, 496)
        pnlPantalla.Name = "pnlPantalla"

        StbpnlMensaje.AutoSize = StatusBarPanelAutoSize.Spring
        StbpnlMensaje.Name = "StbpnlMensaje"
        StbpnlEstatus.Name = "StbpnlEstatus"
        StaBar.Panels.AddRange(New StatusBarPanel() {StbpnlMensaje, StbpnlEstatus})
        StaBar.ShowPanels = True
        StaBar.Location = New Point(0, 504)
        StaBar.Size = New Size(704, 24)
        StaBar.Name = "StaBar"

        AutoScaleBaseSize = New Size(5, 13)
        ClientSize = New Size(704, 528)
        Controls.Add(pnlPantalla)
        Controls.Add(StaBar)
        StartPosition = FormStartPosition.CenterScreen
        Name = "FRM_EBook_Grl1"

        CType(StbpnlMensaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StbpnlEstatus, System.ComponentModel.ISupportInitialize).EndInit()
        grpBotones.ResumeLayout(False)
        pnlPantalla.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancelar.Click
        Close()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
