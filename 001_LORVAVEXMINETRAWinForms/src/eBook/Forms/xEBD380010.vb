' Lays out a visual menu: it shows the background image and saved buttons of the menu in
' MenuVisualInfo, and lets the user drop new link, button or light items from the ribbon onto
' ClientPanel, drag them around, edit or hide them, and save. Each placed control carries its
' CLS_MenuVisualBotonInfo in Tag, and that object is the single record that creation, editing and
' saving all work on. Saving walks ClientPanel.Controls, storing the position of visible items and
' deleting the stored record of hidden ones. The bEnableEvents flag keeps menu and save handlers
' from re-entering while one runs. MenuVisualInfo must be set before the form loads, because Load
' reads its Id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA.BusinessLayer
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraBars

Namespace eBook.Forms
Public Class xEBD380010
#Region "Controls Declarations"
    ''' <summary>
    ''' Created in Load and used to read the menu's background image and saved buttons.
    ''' </summary>
    Private MenuVisualBAL As InternalBooks.CLS_MenuVisualBAL
    ''' <summary>
    ''' Created in Load and used by the save handler for Save and Delete, so saving depends on Load
    ''' having reached its creation.
    ''' </summary>
    Private MenuVisualBotonBAL As InternalBooks.CLS_MenuVisualButtonBAL
#End Region
#Region "Variables"
    ''' <summary>
    ''' The three flags record which item type the ribbon drag started with; RibbonControl_MouseDown
    ''' sets exactly one of them and ClientPanel_DragDrop reads them.
    ''' </summary>
    Private bLink As Boolean = False
    Private bBoton As Boolean = False
    Private bFoco As Boolean = False
    ''' <summary>
    ''' True from a non-right mouse-down on a placed control until mouse-up; MouseMoveEvent moves
    ''' the control only while it is set.
    ''' </summary>
    Private bMouseDownControles As Boolean = False
    ''' <summary>
    ''' Grab point in the pressed control's own client coordinates, taken at mouse-down and used as
    ''' the reference for each move step.
    ''' </summary>
    Private CoordenadasActuales As Point
    ''' <summary>
    ''' Control last right-clicked; the Properties and Delete menu items act on it, and it is
    ''' cleared after a delete or a confirmed property edit.
    ''' </summary>
    Private ControlAEditar As Control
#End Region
#Region "Properties"
    ''' <summary>
    ''' Load replaces its Imagen with the bytes read for its Id.
    ''' </summary>
    Public Property MenuVisualInfo As EntityObjects.InternalBooks.CLS_MenuVisualInfo
