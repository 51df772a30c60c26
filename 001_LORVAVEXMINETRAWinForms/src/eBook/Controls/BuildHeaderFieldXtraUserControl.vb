' A draggable design-time field for a form builder: a coloured prompt label, a disabled value box,
' a label showing the search-field number and a spin edit holding the tab order, all laid out in
' one row inside this user control. It keeps every iField setting as a plain property, and maps
' position, prompt text, width and hidden state onto the control itself. The caller creates it,
' fills the properties, then calls AddControl once. AddControl attaches handlers, colours and
' sizes the parts by FieldType, places the control in a container and builds its context menu.
' Dragging the prompt label moves the whole control. The properties dialog and the menu commands
' lead to DisplayPropertiesChanges, to the DeleteClick and SetAsBaseFieldClick events, or to
' MoveFieldAt, which moves the field to another tab page.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Interfaces
Imports LORVAVEX.MINETRA.WinForms.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls

Namespace eBook.Controls
Public Class BuildHeaderFieldXtraUserControl
    Implements iField
    ''' <summary>
    ''' Set while a non-right button is held on the prompt label; MouseMoveEvent drags only while it
    ''' is True, and MouseUpEvent clears it.
    ''' </summary>
    Private BtnDown As Boolean
    ''' <summary>
    ''' Grab point in prompt-label coordinates, taken at mouse-down. Each move offsets the control
    ''' by how far the pointer has drifted from this point, so the same label point stays under the
    ''' cursor.
    ''' </summary>
    Private Cor As System.Drawing.Point

    Public Delegate Sub FieldDobleClickEventHandler(ByVal Sender As Object, ByVal E As EventArgs)
    Public Event FieldDobleClick As FieldDobleClickEventHandler

    Public Delegate Sub DeleteClickEventHandler(ByVal Sender As Object, ByVal E As EventArgs)
    ''' <summary>
    ''' Raised after the control has already removed itself from its parent in DeleteControl.
    ''' </summary>
    Public Event DeleteClick As DeleteClickEventHandler

    Public Delegate Sub SetAsBaseFieldClickEventHandler(ByVal Sender As Object, ByVal E As EventArgs)
    ''' <summary>
    ''' Raised only from the context menu; BaseField itself changes through the public
    ''' SetAsBaseField(Orden).
    ''' </summary>
    Public Event SetAsBaseFieldClick As SetAsBaseFieldClickEventHandler

