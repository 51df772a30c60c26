' Stand-in for DevExpress (DevExpress.XtraBars: bar items, bars, bar manager, popup menus), see README.
' A bar item shows as a ToolStrip item wherever it is linked (a bar, a ribbon group, a status bar, a menu);
' its caption, image, state and visibility follow the item, and a click raises ItemClick.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always = 0
        Never = 1
        OnlyInCustomizing = 2
        OnlyInRuntime = 3
    End Enum

    Public Enum BarItemLinkAlignment
        [Default] = 0
        Left = 1
        Right = 2
        Near = 3
        Far = 4
    End Enum

    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Standalone = 5
    End Enum

    <Flags>
    Public Enum BarCanDockStyle
        None = 0
        Floating = 1
        Left = 2
        Top = 4
        Right = 8
        Bottom = 16
        Standalone = 32
        All = 63
    End Enum

    Public Enum BarItemPaintStyle
        Standard = 0
        Caption = 1
        CaptionInMenu = 2
        CaptionGlyph = 3
    End Enum

    Public Enum BarStaticItemSize
        None = 0
        Content = 1
        Spring = 2
    End Enum

    Public Enum MenuDrawMode
        [Default] = 0
        LargeImagesText = 1
        LargeImagesTextDescription = 2
        SmallImagesText = 3
    End Enum

    Public Enum BarButtonStyle
        [Default] = 0
        Check = 1
        DropDown = 2
        CheckDropDown = 3
    End Enum

    <Flags>
    Public Enum BarLinkUserDefines
        None = 0
        Caption = 1
        Glyph = 2
        PaintStyle = 4
        Width = 8
        KeyTip = 16
        DropDownKeyTip = 32
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal item As BarItem, ByVal link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class BarItemImageOptions
        Public Event Changed As EventHandler
        Private m_Image As Image
        Private m_LargeImage As Image
        Private m_ImageIndex As Integer = -1
        Private m_LargeImageIndex As Integer = -1

        Public Property DisabledImageIndex As Integer = -1
        Public Property DisabledLargeImageIndex As Integer = -1
        Public Property AllowGlyphSkinning As DefaultBoolean
        ''' <summary>
        ''' The SVG image is kept but never drawn by this stub, so an item with only an SvgImage
        ''' shows no image, while DevExpress renders it.
        ''' </summary>
        Public Property SvgImage As Object
        Public Property DisabledImage As Image

        Public Property Image As Image
            Get
                Return m_Image
            End Get
            Set(value As Image)
                m_Image = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property LargeImage As Image
            Get
                Return m_LargeImage
            End Get
            Set(value As Image)
                m_LargeImage = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return m_ImageIndex
            End Get
            Set(value As Integer)
                m_ImageIndex = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property LargeImageIndex As Integer
            Get
                Return m_LargeImageIndex
            End Get
            Set(value As Integer)
                m_LargeImageIndex = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class BarItemAppearance
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
        Public ReadOnly Property Disabled As New AppearanceObject

        Public Sub SetFont(ByVal font As Font)
            Normal.Font = font
            Hovered.Font = font
            Pressed.Font = font
            Disabled.Font = font
        End Sub
    End Class

    Public Class BarShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    ' A command of a bar, ribbon group, status bar or menu.
    Public Class BarItem
        Inherits Component

        Private ReadOnly m_Views As New List(Of ToolStripItem)
        Private m_Caption As String = ""
        Private m_Enabled As Boolean = True
        Private m_Visibility As BarItemVisibility = BarItemVisibility.Always
        Private m_Hint As String = ""

        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler
        ''' <summary>
        ''' ItemDoubleClick is never raised by this stub; DevExpress raises it when a link of the
        ''' item is double-clicked.
        ''' </summary>
        Public Event ItemDoubleClick As ItemClickEventHandler

        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Description As String = ""
        Public Property PaintStyle As BarItemPaintStyle
        Public Property RibbonStyle As RibbonItemStyles = RibbonItemStyles.All
        Public Property Alignment As BarItemLinkAlignment
        Public Property Width As Integer
        Public Property CategoryGuid As Guid
        Public Property AllowRightClickInMenu As Boolean = True
        Public Property ShowCaptionOnBar As Boolean = True
        ''' <summary>
        ''' The shortcut is stored but no key handling is wired, so pressing it does nothing here;
        ''' in DevExpress it runs the item as a click would.
        ''' </summary>
        Public Property ItemShortcut As BarShortcut
        Public Property SuperTip As SuperToolTip
        ''' <summary>
        ''' No bar merging happens in this stub: MergeType and MergeOrder, like the manager's
        ''' MdiMenuMergeStyle, are never read, while DevExpress uses them to merge an MDI child's
        ''' items into its parent's bars.
        ''' </summary>
        Public Property MergeType As Integer
        Public Property MergeOrder As Integer
        Public Property ImageIndexDisabled As Integer = -1
        Public Property LargeImageIndexDisabled As Integer = -1
        Public Property Manager As BarManager
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ImageOptions As New BarItemImageOptions
        Public ReadOnly Property ItemAppearance As New BarItemAppearance
        Public ReadOnly Property ItemInMenuAppearance As New BarItemAppearance
        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return ItemAppearance.Normal
            End Get
        End Property

        Public Sub New()
            AddHandler ImageOptions.Changed, Sub(s, e) UpdateViews()
            AddHandler ItemAppearance.Normal.Changed, Sub(s, e) UpdateViews()
        End Sub

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = If(value, "")
                UpdateViews()
            End Set
        End Property

        Public Property Hint As String
            Get
                Return m_Hint
            End Get
            Set(value As String)
                m_Hint = If(value, "")
                UpdateViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                UpdateViews()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return m_Visibility
            End Get
            Set(value As BarItemVisibility)
                m_Visibility = value
                UpdateViews()
            End Set
        End Property

        Public ReadOnly Property IsVisible As Boolean
            Get
                Return m_Visibility = BarItemVisibility.Always OrElse m_Visibility = BarItemVisibility.OnlyInRuntime
            End Get
        End Property

        Public Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
            End Set
        End Property

        Public Property LargeImageIndex As Integer
            Get
                Return ImageOptions.LargeImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.LargeImageIndex = value
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        Public Property LargeGlyph As Image
            Get
                Return ImageOptions.LargeImage
            End Get
            Set(value As Image)
                ImageOptions.LargeImage = value
            End Set
        End Property

        ' The links that show this item.
        Public ReadOnly Property Links As New List(Of BarItemLink)

        Public Sub PerformClick()
            OnClick(If(Links.FirstOrDefault(), New BarItemLink(Me)))
        End Sub

        Public Sub PerformClick(ByVal link As BarItemLink)
            OnClick(If(link, New BarItemLink(Me)))
        End Sub

        Protected Friend Overridable Sub OnClick(ByVal link As BarItemLink)
            If Not m_Enabled Then Return
            Dim e As New ItemClickEventArgs(Me, link)
            ' As in DevExpress, the sender is the manager that owns the item (a ribbon's RibbonBarManager),
            ' whose PressedLink is the clicked link.
            Dim owner As BarManager = If(Ribbon IsNot Nothing, Ribbon.Manager, Manager)
            If owner IsNot Nothing Then owner.PressedLink = link
            Dim sender As Object = If(owner, CObj(Me))
            ' Both events are raised one after the other at the click here. DevExpress raises
            ' ItemPress when the mouse button goes down and ItemClick when it is released over the
            ' link.
            RaiseEvent ItemPress(sender, e)
            RaiseEvent ItemClick(sender, e)
            If Manager IsNot Nothing Then Manager.OnItemClick(e)
            If Ribbon IsNot Nothing Then Ribbon.OnItemClick(e)
        End Sub

        '--- views: the ToolStrip items that show this item ---

        ' A new view of the item for a link; inMenu: a drop-down menu; large: a ribbon's large button.
        Protected Friend Overridable Function CreateView(ByVal link As BarItemLink, ByVal inMenu As Boolean, ByVal large As Boolean) As ToolStripItem
            Dim v As ToolStripItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripItem), New ToolStripButton)
            If large AndAlso Not inMenu Then
                v.TextImageRelation = TextImageRelation.ImageAboveText
                v.ImageScaling = ToolStripItemImageScaling.None
            End If
            Return v
        End Function

        Friend Function MakeView(ByVal link As BarItemLink, ByVal inMenu As Boolean, ByVal large As Boolean, ByVal images As Object, ByVal largeImages As Object) As ToolStripItem
            Dim v = CreateView(link, inMenu, large)
            v.Tag = New ViewInfo With {.Link = link, .Images = images, .LargeImages = largeImages, .Large = large, .InMenu = inMenu}
            If (Alignment = BarItemLinkAlignment.Right OrElse Alignment = BarItemLinkAlignment.Far) AndAlso Not inMenu Then v.Alignment = ToolStripItemAlignment.Right
            If Not TypeOf v Is ToolStripControlHost AndAlso Not TypeOf v Is ToolStripDropDownItem Then
                AddHandler v.Click, Sub(s, e) OnClick(link)
            ElseIf TypeOf v Is ToolStripMenuItem Then
                AddHandler v.Click, Sub(s, e) If DirectCast(s, ToolStripMenuItem).DropDownItems.Count = 0 Then OnClick(link)
            ElseIf TypeOf v Is ToolStripSplitButton Then
                AddHandler DirectCast(v, ToolStripSplitButton).ButtonClick, Sub(s, e) OnClick(link)
            End If
            AddHandler v.Disposed, Sub(s, e) m_Views.Remove(DirectCast(s, ToolStripItem))
            m_Views.Add(v)
            UpdateView(v)
            Return v
        End Function

        Friend Class ViewInfo
            Public Link As BarItemLink
            Public Images As Object
            Public LargeImages As Object
            Public Large As Boolean
            Public InMenu As Boolean
        End Class

        Protected Sub UpdateViews()
            For Each v In m_Views.ToList()
                UpdateView(v)
            Next
        End Sub

        Protected Friend Overridable Sub UpdateView(ByVal v As ToolStripItem)
            Dim info = TryCast(v.Tag, ViewInfo)
            Dim link = info?.Link
            Dim caption = If(link IsNot Nothing AndAlso link.UserCaption IsNot Nothing, link.UserCaption, m_Caption)
            If Not TypeOf v Is ToolStripControlHost Then v.Text = caption
            v.ToolTipText = If(SuperTip IsNot Nothing, SuperTip.ToString(), If(m_Hint <> "", m_Hint, ""))
            v.Enabled = m_Enabled
            v.Visible = IsVisible AndAlso (link Is Nothing OrElse link.Visible)
            ' Only the Normal font and fore colour are applied. The Hovered, Pressed and Disabled
            ' appearances and ItemInMenuAppearance are never read, while DevExpress draws the item
            ' with each of them in its state and in menus.
            If ItemAppearance.Normal.Options.UseFont Then v.Font = ItemAppearance.Normal.Font
            If Not ItemAppearance.Normal.ForeColor.IsEmpty Then v.ForeColor = ItemAppearance.Normal.ForeColor
            Dim img As Image = Nothing
            If info IsNot Nothing AndAlso info.Large Then
                img = If(ImageOptions.LargeImage, ImageCollection.GetImageListImage(info.LargeImages, ImageOptions.LargeImageIndex))
            End If
            If img Is Nothing Then img = If(ImageOptions.Image, ImageCollection.GetImageListImage(If(info?.Images, Nothing), ImageOptions.ImageIndex))
            If Not TypeOf v Is ToolStripControlHost Then
                v.Image = img
                Dim style = If(link IsNot Nothing AndAlso link.UserPaintStyle.HasValue, link.UserPaintStyle.Value, PaintStyle)
                If img Is Nothing OrElse (info IsNot Nothing AndAlso (info.InMenu OrElse info.Large)) OrElse style = BarItemPaintStyle.CaptionGlyph OrElse style = BarItemPaintStyle.Caption Then
                    v.DisplayStyle = If(img Is Nothing OrElse style = BarItemPaintStyle.Caption, ToolStripItemDisplayStyle.Text, ToolStripItemDisplayStyle.ImageAndText)
                Else
                    v.DisplayStyle = ToolStripItemDisplayStyle.Image
                End If
            End If
        End Sub

        Protected ReadOnly Property Views As IList(Of ToolStripItem)
            Get
                Return m_Views
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return If(Name <> "", Name, m_Caption)
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        Private m_Down As Boolean

        Public Property ButtonStyle As BarButtonStyle
        Public Property AllowAllUp As Boolean
        Public Property GroupIndex As Integer
        Public Property DropDownControl As Object
        Public Property DropDownEnabled As Boolean = True
        Public Property ActAsDropDown As Boolean
        Public Event DownChanged As ItemClickEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal manager As BarManager, ByVal caption As String)
            Me.Manager = manager
            Me.Caption = caption
        End Sub

        Public Sub New(ByVal manager As BarManager, ByVal caption As String, ByVal imageIndex As Integer)
            Me.New(manager, caption)
            Me.ImageIndex = imageIndex
        End Sub

        Public Property Down As Boolean
            Get
                Return m_Down
            End Get
            Set(value As Boolean)
                If m_Down = value Then Return
                m_Down = value
                UpdateViews()
                RaiseEvent DownChanged(Me, New ItemClickEventArgs(Me, Links.FirstOrDefault()))
            End Set
        End Property

        Protected Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean, large As Boolean) As ToolStripItem
            Dim menu = TryCast(DropDownControl, PopupMenu)
            ' Only a PopupMenu as DropDownControl, with ButtonStyle DropDown, gives a drop-down
            ' part here; any other drop-down control gives a plain button. ActAsDropDown and
            ' DropDownEnabled are ignored, while DevExpress can open a popup container and can
            ' make the whole button open the menu.
            If menu IsNot Nothing AndAlso ButtonStyle = BarButtonStyle.DropDown AndAlso Not inMenu Then
                Dim b As New ToolStripSplitButton
                If large Then b.TextImageRelation = TextImageRelation.ImageAboveText
                AddHandler b.DropDownOpening, Sub(s, e) menu.FillItems(b.DropDownItems)
                b.DropDownItems.Add(New ToolStripMenuItem("..."))
                Return b
            End If
            Return MyBase.CreateView(link, inMenu, large)
        End Function

        Protected Friend Overrides Sub OnClick(link As BarItemLink)
            If ButtonStyle = BarButtonStyle.Check OrElse ButtonStyle = BarButtonStyle.CheckDropDown Then
                ' A button with a GroupIndex and no AllowAllUp cannot be released by clicking it.
                ' Pressing it does not release the other buttons of its group, as DevExpress does
                ' to keep only one of them down.
                If Not m_Down OrElse AllowAllUp OrElse GroupIndex = 0 Then Down = Not m_Down
            End If
            MyBase.OnClick(link)
        End Sub

        Protected Friend Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            Dim b = TryCast(v, ToolStripButton)
            If b IsNot Nothing Then b.Checked = m_Down
            Dim m = TryCast(v, ToolStripMenuItem)
            If m IsNot Nothing Then m.Checked = m_Down
        End Sub
    End Class

    Public Class BarLargeButtonItem
        Inherits BarButtonItem

        Public Property MinSize As Size
        Public Property CaptionAlignment As Integer

        Protected Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean, large As Boolean) As ToolStripItem
            Return MyBase.CreateView(link, inMenu, True)
        End Function
    End Class

    Public Class BarCheckItem
        Inherits BarItem

        Private m_Checked As Boolean

        Public Event CheckedChanged As ItemClickEventHandler

        Public Property GroupIndex As Integer
        Public Property CheckBoxVisibility As Integer

        Public Property Checked As Boolean
            Get
                Return m_Checked
            End Get
            Set(value As Boolean)
                If m_Checked = value Then Return
                m_Checked = value
                UpdateViews()
                RaiseEvent CheckedChanged(Me, New ItemClickEventArgs(Me, Links.FirstOrDefault()))
            End Set
        End Property

        Protected Friend Overrides Sub OnClick(link As BarItemLink)
            ' GroupIndex is ignored, so each click simply toggles this item; in DevExpress, check
            ' items sharing a GroupIndex act as a radio group.
            Checked = Not m_Checked
            MyBase.OnClick(link)
        End Sub

        Protected Friend Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            Dim b = TryCast(v, ToolStripButton)
            If b IsNot Nothing Then b.Checked = m_Checked
            Dim m = TryCast(v, ToolStripMenuItem)
            If m IsNot Nothing Then m.Checked = m_Checked
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        Public Property TextAlignment As StringAlignment
        Public Property AutoSize As BarStaticItemSize = BarStaticItemSize.Content
        Public Property LeftIndent As Integer
        Public Property RightIndent As Integer
        Public Property AllowHtmlText As DefaultBoolean

        Protected Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean, large As Boolean) As ToolStripItem
            If inMenu Then Return New ToolStripMenuItem With {.Enabled = False}
            Dim l As New ToolStripLabel
            If AutoSize = BarStaticItemSize.Spring Then
                Return New ToolStripStatusLabel With {.Spring = True, .TextAlign = ContentAlignment.MiddleLeft}
            End If
            Return l
        End Function

        Protected Friend Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            If Width > 0 AndAlso AutoSize = BarStaticItemSize.None Then
                v.AutoSize = False
                v.Width = Width
            End If
        End Sub
    End Class

    Public Class BarHeaderItem
        Inherits BarStaticItem
    End Class

    ' An editor on a bar: Edit is its repository item, EditValue its value.
    Public Class BarEditItem
        Inherits BarItem

        Private m_Edit As RepositoryItem
        Private m_EditValue As Object
        Private m_Setting As Boolean
        Private ReadOnly m_Editors As New List(Of Control)

        Public Event EditValueChanged As EventHandler
        ''' <summary>
        ''' ShowingEditor, ShownEditor and HiddenEditor are never raised by this stub, since its
        ''' editor is always shown; DevExpress raises them as the in-place editor is activated and
        ''' closed.
        ''' </summary>
        Public Event ShowingEditor As ItemClickEventHandler
        Public Event ShownEditor As ItemClickEventHandler
        Public Event HiddenEditor As ItemClickEventHandler

        Public Property EditWidth As Integer = 100
        Public Property EditHeight As Integer = -1
        Public Property CaptionAlignment As Integer
        Public Property AutoFillWidth As Boolean

        Public Property Edit As RepositoryItem
            Get
                Return m_Edit
            End Get
            Set(value As RepositoryItem)
                If m_Edit IsNot Nothing Then RemoveHandler m_Edit.EditValueChanged, AddressOf OnEditorValueChanged
                m_Edit = value
                If m_Edit IsNot Nothing Then AddHandler m_Edit.EditValueChanged, AddressOf OnEditorValueChanged
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                Dim same = EditorHelper.SameValue(value, m_EditValue)
                m_EditValue = value
                m_Setting = True
                Try
                    For Each c In m_Editors.ToList()
                        EditorFactory.SetValue(c, value)
                    Next
                Finally
                    m_Setting = False
                End Try
                If Not same Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' The editor that shows this item (on the first bar or group that links it), or Nothing before it is shown.
        Public ReadOnly Property Editor As Control
            Get
                Return m_Editors.FirstOrDefault()
            End Get
        End Property

        Private Sub OnEditorValueChanged(sender As Object, e As EventArgs)
            Dim c = TryCast(sender, Control)
            If m_Setting OrElse c Is Nothing OrElse Not m_Editors.Contains(c) Then Return
            Dim value = EditorFactory.GetValue(c)
            If EditorHelper.SameValue(value, m_EditValue) Then Return
            m_EditValue = value
            RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean, large As Boolean) As ToolStripItem
            Dim editor = EditorFactory.Create(If(m_Edit, New RepositoryItemTextEdit))
            editor.Width = If(EditWidth > 0, EditWidth, 100)
            m_Setting = True
            Try
                If m_EditValue IsNot Nothing Then EditorFactory.SetValue(editor, m_EditValue)
            Finally
                m_Setting = False
            End Try
            m_Editors.Add(editor)
            AddHandler editor.Disposed, Sub(s, e) m_Editors.Remove(DirectCast(s, Control))
            Return New ToolStripControlHost(editor) With {.AutoSize = False, .Width = editor.Width}
        End Function

        Protected Friend Overrides Sub UpdateView(v As ToolStripItem)
            MyBase.UpdateView(v)
            Dim host = TryCast(v, ToolStripControlHost)
            ' The caption is never drawn beside the editor here; it becomes the editor's tooltip
            ' and replaces any hint or SuperTip set by the base. DevExpress can show the caption
            ' next to the editor.
            If host IsNot Nothing Then host.ToolTipText = Caption
        End Sub

        Public Sub Refresh()
            EditValue = m_EditValue
        End Sub
    End Class

    ' A menu of links.
    Public Class BarSubItem
        Inherits BarItem

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo
        Public Property MenuDrawMode As MenuDrawMode
        Public Property MenuCaption As String = ""
        ''' <summary>
        ''' MenuCaption, ShowMenuCaption and MenuDrawMode are never read, so no caption header
        ''' appears in the menu, as DevExpress shows one when ShowMenuCaption is on.
        ''' </summary>
        Public Property ShowMenuCaption As Boolean

        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            LinksPersistInfo = New LinksInfo(ItemLinks)
        End Sub

        Public Sub AddItem(ByVal item As BarItem)
            ItemLinks.Add(item)
        End Sub

        Public Sub AddItems(ByVal items As BarItem())
            For Each i In items
                ItemLinks.Add(i)
            Next
        End Sub

        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub

        Protected Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean, large As Boolean) As ToolStripItem
            Dim d As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
            If large AndAlso Not inMenu Then d.TextImageRelation = TextImageRelation.ImageAboveText
            ' The menu is made each time it opens, so that it shows the links as they are then.
            d.DropDownItems.Add(New ToolStripMenuItem("..."))
            AddHandler d.DropDownOpening, Sub(s, e)
                                              RaiseEvent Popup(Me, EventArgs.Empty)
                                              Dim info = TryCast(d.Tag, ViewInfo)
                                              BarViews.Fill(d.DropDownItems, ItemLinks, True, If(info?.Images, Nothing), If(info?.LargeImages, Nothing))
                                          End Sub
            AddHandler d.DropDownClosed, Sub(s, e) RaiseEvent CloseUp(Me, EventArgs.Empty)
            Return d
        End Function
    End Class

    ''' <summary>
    ''' DevExpress shows a link container's links inline among its parent's links; here it is an
    ''' ordinary submenu.
    ''' </summary>
    Public Class BarLinkContainerItem
        Inherits BarSubItem
    End Class

    Public Class BarButtonGroup
        Inherits BarItem

        Public ReadOnly Property ItemLinks As BarItemLinkCollection

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
        End Sub

        Public Sub AddItem(ByVal item As BarItem)
            ItemLinks.Add(item)
        End Sub

        ''' <summary>
        ''' DevExpress shows a button group's items side by side as one block; here they open in a
        ''' drop-down list under one button.
        ''' </summary>
        Protected Friend Overrides Function CreateView(link As BarItemLink, inMenu As Boolean, large As Boolean) As ToolStripItem
            Dim d As ToolStripDropDownItem = If(inMenu, CType(New ToolStripMenuItem, ToolStripDropDownItem), New ToolStripDropDownButton)
            d.DropDownItems.Add(New ToolStripMenuItem("..."))
            AddHandler d.DropDownOpening, Sub(s, e)
                                              Dim info = TryCast(d.Tag, ViewInfo)
                                              BarViews.Fill(d.DropDownItems, ItemLinks, True, If(info?.Images, Nothing), If(info?.LargeImages, Nothing))
                                          End Sub
            Return d
        End Function
    End Class

    ''' <summary>
    ''' In DevExpress this item lists the manager's toolbars; here it is a plain button showing its
    ''' caption.
    ''' </summary>
    Public Class BarToolbarsListItem
        Inherits BarItem
    End Class

    Public Class BarListItem
        Inherits BarItem
        ''' <summary>
        ''' Strings are never shown and no list click event exists here; the item is a plain button
        ''' with its caption, while DevExpress shows one menu entry per string.
        ''' </summary>
        Public ReadOnly Property Strings As New List(Of String)
        Public Property ItemIndex As Integer = -1
    End Class

    ''' <summary>
    ''' The skin gallery of DevExpress is not built here; the item is a plain button. The skin
    ''' submenu below likewise stays empty unless links are added to it.
    ''' </summary>
    Public Class SkinRibbonGalleryBarItem
        Inherits BarItem
    End Class

    Public Class SkinBarSubItem
        Inherits BarSubItem
    End Class

    ''' <summary>
    ''' DevExpress fills this item with the open MDI child windows; here it is a plain button with
    ''' its caption.
    ''' </summary>
    Public Class BarMdiChildrenListItem
        Inherits BarItem
    End Class

    ' One place where an item shows; a link can give its own caption or paint style.
    Public Class BarItemLink
        Private m_Visible As Boolean = True

        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property UserCaption As String
        Public Property UserPaintStyle As BarItemPaintStyle?
        ''' <summary>
        ''' Key tips are kept but never shown here; a DevExpress ribbon shows them when Alt is
        ''' pressed.
        ''' </summary>
        Public Property KeyTip As String = ""
        Public Property Width As Integer
        Friend Property Owner As BarItemLinkCollection

        Public ReadOnly Property Caption As String
            Get
                Return If(UserCaption, Item?.Caption)
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                Owner?.OnChanged()
            End Set
        End Property

        Public ReadOnly Property Enabled As Boolean
            Get
                Return Item IsNot Nothing AndAlso Item.Enabled
            End Get
        End Property

        Public ReadOnly Property Data As Object
            Get
                Return Item?.Tag
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here; DevExpress moves keyboard focus to the link.
        ''' </summary>
        Public Sub Focus()
        End Sub
    End Class

    Public Class BarButtonItemLink
        Inherits BarItemLink
        Public Sub New(ByVal item As BarItem)
            MyBase.New(item)
        End Sub
    End Class

    Public Class BarSubItemLink
        Inherits BarItemLink
        Public Sub New(ByVal item As BarItem)
            MyBase.New(item)
        End Sub
    End Class

    Public Class BarItemLinkCollection
        Inherits ObjectModel.Collection(Of BarItemLink)

        Private ReadOnly m_Owner As Object
        Public Event Changed As EventHandler

        Public Sub New(ByVal owner As Object)
            m_Owner = owner
        End Sub

        Public ReadOnly Property Owner As Object
            Get
                Return m_Owner
            End Get
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ' As in the product, For Each gives its links as Object.
        Public Shadows Function GetEnumerator() As IEnumerator
            Return MyBase.GetEnumerator()
        End Function

        Public Overloads Function Add(ByVal item As BarItem) As BarItemLink
            Return Insert(Count, item)
        End Function

        Public Overloads Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean) As BarItemLink
            Dim l = Insert(Count, item)
            l.BeginGroup = beginGroup
            Return l
        End Function

        Public Overloads Function Add(ByVal item As BarItem, ByVal beginGroup As Boolean, ByVal keyTip As String, ByVal dropDownKeyTip As String, ByVal visible As Boolean) As BarItemLink
            Dim l = Add(item, beginGroup)
            l.KeyTip = keyTip
            l.Visible = visible
            Return l
        End Function

        Public Overloads Function Insert(ByVal index As Integer, ByVal item As BarItem) As BarItemLink
            Dim l = If(TypeOf item Is BarButtonItem, New BarButtonItemLink(item), If(TypeOf item Is BarSubItem, New BarSubItemLink(item), New BarItemLink(item)))
            MyBase.Insert(Math.Max(0, Math.Min(index, Count)), l)
            Return l
        End Function

        Public Overloads Function Insert(ByVal beforeLink As BarItemLink, ByVal item As BarItem) As BarItemLink
            Return Insert(If(beforeLink Is Nothing, Count, IndexOf(beforeLink)), item)
        End Function

        Public Sub AddRange(ByVal items As BarItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Public Sub AddRange(ByVal items As IEnumerable(Of BarItem))
            AddRange(items.ToArray())
        End Sub

        Public Overloads Sub Remove(ByVal item As BarItem)
            For Each l In Me.Where(Function(x) x.Item Is item).ToList()
                MyBase.Remove(l)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BarItemLink)
            MyBase.InsertItem(index, item)
            item.Owner = Me
            If item.Item IsNot Nothing Then item.Item.Links.Add(item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Dim l = Me(index)
            MyBase.RemoveItem(index)
            If l.Item IsNot Nothing Then l.Item.Links.Remove(l)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each l In Me
                If l.Item IsNot Nothing Then l.Item.Links.Remove(l)
            Next
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    ' What a designer lists as a bar's (or menu's) links: each becomes a link at once.
    Public Class LinkPersistInfo
        Public Sub New()
        End Sub

        Public Sub New(ByVal item As BarItem)
            Me.Item = item
        End Sub

        Public Sub New(ByVal item As BarItem, ByVal beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String)
            Me.Item = item
            If (userDefine And BarLinkUserDefines.Caption) <> 0 Then Me.Caption = caption
        End Sub

        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal paintStyle As BarItemPaintStyle)
            Me.Item = item
            If (userDefine And BarLinkUserDefines.PaintStyle) <> 0 Then Me.PaintStyle = paintStyle
        End Sub

        Public Sub New(ByVal userDefine As BarLinkUserDefines, ByVal item As BarItem, ByVal caption As String, ByVal beginGroup As Boolean, ByVal mostRecentlyUsed As Boolean,
                       ByVal visible As Boolean, ByVal width As Integer, ByVal glyph As Image, ByVal paintStyle As BarItemPaintStyle, ByVal keyTip As String, ByVal dropDownKeyTip As String)
            ' mostRecentlyUsed, width, glyph and dropDownKeyTip are dropped even when userDefine
            ' names Width or Glyph, while DevExpress applies a link's own width and glyph under
            ' those flags.
            Me.Item = item
            Me.BeginGroup = beginGroup
            Me.Visible = visible
            If (userDefine And BarLinkUserDefines.Caption) <> 0 Then Me.Caption = caption
            If (userDefine And BarLinkUserDefines.PaintStyle) <> 0 Then Me.PaintStyle = paintStyle
            Me.KeyTip = keyTip
        End Sub

        Public Property Item As BarItem
        Public Property BeginGroup As Boolean
        Public Property Caption As String
        Public Property PaintStyle As BarItemPaintStyle?
        Public Property Visible As Boolean = True
        Public Property KeyTip As String = ""
    End Class

    Public Class LinksInfo
        Inherits ObjectModel.Collection(Of LinkPersistInfo)

        Private ReadOnly m_Links As BarItemLinkCollection

        Friend Sub New(ByVal links As BarItemLinkCollection)
            m_Links = links
        End Sub

        Public Sub AddRange(ByVal infos As LinkPersistInfo())
            For Each i In infos
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As LinkPersistInfo)
            MyBase.InsertItem(index, item)
            If item?.Item Is Nothing Then Return
            ' A link the code already added to ItemLinks for this item is taken, not doubled.
            Dim made = Me.Where(Function(i) i IsNot item AndAlso i?.Item Is item.Item).Count()
            Dim l = m_Links.Where(Function(x) x.Item Is item.Item).Skip(made).FirstOrDefault()
            If l Is Nothing Then l = m_Links.Add(item.Item, item.BeginGroup) Else l.BeginGroup = item.BeginGroup
            l.UserCaption = item.Caption
            l.UserPaintStyle = item.PaintStyle
            l.KeyTip = item.KeyTip
            If Not item.Visible Then l.Visible = False
        End Sub
    End Class

    ' Builds ToolStrip items from links.
    Friend Module BarViews
        ' Fills a ToolStrip item collection with the views of links (the old views are released).
        Public Sub Fill(ByVal target As ToolStripItemCollection, ByVal links As IEnumerable(Of BarItemLink), ByVal inMenu As Boolean, ByVal images As Object, ByVal largeImages As Object, Optional ByVal large As Boolean = False)
            Release(target)
            Dim first = True
            For Each l In links.ToList()
                If l.Item Is Nothing Then Continue For
                If l.BeginGroup AndAlso Not first Then target.Add(New ToolStripSeparator)
                Dim isLarge = large AndAlso (l.Item.RibbonStyle And RibbonItemStyles.Large) <> 0 AndAlso (l.Item.ImageOptions.LargeImageIndex >= 0 OrElse l.Item.ImageOptions.LargeImage IsNot Nothing OrElse l.Item.RibbonStyle = RibbonItemStyles.Large OrElse TypeOf l.Item Is BarLargeButtonItem)
                target.Add(l.Item.MakeView(l, inMenu, isLarge, images, largeImages))
                first = False
            Next
        End Sub

        ' Removes and frees the views in a collection (their items forget them).
        Public Sub Release(ByVal target As ToolStripItemCollection)
            Dim old = target.Cast(Of ToolStripItem)().ToList()
            target.Clear()
            For Each v In old
                Dim d = TryCast(v, ToolStripDropDownItem)
                If d IsNot Nothing Then Release(d.DropDownItems)
                v.Dispose()
            Next
        End Sub
    End Module

    Public Class BarItems
        Inherits ObjectModel.Collection(Of BarItem)

        Friend ReadOnly Property Owner As Object

        Friend Sub New(ByVal owner As Object)
            Me.Owner = owner
        End Sub

        Public Sub AddRange(ByVal items As BarItem())
            For Each i In items
                If i IsNot Nothing AndAlso Not Contains(i) Then Add(i)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As BarItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property

        Public Function FindById(ByVal id As Integer) As BarItem
            Return Me.FirstOrDefault(Function(i) i.Id = id)
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As BarItem)
            MyBase.InsertItem(index, item)
            If TypeOf Owner Is BarManager Then item.Manager = DirectCast(Owner, BarManager)
            If TypeOf Owner Is RibbonControl Then item.Ribbon = DirectCast(Owner, RibbonControl)
        End Sub
    End Class

    Public Class BarManagerCategory
        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal guid As Guid)
            Me.Name = name
            Me.Guid = guid
        End Sub

        Public Sub New(ByVal name As String, ByVal guid As Guid, ByVal visible As Boolean)
            Me.New(name, guid)
            Me.Visible = visible
        End Sub

        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property Guid As Guid
        Public Property Visible As Boolean = True
    End Class

    Public Class BarManagerCategoryCollection
        Inherits ObjectModel.Collection(Of BarManagerCategory)

        Public Sub AddRange(ByVal items As BarManagerCategory())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Public Class BarOptions
        Public Property AllowQuickCustomization As Boolean = True
        Public Property DisableClose As Boolean
        Public Property DisableCustomization As Boolean
        Public Property DrawDragBorder As Boolean = True
        Public Property MultiLine As Boolean
        Public Property UseWholeRow As Boolean
        Public Property DrawSizeGrip As Boolean
        Public Property AllowRename As Boolean
        Public Property AllowCollapse As Boolean
        Public Property RotateWhenVertical As Boolean = True
    End Class

    Public Class BarAppearances
        Public ReadOnly Property Normal As New AppearanceObject
        Public ReadOnly Property Hovered As New AppearanceObject
        Public ReadOnly Property Pressed As New AppearanceObject
        Public ReadOnly Property Disabled As New AppearanceObject
    End Class

    ' A toolbar (or the main menu, or the status bar) of a BarManager: a ToolStrip in the dock control of its side.
    Public Class Bar
        Inherits Component

        Private m_Visible As Boolean = True

        Public Property BarName As String = ""
        Public Property Text As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property CanDockStyle As BarCanDockStyle = BarCanDockStyle.All
        Public Property FloatLocation As Point
        Public Property FloatSize As Size
        Public Property Offset As Integer
        Public Property Manager As BarManager
        Public ReadOnly Property OptionsBar As New BarOptions
        Public ReadOnly Property BarAppearance As New BarAppearances
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As LinksInfo

        Friend Strip As ToolStrip

        Public ReadOnly Property Appearance As AppearanceObject
            Get
                Return BarAppearance.Normal
            End Get
        End Property

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            LinksPersistInfo = New LinksInfo(ItemLinks)
            AddHandler ItemLinks.Changed, Sub(s, e) Manager?.RequestBuild()
        End Sub

        Public Sub New(ByVal manager As BarManager)
            Me.New()
            Me.Manager = manager
        End Sub

        Public Sub New(ByVal manager As BarManager, ByVal name As String)
            Me.New(manager)
            BarName = name
            Text = name
        End Sub

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                If Strip IsNot Nothing Then Strip.Visible = value
            End Set
        End Property

        Public Function AddItem(ByVal item As BarItem) As BarItemLink
            Return ItemLinks.Add(item)
        End Function

        Public Sub AddItems(ByVal items As BarItem())
            ItemLinks.AddRange(items)
        End Sub

        Public Function InsertItem(ByVal beforeLink As BarItemLink, ByVal item As BarItem) As BarItemLink
            Return ItemLinks.Insert(beforeLink, item)
        End Function

        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub

        ''' <summary>
        ''' Empty here. Build already orders each side's bars by DockRow and then DockCol whenever
        ''' it runs, while DevExpress repositions the bars at once.
        ''' </summary>
        Public Sub ApplyDockRowCol()
        End Sub
    End Class

    Public Class Bars
        Inherits ObjectModel.Collection(Of Bar)

        Private ReadOnly m_Manager As BarManager

        Friend Sub New(ByVal manager As BarManager)
            m_Manager = manager
        End Sub

        Public Sub AddRange(ByVal bars As Bar())
            For Each b In bars
                Add(b)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As Bar
            Get
                Return Me.FirstOrDefault(Function(b) b.BarName = name)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As Bar)
            MyBase.InsertItem(index, item)
            item.Manager = m_Manager
            m_Manager.RequestBuild()
        End Sub
    End Class

    Public Class BarDockControlsCollection
        Inherits ObjectModel.Collection(Of BarDockControl)

        Public Sub AddRange(ByVal controls As BarDockControl())
            For Each c In controls
                Add(c)
            Next
        End Sub
    End Class

    ' The strip along one side of the form that holds the bars docked there.
    Public Class BarDockControl
        Inherits Panel

        Public Property Manager As BarManager

        Public Sub New()
            TabStop = False
        End Sub
    End Class

    ' Owns the bars and items of a form; builds the bars into the dock controls when the form is set up.
    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize, IDXMenuManager

        Private m_Init As Integer
        Private m_Form As Control
        Private m_Built As Boolean
        Private m_Pending As Boolean

        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler

        Public ReadOnly Property Bars As Bars
        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property DockControls As New BarDockControlsCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property Categories As New BarManagerCategoryCollection
        Public Property MaxItemId As Integer
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MainMenu As Bar
        Public Property StatusBar As Bar
        ''' <summary>
        ''' No customization window, toolbar list popup or bar dragging exists here, so the
        ''' customization switches and the Alt/F10 menu keys change nothing.
        ''' </summary>
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowShowToolbarsPopup As Boolean = True
        Public Property AllowMoveBarOnToolbar As Boolean = True
        Public Property ShowFullMenus As Boolean
        Public Property ShowFullMenusAfterDelay As Boolean
        Public Property CloseButtonAffectAllTabs As Boolean
        Public Property UseAltKeyForMenu As Boolean = True
        Public Property UseF10KeyForMenu As Boolean = True
        Public Property TransparentEditors As Boolean
        Public Property MdiMenuMergeStyle As Integer
        Public Property DockManager As Object
        Public Property Controller As Object
        Public Property PressedLink As BarItemLink

        Public Sub New()
            Bars = New Bars(Me)
            Items = New BarItems(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public Property Form As Control
            Get
                Return m_Form
            End Get
            Set(value As Control)
                m_Form = value
                If value IsNot Nothing Then
                    AddHandler value.HandleCreated, Sub(s, e) If Not m_Built Then Build()
                End If
            End Set
        End Property

        Friend Sub OnItemClick(ByVal e As ItemClickEventArgs)
            PressedLink = e.Link
            RaiseEvent ItemPress(Me, e)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Friend Sub RequestBuild()
            If m_Init > 0 OrElse Not m_Built OrElse m_Pending Then Return
            If m_Form IsNot Nothing AndAlso m_Form.IsHandleCreated Then
                m_Pending = True
                m_Form.BeginInvoke(New Action(Sub()
                                                  m_Pending = False
                                                  Build()
                                              End Sub))
            End If
        End Sub

        Public Sub BeginUpdate()
            m_Init += 1
        End Sub

        Public Sub EndUpdate()
            m_Init -= 1
            If m_Init = 0 AndAlso m_Form IsNot Nothing Then Build()
        End Sub

        Public Sub ForceInitialize()
            Build()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init -= 1
            If m_Init = 0 AndAlso m_Form IsNot Nothing Then Build()
        End Sub

        ' Puts each visible bar, as a ToolStrip, into the dock control of its side (rows from the top).
        Private Sub Build()
            m_Built = True
            ' Only bars docked on the four sides are built. Bars whose DockStyle is None
            ' (floating) or Standalone never appear, while DevExpress shows floating bars at
            ' FloatLocation.
            For Each side In {BarDockStyle.Top, BarDockStyle.Bottom, BarDockStyle.Left, BarDockStyle.Right}
                Dim dock = FindDock(side)
                Dim bars = Me.Bars.Where(Function(b) b.DockStyle = side).OrderBy(Function(b) b.DockRow).ThenBy(Function(b) b.DockCol).ToList()
                For Each b In bars
                    If b.Strip IsNot Nothing Then
                        BarViews.Release(b.Strip.Items)
                        b.Strip.Parent?.Controls.Remove(b.Strip)
                        b.Strip.Dispose()
                        b.Strip = Nothing
                    End If
                Next
                Dim host As Control = If(dock, m_Form)
                If host Is Nothing OrElse bars.Count = 0 Then Continue For
                Dim vertical = side = BarDockStyle.Left OrElse side = BarDockStyle.Right
                Dim total = 0
                ' Docked controls fill from the outside in: add the innermost row first.
                For Each b In Enumerable.Reverse(bars)
                    ' Only the status bar gets a StatusStrip. The main menu is built as an
                    ' ordinary ToolStrip like any toolbar, while DevExpress draws it as a menu
                    ' bar.
                    Dim strip As ToolStrip = If(b Is StatusBar, New StatusStrip With {.SizingGrip = False}, New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden})
                    strip.Dock = If(vertical, If(side = BarDockStyle.Left, DockStyle.Left, DockStyle.Right), If(side = BarDockStyle.Bottom, DockStyle.Bottom, DockStyle.Top))
                    If vertical Then strip.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
                    If b.OptionsBar.MultiLine Then strip.LayoutStyle = If(vertical, ToolStripLayoutStyle.VerticalStackWithOverflow, ToolStripLayoutStyle.Flow)
                    If b.BarAppearance.Normal.Options.UseFont Then strip.Font = b.BarAppearance.Normal.Font
                    strip.ImageScalingSize = New Size(16, 16)
                    BarViews.Fill(strip.Items, b.ItemLinks, False, Images, LargeImages, True)
                    strip.Visible = b.Visible
                    b.Strip = strip
                    host.Controls.Add(strip)
                    If b.Visible Then total += If(vertical, strip.PreferredSize.Width, strip.PreferredSize.Height)
                Next
                If dock IsNot Nothing Then
                    If vertical Then dock.Width = total Else dock.Height = total
                End If
            Next
        End Sub

        Private Function FindDock(ByVal side As BarDockStyle) As BarDockControl
            Dim want = If(side = BarDockStyle.Top, DockStyle.Top, If(side = BarDockStyle.Bottom, DockStyle.Bottom, If(side = BarDockStyle.Left, DockStyle.Left, DockStyle.Right)))
            Return DockControls.FirstOrDefault(Function(d) d.Dock = want)
        End Function

        Public Function GetPopupContextMenu(ByVal control As Control) As PopupMenu
            ' Always gives Nothing here, even after SetPopupContextMenu. DevExpress gives back the
            ' menu assigned to the control.
            Return Nothing
        End Function

        Public Sub SetPopupContextMenu(ByVal control As Control, ByVal menu As PopupMenu)
            If control Is Nothing Then Return
            If menu Is Nothing Then
                control.ContextMenuStrip = Nothing
            Else
                control.ContextMenuStrip = menu.GetStrip()
            End If
        End Sub
    End Class

    ' A context menu of links, shown at a point.
    Public Class PopupMenu
        Inherits Component
        Implements IDXMenuManager, ISupportInitialize

        Private m_Strip As ContextMenuStrip

        Public Event Popup As EventHandler
        Public Event CloseUp As EventHandler
        Public Event BeforePopup As CancelEventHandler

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Name As String = ""
        Public Property Manager As BarManager
        Public Property Ribbon As RibbonControl
        Public Property MenuCaption As String = ""
        Public Property ShowCaption As Boolean
        Public Property MenuDrawMode As MenuDrawMode
        Public Property Tag As Object

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container?.Add(Me)
        End Sub

        Public Sub New(ByVal manager As BarManager)
            Me.New()
            Me.Manager = manager
        End Sub

        Public Sub AddItem(ByVal item As BarItem)
            ItemLinks.Add(item)
        End Sub

        Public Sub AddItems(ByVal items As BarItem())
            ItemLinks.AddRange(items)
        End Sub

        Public Sub ClearLinks()
            ItemLinks.Clear()
        End Sub

        Friend Sub FillItems(ByVal target As ToolStripItemCollection)
            BarViews.Fill(target, ItemLinks, True, If(Manager?.Images, Ribbon?.Images), If(Manager?.LargeImages, Ribbon?.LargeImages))
        End Sub

        Friend Function GetStrip() As ContextMenuStrip
            If m_Strip Is Nothing Then
                m_Strip = New ContextMenuStrip
                AddHandler m_Strip.Opening, Sub(s, e)
                                                Dim c As New CancelEventArgs
                                                RaiseEvent BeforePopup(Me, c)
                                                If c.Cancel Then e.Cancel = True : Return
                                                FillItems(m_Strip.Items)
                                                RaiseEvent Popup(Me, EventArgs.Empty)
                                            End Sub
                AddHandler m_Strip.Closed, Sub(s, e) RaiseEvent CloseUp(Me, EventArgs.Empty)
            End If
            Return m_Strip
        End Function

        Public Sub ShowPopup(ByVal screenPoint As Point)
            GetStrip().Show(screenPoint)
        End Sub

        Public Sub ShowPopup(ByVal manager As BarManager, ByVal screenPoint As Point)
            If manager IsNot Nothing Then Me.Manager = manager
            ShowPopup(screenPoint)
        End Sub

        Public Sub HidePopup()
            m_Strip?.Close()
        End Sub

        Public ReadOnly Property Visible As Boolean
            Get
                Return m_Strip IsNot Nothing AndAlso m_Strip.Visible
            End Get
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso m_Strip IsNot Nothing Then m_Strip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Holds no look-and-feel settings here, so bars draw the same with or without it; in
    ''' DevExpress the controller supplies the appearance of the bars and docking windows.
    ''' </summary>
    Public Class DefaultBarAndDockingController
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

    Public Class BarAndDockingController
        Inherits DefaultBarAndDockingController
    End Class

End Namespace

Namespace DevExpress.XtraBars.Alerter

    Public Class AlertInfo
        Public Sub New(ByVal caption As String, ByVal text As String)
            Me.Caption = caption
            Me.Text = text
        End Sub

        Public Sub New(ByVal caption As String, ByVal text As String, ByVal image As Image)
            Me.New(caption, text)
            Me.Image = image
        End Sub

        Public Property Caption As String
        Public Property Text As String
        Public Property Image As Image
        Public Property Tag As Object
    End Class

    Public Class AlertButton
        Public Property Name As String = ""
        Public Property Hint As String = ""
        Public Property Image As Image
    End Class

    Public Class AlertClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal info As AlertInfo)
            Me.Info = info
        End Sub
        Public ReadOnly Property Info As AlertInfo
    End Class

    Public Delegate Sub AlertClickEventHandler(sender As Object, e As AlertClickEventArgs)

    ' A small window near the corner of the screen with a caption and a text; a click raises AlertClick.
    Public Class AlertControl
        Inherits Component

        Public Event AlertClick As AlertClickEventHandler

        ' Buttons the alert windows would show beside the pin and close buttons (the code only clears them).
        Public ReadOnly Property Buttons As New ObjectModel.Collection(Of AlertButton)
        Public Property AutoFormDelay As Integer = 7000
        ''' <summary>
        ''' No pin button is drawn and both flags are ignored; each alert window has the tool-window
        ''' close box whatever ShowCloseButton says, while DevExpress shows or hides its own pin and
        ''' close buttons by them.
        ''' </summary>
        Public Property ShowPinButton As Boolean = True
        Public Property ShowCloseButton As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String)
            Show(owner, New AlertInfo(caption, text))
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal caption As String, ByVal text As String, ByVal image As Image)
            Show(owner, New AlertInfo(caption, text, image))
        End Sub

        Public Sub Show(ByVal owner As Form, ByVal info As AlertInfo)
            Dim f As New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False, .TopMost = True,
                .StartPosition = FormStartPosition.Manual, .Size = New Size(320, 110), .Text = info.Caption}
            Dim l As New Label With {.Dock = DockStyle.Fill, .Text = info.Text, .Cursor = Cursors.Hand}
            AddHandler l.Click, Sub(s, e)
                                    RaiseEvent AlertClick(Me, New AlertClickEventArgs(info))
                                    f.Close()
                                End Sub
            f.Controls.Add(l)
            Dim area = Screen.PrimaryScreen.WorkingArea
            ' Every alert is placed at the same spot near the bottom right of the primary screen,
            ' so alerts open together lie on top of each other; DevExpress stacks them.
            f.Location = New Point(area.Right - f.Width - 8, area.Bottom - f.Height - 8)
            Dim t As New Timer With {.Interval = Math.Max(1000, AutoFormDelay)}
            AddHandler t.Tick, Sub(s, e)
                                   t.Stop()
                                   t.Dispose()
                                   If Not f.IsDisposed Then f.Close()
                               End Sub
            f.Show(owner)
            t.Start()
        End Sub
    End Class

End Namespace
