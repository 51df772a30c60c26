' On its first load, builds a working menu screen from a stored menu. The background image is read
' as bytes and decoded, then each stored button becomes a LinkLabel or a SimpleButton placed at
' its saved coordinates, with its button record kept in Tag. All the controls share one click
' handler, which reads the record back from Tag, looks up the menu option it points to and hands
' it to the menu executor.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace eBook.Forms
''' <summary>
''' Runs a visual menu: its background image with a button or link per option at the place the
''' designer (xEBD380010) left it; a click opens the option.
''' </summary>
Public Class xEBD370010

    Public Property MenuVisualInfo As CLS_MenuVisualInfo

    Private Sub xEBD370010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            ' Without a menu the form stays blank. bStart is already cleared, so a later Load does
            ' not try again.
            If MenuVisualInfo Is Nothing Then Return
            Me.Text = MenuVisualInfo.Nombre
            Try
                Dim bal As New CLS_MenuVisualBAL
                Dim image As Byte() = bal.GetImagenFondo(MenuVisualInfo.Id)
                ' A missing or empty image leaves the panel's own background.
                If image IsNot Nothing AndAlso image.Length > 0 Then
                    MenuPanelControl.BackgroundImage = Drawing.Image.FromStream(New IO.MemoryStream(image))
                    ' ImageLayout.None draws the image at its own size from the top-left corner,
                    ' so the saved button coordinates line up with image pixels.
                    MenuPanelControl.BackgroundImageLayout = ImageLayout.None
                End If
                For Each button As CLS_MenuVisualBotonInfo In bal.GetBotones(MenuVisualInfo.Id)
                    Dim control As Control
                    ' Only the Link type gets a transparent LinkLabel; every other type becomes a
                    ' button.
                    If button.TipoBoton = CLS_MenuVisualBotonInfo.eTipoBoton.Link Then
                        control = New LinkLabel With {.AutoSize = True, .BackColor = Drawing.Color.Transparent}
                    Else
                        control = New DevExpress.XtraEditors.SimpleButton With {.AutoSize = True}
                    End If
                    control.Text = button.Nombre
                    control.Location = New Drawing.Point(button.CoordenadaX, button.CoordenadaY)
                    ' The record in Tag is the only link from a control back to its option.
                    control.Tag = button
                    AddHandler control.Click, AddressOf Option_Click
                    MenuPanelControl.Controls.Add(control)
                Next
            Catch ex As Exception
                MessageBox.Show(String.Format("xEBD370010_Load: {0}", ex.Message))
            End Try
        End If
    End Sub

    Private Sub Option_Click(sender As Object, e As EventArgs)
        Dim button As CLS_MenuVisualBotonInfo = TryCast(CType(sender, Control).Tag, CLS_MenuVisualBotonInfo)
        ' A button with IdOpcion 0 or less has no option, so the click does nothing.
        If button Is Nothing OrElse button.IdOpcion <= 0 Then Return
        Try
            Dim menuOption As CLS_MenuOptionInfo = (New CLS_MENU_FILE).GetMenuOption(button.IdOpcion)
            If menuOption Is Nothing OrElse menuOption.Id <= 0 Then Return
            ' Options open under the MDI parent when this form is an MDI child, otherwise under
            ' this form.
            Dim executor As New LORVAVEX.MINETRA.WinForms.Welravia.CLS_EXEC_MENU_OPTIONS With {.ParentForm = If(Me.MdiParent, CType(Me, Form))}
            executor.ExecuteOptionMenu(menuOption, 1, 0)
        Catch ex As Exception
            MessageBox.Show(String.Format("Option_Click: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