#Region " Propiedades Implementadas "

    Public Property AutomaticSpecialFunction As Boolean Implements iField.AutomaticSpecialFunction

    Public Property BaseField As Integer Implements iField.BaseField
    Public Property BindingBookName As String Implements iField.BindingBookName
    Public Property BindingField As String Implements iField.BindingField
    Public Property BindingTable As Integer Implements iField.BindingTable

    Public Property CalculationOrder As Integer Implements iField.CalculationOrder
    ''' <summary>
    ''' Both coordinates are the control's Location, so setting one moves the control at once and
    ''' keeps the other axis.
    ''' </summary>
    Public Property Coord_X As Integer Implements iField.Coord_X
        Get
            Return Me.Location.X
        End Get
        Set(ByVal value As Integer)
            Me.Location = New Point(value, Me.Location.Y)
        End Set
    End Property

    Public Property Coord_Y As Integer Implements iField.Coord_Y
        Get
            Return Me.Location.Y
        End Get
        Set(ByVal value As Integer)
            Me.Location = New Point(Me.Location.X, value)
        End Set
    End Property

    Public Property DefaultValue As String Implements iField.DefaultValue

    Public Property Definitive As Boolean Implements iField.Definitive
    ''' <summary>
    ''' The prompt text lives only in the label, so Description and the visible caption cannot
    ''' disagree.
    ''' </summary>
    Public Property Description() As String Implements iField.Description
        Get
            Return FieldPromptLabelControl.Text
        End Get
        Set(ByVal value As String)
            FieldPromptLabelControl.Text = value
        End Set
    End Property

    Public Property DisplayFormat() As String Implements iField.DisplayFormat

    Public Property Documentation As String Implements iField.Documentation

    Public Property EnvironmentVariable As CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable Implements iField.EnvironmentVariable

    Public Property FieldName As String Implements iField.FieldName
    Public Property FieldType As String Implements iField.FieldType

    Public Property FilterField As String Implements iField.FilterField

    Public Property Formula As String Implements iField.Formula
    Public Property HelpId As Integer Implements iField.HelpId
    Public Property HelpName As String Implements iField.HelpName

    Private _IsHide As Boolean
    ''' <summary>
    ''' Hidden state is only a flag; HideControl and ShowControl keep it in step with Visible, and
    ''' AddControl applies it once.
    ''' </summary>
    Public Property Hide() As Boolean Implements iField.Hide
        Get
            Return _IsHide
        End Get
        Set(ByVal value As Boolean)
            _IsHide = value
        End Set
    End Property
    Public Property ActualizaChecka As Boolean Implements iField.ActualizaChecka

    Public Property HourType As Boolean Implements iField.HourType
    Public Property Id() As Integer Implements iField.Id
    Public Property IsEmail As Boolean Implements iField.IsEmail
    Public Property IsKeyField() As Boolean Implements iField.IsKeyField
    Public Property IsMandatory() As Boolean Implements iField.IsMandatory
    Public Property IsPassword() As Boolean Implements iField.IsPassword

    Public Property IsTotalizable As Boolean Implements iField.IsTotalizable

    Public Property Length() As Integer Implements iField.Length
    Public Property Letter() As String Implements iField.Letter
    Public Property LinkToBook() As Integer Implements iField.LinkToBook
    Public Property UseColor As Boolean Implements iField.UseColor
    Public Property LinkToBookName As String Implements iField.LinkToBookName
    Public Property MultiLine() As Boolean Implements iField.MultiLine
    Public Property Multiple() As Boolean Implements iField.Multiple
    Public Property PageIndex() As Integer Implements iField.PageIndex

    Public Property ParentField As String Implements iField.ParentField

    Public Property PasswordTable() As Integer Implements iField.PasswordTable
    Public Property [ReadOnly]() As Boolean Implements iField.ReadOnly
    Public Property SectionType() As Char Implements iField.SectionType
    Public Property SpecialFunction() As String Implements iField.SpecialFunction
    Public Property SpecialValidation As String Implements iField.SpecialValidation

    Private _TabOrder As Integer
    ''' <summary>
    ''' The field's logical tab order is kept in _TabOrder, apart from MyBase.TabIndex, which is
    ''' what the spin edit shows and TabOrderLeave updates.
    ''' </summary>
    Public Property TabIndex As Integer Implements iField.TabIndex
        Get
            Return _TabOrder
        End Get
        Set(ByVal value As Integer)
            _TabOrder = value
        End Set
    End Property
    Public Property TemplateId() As Integer Implements iField.TemplateId
    Public Property Unique() As Boolean Implements iField.Unique
    Public Property Validation() As String Implements iField.Validation
    Public Property View() As Integer Implements iField.View
    Public Property WebService As String Implements iField.WebService
    ''' <summary>
    ''' Width here means the value box width, not the user control's; the overall width goes through
    ''' MyBase.Width after layout.
    ''' </summary>
    Public Property Width As Integer
        Get
            Return FieldValueTextEdit.Width
        End Get
        Set(value As Integer)
            FieldValueTextEdit.Width = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' pIsForView later decides in AddControl whether the Borrar menu item is offered. String
    ''' properties start as empty strings rather than Nothing so callers can concatenate or compare
    ''' them directly.
    ''' </summary>
    Public Sub New(ByVal pIsForView As Boolean)
        InitializeComponent()

        Me.IsForView = pIsForView
        Me.Width = 112
        Me.Length = 50
        Me.WebService = ""
        Me.Formula = ""
        Me.Multiple = "0"
        Me.BaseField = 0
        Me.Documentation = ""
        Me.SpecialValidation = ""
        Me.SpecialFunction = ""
        Me.View = 0
        Me.DefaultValue = ""
    End Sub

    ''' <summary>
    ''' Runs once after the properties are filled and before the control is shown: it wires
    ''' handlers, adds the control to Container at Coordenadas and lays out the four parts from left
    ''' to right.
    ''' </summary>
    Public Sub AddControl(ByVal Container As Control, ByVal Coordenadas As Point)
        Try
            ' A new field with no prompt gets generated names from MaxControlId. For example,
            ' MaxControlId 7 gives "Descripcion 7" and FieldName "Descripcion_7", and its logical
            ' tab order becomes Id*4.
            If String.IsNullOrEmpty(Me.Description) Then
                Me.Description = "Descripcion " & MaxControlId
                Me.TabIndex = Id * 4
                Me.FieldName = "Descripcion_" & MaxControlId
            End If

            ' Only the prompt label carries mouse handlers, so it is the drag handle and the way
            ' into the context menu and the properties dialog.
            AddHandler FieldPromptLabelControl.DoubleClick, AddressOf DoubleClickEvent
            AddHandler FieldPromptLabelControl.MouseDown, AddressOf MouseDownEvent
            AddHandler FieldPromptLabelControl.MouseUp, AddressOf MouseUpEvent
            AddHandler FieldPromptLabelControl.MouseMove, AddressOf MouseMoveEvent
            AddHandler FieldPromptLabelControl.MouseHover, AddressOf MouseHoverEvent

            AddHandler TabOrderSpinEdit.Click, AddressOf TabOrderClick
            AddHandler TabOrderSpinEdit.KeyDown, AddressOf TabOrderKeyDown
            AddHandler TabOrderSpinEdit.Leave, AddressOf TabOrderLeave
            AddHandler TabOrderSpinEdit.KeyPress, AddressOf TabOrderKeyPress

            Container.Controls.Add(Me)
            Me.Location = Coordenadas
            Coordenadas = FieldPromptLabelControl.Location

            With FieldPromptLabelControl
                .Name = "lbl" & Id
                If String.IsNullOrEmpty(Me.Description) Then
                    .Text = "Descripción " & Id
                Else
                    .Text = Description.Trim
                End If
                .ForeColor = Color.White

                ' The background colour marks the field type, compared case-insensitively so
                ' "clave" matches "Clave"; any other type keeps the designer's colours.
                If String.Compare(FieldType, "Clave", True) = 0 Then
                    Me.BackColor = Color.Gold
                    .BackColor = Color.Gold
                ElseIf String.Compare(FieldType, "Texto", True) = 0 Then
                    Me.BackColor = SystemColors.Highlight
                    .BackColor = SystemColors.Highlight
                ElseIf String.Compare(FieldType, "Fecha", True) = 0 Then
                    Me.BackColor = Color.DarkOrange
                    .BackColor = Color.DarkOrange
                ElseIf String.Compare(FieldType, "Numero", True) = 0 Then
                    Me.BackColor = Color.LimeGreen
                    .BackColor = Color.LimeGreen
                ElseIf String.Compare(FieldType, "ARCHIVO", True) = 0 Then
                    Me.BackColor = Color.Brown
                    .BackColor = Color.Brown
                End If

                ' A positive BaseField marks a search field, shown by a bordered prompt and by its
                ' number in BaseFieldLabelControl.
                If BaseField > 0 Then .BorderStyle = BorderStyles.Simple

                .Tag = Id

                ' Long prompts grow to fit, while shorter ones use a fixed 120x16 box so the value
                ' boxes of neighbouring fields line up. "Fecha de nacimiento" (19 characters)
                ' autosizes; "Nombre" does not.
                If .Text.Trim.Length >= 19 Then
                    .AutoSize = True
                Else
                    .Size = New System.Drawing.Size(120, 16)
                End If

                .Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                Coordenadas.X += .Width + 1
            End With

            With FieldValueTextEdit
                ' Placed 5 pixels right of the prompt, so a 120-wide label puts the value box at X
                ' 125.
                .Location = New Point(FieldPromptLabelControl.Width + 5, .Location.Y)
                .Name = "cve" & Id
                .Size = New System.Drawing.Size(MyBase.Width, 20)
                .TabIndex = Id
                .Text = ""

                ' The value box is a disabled placeholder at design time; nothing is typed into
                ' it.
                .Enabled = False
                .BorderStyle = BorderStyles.Simple
                .BackColor = Color.White
                .Tag = "TextBox" & Id.ToString
                .Width = 112
            End With

            With BaseFieldLabelControl
                Coordenadas.X += FieldValueTextEdit.Width + 1

                .Name = "lbl2" & Id
                .AutoSize = True
                .Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

                If BaseField > 0 Then .Text = BaseField
                ' Sits one pixel after the value box, and the spin edit then follows this label
                ' the same way.
                .Location = New Point(FieldValueTextEdit.Location.X + FieldValueTextEdit.Width + 1, .Location.Y)
                .Tag = "Label2" & Id.ToString
            End With

            With TabOrderSpinEdit
                Coordenadas.X += BaseFieldLabelControl.Width + 1

                .Name = "txtTabOrder" & Id
                .Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                ' Shows the control's real tab index, not the iField TabIndex value.
                .Text = MyBase.TabIndex
                .Location = New Point(BaseFieldLabelControl.Location.X + BaseFieldLabelControl.Width + 1, .Location.Y)
                .Tag = "txtTabOrder" & Id.ToString
            End With

            Me.Visible = Not Hide
            If MultiLine Then FieldValueTextEdit.Height = 80 Else FieldValueTextEdit.Height = 20
            Me.Height = FieldValueTextEdit.Height
            ' Total width is the sum of the parts plus 5, counting the spin edit only when it is
            ' visible. For example, label 120 + box 112 + number label 10 with the spin hidden
            ' gives 247.
            MyBase.Width = (FieldPromptLabelControl.Width + FieldValueTextEdit.Width + BaseFieldLabelControl.Width + IIf(TabOrderSpinEdit.Visible, TabOrderSpinEdit.Width, 0)) + 5
            ' Item order matters because MouseDownEvent selects index 1, the search-field item.
            ' Borrar is left out when IsForView is set.
            ContextMenu1.Items.Add("&Ocultar", Nothing, AddressOf HideControl)
            ContextMenu1.Items.Add("&Campo Busqueda", Nothing, AddressOf SetAsBaseField)
            ContextMenu1.Items.Add("&Mover Campo a...", Nothing, AddressOf MoveFieldAt_Event)
            If Not IsForView Then
                ContextMenu1.Items.Add("&Borrar", Nothing, AddressOf DeleteControl)
            End If
            ContextMenu1.Items.Add("-")
            ContextMenu1.Items.Add("&Propiedades", Nothing, AddressOf DoubleClickEvent)
        Catch ex As Exception
            ' Any failure is shown in a message box rather than thrown to the caller.
            MessageBox.Show("AddControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays the row out again after the properties dialog changes Description, Width, MultiLine or
    ''' BaseField. With the label at X 0 and 120 wide and a 112-wide box, the box moves to 122 and
    ''' the number label to 233.
    ''' </summary>
    Public Sub DisplayPropertiesChanges()
        Dim X As Integer
        Dim Y As Integer
        Dim W As Integer

        With FieldPromptLabelControl
            .Text = Me.Description

            If .Text.Trim.Length >= 19 Then
                .AutoSize = True
            Else
                .AutoSize = False
                .Size = New System.Drawing.Size(120, 16)
            End If

            X = .Location.X
            Y = .Width
        End With

        With FieldValueTextEdit
            .Width = Me.Width
            .Location = New System.Drawing.Point(X + Y + 2, .Location.Y)
            W = .Width

            If MultiLine Then .Height = 80 Else .Height = 20
        End With

        With BaseFieldLabelControl
            .Location = New System.Drawing.Point(X + Y + W + 1, .Location.Y)

            ' A zero or negative BaseField clears the number text; the prompt border is not
            ' touched here.
            If BaseField > 0 Then
                .Text = BaseField
            Else
                .Text = ""
            End If
        End With

        With Me.TabOrderSpinEdit
            .Location = New System.Drawing.Point(BaseFieldLabelControl.Location.X + BaseFieldLabelControl.Width + 1, .Location.Y)
            .Text = MyBase.TabIndex
        End With

        Me.Height = FieldValueTextEdit.Height
        MyBase.Width = (FieldPromptLabelControl.Width + FieldValueTextEdit.Width + BaseFieldLabelControl.Width + IIf(TabOrderSpinEdit.Visible, TabOrderSpinEdit.Width, 0)) + 5
    End Sub

    ''' <summary>
    ''' Orden goes through CInt, so a non-numeric string throws to the caller. The prompt border
    ''' becomes Simple even when the value is 0, which only clears the number text.
    ''' </summary>
    Public Sub SetAsBaseField(ByVal Orden As String)
        BaseField = CInt(Orden)
        FieldPromptLabelControl.BorderStyle = BorderStyles.Simple

        With BaseFieldLabelControl
            If BaseField > 0 Then
                .Text = BaseField
            Else
                .Text = ""
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets the flag before Visible, so AddControl and ViewTabOrder see the field as hidden.
    ''' </summary>
    Public Sub HideControl()
        Try
            Hide = True
            Me.Visible = False
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub ShowControl()
        Try
            Hide = False
            Me.Visible = True
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Moves the field to another page of the tab control that holds it. The parent must be an
    ''' XtraTabPage; otherwise the cast fails and the error goes to a message box.
    ''' </summary>
    Private Sub MoveFieldAt()
        Dim sPage As DevExpress.XtraTab.XtraTabControl
        Dim f As frm_SmaillSimpleSelection = Nothing
        Try
            sPage = CType(Me.Parent, DevExpress.XtraTab.XtraTabPage).TabControl
            If sPage.TabPages.Count > 0 Then
                f = New frm_SmaillSimpleSelection
                For Each pag As DevExpress.XtraTab.XtraTabPage In sPage.TabPages
                    f.lstOptions.Items.Add(pag.Text)
                Next
                ' The list preselects the tab control's current page, so closing the dialog
                ' without a change leaves the field where it is.
                f.lstOptions.SelectedIndex = sPage.SelectedTabPageIndex
                f.ShowDialog()
                'Se no esta seleccionado ninguno 
                If (f.lstOptions.SelectedIndex >= 0) AndAlso (f.lstOptions.SelectedIndex < sPage.TabPages.Count) AndAlso (f.lstOptions.SelectedIndex <> sPage.SelectedTabPageIndex) Then
                    ' Only a valid index that differs from the selected page moves the field. The
                    ' control keeps its Location on the new page.
                    Me.Parent.Controls.Remove(Me)
                    sPage.TabPages(f.lstOptions.SelectedIndex).Controls.Add(Me)
                    ' Lets pending paint messages run so the field appears on the new page at
                    ' once.
                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función CLS_Controles.MoveFieldAt({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The selection dialog is disposed whether the move happened, was skipped or failed.
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Ignored for a hidden field, so showing tab orders never makes part of a hidden field appear.
    ''' </summary>
    Public Sub ViewTabOrder(ByVal ViewTabOrder As Boolean)
        If Not Hide Then TabOrderSpinEdit.Visible = ViewTabOrder
    End Sub

    Private Sub TabOrderClick(ByVal sender As Object, ByVal e As EventArgs)
        With TabOrderSpinEdit
            .BackColor = Color.White
            .ForeColor = Color.Black
        End With
    End Sub

    Private Sub TabOrderKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Enter moves focus forward like Tab, so tab orders can be typed from one field to the
        ' next.
        If e.KeyCode = Keys.Enter Then Me.ProcessTabKey(True)
    End Sub

    ''' <summary>
    ''' The new colours mark the value as edited. The typed number is written to MyBase.TabIndex
    ''' only when it is numeric and not blank.
    ''' </summary>
    Private Sub TabOrderLeave(ByVal sender As Object, ByVal e As EventArgs)
        With TabOrderSpinEdit
            .ForeColor = Color.Navy
            .BackColor = Color.Cyan
            .BorderStyle = BorderStyles.Simple
            If Not .Text.Trim = String.Empty AndAlso IsNumeric(.Text.Trim) Then MyBase.TabIndex = .Text.Trim
        End With
    End Sub

    Private Sub TabOrderKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Only digits and control keys such as Backspace get through, so the spin edit text stays
        ' numeric.
        If Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives the properties dialog this field plus all its siblings. Every control in the parent is
    ''' cast to this class, so the parent is expected to hold only these fields. Layout is redone
    ''' only when the dialog returns OK.
    ''' </summary>
    Private Sub DoubleClickEvent(ByVal sender As Object, ByVal e As EventArgs)
        Dim lstFields As New List(Of iField)
        For Each ctl As BuildHeaderFieldXtraUserControl In Me.Parent.Controls
            lstFields.Add(ctl)
        Next

        Using XD As New Forms.xEBC190012
            XD.Field = Me
            XD.Fields = lstFields
            If XD.ShowDialog = Windows.Forms.DialogResult.OK Then Me.DisplayPropertiesChanges()
        End Using
    End Sub

    Private Sub MouseDownEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' The right button opens the context menu at the pointer with the search-field item
        ' highlighted; any other button starts a drag.
        If Control.MouseButtons = Windows.Forms.MouseButtons.Right Then
            If Me.BaseField > 0 Then
                ContextMenu1.Items(1).Select()
            Else
                ContextMenu1.Items(1).Select()
            End If
            ContextMenu1.Show(sender, sender.PointToClient(Control.MousePosition))
        Else
            BtnDown = True
            Cor = sender.PointToClient(Control.MousePosition)
        End If
    End Sub

    Private Sub MouseUpEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        BtnDown = False
    End Sub

    ''' <summary>
    ''' Example: with grab point (5,3), pointer now at (12,1) in label coordinates and the control
    ''' at (30,1), the new position is (37,-1), clamped to (37,0) so the field never passes the top
    ''' or left edge.
    ''' </summary>
    Private Sub MouseMoveEvent(ByVal sender As Object, ByVal e As MouseEventArgs)
        If BtnDown Then
            Dim P As Point = sender.PointToClient(Control.MousePosition)

            Dim difX As Integer = P.X - Cor.X
            Dim difY As Integer = P.Y - Cor.Y

            P = Me.Location
            P.X += difX
            If P.X < 0 Then P.X = 0
            P.Y += difY
            If P.Y < 0 Then P.Y = 0
            Me.Location = P
        End If
    End Sub

    Private Sub MouseHoverEvent(ByVal sender As Object, ByVal e As EventArgs)
        ' Tooltips show the search-field number only for search fields.
        If Me.BaseField > 0 Then
            FieldPromptLabelControl.ToolTip = "Campo busqueda " & BaseField
            FieldValueTextEdit.ToolTip = "Campo busqueda " & BaseField
        End If
    End Sub

    Private Sub DeleteControl(ByVal sender As Object, ByVal e As EventArgs)
        ' A field with Id 0 is removed without asking; otherwise the user must confirm. The
        ' control is detached before DeleteClick is raised.
        If Id = 0 OrElse MessageBox.Show("Precaucion: Borrar un campo hará que pierdas la información capturada en el mismo. ¿Deseas eliminar permanentemente el campo?", "Precaución", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.Parent.Controls.Remove(Me)
            RaiseEvent DeleteClick(Me, e)
        End If
    End Sub

    Private Sub SetAsBaseField(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent SetAsBaseFieldClick(Me, e)
    End Sub

    ''' <summary>
    ''' Menu adapters: ToolStrip items need the (sender, e) signature, so these forward to the
    ''' parameterless methods.
    ''' </summary>
    Private Sub HideControl(ByVal sender As Object, ByVal e As EventArgs)
        Me.HideControl()
    End Sub

    Private Sub MoveFieldAt_Event(ByVal sender As Object, ByVal e As EventArgs)
        Me.MoveFieldAt()
    End Sub

#Region " Variables_Publicas "

    ''' <summary>
    ''' Set by the constructor; when True, AddControl leaves out the Borrar menu item.
    ''' </summary>
    Public Property IsForView As Boolean
    ''' <summary>
    ''' Used only to build default names for a field that has no prompt yet.
    ''' </summary>
    Public Property MaxControlId As Integer

#End Region

End Class
End Namespace
