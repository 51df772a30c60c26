' Takes over the editor of an existing CTRL_BASE and offers itself to a DevExpress layout as one
' captioned item. The constructor stores the source control, copies its Field and calls
' AddControl. AddControl moves the editor into this control, plus a link or colour picker for
' numeric fields. It also detaches the source's comment picture and listens for that picture's
' visibility changes. GetLayoutItem is called afterwards: it sizes and places this control from
' the Field's coordinates and width, then wraps it in a LayoutControlItem with the field's caption
' and styling.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraLayout

Namespace eBOOK
Public Class CTRL_FIELDBASE
    ''' <summary>
    ''' The source control whose child controls AddControl takes over. AddControl and GetLayoutItem
    ''' read it again, so it must stay assigned for this control's lifetime.
    ''' </summary>
    Private m_FieldBase As CTRL_BASE

    Public Property Field As CLS_Template_Fields

    ''' <summary>
    ''' The Nothing check only guards the Field copy. AddControl still reads m_FieldBase.Editor and
    ''' m_FieldBase.Field, so construction only completes when a non-Nothing FieldBase with a Field
    ''' is passed.
    ''' </summary>
    Public Sub New(FieldBase As CTRL_BASE)

        ' This call is required by the designer.
        InitializeComponent()
        m_FieldBase = FieldBase

        'VALIDACIÓN PARA EVITAR UNA EXCEPCION DE OBJETO NO UNSTANCIADO
        If (FieldBase IsNot Nothing) Then
            Field = FieldBase.Field
        End If

        ' Add any initialization after the InitializeComponent() call.
        AddControl()
    End Sub

    ''' <summary>
    ''' Docks CommentPictureEdit to the right edge while the detached comment picture is visible,
    ''' and undocks it when the picture is hidden. Senders that are not PictureBox instances are
    ''' ignored, and any exception is swallowed.
    ''' </summary>
    Private Sub Picture_VisibleChanged(sender As Object, e As EventArgs)
        Try
            Dim PicComment As PictureBox = TryCast(sender, PictureBox)

            If PicComment IsNot Nothing Then
                If PicComment.Visible Then
                    CommentPictureEdit.Dock = DockStyle.Right
                Else
                    CommentPictureEdit.Dock = DockStyle.None
                End If
            End If
        Catch
        End Try
    End Sub
    Public Sub AddControl()
        'refreshing the field's editor because sometimes they are inconsistence
        'the sole way that I have do it get it consist is the bring to back and bring to front 
        m_FieldBase.Editor.Dock = DockStyle.Fill
        ' This is an exact type comparison, so subclasses of CheckEdit are not matched. Clearing
        ' the text leaves the check box without its own caption beside the layout item's caption.
        If m_FieldBase.Editor.GetType() = GetType(DevExpress.XtraEditors.CheckEdit) Then
            m_FieldBase.Editor.Text = String.Empty
        End If

        ' Only a numeric field wrapped in a CTRL_NUMERO brings an extra control along. It brings
        ' the link when LinkToBook is above 0, otherwise the colour picker when UseColor is set,
        ' and never both. Controls.Find with False searches direct children only. Adding a control
        ' here moves it out of tmpControl, because a WinForms control has a single parent.
        If m_FieldBase.Field.FieldType = "NUMERO" Then
            Dim tmpControl = TryCast(m_FieldBase, CTRL_NUMERO)
            If tmpControl IsNot Nothing Then
                If m_FieldBase.Field.LinkToBook > 0 Then
                    Dim item As Control() = tmpControl.Controls.Find("lnkNumero", False)
                    If item IsNot Nothing AndAlso item.Length > 0 Then
                        Controls.Add(item(0))
                    End If
                ElseIf (m_FieldBase.Field.UseColor) Then
                    Dim item As Control() = tmpControl.Controls.Find("CustomColorPickEdit", False)
                    If item IsNot Nothing AndAlso item.Length > 0 Then
                        Controls.Add(item(0))
                    End If
                End If
            End If
        End If

        'Quitar el pictureComment del campocontenedor
        Me.m_FieldBase.Controls.Remove(Me.m_FieldBase.PicComment)
        ' The handler stays attached to the source's picture, so later visibility changes on it
        ' re-dock CommentPictureEdit in this control.
        AddHandler m_FieldBase.PicComment.VisibleChanged, AddressOf Picture_VisibleChanged

        'Agregar el Editor al controlExtendido
        Controls.AddRange(New Control() {m_FieldBase.Editor})

        Dim winControl As Control = TryCast(m_FieldBase.Editor, Control)
        If winControl IsNot Nothing Then
            ' WinForms lays out docked controls from the back of the z-order to the front.
            ' Bringing the Fill-docked editor to the front lets any left-docked link or colour
            ' picker claim its strip first, and the editor takes the rest.
            winControl.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Negative coordinates and widths are clamped to 0, so Coord_X -5 gives X 0. Height is fixed
    ''' at 60 for multiline text and 20 otherwise. A MaximumSize width of 0 leaves the width
    ''' unbounded, and MinimumSize raises small widths to 100, so Width 80 or -1 ends up 100 wide.
    ''' </summary>
    Public Function GetLayoutItem() As LayoutControlItem
        Location = New Point(Math.Max(0, m_FieldBase.Field.Coord_X), Math.Max(0, m_FieldBase.Field.Coord_Y))

        Dim tmpControl = TryCast(m_FieldBase, CTRL_NUMERO)
        If tmpControl IsNot Nothing Then
            ' Both the link and the colour picker are positioned, although AddControl moved at
            ' most one of them into this control. The one that was moved sits docked at the left
            ' of the editor.
            tmpControl.lnkNumero.Location = New Point(0, 0)
            tmpControl.lnkNumero.Dock = DockStyle.Left
            tmpControl.lnkNumero.TextAlign = ContentAlignment.MiddleLeft
            tmpControl.CustomColorPickEdit.Location = New Point(0, 0)
            tmpControl.CustomColorPickEdit.Dock = DockStyle.Left
            tmpControl.CustomColorPickEdit.Properties.ColorAlignment = ContentAlignment.MiddleLeft
        End If

        If m_FieldBase.Field.FieldType = "TEXTO" AndAlso m_FieldBase.Field.MultiLine Then
            MinimumSize = New Size(100, 60)
            MaximumSize = New Size(0, 60)

            Size = New Size(Math.Max(0, m_FieldBase.Field.Width), 60)
        Else
            MinimumSize = New Size(100, 20)
            MaximumSize = New Size(0, 20)

            Size = New Size(Math.Max(0, m_FieldBase.Field.Width), 20)
        End If

        'Create a layout for adding this control to a form
        Dim lciImportantDate As New LayoutControlItem

        lciImportantDate.BeginInit()
        lciImportantDate.Control = Me
        lciImportantDate.Name = m_FieldBase.Field.FieldName & "LayoutControlItem"
        lciImportantDate.Text = m_FieldBase.Field.Description
        lciImportantDate.TextVisible = True
        ' The customization text is copied from the description here, before the linked-number
        ' case below replaces the caption. The customization form therefore keeps the field
        ' description.
        lciImportantDate.CustomizationFormText = lciImportantDate.Text

        lciImportantDate.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        lciImportantDate.AppearanceItemCaption.Font = m_FieldBase.lblFieldDescription.Font

        ' The 10-pixel top padding puts vertical space between stacked field items.
        lciImportantDate.Padding = New Padding(0, 10, 0, 1)
        lciImportantDate.Location = Location

        ' Mandatory fields are marked by a red caption only. Caption text and size are unchanged.
        If (m_FieldBase.Field.isMandatory) Then
            lciImportantDate.AppearanceItemCaption.ForeColor = Drawing.Color.Red
        End If

        If m_FieldBase.Field.FieldType = "NUMERO" AndAlso m_FieldBase.Field.LinkToBook > 0 Then
            ' A single space replaces the description for numeric fields linked to another book.
            ' TextVisible stays true, so the caption area is still reserved.
            lciImportantDate.Text = " "
        End If

        lciImportantDate.EndInit()
        Return lciImportantDate
    End Function


End Class
End Namespace