#End Region
#Region "Form Events"
    Private Sub xEBD160010_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The load body runs only once per form instance.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.SetProgramMessage("Obteniendo información de los menus visuales configurados.")
                Me.FormNameBarStaticItem.Caption = Me.Name 
                Me.Cursor = Cursors.WaitCursor
                Try
                    MenuVisualBAL = New InternalBooks.CLS_MenuVisualBAL
                    MenuVisualBotonBAL = New InternalBooks.CLS_MenuVisualButtonBAL
                    ' The image bytes are stored back on MenuVisualInfo before being turned into
                    ' the panel's background image.
                    MenuVisualInfo.Imagen = MenuVisualBAL.GetImagenFondo(MenuVisualInfo.Id)
                    ClientPanel.ContentImage = CLS_Image.GetImageFromByteArray(MenuVisualInfo.Imagen)
                    ' Saved buttons are rebuilt at their stored coordinates and keep their Info
                    ' objects, including their Id, in Tag.
                    CreateButtons(MenuVisualBAL.GetBotones(MenuVisualInfo.Id))
                Catch ex As Exception
                    MessageBox.Show(ex.Message,"Información",MessageBoxButtons.OK,MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    Me.SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If 

        End If
    End Sub
#End Region
#Region "Menu Events"
    Private Sub PropiedadesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PropiedadesToolStripMenuItem.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Nothing when no control has been right-clicked yet or the last one was just
                ' deleted.
                If ControlAEditar IsNot Nothing Then
                    LoadProperties(ControlAEditar)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message,"Información",MessageBoxButtons.OK,MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    Private Sub BorrarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BorrarToolStripMenuItem.Click
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If ControlAEditar IsNot Nothing Then
                    If MessageBox.Show("Confirma que desea eliminar el boton seleccionado?","Pregunta",MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes  Then
                        ' The control is only hidden, not removed, so it stays in
                        ' ClientPanel.Controls with its Tag; the save handler then sees it as
                        ' hidden and deletes its stored record, and it still counts toward the
                        ' control count used for new names and keys.
                        ControlAEditar.Visible = False
                        ControlAEditar = Nothing
                    End If                 
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message,"Información",MessageBoxButtons.OK,MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub 
#End Region
#Region "Save Events"
    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Me.SetProgramMessage("Guardando los cambios en el menu visual...")
                ' Only controls with a Tag are treated as menu items; each Tag is converted to
                ' CLS_MenuVisualBotonInfo.
                For Each item As Control In Me.ClientPanel.Controls
                    If item IsNot Nothing AndAlso item.Tag IsNot Nothing Then
                        Dim BotonInfo As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo = item.Tag
                        If item.Visible Then
                            ' Dragging changes only the control's Location, so the current
                            ' position is copied into the Info object here before saving.
                            BotonInfo.CoordenadaX = item.Location.X
                            BotonInfo.CoordenadaY = item.Location.Y
                            MenuVisualBotonBAL.Save(BotonInfo)
                        Else
                            ' An Id of 0 or less marks an item dropped in this session that was
                            ' never stored, so a hidden one needs no delete.
                            If BotonInfo.Id > 0 Then
                                MenuVisualBotonBAL.Delete(BotonInfo.Id)
                            End If
                        End If
                    End If
                Next
                MessageBox.Show("Botones del menu visual guardados correctamente.","Información",MessageBoxButtons.OK,MessageBoxIcon.Information)
                ' The form closes with OK only after the whole loop succeeds; on an exception it
                ' stays open, but items saved earlier in the loop have already been sent.
                Me.DialogResult  = Windows.Forms.DialogResult.OK 
                Me.Close()
            Catch ex As Exception
                MessageBox.Show(ex.Message,"Información",MessageBoxButtons.OK,MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Me.SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region
#Region "RibbonBar Events"
    Private Sub RibbonControl_MouseDown(sender As Object, e As MouseEventArgs) Handles RibbonControl.MouseDown
        ' Hit-tests the ribbon by horizontal position, in three 41-pixel bands: X 61–101 starts a
        ' link drag, 102–142 a button drag, 143–183 a light drag; for example X = 120 starts a
        ' button drag, and X = 50 starts nothing.
        Dim p As Point = Me.RibbonControl.PointToClient(MousePosition)
        If p.X > 60 And p.X <= 101 Then
            bLink=True
            bBoton=false
            bFoco=false
            ' The bar item passed as data is not read on drop; the drop handler decides the item
            ' type from the flags set just above.
            Me.RibbonControl.DoDragDrop(LinkBarButtonItem,DragDropEffects.Copy)                                
        ElseIf p.X > 101 And p.X <= 142 Then
            bLink=false
            bBoton=True
            bFoco=false
            Me.RibbonControl.DoDragDrop(BotonBarButtonItem,DragDropEffects.Copy)
        ElseIf p.X > 142 And p.X <= 183 Then            
            bLink=false
            bBoton=False
            bFoco=True
            Me.RibbonControl.DoDragDrop(FocoBarButtonItem,DragDropEffects.Copy)        
        End If
    End Sub
#End Region
#Region "Drag And Drop Events"
    Private Sub ClientPanel_DragEnter(sender As Object, e As DragEventArgs) Handles ClientPanel.DragEnter        
        ' Any drag entering the panel is accepted as a copy, whatever data it carries.
        e.Effect = DragDropEffects.Copy
    End Sub
    Private Sub ClientPanel_DragDrop(sender As Object, e As DragEventArgs) Handles ClientPanel.DragDrop        
        ' sender is ClientPanel, so the drop point in panel coordinates becomes the new control's
        ' location.
        Dim coordenadas As Point = sender.PointToClient(MousePosition)
        Dim BotonInfo As New EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo
        With BotonInfo
            ' The key is computed before the new control is added, so the control count does not
            ' include it yet.
            .Clave = DameClaveDisponible()
            .CoordenadaX = coordenadas.X
            .CoordenadaY = coordenadas.Y            
            .Descripcion = "Descripcion Default"
            .IdMenuVisual = Me.MenuVisualInfo.Id
            ' Default name from the current control count, hidden controls included; with 3
            ' controls on the panel the name is Nombre4.
            .Nombre = String.Format("Nombre{0}",Me.ClientPanel.Controls.Count + 1)
            ' If no flag is set, the Info object is built but no control is created or added.
            If (bLink) Then
                .TipoBoton = EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Link
                CrearLinkLabel(BotonInfo)
            ElseIf (bBoton) Then
                .TipoBoton = EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Boton
                CrearBoton(BotonInfo)
            ElseIf (bFoco) Then
                .TipoBoton = EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Foco
                CrearFoco(BotonInfo)                
            End If
        End With
    End Sub
#End Region
#Region "Mouse Events"
    Private Sub MouseDownEvent(ByVal sender As Object, e As MouseEventArgs)        
        ' Reads the current mouse button state rather than e.Button; a right press selects the
        ' control and opens the context menu at the press point relative to that control.
        If MouseButtons = Windows.Forms.MouseButtons.Right Then
            Me.ControlAEditar = sender
            PropiedadesContextMenuStrip.Show(sender,sender.PointToClient(MousePosition))            
        Else
            Me.bMouseDownControles = True
            ' Any other button starts a move and records where inside the control it was grabbed.
            Me.CoordenadasActuales = sender.PointToClient(MousePosition)            
        End If        
    End Sub
    Private Sub MouseUpEvent (ByVal sender As Object, e As MouseEventArgs)        
        Me.bMouseDownControles = False            
    End Sub
    Private Sub MouseMoveEvent (ByVal sender As Object, e As MouseEventArgs)
        If Me.bMouseDownControles Then
            ' The pointer position relative to the control minus the grab point gives the move
            ' step, which keeps the grab point under the cursor; for example, grabbed at (10,5)
            ' with the pointer now at (14,3), the control moves by (+4,-2).
            Dim Nuevascoordenadas As Point = sender.PointToClient(MousePosition)
            Dim Movimientox As Integer = Nuevascoordenadas.X - Me.CoordenadasActuales.X
            Dim MovimientoY As Integer = Nuevascoordenadas.Y - Me.CoordenadasActuales.Y
            ' sender is typed Object, so Location is reached through late binding.
            With sender
                Dim Ubicacion As Point = .Location
                Ubicacion.X = Ubicacion.X + Movimientox
                ' Only the left and top edges are clamped, to 0.
                If Ubicacion.X < 0 Then
                    Ubicacion.X = 0
                End If
                Ubicacion.Y = Ubicacion.Y + MovimientoY
                If Ubicacion.Y < 0 Then
                    Ubicacion.Y = 0
                End If
                .Location = Ubicacion
            End With            
        End If
    End Sub
    Private Sub BotonDoubleClick(ByVal Sender As Object, e As System.EventArgs)
        ' A double-click opens the same property editor as the context menu's Properties item.
        LoadProperties(Sender)
    End Sub
#End Region
#Region "Create Buttons"
    ''' <summary>
    ''' Dispatches each saved Info object to the creator for its TipoBoton; types not listed are
    ''' skipped, and the function returns True in every case.
    ''' </summary>
    Private Function CreateButtons(ByVal BotonesInfo As List(Of EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo)) As Boolean
        Try
            If BotonesInfo IsNot Nothing AndAlso BotonesInfo.Count > 0 Then
                For Each item As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo In BotonesInfo
                    Select Case item.TipoBoton
                        Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Link
                            CrearLinkLabel(item)
                        Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Boton
                            CrearBoton(item)
                        Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Foco
                            CrearFoco(item)
                    End Select
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en CreateButtons: {0}",ex.Message))
        End Try
        Return True
    End Function
    ''' <summary>
    ''' The three creators share one pattern: build the control at the stored coordinates, put the
    ''' Info object in Tag, attach the same four mouse handlers, and add it to ClientPanel; each
    ''' returns the control, or Nothing when the Info is Nothing or creation fails.
    ''' </summary>
    Private Function CrearLinkLabel(ByVal BotonInfo As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As DevExpress.XtraEditors.HyperLinkEdit        
        Dim retorno As HyperLinkEdit = Nothing
        Try
            If BotonInfo IsNot Nothing Then
                Dim oHyper As New HyperLinkEdit
                With oHyper
                    .Location = New Point(BotonInfo.CoordenadaX,BotonInfo.CoordenadaY)
                    .Font = New Font("Arial",18)      
                    .Text = BotonInfo.Nombre                                                               
                    .BackColor = Color.Transparent
                    .Tag = BotonInfo
                    .AutoSize = True
                    ' With AutoSize on, CalcBestSize fits the link to its text at the 18-point
                    ' font.
                    .CalcBestSize()                    
                    .BringToFront()
                    AddHandler .MouseDown, AddressOf MouseDownEvent
                    AddHandler .MouseUp,AddressOf MouseUpEvent
                    AddHandler .MouseMove,AddressOf MouseMoveEvent
                    AddHandler .DoubleClick, AddressOf BotonDoubleClick                    
                End With
                Me.ClientPanel.Controls.Add(oHyper)   
                retorno = oHyper             
            End If            
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en CrearLinkLabel: {0}",ex.Message))
        End Try
        Return retorno
    End Function
    Private Function CrearFoco(ByVal BotonInfo As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As DevExpress.XtraEditors.PictureEdit        
        Dim retorno As PictureEdit = Nothing
        Try
            If BotonInfo IsNot Nothing Then
                Dim opic As New PictureEdit
                With opic
                    ' The picture comes from the Info's ColorFoco and is zoomed into a fixed 24×24
                    ' box.
                    .Image = DameLaImagen(BotonInfo.ColorFoco)
                    .Location = New Point(BotonInfo.CoordenadaX,BotonInfo.CoordenadaY)                    
                    .Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
                    .Properties.PictureAlignment = ContentAlignment.MiddleCenter
                    .Size = New Size(24,24)
                    .Tag = BotonInfo                    
                    .BringToFront()
                    AddHandler .MouseDown, AddressOf MouseDownEvent
                    AddHandler .MouseUp,AddressOf MouseUpEvent
                    AddHandler .MouseMove,AddressOf MouseMoveEvent
                    AddHandler .DoubleClick, AddressOf BotonDoubleClick
                End With
                Me.ClientPanel.Controls.Add(opic)
                retorno = opic
            End If            
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en CrearFoco: {0}",ex.Message))
        End Try
        Return retorno
    End Function
    Private Function CrearBoton(ByVal BotonInfo As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As DevExpress.XtraEditors.SimpleButton
        Dim retorno As SimpleButton = Nothing
        Try
            If BotonInfo IsNot Nothing Then
                Dim osb As New SimpleButton
                With osb
                    .Location = New Point(BotonInfo.CoordenadaX,BotonInfo.CoordenadaY)
                    .ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.Office2003
                    .Text = BotonInfo.Nombre
                    .AutoSize = True
                    .Tag = BotonInfo
                    ' The button is sized to fit its text, as the link is.
                    .CalcBestSize()
                    .BringToFront()
                    AddHandler .MouseDown, AddressOf MouseDownEvent
                    AddHandler .MouseUp,AddressOf MouseUpEvent
                    AddHandler .MouseMove,AddressOf MouseMoveEvent
                    AddHandler .DoubleClick, AddressOf BotonDoubleClick
                End With
                Me.ClientPanel.Controls.Add(osb)
                retorno = osb
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en CrearBoton: {0}",ex.Message))
        End Try
        Return retorno
    End Function
#End Region
#Region "Clave"
''' <summary>
''' Only controls whose Tag is exactly of type CLS_MenuVisualBotonInfo are checked, and keys match
''' ignoring case; hidden controls still occupy their keys.
''' </summary>
Private Function ClaveEstaOcupada (ByVal ClaveDeseada As String) As Boolean
    For Each item As Control In ClientPanel.Controls
        If item.Tag IsNot Nothing AndAlso GetType(EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo).Equals(item.Tag.GetType) Then
            Dim BotonInfo As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo = item.Tag
            If String.Compare(BotonInfo.Clave,ClaveDeseada,True) = 0 Then
                Return True
            End If
        End If
    Next
    Return False
End Function
Private Function DameClaveDisponible() As String
    ' Tries keys of the form CLAVE plus a number, starting at control count + 1 and counting up
    ' until a free one is found; numbers are left-padded with zeros to 4 digits.
    Dim lastNumber As Integer = ClientPanel.Controls.Count
    Dim Value As Integer = 1
    Dim str As String = (lastNumber + Value).ToString  
    ' For example, 2 controls holding CLAVE0001 and CLAVE0003 make the first candidate CLAVE0003,
    ' which is taken, so CLAVE0004 is returned; at a count of 9999 the result is CLAVE10000, which
    ' is not padded.
    If str.Length < 4 Then
        str = New String("0"c, 4 - str.Length) & str
    End If
    Dim retorno As String = String.Format("CLAVE{0}",str)
    While ClaveEstaOcupada(retorno)
        Value = Value + 1
        str = (lastNumber + Value).ToString  
        If str.Length < 4 Then
            str = New String("0"c, 4 - str.Length) & str
        End If
        retorno = String.Format("CLAVE{0}",str)
    End While
    Return retorno
End Function
#End Region
#Region "Propiedades"    
    Private Sub LoadProperties(ByVal Sender As Object)        
        ' The editor form is given the same Info object that sits in the control's Tag.
        Dim BotonInfo As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo = Sender.Tag
        Using ofrm As New xEBD390010
            ofrm.MenuVisualBotonInfo = BotonInfo
            If ofrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only on OK is the control refreshed from its Tag and the selection cleared; on
                ' cancel ControlAEditar keeps its value.
                ReloadPropertiesToControl(Sender)
                Me.ControlAEditar=Nothing 
            End If
        End Using
    End Sub 
    Private Sub ReloadPropertiesToControl (ByVal Sender As Object)
        If Sender IsNot Nothing AndAlso Sender.Tag IsNot Nothing Then
            Dim BotonInfo As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo = Sender.Tag
            ' Light items show only an image, so they are refreshed from ColorFoco; every other
            ' type is refreshed from Nombre; both go through late binding on sender.
            If BotonInfo.TipoBoton = EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Foco Then
                Sender.Image = DameLaImagen(BotonInfo.ColorFoco)
            End If
            If Not BotonInfo.TipoBoton = EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eTipoBoton.Foco Then
                Sender.Text = BotonInfo.Nombre
            End If
        End If
    End Sub
#End Region
#Region "Dame La Imagen"
    ''' <summary>
    ''' Maps each light color to a fixed project resource image; a color not listed returns Nothing,
    ''' which leaves the picture empty.
    ''' </summary>
    Private Function DameLaImagen(ByVal ColorBoton As EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco) As Image
        Dim retorno As Image = Nothing
        Select Case ColorBoton
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Amarillo
                retorno = My.Resources.f3                
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Azul
                retorno = My.Resources.f4
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Cyan
                retorno = My.Resources.f5
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Negro
                retorno = My.Resources.f1
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Naranja
                retorno = My.Resources.f8
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Purpura
                retorno = My.Resources.f7
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Rojo
                retorno = My.Resources.f2
            Case EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo.eColorFoco.Verde
                retorno = My.Resources.f6
        End Select
        Return retorno
    End Function
#End Region
End Class
End Namespace
