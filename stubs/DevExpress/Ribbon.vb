' Stand-in for DevExpress (DevExpress.XtraBars.Ribbon), see README.
' The ribbon is a tab control along the top of the form: one tab per visible page, and on it a tool strip
' with the items of the page's visible groups, a separator between groups. It is made again when pages,
' groups or links change; items keep their captions, images, state and clicks up to date themselves.
' The application menu (ApplicationButtonDropDownControl) is a drop-down button above the tabs.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>
    ''' Imitates the ribbon with WinForms controls. Adding, removing or changing pages, groups,
    ''' categories or links asks the owning RibbonControl to rebuild. While its handle exists, that
    ''' request becomes a single posted Rebuild, and nothing is rebuilt between BeginInit and
    ''' EndInit. Most of the ribbon's appearance and behaviour properties are only stored and change
    ''' nothing on screen.
    ''' </summary>
    <Flags>
    Public Enum RibbonItemStyles
        [Default] = 0
        Large = 1
        SmallWithText = 2
        SmallWithoutText = 4
        All = 7
    End Enum

    Public Enum RibbonControlStyle
        [Default] = 0
        Office2007 = 1
        Office2010 = 2
        Office2013 = 3
        MacOffice = 4
        TabletOffice = 5
        OfficeUniversal = 6
        Office2019 = 7
    End Enum

    Public Enum ShowPageHeadersMode
        [Default] = 0
        Show = 1
        Hide = 2
        ShowOnMultiplePages = 3
    End Enum

    Public Enum RibbonQuickAccessToolbarLocation
        [Default] = 0
        Above = 1
        Below = 2
        Hidden = 3
    End Enum

    Public Enum ShowItemCaptionsInCaptionBar
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    Public Class RibbonPageGroupImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class RibbonPageGroup
        Inherits Component

        Private m_Text As String = ""
        Private m_Visible As Boolean = True
        Private m_Enabled As Boolean = True

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property KeyTip As String = ""
        Public Property AllowTextClipping As Boolean = True
        Public Property ShowCaptionButton As Boolean = True
        Public Property CaptionButtonVisible As DefaultBoolean
        Public Property State As Integer
        Public ReadOnly Property ImageOptions As New RibbonPageGroupImageOptions
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Page As RibbonPage

        Public Event CaptionButtonClick As EventHandler

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(Me)
            AddHandler ItemLinks.Changed, Sub(s, e) Invalidate()
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            m_Text = text
        End Sub

        Public ReadOnly Property Ribbon As RibbonControl
            Get
                Return Page?.Ribbon
            End Get
        End Property

        Friend Sub Invalidate()
            Page?.Invalidate()
        End Sub

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                Invalidate()
            End Set
        End Property

        ' A disabled group disables its items where they show.
        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                Invalidate()
            End Set
        End Property
    End Class

    Public Class RibbonPageGroupCollection
        Inherits ObjectModel.Collection(Of RibbonPageGroup)

        Private ReadOnly m_Page As RibbonPage

        Friend Sub New(ByVal page As RibbonPage)
            m_Page = page
        End Sub

        Public Sub AddRange(ByVal groups As RibbonPageGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As RibbonPageGroup
            Get
                Return Me.FirstOrDefault(Function(g) g.Name = name OrElse g.Text = name)
            End Get
        End Property

        Public Function GetGroupByName(ByVal name As String) As RibbonPageGroup
            Return Me.FirstOrDefault(Function(g) g.Name = name)
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            MyBase.InsertItem(index, item)
            item.Page = m_Page
            m_Page.Invalidate()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Page = Nothing
            MyBase.RemoveItem(index)
            m_Page.Invalidate()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each g In Me
                g.Page = Nothing
            Next
            MyBase.ClearItems()
            m_Page.Invalidate()
        End Sub
    End Class

    Public Class RibbonPageImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class RibbonPage
        Inherits Component

        Private m_Text As String = ""
        Private m_Visible As Boolean = True

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property KeyTip As String = ""
        Public Property MergeOrder As Integer
        Public ReadOnly Property ImageOptions As New RibbonPageImageOptions
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public Property Category As RibbonPageCategory
        Friend Property OwnerRibbon As RibbonControl

        Public Sub New()
            Groups = New RibbonPageGroupCollection(Me)
        End Sub

        Public Sub New(ByVal text As String)
            Me.New()
            m_Text = text
        End Sub

        Public ReadOnly Property Ribbon As RibbonControl
            Get
                Return If(OwnerRibbon, Category?.Ribbon)
            End Get
        End Property

        Friend Sub Invalidate()
            Ribbon?.RequestRebuild()
        End Sub

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = If(value, "")
                Invalidate()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                Invalidate()
            End Set
        End Property

        Public Function GetGroupByName(ByVal name As String) As RibbonPageGroup
            Return Groups.GetGroupByName(name)
        End Function
    End Class

    Public Class RibbonPageCollection
        Inherits ObjectModel.Collection(Of RibbonPage)

        Private ReadOnly m_Changed As Action
        Private ReadOnly m_Attach As Action(Of RibbonPage, Boolean)

        Friend Sub New(ByVal attach As Action(Of RibbonPage, Boolean), ByVal changed As Action)
            m_Attach = attach
            m_Changed = changed
        End Sub

        Public Sub AddRange(ByVal pages As RibbonPage())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal text As String) As RibbonPage
            Get
                Return Me.FirstOrDefault(Function(p) p.Text = text OrElse p.Name = text)
            End Get
        End Property

        Public Function GetPageByName(ByVal name As String) As RibbonPage
            Return Me.FirstOrDefault(Function(p) p.Name = name)
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            MyBase.InsertItem(index, item)
            m_Attach(item, True)
            m_Changed()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            m_Attach(Me(index), False)
            MyBase.RemoveItem(index)
            m_Changed()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each p In Me
                m_Attach(p, False)
            Next
            MyBase.ClearItems()
            m_Changed()
        End Sub
    End Class

    Public Class RibbonPageCategory
        Inherits Component

        Private m_Visible As Boolean = True

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property Color As Color
        Public Property Control As Object
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            Pages = New RibbonPageCollection(Sub(p, added) p.Category = If(added, Me, Nothing), Sub() Ribbon?.RequestRebuild())
        End Sub

        Public Sub New(ByVal text As String, ByVal color As Color)
            Me.New()
            Me.Text = text
            Me.Color = color
        End Sub

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                Ribbon?.RequestRebuild()
            End Set
        End Property
    End Class

    Public Class RibbonPageCategoryCollection
        Inherits ObjectModel.Collection(Of RibbonPageCategory)

        Private ReadOnly m_Ribbon As RibbonControl

        Friend Sub New(ByVal ribbon As RibbonControl)
            m_Ribbon = ribbon
        End Sub

        Public Sub AddRange(ByVal categories As RibbonPageCategory())
            For Each c In categories
                Add(c)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageCategory)
            MyBase.InsertItem(index, item)
            item.Ribbon = m_Ribbon
            m_Ribbon.RequestRebuild()
        End Sub

        ''' <summary>
        ''' This stub has no RemoveItem override, so a category removed on its own keeps its Ribbon
        ''' and no rebuild is requested; its tabs stay until something else rebuilds the ribbon,
        ''' whereas DevExpress removes them at once.
        ''' </summary>
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_Ribbon.RequestRebuild()
        End Sub
    End Class

    Public Class RibbonQuickAccessToolbar
        ''' <summary>
        ''' Links added to the quick access toolbar are kept but never shown by this stub, unlike
        ''' DevExpress, which shows them in the toolbar above or below the ribbon.
        ''' </summary>
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(Me)
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Public Class RibbonExpandCollapseItem
        Inherits BarButtonItem
    End Class

    ' The ribbon's search box (not shown by the stand-in): its editor keeps the width the designer gives.
    Public Class RibbonSearchEditItem
        Inherits BarEditItem

        Public Sub New()
            MyBase.Edit = New Internal.RepositoryItemRibbonSearchEdit
        End Sub

        Public Shadows Property Edit As Internal.RepositoryItemRibbonSearchEdit
            Get
                Return TryCast(MyBase.Edit, Internal.RepositoryItemRibbonSearchEdit)
            End Get
            Set(value As Internal.RepositoryItemRibbonSearchEdit)
                MyBase.Edit = value
            End Set
        End Property
    End Class

    Public Class RibbonBarManager
        Inherits BarManager

        Public Sub New()
        End Sub

        Friend Sub New(ByVal ribbon As RibbonControl)
            Me.Ribbon = ribbon
        End Sub

        Public ReadOnly Property Ribbon As RibbonControl
    End Class

    Public Class RibbonApplicationButtonImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property SvgImage As Object
    End Class

    ' The ribbon: its pages as tabs; the items of a page's groups on a tool strip in the tab.
    Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize, IDXMenuManager

        Private ReadOnly m_Tabs As New TabControl With {.Dock = DockStyle.Fill}
        Private ReadOnly m_AppStrip As New ToolStrip With {.Dock = DockStyle.Top, .GripStyle = ToolStripGripStyle.Hidden, .Visible = False}
        Private ReadOnly m_AppButton As New ToolStripDropDownButton("≡") With {.Name = "ApplicationButton"}
        Private m_AppMenu As Object
        Private m_Init As Integer
        Private m_Pending As Boolean
        Private m_Built As Boolean
        Private m_StatusBar As RibbonStatusBar
        Private m_SelectedPage As RibbonPage

        Public Event ItemClick As ItemClickEventHandler
        Public Event ItemPress As ItemClickEventHandler
        Public Event SelectedPageChanged As EventHandler
        Public Event SelectedPageChanging As RibbonPageChangingEventHandler
        Public Event ShowCustomizationMenu As EventHandler
        Public Event Merge As EventHandler
        Public Event UnMerge As EventHandler

        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property Items As BarItems
        Public ReadOnly Property PageCategories As RibbonPageCategoryCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        ''' <summary>
        ''' Page header links are only collected here and never shown; DevExpress shows them beside
        ''' the page tabs.
        ''' </summary>
        Public ReadOnly Property PageHeaderItemLinks As New BarItemLinkCollection(Me)
        Public ReadOnly Property QuickToolbarItemLinks As BarItemLinkCollection
            Get
                Return Toolbar.ItemLinks
            End Get
        End Property
        Public ReadOnly Property ExpandCollapseItem As New RibbonExpandCollapseItem
        Public Property SearchEditItem As New RibbonSearchEditItem
        Public ReadOnly Property ApplicationButtonImageOptions As New RibbonApplicationButtonImageOptions
        Public ReadOnly Property Manager As RibbonBarManager
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property MaxItemId As Integer
        Public Property ApplicationIcon As Bitmap
        Public Property ApplicationCaption As String = ""
        Public Property ApplicationDocumentCaption As String = ""
        Public Property RibbonStyle As RibbonControlStyle
        Public Property AutoSizeItems As Boolean
        Public Property ShowApplicationButton As DefaultBoolean
        Public Property ShowExpandCollapseButton As DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ShowCategoryInCaption As Boolean = True
        Public Property ShowDisplayOptionsMenuButton As DefaultBoolean
        Public Property ShowItemCaptionsInCaptionBar As Boolean
        Public Property ShowQatLocationSelector As Boolean = True
        Public Property ShowSearchItem As Boolean
        Public Property AllowCustomization As Boolean
        Public Property AllowMinimizeRibbon As Boolean = True
        Public Property AllowTrimPageText As Boolean = True
        Public Property AllowKeyTips As Boolean = True
        Public Property ButtonGroupsVertAlign As VertAlignment
        Public Property ItemsVertAlign As VertAlignment
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation
        ''' <summary>
        ''' Minimized is only stored in this stub, so setting it leaves all tabs and their items
        ''' showing, whereas DevExpress collapses the ribbon to its page headers.
        ''' </summary>
        Public Property Minimized As Boolean
        Public Property MdiMergeStyle As Integer
        Public Property OptionsTouch As Object
        Public Property DrawGroupCaptions As DefaultBoolean
        Public Property DrawGroupsBorderMode As DefaultBoolean

        Public Sub New()
            Pages = New RibbonPageCollection(Sub(p, added) p.OwnerRibbon = If(added, Me, Nothing), Sub() RequestRebuild())
            Items = New BarItems(Me)
            PageCategories = New RibbonPageCategoryCollection(Me)
            Manager = New RibbonBarManager(Me)
            Dock = DockStyle.Top
            Height = 28
            Controls.Add(m_Tabs)
            AddHandler m_Tabs.SelectedIndexChanged, AddressOf OnTabChanged
            ' The menu's items are made each time it opens, so that they show its links as they are then.
            m_AppButton.DropDownItems.Add(New ToolStripMenuItem("..."))
            AddHandler m_AppButton.DropDownOpening, Sub(s, e)
                                                        Dim menu = TryCast(m_AppMenu, PopupMenu)
                                                        If menu Is Nothing Then Return
                                                        If menu.Ribbon Is Nothing Then menu.Ribbon = Me
                                                        menu.FillItems(m_AppButton.DropDownItems)
                                                    End Sub
            m_AppStrip.Items.Add(m_AppButton)
            Controls.Add(m_AppStrip)
        End Sub

        ' The application menu: a PopupMenu (ApplicationMenu) shows as the drop-down of the application button.
        Public Property ApplicationButtonDropDownControl As Object
            Get
                Return m_AppMenu
            End Get
            Set(value As Object)
                ' Only a PopupMenu makes the application button show here. A BackstageViewControl,
                ' which DevExpress also opens from that button, leaves the button hidden in this
                ' stub.
                m_AppMenu = value
                m_AppStrip.Visible = TypeOf value Is PopupMenu
                RequestRebuild()
            End Set
        End Property

        Friend Sub OnItemClick(ByVal e As ItemClickEventArgs)
            RaiseEvent ItemPress(Me, e)
            RaiseEvent ItemClick(Me, e)
        End Sub

        Public Property StatusBar As RibbonStatusBar
            Get
                Return m_StatusBar
            End Get
            Set(value As RibbonStatusBar)
                m_StatusBar = value
                If value IsNot Nothing AndAlso value.Ribbon Is Nothing Then value.Ribbon = Me
            End Set
        End Property

        ' The pages that show: the ribbon's own, then those of the visible categories.
        Public ReadOnly Property TotalPageCount As Integer
            Get
                Return VisiblePages().Count
            End Get
        End Property

        Private Function VisiblePages() As List(Of RibbonPage)
            Dim list = Pages.Where(Function(p) p.Visible).ToList()
            For Each c In PageCategories
                If c.Visible Then list.AddRange(c.Pages.Where(Function(p) p.Visible))
            Next
            Return list
        End Function

        Public Property SelectedPage As RibbonPage
            Get
                Return If(m_SelectedPage, VisiblePages().FirstOrDefault())
            End Get
            Set(value As RibbonPage)
                Dim e As New RibbonPageChangingEventArgs(value)
                RaiseEvent SelectedPageChanging(Me, e)
                If e.Cancel Then Return
                m_SelectedPage = value
                For Each t As TabPage In m_Tabs.TabPages
                    If t.Tag Is value Then m_Tabs.SelectedTab = t
                Next
                RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub OnTabChanged(sender As Object, e As EventArgs)
            If m_Tabs.SelectedTab Is Nothing OrElse m_Tabs.SelectedTab.Tag Is m_SelectedPage Then Return
            m_SelectedPage = TryCast(m_Tabs.SelectedTab.Tag, RibbonPage)
            RaiseEvent SelectedPageChanged(Me, EventArgs.Empty)
        End Sub

        Public Function GetPageByName(ByVal name As String) As RibbonPage
            Return Pages.GetPageByName(name)
        End Function

        Public Sub SelectPage(ByVal page As RibbonPage)
            SelectedPage = page
        End Sub

        Friend Sub RequestRebuild()
            If m_Init > 0 OrElse m_Pending Then Return
            If IsHandleCreated Then
                m_Pending = True
                BeginInvoke(New Action(Sub()
                                           m_Pending = False
                                           Rebuild()
                                       End Sub))
            ElseIf m_Built Then
                Rebuild()
            End If
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If Not m_Built Then Rebuild()
        End Sub

        ' Makes the tabs and strips again from the pages, groups and links.
        Public Sub Rebuild()
            m_Built = True
            Dim keep = m_SelectedPage
            m_Tabs.SuspendLayout()
            For Each t As TabPage In m_Tabs.TabPages.Cast(Of TabPage)().ToList()
                For Each strip In t.Controls.OfType(Of ToolStrip)().ToList()
                    BarViews.Release(strip.Items)
                    strip.Dispose()
                Next
                m_Tabs.TabPages.Remove(t)
                t.Dispose()
            Next
            Dim pages = VisiblePages()
            For Each p In pages
                Dim tab As New TabPage(p.Text) With {.Tag = p}
                Dim strip As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .ImageScalingSize = New Size(32, 32), .AutoSize = False}
                Dim first = True
                For Each g In p.Groups.Where(Function(x) x.Visible)
                    If Not first Then strip.Items.Add(New ToolStripSeparator With {.ToolTipText = g.Text})
                    Dim holder As New ToolStripMenuItem
                    BarViews.Fill(holder.DropDownItems, g.ItemLinks, False, Images, LargeImages, True)
                    For Each v In holder.DropDownItems.Cast(Of ToolStripItem)().ToList()
                        If Not g.Enabled Then v.Enabled = False
                        strip.Items.Add(v)
                    Next
                    holder.Dispose()
                    first = False
                Next
                tab.Controls.Add(strip)
                m_Tabs.TabPages.Add(tab)
            Next
            If keep IsNot Nothing Then
                For Each t As TabPage In m_Tabs.TabPages
                    If t.Tag Is keep Then m_Tabs.SelectedTab = t
                Next
            End If
            m_Tabs.ResumeLayout()
            m_AppButton.Image = If(ApplicationButtonImageOptions.Image, ApplicationIcon)
            Height = If(pages.Count = 0, 0, 96) + If(TypeOf m_AppMenu Is PopupMenu, m_AppStrip.PreferredSize.Height, 0)
            StatusBar?.Rebuild()
        End Sub

        Public Sub SetPopupContextMenu(ByVal control As Control, ByVal menu As PopupMenu)
            If control Is Nothing Then Return
            control.ContextMenuStrip = If(menu Is Nothing, Nothing, menu.GetStripFor(Me))
        End Sub

        Public Sub ForceInitialize()
            Rebuild()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init -= 1
            If m_Init = 0 Then
                If IsHandleCreated Then Rebuild() Else m_Built = False
            End If
        End Sub

        ''' <summary>
        ''' MergeRibbon is empty in this stub, and Merge and UnMerge are never raised. In
        ''' DevExpress, it brings the other ribbon's pages and items into this one.
        ''' </summary>
        Public Sub MergeRibbon(ByVal ribbon As RibbonControl)
        End Sub

        Public Sub UnMergeRibbon()
        End Sub
    End Class

    Public Class RibbonPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal page As RibbonPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As RibbonPage
    End Class

    Public Delegate Sub RibbonPageChangingEventHandler(sender As Object, e As RibbonPageChangingEventArgs)

    ' The status bar of a ribbon form: the items of its links, at the bottom.
    Public Class RibbonStatusBar
        Inherits StatusStrip

        Private m_Ribbon As RibbonControl

        Public ReadOnly Property ItemLinks As BarItemLinkCollection

        Public Sub New()
            SizingGrip = False
            ItemLinks = New BarItemLinkCollection(Me)
            AddHandler ItemLinks.Changed, Sub(s, e) If IsHandleCreated Then BeginInvoke(New Action(AddressOf Rebuild))
        End Sub

        Public Property Ribbon As RibbonControl
            Get
                Return m_Ribbon
            End Get
            Set(value As RibbonControl)
                m_Ribbon = value
            End Set
        End Property

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            Rebuild()
        End Sub

        Friend Sub Rebuild()
            If IsDisposed Then Return
            SuspendLayout()
            BarViews.Fill(Items, ItemLinks, False, m_Ribbon?.Images, m_Ribbon?.LargeImages)
            ResumeLayout()
        End Sub
    End Class

    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Property ShowRightPane As Boolean
        Public Property RightPaneControlContainer As Object
        Public Property BottomPaneControlContainer As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    Public Class BackstageViewControl
        Inherits Panel

        Public Property Ribbon As RibbonControl
        Public ReadOnly Property Items As New List(Of Object)
    End Class

    Public Class BackstageViewClientControl
        Inherits Panel
    End Class

    Public Class GalleryDropDown
        Inherits PopupMenu
    End Class

    ''' <summary>
    ''' This stub item has no gallery, so it shows no gallery items, unlike the DevExpress gallery
    ''' item.
    ''' </summary>
    Public Class RibbonGalleryBarItem
        Inherits BarItem
    End Class

    Public Class RibbonForm
        Inherits XtraForm

        Private m_Ribbon As RibbonControl

        Public Property StatusBar As RibbonStatusBar
        Public Property AllowDisplayRibbon As Boolean = True
        Public Property RibbonVisibility As Integer

        Public Property Ribbon As RibbonControl
            Get
                Return m_Ribbon
            End Get
            Set(value As RibbonControl)
                ' Setting Ribbon here only copies the application icon to the form; unlike
                ' DevExpress's RibbonForm, the form does not draw the ribbon in its caption bar.
                m_Ribbon = value
                If value IsNot Nothing AndAlso value.ApplicationIcon IsNot Nothing Then
                    Try
                        Icon = Icon.FromHandle(value.ApplicationIcon.GetHicon())
                    Catch ex As Exception
                    End Try
                End If
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon.Internal

    Public Class RepositoryItemRibbonSearchEdit
        Inherits RepositoryItemTextEdit

        Public Property EditWidth As Integer = -1
    End Class

End Namespace

Namespace DevExpress.XtraBars

    Partial Public Class PopupMenu
        Friend Function GetStripFor(ByVal ribbon As DevExpress.XtraBars.Ribbon.RibbonControl) As ContextMenuStrip
            If Me.Ribbon Is Nothing Then Me.Ribbon = ribbon
            Return GetStrip()
        End Function
    End Class

End Namespace
