' Stand-in for DevExpress (DevExpress.XtraEditors: forms, panels, labels, buttons), see README.
' Each control stands on the nearest Windows Forms control and adds the members the suite uses.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors

    Public Enum ImageLocation
        [Default] = 0
        TopLeft = 1
        TopCenter = 2
        TopRight = 3
        MiddleLeft = 4
        MiddleCenter = 5
        MiddleRight = 6
        BottomLeft = 7
        BottomCenter = 8
        BottomRight = 9
    End Enum

    Public Enum ImageAlignToText
        None = 0
        LeftTop = 1
        LeftCenter = 2
        LeftBottom = 3
        RightTop = 4
        RightCenter = 5
        RightBottom = 6
        TopLeft = 7
        TopCenter = 8
        TopRight = 9
        BottomLeft = 10
        BottomCenter = 11
        BottomRight = 12
    End Enum

    Public Enum LabelAutoSizeMode
        [Default] = 0
        None = 1
        Horizontal = 2
        Vertical = 3
    End Enum

    Public Enum LineLocation
        [Default] = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
        Center = 5
    End Enum

    Public Enum CheckMode
        Multiple = 0
        [Single] = 1
    End Enum

    Public Enum FormatCondition
        None = 0
        Equal = 1
        NotEqual = 2
        Between = 3
        NotBetween = 4
        Less = 5
        Greater = 6
        GreaterOrEqual = 7
        LessOrEqual = 8
        Expression = 9
    End Enum

    ' What a LayoutControl offers the editors placed on it.
    Public Interface IStyleController
    End Interface

    Public Class FormatConditionRuleValue
        Public Property Appearance As New AppearanceObject
        Public Property Condition As FormatCondition
        Public Property Expression As String = ""
        Public Property Value1 As Object
        Public Property Value2 As Object
    End Class

    Public Class FormatConditionRuleExpression
        Public Property Appearance As New AppearanceObject
        Public Property Expression As String = ""
    End Class

    Public Class FormIconOptions
        Private ReadOnly m_Form As Form
        Friend Sub New(ByVal form As Form)
            m_Form = form
        End Sub

        Public Property Icon As Icon
            Get
                Return m_Form.Icon
            End Get
            Set(value As Icon)
                If value IsNot Nothing Then m_Form.Icon = value
            End Set
        End Property

        Public Property ShowIcon As Boolean
            Get
                Return m_Form.ShowIcon
            End Get
            Set(value As Boolean)
                m_Form.ShowIcon = value
            End Set
        End Property

        ''' <summary>
        ''' Stored only: the form icon stays as Icon sets it, whereas DevExpress shows this image as
        ''' the form icon.
        ''' </summary>
        Public Property Image As Image
    End Class

    Public Class XtraForm
        Inherits Form

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property IconOptions As FormIconOptions
        Public Property AllowFormSkin As Boolean = True

        Public Sub New()
            IconOptions = New FormIconOptions(Me)
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        ' Mono enables the forms that a dialog disabled only when the dialog closes, not when it is
        ' disposed while shown (which on Windows ends it). So a form disabled for a dialog is enabled
        ' again if that dialog is disposed while still shown modally.
        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Not Enabled AndAlso IsHandleCreated Then BeginInvoke(New Action(AddressOf EnableAfterDialog))
        End Sub

        ' Runs once the dialog shows: it is the first form shown modally after this one.
        Private Sub EnableAfterDialog()
            Dim Forms = Application.OpenForms.Cast(Of Form)().ToList()
            Dim Dialog = Forms.Skip(Forms.IndexOf(Me) + 1).FirstOrDefault(Function(f) f.Modal)
            If Dialog IsNot Nothing Then AddHandler Dialog.Disposed, Sub() If Dialog.Modal Then Enabled = True
        End Sub

        ' Mono's form validates all its children when it is closed; .NET validates none for a dialog
        ' that closes, and only its active control for another form. So a dialog's close (WM_CLOSE)
        ' validates nothing, another form's its active control; leaving a box still validates it.
        Private m_Closing As Boolean

        Protected Overrides Sub WndProc(ByRef m As Message)
            Const WM_CLOSE As Integer = &H10
            Dim Closing = m_Closing
            If m.Msg = WM_CLOSE Then m_Closing = True
            Try
                MyBase.WndProc(m)
            Finally
                m_Closing = Closing
            End Try
        End Sub

        Public Overrides Function ValidateChildren() As Boolean
            If m_Closing Then Return Modal OrElse ValidateActiveControl()
            Return MyBase.ValidateChildren()
        End Function

        ' As .NET's Validate: the control that has the focus, then each control that holds it, raise Validating,
        ' and Validated unless it is cancelled.
        Private Function ValidateActiveControl() As Boolean
            Dim c As Control = ActiveControl
            While TypeOf c Is ContainerControl AndAlso DirectCast(c, ContainerControl).ActiveControl IsNot Nothing
                c = DirectCast(c, ContainerControl).ActiveControl
            End While
            Const Flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            While c IsNot Nothing AndAlso c IsNot Me
                If c.CausesValidation Then
                    Dim e As New CancelEventArgs
                    GetType(Control).GetMethod("OnValidating", Flags).Invoke(c, {e})
                    If e.Cancel Then Return False
                    GetType(Control).GetMethod("OnValidated", Flags).Invoke(c, {EventArgs.Empty})
                End If
                c = c.Parent
            End While
            Return True
        End Function

        ' The names under which the designer sets the form's background image and its layout.
        Public Property BackgroundImageStore As Image
            Get
                Return BackgroundImage
            End Get
            Set(value As Image)
                BackgroundImage = value
            End Set
        End Property

        Public Property BackgroundImageLayoutStore As ImageLayout
            Get
                Return BackgroundImageLayout
            End Get
            Set(value As ImageLayout)
                BackgroundImageLayout = value
            End Set
        End Property
    End Class

    Public Class XtraUserControl
        Inherits UserControl

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Private m_BorderStyle As BorderStyles

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ContentImage As Image
        Public Property ContentImageAlignment As ContentAlignment = ContentAlignment.MiddleCenter

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return m_BorderStyle
            End Get
            Set(value As BorderStyles)
                m_BorderStyle = value
                MyBase.BorderStyle = EditorHelper.PanelBorder(value)
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If ContentImage IsNot Nothing Then
                Dim r = ClientRectangle
                Dim s = ContentImage.Size
                Dim x = If(ContentImageAlignment.ToString().EndsWith("Left"), 0, If(ContentImageAlignment.ToString().EndsWith("Right"), r.Width - s.Width, (r.Width - s.Width) \ 2))
                Dim y = If(ContentImageAlignment.ToString().StartsWith("Top"), 0, If(ContentImageAlignment.ToString().StartsWith("Bottom"), r.Height - s.Height, (r.Height - s.Height) \ 2))
                e.Graphics.DrawImage(ContentImage, x, y, s.Width, s.Height)
            End If
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        ''' <summary>
        ''' Neither is read: the GroupBox always draws its Text at the top, while DevExpress hides
        ''' the caption when ShowCaption is False and places it by CaptionLocation.
        ''' </summary>
        Public Property ShowCaption As Boolean = True
        Public Property CaptionLocation As Locations

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
            ' The caption font becomes the Font of the whole box, which child controls inherit
            ' unless they set their own; DevExpress applies it to the caption only.
            AddHandler AppearanceCaption.Changed, Sub(s, e) If AppearanceCaption.Options.UseFont Then Font = AppearanceCaption.Font
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraScrollableControl
        Inherits Panel
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            AutoScroll = True
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize

        Public Property OwnerEdit As PopupContainerEdit

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SplitGroupPanel
        Inherits Panel

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ShowCaption As Boolean

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub
    End Class

    ' Panel1 and Panel2 side by side (Horizontal, the default) or one above the other, with a splitter
    ' between; SplitterPosition is the size of the fixed panel.
    Public Class SplitContainerControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly m_Splitter As New Splitter
        Private m_Position As Integer = 100
        Private m_Horizontal As Boolean = True
        Private m_FixedPanel As SplitFixedPanel = SplitFixedPanel.Panel1
        Private m_Visibility As SplitPanelVisibility = SplitPanelVisibility.Both
        Private m_Arranging As Boolean

        Public ReadOnly Property Panel1 As New SplitGroupPanel
        Public ReadOnly Property Panel2 As New SplitGroupPanel
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ShowCaption As Boolean
        Public Property CollapsePanel As SplitCollapsePanel
        ''' <summary>
        ''' Read only inside Arrange, so a new value takes effect at the next change of Horizontal,
        ''' SplitterPosition, FixedPanel or PanelVisibility, or at EndInit, not at once as in
        ''' DevExpress.
        ''' </summary>
        Public Property IsSplitterFixed As Boolean

        Public Event SplitterPositionChanged As EventHandler
        Public Event SplitterMoved As EventHandler

        Public Sub New()
            Controls.Add(Panel2)
            Controls.Add(m_Splitter)
            Controls.Add(Panel1)
            AddHandler m_Splitter.SplitterMoved, Sub(s, e)
                                                     If m_Arranging Then Return
                                                     Dim fixedPanel = If(m_FixedPanel = SplitFixedPanel.Panel2, Panel2, Panel1)
                                                     m_Position = If(m_Horizontal, fixedPanel.Width, fixedPanel.Height)
                                                     RaiseEvent SplitterMoved(Me, EventArgs.Empty)
                                                     RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
                                                 End Sub
            Arrange()
        End Sub

        Public Property Horizontal As Boolean
            Get
                Return m_Horizontal
            End Get
            Set(value As Boolean)
                m_Horizontal = value
                Arrange()
            End Set
        End Property

        Public Property SplitterPosition As Integer
            Get
                Return m_Position
            End Get
            Set(value As Integer)
                m_Position = Math.Max(0, value)
                Arrange()
                RaiseEvent SplitterPositionChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property FixedPanel As SplitFixedPanel
            Get
                Return m_FixedPanel
            End Get
            Set(value As SplitFixedPanel)
                m_FixedPanel = value
                Arrange()
            End Set
        End Property

        Public Property PanelVisibility As SplitPanelVisibility
            Get
                Return m_Visibility
            End Get
            Set(value As SplitPanelVisibility)
                m_Visibility = value
                Arrange()
            End Set
        End Property

        Public Property Collapsed As Boolean
            Get
                Return m_Visibility <> SplitPanelVisibility.Both
            End Get
            Set(value As Boolean)
                PanelVisibility = If(Not value, SplitPanelVisibility.Both, If(CollapsePanel = SplitCollapsePanel.Panel1, SplitPanelVisibility.Panel2, SplitPanelVisibility.Panel1))
            End Set
        End Property

        Private Sub Arrange()
            If m_Arranging Then Return
            m_Arranging = True
            SuspendLayout()
            Try
                ' FixedPanel None is handled as Panel1 here, so Panel1 keeps SplitterPosition when
                ' the container resizes; in DevExpress None makes both panels resize in
                ' proportion.
                Dim fixedPanel As SplitGroupPanel = If(m_FixedPanel = SplitFixedPanel.Panel2, Panel2, Panel1)
                Dim other As SplitGroupPanel = If(fixedPanel Is Panel1, Panel2, Panel1)
                Dim side As DockStyle
                If m_Horizontal Then
                    side = If(fixedPanel Is Panel1, DockStyle.Left, DockStyle.Right)
                Else
                    side = If(fixedPanel Is Panel1, DockStyle.Top, DockStyle.Bottom)
                End If
                Panel1.Visible = m_Visibility <> SplitPanelVisibility.Panel2
                Panel2.Visible = m_Visibility <> SplitPanelVisibility.Panel1
                m_Splitter.Visible = m_Visibility = SplitPanelVisibility.Both
                If m_Visibility = SplitPanelVisibility.Both Then
                    other.Dock = DockStyle.Fill
                    fixedPanel.Dock = side
                    m_Splitter.Dock = side
                    If m_Horizontal Then fixedPanel.Width = m_Position Else fixedPanel.Height = m_Position
                    Controls.SetChildIndex(other, 0)
                    Controls.SetChildIndex(m_Splitter, 1)
                    Controls.SetChildIndex(fixedPanel, 2)
                Else
                    Panel1.Dock = DockStyle.Fill
                    Panel2.Dock = DockStyle.Fill
                End If
                m_Splitter.Enabled = Not IsSplitterFixed
            Finally
                ResumeLayout()
                m_Arranging = False
            End Try
        End Sub

        ''' <summary>
        ''' Empty in this stub, so the panels keep their places, whereas DevExpress swaps Panel1 and
        ''' Panel2.
        ''' </summary>
        Public Sub SwapPanels()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Arrange()
        End Sub
    End Class

    Public Enum SplitFixedPanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum SplitCollapsePanel
        None = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Enum SplitPanelVisibility
        Both = 0
        Panel1 = 1
        Panel2 = 2
    End Enum

    Public Class SplitterControl
        Inherits Splitter
    End Class

    Public Class LabelControl
        Inherits Label
        Implements ISupportInitialize

        Private m_AutoSizeMode As LabelAutoSizeMode

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As IStyleController
        Public Property AllowHtmlString As Boolean
        Public Property LineLocation As LineLocation
        Public Property LineStyle As Drawing2D.DashStyle
        ''' <summary>
        ''' The line properties are stored only, so no line is drawn beside the text as DevExpress
        ''' draws one when LineVisible is True.
        ''' </summary>
        Public Property LineVisible As Boolean
        Public Property LineOrientation As Integer
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property ImageAlignToText As ImageAlignToText
        Public ReadOnly Property ImageOptions As New EditorButtonImageOptions

        Public Event HyperlinkClick As HyperlinkClickEventHandler

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, AddressOf ApplyAppearance
        End Sub

        Public Shadows Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return m_AutoSizeMode
            End Get
            Set(value As LabelAutoSizeMode)
                m_AutoSizeMode = value
                AutoSize = value = LabelAutoSizeMode.Default OrElse value = LabelAutoSizeMode.Horizontal
            End Set
        End Property

        Private Sub ApplyAppearance(sender As Object, e As EventArgs)
            Appearance.ApplyTo(Me)
            TextAlign = Appearance.TextOptions.ToContentAlignment(TextAlign)
        End Sub

        ' A label that shows a link (<href=...>) raises HyperlinkClick when clicked.
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            ' Any click on the label raises HyperlinkClick for the first href in the text,
            ' wherever the click lands; DevExpress raises it only when a link itself is clicked,
            ' for that link.
            If AllowHtmlString AndAlso Text.IndexOf("<href", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Dim m = System.Text.RegularExpressions.Regex.Match(Text, "<href\s*=\s*([^>]*)>(.*?)</href>", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                If m.Success Then RaiseEvent HyperlinkClick(Me, New HyperlinkClickEventArgs With {.Link = m.Groups(1).Value.Trim(""""c), .Text = m.Groups(2).Value})
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' DevExpress renders supported tags such as bold, italic and color; here every tag is
            ' stripped and the rest is drawn from the top left with word wrap, so TextAlign is not
            ' used.
            If AllowHtmlString AndAlso Text.Contains("<") Then
                ' The markup is not drawn: the plain text is.
                Dim plain = System.Text.RegularExpressions.Regex.Replace(Text, "<[^>]+>", "")
                e.Graphics.Clear(BackColor)
                TextRenderer.DrawText(e.Graphics, plain, Font, ClientRectangle, ForeColor, TextFormatFlags.WordBreak)
                Return
            End If
            MyBase.OnPaint(e)
        End Sub

        Public Function CalcBestSize() As Size
            Return PreferredSize
        End Function

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SimpleButtonImageOptions
        Private ReadOnly m_Button As Button
        Friend Sub New(ByVal button As Button)
            m_Button = button
        End Sub

        Public Property Image As Image
            Get
                Return m_Button.Image
            End Get
            Set(value As Image)
                m_Button.Image = value
            End Set
        End Property

        Public Property ImageList As Object
            Get
                Return m_Images
            End Get
            Set(value As Object)
                m_Images = value
                ApplyIndex()
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return m_Index
            End Get
            Set(value As Integer)
                m_Index = value
                ApplyIndex()
            End Set
        End Property

        Public Property ImageToTextAlignment As ImageAlignToText
            Get
                Return m_Align
            End Get
            Set(value As ImageAlignToText)
                m_Align = value
                Select Case value
                    Case ImageAlignToText.TopCenter, ImageAlignToText.TopLeft, ImageAlignToText.TopRight : m_Button.TextImageRelation = TextImageRelation.ImageAboveText
                    Case ImageAlignToText.LeftCenter, ImageAlignToText.LeftTop, ImageAlignToText.LeftBottom : m_Button.TextImageRelation = TextImageRelation.ImageBeforeText
                    Case ImageAlignToText.RightCenter, ImageAlignToText.RightTop, ImageAlignToText.RightBottom : m_Button.TextImageRelation = TextImageRelation.TextBeforeImage
                    Case ImageAlignToText.BottomCenter, ImageAlignToText.BottomLeft, ImageAlignToText.BottomRight : m_Button.TextImageRelation = TextImageRelation.TextAboveImage
                End Select
            End Set
        End Property

        ''' <summary>
        ''' These three are stored only: the image sits where ImageToTextAlignment or
        ''' SimpleButton.ImageLocation puts it, with no extra indent, and an SVG image is never
        ''' drawn, unlike DevExpress.
        ''' </summary>
        Public Property Location As ImageLocation
        Public Property ImageToTextIndent As Integer
        Public Property SvgImage As Object

        Private m_Images As Object
        Private m_Index As Integer = -1
        Private m_Align As ImageAlignToText

        Private Sub ApplyIndex()
            Dim img = ImageCollection.GetImageListImage(m_Images, m_Index)
            If img IsNot Nothing Then m_Button.Image = img
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Implements ISupportInitialize

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property ImageOptions As SimpleButtonImageOptions
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property StyleController As IStyleController
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property ButtonStyle As BorderStyles
        Public Property AllowFocus As Boolean = True
        Public Property AllowHtmlDraw As DefaultBoolean
        Public Property PaintStyle As Integer

        Public Sub New()
            ImageOptions = New SimpleButtonImageOptions(Me)
            AddHandler Appearance.Changed, Sub(s, e)
                                               Appearance.ApplyTo(Me)
                                               If Appearance.Image IsNot Nothing Then Image = Appearance.Image
                                           End Sub
        End Sub

        Public Property ImageLocation As ImageLocation
            Get
                Return ImageOptions.Location
            End Get
            Set(value As ImageLocation)
                ImageOptions.Location = value
                ' Only MiddleLeft, TopCenter and MiddleCenter change the layout; any other
                ' location is stored but leaves the image where it was, while DevExpress places
                ' the image at each location named.
                If value = ImageLocation.MiddleLeft Then
                    ImageAlign = ContentAlignment.MiddleLeft
                    TextImageRelation = TextImageRelation.ImageBeforeText
                ElseIf value = ImageLocation.TopCenter Then
                    TextImageRelation = TextImageRelation.ImageAboveText
                ElseIf value = ImageLocation.MiddleCenter Then
                    ImageAlign = ContentAlignment.MiddleCenter
                End If
            End Set
        End Property

        Public Shadows Property ImageList As Object
            Get
                Return ImageOptions.ImageList
            End Get
            Set(value As Object)
                ImageOptions.ImageList = value
            End Set
        End Property

        Public Shadows Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
            End Set
        End Property

        Public Function CalcBestSize() As Size
            Return PreferredSize
        End Function

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckButton
        Inherits SimpleButton

        Private m_Checked As Boolean
        Public Event CheckedChanged As EventHandler

        Public Property Checked As Boolean
            Get
                Return m_Checked
            End Get
            Set(value As Boolean)
                If m_Checked = value Then Return
                m_Checked = value
                FlatStyle = If(value, FlatStyle.Flat, FlatStyle.Standard)
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            Checked = Not Checked
            MyBase.OnClick(e)
        End Sub
    End Class

    Public Class HyperLinkEdit
        Inherits LinkLabel

        Private m_EditValue As Object

        Public ReadOnly Property Properties As New Repository.RepositoryItemHyperLinkEdit
        Public Property StyleController As IStyleController
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager
        Public Event OpenLink As EventHandler

        Public Property EditValue As Object
            Get
                Return If(m_EditValue, Text)
            End Get
            Set(value As Object)
                m_EditValue = value
                Text = Convert.ToString(value)
            End Set
        End Property

        Public Function CalcBestSize() As Size
            Return PreferredSize
        End Function

        Protected Overrides Sub OnLinkClicked(e As LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            ' DevExpress opens the edit value as a link unless an OpenLink handler sets Handled;
            ' this stub opens nothing and passes EventArgs.Empty, so handlers get neither the link
            ' nor a Handled flag.
            RaiseEvent OpenLink(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class XtraMessageBox
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Both flags are stored only: every Show overload goes to the system MessageBox, so markup
        ''' in the text appears as typed, whereas DevExpress formats it when AllowHtmlText is True.
        ''' </summary>
        Public Shared Property AllowHtmlText As Boolean
        Public Shared Property SmartTextWrap As Boolean

        Public Shared Function Show(ByVal text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

        Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon, defaultButton)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String) As DialogResult
            Return MessageBox.Show(owner, text)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String) As DialogResult
            Return MessageBox.Show(owner, text, caption)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function

        Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon, defaultButton)
        End Function
    End Class

    Friend Module EditorHelper
        Public Function PanelBorder(ByVal style As BorderStyles) As System.Windows.Forms.BorderStyle
            Select Case style
                Case BorderStyles.NoBorder : Return System.Windows.Forms.BorderStyle.None
                Case BorderStyles.Style3D : Return System.Windows.Forms.BorderStyle.Fixed3D
                Case Else : Return System.Windows.Forms.BorderStyle.FixedSingle
            End Select
        End Function

        ' Two edit values are the same when equal or when both are empty.
        Public Function SameValue(ByVal a As Object, ByVal b As Object) As Boolean
            Dim ea = a Is Nothing OrElse IsDBNull(a)
            Dim eb = b Is Nothing OrElse IsDBNull(b)
            If ea OrElse eb Then Return ea AndAlso eb
            Return Object.Equals(a, b)
        End Function
    End Module

End Namespace
