' Provides a design-time field editor. Once addControl places it on a host panel, it builds and
' owns a row of sibling controls: a caption label, a text box or check box for the value, a label
' for the search order, and a small tab-order box. These are laid out left to right with 1-pixel
' gaps. The field settings live in base class properties such as Descripcion, TipoCampo, Oculto,
' esCampoBase, TabIndex, Width and Multilinea, and addControl and CambiaPropiedades turn them into
' the siblings' text, color, size and position. Most interaction goes through the caption label:
' dragging moves the whole row, right-click opens a menu to hide, move, delete, mark as search
' field or open properties, and some actions are passed to the owner as events. addControl must
' run before the other public members, because it creates the siblings and records the host
' container they use.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA.Components
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports System.Windows.Forms

''' <summary>
''' The instance itself is added to the host with zero height, so it holds the field settings and a
''' Location that tracks the caption, while the siblings are what the user sees and edits.
''' </summary>
Public Class CLS_Controles
	Inherits CoreFoundation.Templates.CLS_ControlBase

    ''' <summary>
    ''' True between a button press on the caption label and its release; MouseMoveEvent only drags
    ''' the row while it is set.
    ''' </summary>
    Private btndown As Boolean
    ''' <summary>
    ''' Container that holds the row; set by addControl and replaced by MoveFieldAt, then used by
    ''' BorraControl, MuestraControl and ModificaViewTabOrder, which need it to be set already.
    ''' </summary>
    Dim HostPanel_ As Control
    ''' <summary>
    ''' Pointer position in the caption label's client coordinates, taken at button down; each drag
    ''' step measures the offset from it.
    ''' </summary>
    Dim cor As Point
    ''' <summary>
    ''' Right-click menu filled by addControl; entry 1 is the search-field item whose check mark
    ''' MouseDownEvent refreshes, so the order in which entries are added matters.
    ''' </summary>
    Private ContextMenu1 As New ContextMenu()
    ''' <summary>
    ''' When True, the Borrar entry is left out of the context menu, so the row cannot be deleted
    ''' from it.
    ''' </summary>
    Private esVista_ As Boolean

    Public Event Mi_DobleClick(ByVal Sender As Object, ByVal E As EventArgs)
    Public Event BorrarClick(ByVal Sender As Object, ByVal E As EventArgs)
    Public Event SetCampoBase(ByVal Sender As Object, ByVal E As EventArgs)

	Public Label As Label
	Private TextBox As TextBox
    Private CheckBox As CheckBox
    Private lblCampoBase As Label
	Private tTip As ToolTip
    Private txtTabOrder As TextBox

    ''' <summary>
    ''' Number appended to the default description and name given to a field whose Descripcion is
    ''' empty when addControl runs.
    ''' </summary>
    Private idMaximo_ As Integer
    Private fromToolbar_ As Boolean
    Private CambiaLongitud_ As Boolean

    Public Property idMaximo() As Integer
        Get
            Return idMaximo_
        End Get
        Set(ByVal value As Integer)
            idMaximo_ = value
        End Set
    End Property

    Public Property FromToolbar() As Boolean
        Get
            Return fromToolbar_
        End Get
        Set(ByVal value As Boolean)
            fromToolbar_ = value
        End Set
    End Property

    Public Property CambiaLongitud() As Boolean
        Get
            Return CambiaLongitud_
        End Get
        Set(ByVal value As Boolean)
            CambiaLongitud_ = value
        End Set
    End Property

    ''' <summary>
    ''' Sets defaults for a new field. Flags are strings such as "0", "No" and "Si" that the rest of
    ''' the class compares literally: Oculto "No" shows the row, and esCampoBase "0" means it is not
    ''' a search field.
    ''' </summary>
    Sub New(ByVal esVista As Boolean)
        esVista_ = esVista

        MyBase.Obligatorio = "0"
        MyBase.Width = 112
        MyBase.Oculto = "No"
        MyBase.ActualizaChecka = "Si"
        MyBase.SoloLectura = "No"
        MyBase.Relacional = "0"
        MyBase.Longitud = 50
        MyBase.WebService = ""
        MyBase.Formula = ""
        MyBase.Duplicado = "0"
        MyBase.Multiple = "0"
        MyBase.esCampoBase = "0"
        MyBase.Documentacion = ""
        MyBase.ValidacionEspecial = ""
        MyBase.FuncionEspecial = ""
        MyBase.FuncionAutomatica = "No"
        MyBase.LinkaVista = 0
        CambiaLongitud = False
        MyBase.DefValue = ""
        MyBase.Multilinea = False
        MyBase.FieldIsEmail = 0
    End Sub

    ''' <summary>
    ''' Creates the siblings, adds them and this instance to HostPanel, and lays them out from
    ''' Coordenadas. Any exception is shown in a message box instead of being thrown, so callers get
    ''' no failure signal.
    ''' </summary>
    Public Sub addControl(ByVal HostPanel As Control, ByVal Coordenadas As Point)
        Try
            'Variable que almacena el control principal
            HostPanel_ = HostPanel
            MyBase.Tag = "Control"
            'Creando campos
            If MyBase.Descripcion = "" Then
                MyBase.Descripcion = "Descripcion " & idMaximo_
                MyBase.TabIndex = MyBase.ID * 4
                MyBase.Nombre = "Descripcion_" & idMaximo_
            End If
            Label = New Label
            TextBox = New TextBox
            lblCampoBase = New Label
            CheckBox = New CheckBox
            tTip = New ToolTip
            txtTabOrder = New TextBox

            'Declarar Eventos
            AddHandler Label.DoubleClick, AddressOf Me.DoubleClickEvent
            AddHandler Label.MouseDown, AddressOf Me.MouseDownEvent
            AddHandler Label.MouseUp, AddressOf Me.MouseUpEvent
            AddHandler Label.MouseMove, AddressOf Me.MouseMoveEvent
            AddHandler Label.MouseHover, AddressOf Me.MouseHoverEvent
            AddHandler txtTabOrder.Click, AddressOf Me.TabOrderClick
            AddHandler txtTabOrder.KeyDown, AddressOf Me.TabOrderKeyDown
            AddHandler txtTabOrder.Leave, AddressOf Me.TabOrderLeave
            AddHandler txtTabOrder.KeyPress, AddressOf Me.TabOrderKeyPress

            ' The siblings are children of the host, not of this control, so their positions are
            ' host coordinates and each one has to be removed from the host separately when the
            ' row is moved or deleted.
            HostPanel.Controls.Add(Label)
            HostPanel.Controls.Add(TextBox)
            HostPanel.Controls.Add(CheckBox)
            HostPanel.Controls.Add(lblCampoBase)
            HostPanel.Controls.Add(txtTabOrder)
            HostPanel.Controls.Add(Me)

            'Asignando Propiedades
            Label.Location = Coordenadas
            ' This instance sits at the caption's position so its Location stays in step with the
            ' row.
            MyBase.Location = Label.Location
            Label.Name = "lbl" & MyBase.ID
            If MyBase.Descripcion = "" Then
                Label.Text = "Descripción " & MyBase.ID
            Else
                Label.Text = MyBase.Descripcion.Trim
            End If
            Dim Largo As Integer = Label.Text.Trim.Length
            Label.ForeColor = Color.White

            ' Background color encodes TipoCampo on white text; a type not listed here keeps the
            ' label's default background.
            If MyBase.TipoCampo = "Clave" Then
                Label.BackColor = Color.Gold
            ElseIf MyBase.TipoCampo = "Texto" Then
                Label.BackColor = SystemColors.Highlight
            ElseIf MyBase.TipoCampo = "Fecha" Then
                Label.BackColor = Color.DarkOrange
            ElseIf MyBase.TipoCampo = "Numero" Then
                Label.BackColor = Color.LimeGreen
            ElseIf MyBase.TipoCampo = "ARCHIVO" Then
                Label.BackColor = Color.Brown
            ElseIf MyBase.TipoCampo = "SINO" Then
                Label.BackColor = Color.DeepPink
            End If
            ' Any non-empty esCampoBase other than "0" marks a search field, shown as a border
            ' around the caption.
            If (Not IsDBNull(MyBase.esCampoBase) AndAlso MyBase.esCampoBase <> String.Empty AndAlso MyBase.esCampoBase <> "0") Then
                Label.BorderStyle = BorderStyle.FixedSingle
            End If
            Label.Tag = MyBase.ID
            ' Captions of 19 or more characters grow to fit; shorter ones get a fixed 120 by 16
            ' box so value boxes line up in a column.
            If Not Label.Text.Trim.Length < 19 Then
                Label.AutoSize = True
            Else
                Label.Size = New Size(120, 16)
            End If
            Label.TextAlign = ContentAlignment.MiddleRight
            Label.Font = New Drawing.Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            'Posicionando la caja de texto a un lado del Label
            Coordenadas.X = Coordenadas.X + Label.Width + 1
            TextBox.Location = Coordenadas
            TextBox.Name = "cve" & MyBase.ID
            TextBox.Size = New Size(MyBase.Width, 20)
            TextBox.TabIndex = MyBase.ID
            TextBox.Text = ""
            TextBox.Enabled = False
            TextBox.BorderStyle = BorderStyle.FixedSingle
            TextBox.BackColor = Color.White
            TextBox.Tag = "TextBox" & MyBase.ID.ToString

            ' The check box takes the same spot as the text box; only one of the two is made
            ' visible, chosen by whether TipoCampo is "SINO".
            With CheckBox
                .Location = Coordenadas
                .Name = "chk" & MyBase.ID
                .Size = New Size(MyBase.Width, 20)
                .TabIndex = MyBase.ID
                .Text = ""
                .Enabled = False
                .BackColor = Color.White
                .Tag = "CheckBox" & MyBase.ID.ToString
            End With

            ' The order label follows the value box; with the default Width of 112 and the value
            ' box at X 131 it lands at X 244.
            With lblCampoBase
                Coordenadas.X = Coordenadas.X + TextBox.Width + 1
                .Name = "lbl2" & MyBase.ID
                .AutoSize = True
                .Font = New Drawing.Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                ' Only a positive number is shown, so "0" or non-numeric text leaves the order
                ' label empty.
                If (Not MyBase.esCampoBase Is Nothing AndAlso IsNumeric(MyBase.esCampoBase) AndAlso CInt(MyBase.esCampoBase) > 0) Then
                    .Text = MyBase.esCampoBase
                End If
                .Location = Coordenadas
                .Tag = "Label2" & MyBase.ID.ToString
            End With
            ' Shows the base TabIndex; TabOrderLeave writes an edited number back to it.
            With txtTabOrder
                Coordenadas.X = Coordenadas.X + lblCampoBase.Width + 1
                .Name = "txtTabOrder" & MyBase.ID
                .AutoSize = True
                .Width = 20

                .Font = New Drawing.Font("Arial", 8.25, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Navy
                .BackColor = Color.Cyan
                .Text = MyBase.TabIndex
                .BorderStyle = BorderStyle.FixedSingle
                .Location = Coordenadas
                .Tag = "txtTabOrder" & MyBase.ID.ToString
            End With
            ' Hidden fields are still created and added, only invisible, which lets MuestraControl
            ' bring them back later.
            If MyBase.Oculto = "No" Then
                MyBase.Visible = True
                Label.Visible = True
                TextBox.Visible = MyBase.TipoCampo <> "SINO"
                CheckBox.Visible = MyBase.TipoCampo = "SINO"

                lblCampoBase.Visible = True
                ' The tab-order box follows the form's ViewTabOrder switch only when the host form
                ' is xEBC100013; otherwise its visibility is left unchanged.
                If GetType(xEBC100013).Equals(HostPanel.FindForm.GetType) OrElse GetType(xEBC100013).Equals(HostPanel.FindForm.GetType) Then
                    txtTabOrder.Visible = CType(HostPanel.FindForm, xEBC100013).ViewTabOrder
                End If
            Else
                MyBase.Visible = False
                Label.Visible = False
                TextBox.Visible = False
                CheckBox.Visible = False
                lblCampoBase.Visible = False
                txtTabOrder.Visible = False
            End If
            ' Multiline fields get an 80-pixel-tall value box; all others get 20 pixels.
            TextBox.Multiline = MyBase.Multilinea
            If MyBase.Multilinea = True Then
                TextBox.Height = 80
            Else
                TextBox.Height = 20
            End If
            ' Zero height means only the siblings take up visible space on the host.
            MyBase.Height = 0

            ContextMenu1.MenuItems.Add("&Ocultar", New EventHandler(AddressOf Me.OcultaCampo))
            ContextMenu1.MenuItems.Item(0).DefaultItem = True
            ContextMenu1.MenuItems.Add("&Campo Busqueda", New EventHandler(AddressOf Me.CampoBase))
            ContextMenu1.MenuItems.Add("&Mover Campo a...", New EventHandler(AddressOf Me.MoveFieldAt_Event))
            If Not esVista_ Then
                ContextMenu1.MenuItems.Add("&Borrar", New EventHandler(AddressOf Me.BorraControl))
            End If
            ContextMenu1.MenuItems.Add("-")
            ' Propiedades shares the double-click handler, so both raise Mi_DobleClick.
            ContextMenu1.MenuItems.Add("&Propiedades", New EventHandler(AddressOf DoubleClickEvent))

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Error en la función CLS_Controles.addControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Re-applies Descripcion, Width, Multilinea, esCampoBase and TabIndex after they change. Each
    ''' sibling is re-chained from the caption's current X with 1-pixel gaps, and Y positions are
    ''' kept. addControl must have run first.
    ''' </summary>
    Public Sub CambiaPropiedades()

        Dim startPointLabel As Integer
        Dim widthLabel As Integer
        Dim widthTextBox As Integer

        '***PROPIEDADES DE LOS LABELS**************************

        With Label
            .Text = MyBase.Descripcion

            ' This test uses more than 19 characters, while addControl uses 19 or more, so a
            ' caption of exactly 19 characters gets a fixed width after this call.
            If (.Text.Trim.Length > 19) Then
                .AutoSize = True
            Else
                .AutoSize = False
                .Size = New Size(120, 16)
            End If

            startPointLabel = .Location.X
            widthLabel = .Width
        End With

        '***PROPIEDADES DE LAS CAJAS DE TEXTO******************

        With TextBox
            .Width = MyBase.Width
            .Location = New Point(startPointLabel + widthLabel + 1, .Location.Y)        'Posicionando la caja de texto a un lado del Label
            widthTextBox = .Width
            .Multiline = MyBase.Multilinea
            If MyBase.Multilinea = True Then
                .Height = 80
            Else
                .Height = 20
            End If
        End With

        With CheckBox
            .Width = MyBase.Width
            .Location = TextBox.Location
        End With

        '***PROPIEDADES DE LA CAJA DE CAMPO BASE***************
        With lblCampoBase
            ' Computed from the saved numbers: caption X + caption width + 1 + box width + 1,
            ' which is the same spot that addControl gives.
            .Location = New Point(startPointLabel + widthLabel + 1 + widthTextBox + 1, .Location.Y)

            If (Not IsDBNull(MyBase.esCampoBase) AndAlso IsNumeric(MyBase.esCampoBase) AndAlso CInt(MyBase.esCampoBase) > 0) Then
                .Text = MyBase.esCampoBase
            Else
                .Text = ""
            End If
        End With

        '***PROPIEDADES DEL TABORDER**************************
        With txtTabOrder
            ' Placed using the order label's width as it stands after its text is updated.
            .Location = New Point(lblCampoBase.Location.X + lblCampoBase.Width + 1, .Location.Y)
            .Text = MyBase.TabIndex
        End With

    End Sub

    ''' <summary>
    ''' Marks the field as a search field at position Orden, frames the caption and shows Orden in
    ''' the order label.
    ''' </summary>
    Public Sub MarcaCampoBase(ByVal Orden As String)
        MyBase.esCampoBase = Orden
        Label.BorderStyle = BorderStyle.FixedSingle
        ActualizaLabelLlave()
    End Sub

    ''' <summary>
    ''' Clears the mark and the frame but leaves the order label's text as it is; DesMarcaCampoBase2
    ''' also refreshes the label.
    ''' </summary>
    Public Sub DesMarcaCampoBase()
        MyBase.esCampoBase = "0"
        Label.BorderStyle = BorderStyle.None
    End Sub

    Public Sub DesMarcaCampoBase2()
        MyBase.esCampoBase = "0"
        Label.BorderStyle = BorderStyle.None
        ActualizaLabelLlave()
    End Sub

    ''' <summary>
    ''' Shows esCampoBase unless it is exactly "0"; unlike addControl, this does not check that the
    ''' value is a number.
    ''' </summary>
    Public Sub ActualizaLabelLlave()
        With lblCampoBase
            If (MyBase.esCampoBase = "0") Then
                .Text = ""
            Else
                .Text = MyBase.esCampoBase
            End If
        End With
    End Sub

    ''' <summary>
    ''' Records Oculto as "Si" in the field settings and hides every sibling; the row stays on the
    ''' host.
    ''' </summary>
    Public Sub OcultaControl()
        Try
            MyBase.Oculto = "Si"
            Label.Visible = False
            TextBox.Visible = False
            CheckBox.Visible = False
            lblCampoBase.Visible = False
            txtTabOrder.Visible = False
            MyBase.Visible = False
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Undoes OcultaControl with the same visibility rules as addControl, including the SINO choice
    ''' between text box and check box.
    ''' </summary>
    Public Sub MuestraControl()
        Try
            MyBase.Oculto = "No"
            MyBase.Visible = True
            Label.Visible = True
            TextBox.Visible = MyBase.TipoCampo <> "SINO"
            CheckBox.Visible = MyBase.TipoCampo = "SINO"

            lblCampoBase.Visible = True
            If GetType(xEBC100013).Equals(HostPanel_.FindForm.GetType) OrElse GetType(xEBC100013).Equals(HostPanel_.FindForm.GetType) Then
                txtTabOrder.Visible = CType(HostPanel_.FindForm, xEBC100013).ViewTabOrder
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Moves the whole row to another tab page of tbcEncabezado, chosen in a list dialog that
    ''' starts on the current tab. Does nothing unless the form is xEBC100013, it has tab pages, and
    ''' a different in-range index is picked. Location values are kept, so the row appears at the
    ''' same coordinates on the new page.
    ''' </summary>
    Private Sub MoveFieldAt()
        Try
            If GetType(xEBC100013).Equals(MyBase.FindForm.GetType) Then
                Dim Forma As xEBC100013 = CType(MyBase.FindForm, xEBC100013)
                If Forma.tbcEncabezado.TabPages.Count > 0 Then
                    Using SForm As New Common.frm_SmaillSimpleSelection
                    For Each Pagina As TabPage In Forma.tbcEncabezado.TabPages
                        SForm.lstOptions.Items.Add(Pagina.Text)
                    Next
                    SForm.lstOptions.SelectedIndex = Forma.tbcEncabezado.SelectedIndex
                    SForm.ShowDialog()
                    ' An index outside the page range, such as -1 with nothing selected, leaves
                    ' the row where it is.
                    If SForm.lstOptions.SelectedIndex >= 0 AndAlso SForm.lstOptions.SelectedIndex < Forma.tbcEncabezado.TabPages.Count Then
                        If SForm.lstOptions.SelectedIndex <> Forma.tbcEncabezado.SelectedIndex Then
                            'Mover Controles
                            MyBase.Parent.Controls.Remove(Label)
                            MyBase.Parent.Controls.Remove(TextBox)
                            MyBase.Parent.Controls.Remove(CheckBox)
                            MyBase.Parent.Controls.Remove(txtTabOrder)
                            MyBase.Parent.Controls.Remove(lblCampoBase)
                            MyBase.Parent.Controls.Remove(Me)

                            ' This instance goes in first and the siblings after it, in the
                            ' reverse of the order used by addControl.
                            Forma.tbcEncabezado.TabPages.Item(SForm.lstOptions.SelectedIndex).Controls.Add(Me)
                            Forma.tbcEncabezado.TabPages.Item(SForm.lstOptions.SelectedIndex).Controls.Add(Label)
                            Forma.tbcEncabezado.TabPages.Item(SForm.lstOptions.SelectedIndex).Controls.Add(TextBox)
                            Forma.tbcEncabezado.TabPages.Item(SForm.lstOptions.SelectedIndex).Controls.Add(CheckBox)
                            Forma.tbcEncabezado.TabPages.Item(SForm.lstOptions.SelectedIndex).Controls.Add(lblCampoBase)
                            Forma.tbcEncabezado.TabPages.Item(SForm.lstOptions.SelectedIndex).Controls.Add(txtTabOrder)
                            ' Later delete and visibility calls now act on the new page.
                            HostPanel_ = Forma.tbcEncabezado.TabPages.Item(SForm.lstOptions.SelectedIndex)
                            ' Processes pending window messages so the moved row is repainted at
                            ' once.
                            System.Windows.Forms.Application.DoEvents()
                        End If
                    End If
                    End Using
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función CLS_Controles.MoveFieldAt({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the form's ViewTabOrder switch to the tab-order box; rows with MyBase.Visible False
    ''' are skipped, so a hidden field's box stays hidden.
    ''' </summary>
    Public Sub ModificaViewTabOrder()
        Try
            If GetType(xEBC100013).Equals(HostPanel_.FindForm.GetType) OrElse GetType(xEBC100013).Equals(HostPanel_.FindForm.GetType) Then
                If MyBase.Visible Then
                    txtTabOrder.Visible = CType(HostPanel_.FindForm, xEBC100013).ViewTabOrder
                End If
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función ModificaViewTabOrder({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the tab-order box to black on white while it is edited; TabOrderLeave restores navy
    ''' on cyan.
    ''' </summary>
    Private Sub TabOrderClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            With txtTabOrder
                .BackColor = Color.White
                .ForeColor = Color.Black

            End With
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función TabOrderClick({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub TabOrderKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Try
            ' Enter is turned into a Tab keystroke so focus moves on, which
            ' raises Leave and commits the value.
            If e.KeyCode = Keys.Enter Then
                Dim Tecla As String = "{TAB}"
                PROCNASA.Components.Keysend.Sendkey(Tecla, 0)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función TabOrderKeydown({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the edited number to the base TabIndex; empty or non-numeric text is ignored and
    ''' stays displayed. A number too large for Integer throws inside CInt and is shown in a message
    ''' box.
    ''' </summary>
    Private Sub TabOrderLeave(ByVal sender As Object, ByVal e As EventArgs)
        Try
            With txtTabOrder
                .ForeColor = Color.Navy
                .BackColor = Color.Cyan
                .BorderStyle = BorderStyle.FixedSingle
                If Not .Text.Trim = String.Empty Then
                    If IsNumeric(.Text.Trim) Then
                        MyBase.TabIndex = CInt(.Text.Trim)
                    End If
                End If
            End With
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función TabOrderLeave({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace reach the box, and all other keys are
    ''' discarded by setting Handled. Pasted text does not pass through KeyPress, so Leave still
    ''' checks IsNumeric.
    ''' </summary>
    Private Sub TabOrderKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
            Else
                e.Handled = True
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función TabOrderKeydown({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Raises Mi_DobleClick with this instance as sender, not the label that was clicked.
    ''' </summary>
    Private Sub DoubleClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Mi_DobleClick(Me, e)
    End Sub

    ''' <summary>
    ''' The right button opens the context menu at the pointer after refreshing the search-field
    ''' check; any other button starts a drag by recording the pointer in the sender's coordinates.
    ''' </summary>
    Private Sub MouseDownEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        If MouseButtons = Windows.Forms.MouseButtons.Right Then
            ' This is a string comparison, not a numeric one: "0" and the empty string give no
            ' check, while text that sorts after "0", such as "2" or "10", gives one.
            If MyBase.esCampoBase > "0" Then
                ContextMenu1.MenuItems(1).Checked = True
            Else
                ContextMenu1.MenuItems(1).Checked = False
            End If
            ContextMenu1.Show(sender, sender.PointToClient(MousePosition))
        Else
            btndown = True
            cor = CType(sender.PointToClient(MousePosition), Point)
        End If
    End Sub

    Private Sub MouseUpEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        btndown = False
    End Sub

    ''' <summary>
    ''' Drag step: the pointer's offset from cor is added to the caption's location, clamped at 0 on
    ''' both axes, then the other siblings are re-chained from it. Because the caption moves with
    ''' the pointer, cor stays valid between steps, e.g. cor (5,4) with the pointer now at (8,4)
    ''' moves the caption 3 pixels right.
    ''' </summary>
    Private Sub MouseMoveEvent(ByVal sender As Object, ByVal e As MouseEventArgs)


        If btndown Then
            Dim i As Point = CType(sender.PointToClient(MousePosition), Point)
            Dim difx As Integer = CInt(i.X - cor.X)
            Dim dify As Integer = CInt(i.Y - cor.Y)
            With Label
                i = .Location
                i.X += difx
                If i.X < 0 Then i.X = 0
                i.Y += dify
                If i.Y < 0 Then i.Y = 0
                .Location = i
            End With
            'The form will follow the mouse
            With sender
                ' The sender is the caption label, so this instance takes the caption's new
                ' position.
                MyBase.Location = CType(.Location, Point)
            End With
            With TextBox
                i.X = Label.Location.X + Label.Width + 1
                i.Y = Label.Location.Y
                .Location = i
            End With
            ' The check box goes to the same point just given to the text box.
            With CheckBox
                .Location = i
            End With
            With lblCampoBase
                i.X = TextBox.Location.X + TextBox.Width + 1
                i.Y = TextBox.Location.Y
                .Location = i
            End With
            With txtTabOrder
                i.X = lblCampoBase.Location.X + lblCampoBase.Width + 1
                i.Y = lblCampoBase.Location.Y
                .Location = i
            End With
        End If
    End Sub

  
    ''' <summary>
    ''' The tooltip is set only for search fields, using the same string comparison as
    ''' MouseDownEvent.
    ''' </summary>
    Private Sub MouseHoverEvent(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If (MyBase.esCampoBase > "0") Then
                tTip.SetToolTip(sender, "Campo busqueda " & MyBase.esCampoBase)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función MouseHoverEvent({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when ID_Datos is non-zero; otherwise deletion goes ahead at once.
    ''' Every sibling and this instance are removed from HostPanel_, then BorrarClick is raised so
    ''' the owner can react. The controls are removed here but not disposed.
    ''' </summary>
    Private Sub BorraControl(ByVal sender As Object, ByVal e As EventArgs)
        Dim Resp As DialogResult = DialogResult.Yes
        Try
            If Not MyBase.ID_Datos = 0 Then
                Resp = System.Windows.Forms.MessageBox.Show("Precaucion: Borrar un campo hará que pierdas la información capturada en el mismo. ¿Deseas eliminar permanentemente el campo?", "Precaución", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)
            End If

            If Resp = DialogResult.Yes Then
                HostPanel_.Controls.Remove(Label)
                HostPanel_.Controls.Remove(TextBox)
                HostPanel_.Controls.Remove(CheckBox)
                HostPanel_.Controls.Remove(lblCampoBase)
                HostPanel_.Controls.Remove(txtTabOrder)
                HostPanel_.Controls.Remove(Me)
                RaiseEvent BorrarClick(Me, e)
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(String.Format("Error en la función BorraControl({0}): {1}",
                                                    ex.TargetSite.Name, ex.Message), "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Does not change esCampoBase itself; in this class that happens only through MarcaCampoBase
    ''' or the DesMarca methods.
    ''' </summary>
    Private Sub CampoBase(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent SetCampoBase(Me, e)
    End Sub

    ''' <summary>
    ''' Adapts the menu's EventHandler signature to OcultaControl.
    ''' </summary>
    Private Sub OcultaCampo(ByVal sender As Object, ByVal e As EventArgs)
        OcultaControl()
    End Sub
    ''' <summary>
    ''' Adapts the menu's EventHandler signature to MoveFieldAt.
    ''' </summary>
    Private Sub MoveFieldAt_Event(ByVal sender As Object, ByVal e As EventArgs)
        MoveFieldAt()
    End Sub
End Class
