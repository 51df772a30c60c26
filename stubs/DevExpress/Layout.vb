' Stand-in for DevExpress (DevExpress.XtraLayout), see README.
' LayoutControl shows its items: each item's control where the designer put it (or, for an item added
' in code, below the group's other items), the item's caption beside or above it, group frames with
' their captions, and the page headers of tabbed groups (a click shows that page's items, hides the rest).
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils

Namespace DevExpress.XtraLayout.Utils

    Public Structure Padding
        Public Sub New(ByVal all As Integer)
            Left = all : Top = all : Right = all : Bottom = all
        End Sub

        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub

        Public Property Left As Integer
        Public Property Top As Integer
        Public Property Right As Integer
        Public Property Bottom As Integer

        Public Property All As Integer
            Get
                Return If(Left = Top AndAlso Top = Right AndAlso Right = Bottom, Left, -1)
            End Get
            Set(value As Integer)
                Left = value : Top = value : Right = value : Bottom = value
            End Set
        End Property

        Public Shared ReadOnly Property Empty As New Padding(0)
    End Structure

    Public Enum LayoutVisibility
        Always = 0
        Never = 1
        OnlyInCustomization = 2
        OnlyInRuntime = 3
    End Enum

    Public Enum LayoutType
        Horizontal = 0
        Vertical = 1
    End Enum

    Public Enum InsertType
        Left = 0
        Right = 1
        Top = 2
        Bottom = 3
    End Enum

End Namespace

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default] = 0
        SupportHorzAlignment = 1
        Custom = 2
    End Enum

    Public Enum TextAlignModeItem
        UseParentOptions = 0
        AutoSize = 1
        CustomSize = 2
    End Enum

    Public Enum TextAlignModeGroup
        UseParentOptions = 0
        AlignLocal = 1
        AlignWithChildren = 2
        AutoSize = 3
        CustomSize = 4
    End Enum

    Public Enum TextAlignMode
        AlignInLayoutControl = 0
        AlignInGroups = 1
        AutoSize = 2
        CustomSize = 3
        AlignInGroupsRecursive = 4
    End Enum

    Public Class BaseLayoutItemOptionsToolTip
        Public Property ToolTip As String = ""
        Public Property ToolTipTitle As String = ""
        Public Property AllowHtmlString As DefaultBoolean
        Public Property IconToolTip As String = ""
    End Class

    Public Class LayoutGroupItemOptions
        Public Property TextToControlDistance As Integer = 5
        Public Property TextAlignMode As TextAlignModeGroup
    End Class

    Public Class OptionsItemText
        Inherits LayoutGroupItemOptions
    End Class

    Public Class PageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property HeaderDisabled As New AppearanceObject
        Public ReadOnly Property HeaderHotTracked As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    Public Class GroupCaptionImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
    End Class

    ' An item of a layout: where it is in its group, its caption and whether it shows.
    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private m_Text As String = ""
        Private m_Visibility As LayoutVisibility = LayoutVisibility.Always
        Private m_Location As Point
        Private m_Size As Size
        Private m_TextVisible As Boolean = True
        Private m_Enabled As Boolean = True

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property CustomizationFormText As String = ""
        Public Property TextSize As Size
        Public Property TextLocation As Locations
        Public Property TextToControlDistance As Integer = 5
        Public Property Padding As Padding = New Padding(2)
        Public Property Spacing As Padding
        Public Property MaxSize As Size
        Public Property MinSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType
        Public Property AllowHide As Boolean = True
        Public Property AllowHotTrack As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property StartNewLine As Boolean
        Public Property TextAlignMode As TextAlignModeItem
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject
        Public ReadOnly Property OptionsToolTip As New BaseLayoutItemOptionsToolTip
        Public Property Parent As LayoutGroup

        ' Set when code adds the item: its place is worked out below the group's other items.
        Friend AutoPlaced As Boolean
        Friend Bounds As Rectangle

        Public Overridable ReadOnly Property IsGroup As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overridable ReadOnly Property Owner As LayoutControl
            Get
                Return Parent?.Owner
            End Get
        End Property

        Protected Sub Changed()
            Owner?.Arrange()
        End Sub

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = If(value, "")
                Changed()
            End Set
        End Property

        Public Property TextVisible As Boolean
            Get
                Return m_TextVisible
            End Get
            Set(value As Boolean)
                m_TextVisible = value
                Changed()
            End Set
        End Property

        Public Property Visibility As LayoutVisibility
            Get
                Return m_Visibility
            End Get
            Set(value As LayoutVisibility)
                m_Visibility = value
                Changed()
            End Set
        End Property

        ' Shown: its own visibility and its group's (and, in a tabbed group, only the selected page).
        Public ReadOnly Property Visible As Boolean
            Get
                Dim own = m_Visibility = LayoutVisibility.Always OrElse m_Visibility = LayoutVisibility.OnlyInRuntime
                If Not own Then Return False
                If Parent Is Nothing Then Return True
                If Parent.ParentTabbedGroup IsNot Nothing AndAlso Parent.ParentTabbedGroup.SelectedTabPage IsNot Parent Then Return False
                Return Parent.Visible
            End Get
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                Changed()
            End Set
        End Property

        Public Property Location As Point
            Get
                Return m_Location
            End Get
            Set(value As Point)
                m_Location = value
            End Set
        End Property

        Public Property Size As Size
            Get
                Return m_Size
            End Get
            Set(value As Size)
                m_Size = value
            End Set
        End Property

        Public Property X As Integer
            Get
                Return m_Location.X
            End Get
            Set(value As Integer)
                m_Location.X = value
            End Set
        End Property

        Public Property Y As Integer
            Get
                Return m_Location.Y
            End Get
            Set(value As Integer)
                m_Location.Y = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return m_Size.Width
            End Get
            Set(value As Integer)
                m_Size.Width = value
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return m_Size.Height
            End Get
            Set(value As Integer)
                m_Size.Height = value
            End Set
        End Property

        ''' <summary>
        ''' In this stub the item only gets Visibility Never, whereas DevExpress also moves it into
        ''' the control's HiddenItems collection, which here is left untouched.
        ''' </summary>
        Public Sub HideToCustomization()
            Visibility = LayoutVisibility.Never
        End Sub

        Public Sub RestoreFromCustomization()
            Visibility = LayoutVisibility.Always
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Overrides Function ToString() As String
            Return If(m_Text <> "", m_Text, Name)
        End Function
    End Class

    Public Class LayoutItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutControlItem
        Inherits LayoutItem

        Private m_Control As Control

        Public Property ControlAlignment As ContentAlignment = ContentAlignment.TopLeft
        Public Property ContentVisible As Boolean = True
        Public Property FillControlToClientArea As Boolean = True
        Public Property ImageOptions As New GroupCaptionImageOptions

        Public Sub New()
        End Sub

        Public Sub New(ByVal parent As LayoutControl, ByVal control As Control)
            Me.Control = control
            parent?.Root.AddItem(Me)
        End Sub

        Public Property Control As Control
            Get
                Return m_Control
            End Get
            Set(value As Control)
                m_Control = value
                Changed()
            End Set
        End Property
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem

        Public Sub New()
            TextVisible = False
        End Sub
    End Class

    Public Class SimpleLabelItem
        Inherits BaseLayoutItem
    End Class

    Public Class SimpleSeparator
        Inherits BaseLayoutItem
    End Class

    Public Class SplitterItem
        Inherits BaseLayoutItem

        Public Property Inverted As Boolean
        Public Property IsCollapsible As DefaultBoolean
        Public Property IsCollapsed As Boolean
    End Class

    Public Class LayoutItemCollection
        Inherits ObjectModel.Collection(Of BaseLayoutItem)

        Private ReadOnly m_Group As LayoutGroup

        Public Sub New()
        End Sub

        Friend Sub New(ByVal group As LayoutGroup)
            m_Group = group
        End Sub

        Public Sub AddRange(ByVal items As BaseLayoutItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As BaseLayoutItem
            Get
                Return Me.FirstOrDefault(Function(i) i.Name = name)
            End Get
        End Property

        Public Function FindByName(ByVal name As String) As BaseLayoutItem
            Return Item(name)
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            If m_Group IsNot Nothing Then
                item.Parent = m_Group
                m_Group.OnItemsChanged()
            End If
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            If m_Group IsNot Nothing Then Me(index).Parent = Nothing
            MyBase.RemoveItem(index)
            m_Group?.OnItemsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            If m_Group IsNot Nothing Then
                For Each i In Me
                    i.Parent = Nothing
                Next
            End If
            MyBase.ClearItems()
            m_Group?.OnItemsChanged()
        End Sub
    End Class

    ' A group of items (with a frame and caption when GroupBordersVisible).
    Public Class LayoutGroup
        Inherits BaseLayoutItem

        Public ReadOnly Property Items As LayoutItemCollection
        Public Property GroupBordersVisible As Boolean = True
        Public Property EnableIndentsWithoutBorders As DefaultBoolean
        Public Property AllowCustomizeChildren As Boolean = True
        Public Property ExpandButtonVisible As Boolean
        Public Property Expanded As Boolean = True
        Public Property DefaultLayoutType As LayoutType = LayoutType.Vertical
        Public Property LayoutMode As Integer
        Public ReadOnly Property AppearanceGroup As New AppearanceObject
        Public ReadOnly Property AppearanceTabPage As New PageAppearance
        Public ReadOnly Property CaptionImageOptions As New GroupCaptionImageOptions
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public Property ParentTabbedGroup As TabbedGroup
        Friend OwnerControl As LayoutControl

        Public Event Shown As EventHandler

        Public Sub New()
            Items = New LayoutItemCollection(Me)
        End Sub

        Public Overrides ReadOnly Property IsGroup As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property Owner As LayoutControl
            Get
                If OwnerControl IsNot Nothing Then Return OwnerControl
                If ParentTabbedGroup IsNot Nothing Then Return ParentTabbedGroup.Owner
                Return MyBase.Owner
            End Get
        End Property

        Public ReadOnly Property IsInTabbedGroup As Boolean
            Get
                Return ParentTabbedGroup IsNot Nothing
            End Get
        End Property

        Friend Sub OnItemsChanged()
            Changed()
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As BaseLayoutItem
            Get
                Return Items(index)
            End Get
        End Property

        Friend Sub RaiseShown()
            RaiseEvent Shown(Me, EventArgs.Empty)
        End Sub

        ' The bottom of the group's items (where an item that code adds goes).
        Private Function NextTop() As Integer
            Return Items.Select(Function(i) i.Location.Y + i.Size.Height).DefaultIfEmpty(0).Max()
        End Function

        Private Function Place(ByVal item As BaseLayoutItem) As BaseLayoutItem
            item.AutoPlaced = True
            item.Location = New Point(0, NextTop())
            item.Size = New Size(Math.Max(100, Width - 24), 26)
            Items.Add(item)
            Return item
        End Function

        Public Function AddItem() As LayoutControlItem
            Return DirectCast(Place(New LayoutControlItem), LayoutControlItem)
        End Function

        Public Function AddItem(ByVal text As String) As LayoutControlItem
            Dim i As New LayoutControlItem With {.Text = text}
            Return DirectCast(Place(i), LayoutControlItem)
        End Function

        Public Function AddItem(ByVal text As String, ByVal control As Control) As LayoutControlItem
            Dim i As New LayoutControlItem With {.Text = text}
            i.Control = control
            Return DirectCast(Place(i), LayoutControlItem)
        End Function

        Public Function AddItem(ByVal item As BaseLayoutItem) As BaseLayoutItem
            If item.Size.IsEmpty Then Return Place(item)
            Items.Add(item)
            Return item
        End Function

        ''' <summary>
        ''' In this stub baseItem and insertType are ignored and the item goes through the plain
        ''' AddItem overload, whereas DevExpress inserts it on the given side of baseItem.
        ''' </summary>
        Public Function AddItem(ByVal item As BaseLayoutItem, ByVal baseItem As BaseLayoutItem, ByVal insertType As InsertType) As BaseLayoutItem
            Return AddItem(item)
        End Function

        ''' <summary>
        ''' In this stub baseItem and insertType are ignored and the item is placed below the
        ''' group's other items, whereas DevExpress inserts it on the given side of baseItem.
        ''' </summary>
        Public Function AddItem(ByVal text As String, ByVal control As Control, ByVal baseItem As BaseLayoutItem, ByVal insertType As InsertType) As LayoutControlItem
            Return AddItem(text, control)
        End Function

        Public Function AddGroup() As LayoutControlGroup
            Return DirectCast(Place(New LayoutControlGroup), LayoutControlGroup)
        End Function

        Public Function AddGroup(ByVal text As String) As LayoutControlGroup
            Dim g As New LayoutControlGroup With {.Text = text}
            Return DirectCast(Place(g), LayoutControlGroup)
        End Function

        Public Function AddGroup(ByVal group As LayoutGroup) As LayoutGroup
            Return DirectCast(AddItem(group), LayoutGroup)
        End Function

        Public Function AddTabbedGroup() As TabbedControlGroup
            Return DirectCast(Place(New TabbedControlGroup), TabbedControlGroup)
        End Function

        Public Function AddTabbedGroup(ByVal group As TabbedGroup) As TabbedGroup
            Return DirectCast(AddItem(group), TabbedGroup)
        End Function

        Public Sub Add(ByVal item As BaseLayoutItem)
            AddItem(item)
        End Sub

        Public Sub AddRange(ByVal items As BaseLayoutItem())
            For Each i In items
                AddItem(i)
            Next
        End Sub

        Public Sub Remove(ByVal item As BaseLayoutItem)
            Items.Remove(item)
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        ''' <summary>
        ''' Empty in this stub, unlike DevExpress, which holds back layout updates until EndUpdate;
        ''' here each change made in between still rearranges the control.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            Changed()
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits LayoutGroup
    End Class

    Public Class TabbedGroupsCollection
        Inherits ObjectModel.Collection(Of LayoutGroup)

        Private ReadOnly m_Owner As TabbedGroup

        Friend Sub New(ByVal owner As TabbedGroup)
            m_Owner = owner
        End Sub

        Public Sub AddRange(ByVal groups As BaseLayoutItem())
            For Each g In groups
                Add(DirectCast(g, LayoutGroup))
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As LayoutGroup)
            MyBase.InsertItem(index, item)
            item.ParentTabbedGroup = m_Owner
            m_Owner.OnPagesChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).ParentTabbedGroup = Nothing
            MyBase.RemoveItem(index)
            m_Owner.OnPagesChanged()
        End Sub
    End Class

    Public Class TabbedGroup
        Inherits BaseLayoutItem

        Private m_Selected As Integer

        Public ReadOnly Property TabPages As TabbedGroupsCollection
        Public ReadOnly Property AppearanceTabPage As New PageAppearance
        Public Property ShowTabHeader As DefaultBoolean
        Public Property HeaderOrientation As Integer
        Public Property MultiLine As DefaultBoolean

        Public Event SelectedPageChanged As LayoutTabPageChangedEventHandler
        Public Event SelectedPageChanging As LayoutTabPageChangingEventHandler

        Public Sub New()
            TabPages = New TabbedGroupsCollection(Me)
        End Sub

        Public Overrides ReadOnly Property IsGroup As Boolean
            Get
                Return True
            End Get
        End Property

        Friend Sub OnPagesChanged()
            If m_Selected >= TabPages.Count Then m_Selected = Math.Max(0, TabPages.Count - 1)
            Changed()
        End Sub

        Public Property SelectedTabPageIndex As Integer
            Get
                Return If(TabPages.Count = 0, -1, m_Selected)
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= TabPages.Count OrElse value = m_Selected Then Return
                Dim prev = SelectedTabPage
                Dim c As New LayoutTabPageChangingEventArgs(prev, TabPages(value))
                RaiseEvent SelectedPageChanging(Me, c)
                If c.Cancel Then Return
                m_Selected = value
                Changed()
                TabPages(value).RaiseShown()
                RaiseEvent SelectedPageChanged(Me, New LayoutTabPageChangedEventArgs(prev, TabPages(value)))
            End Set
        End Property

        Public Property SelectedTabPage As LayoutGroup
            Get
                Return If(TabPages.Count = 0, Nothing, TabPages(m_Selected))
            End Get
            Set(value As LayoutGroup)
                Dim i = TabPages.IndexOf(value)
                If i >= 0 Then SelectedTabPageIndex = i
            End Set
        End Property

        Public Function AddTabPage() As LayoutControlGroup
            Dim g As New LayoutControlGroup
            TabPages.Add(g)
            Return g
        End Function

        Public Function AddTabPage(ByVal text As String) As LayoutControlGroup
            Dim g As New LayoutControlGroup With {.Text = text}
            TabPages.Add(g)
            Return g
        End Function

        Public Function AddTabPage(ByVal group As LayoutGroup) As LayoutGroup
            TabPages.Add(group)
            Return group
        End Function

        Public Function AddTabPage(ByVal group As LayoutGroup, ByVal text As String) As LayoutGroup
            group.Text = text
            TabPages.Add(group)
            Return group
        End Function

        Public Function InsertTabPage(ByVal index As Integer, ByVal group As LayoutGroup) As LayoutGroup
            TabPages.Insert(Math.Max(0, Math.Min(index, TabPages.Count)), group)
            Return group
        End Function

        Public Sub RemoveTabPage(ByVal group As LayoutGroup)
            TabPages.Remove(group)
        End Sub

        Public Function Contains(ByVal item As BaseLayoutItem) As Boolean
            Return TabPages.Contains(TryCast(item, LayoutGroup))
        End Function
    End Class

    Public Class TabbedControlGroup
        Inherits TabbedGroup
    End Class

    Public Class LayoutTabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prevPage As LayoutGroup, ByVal page As LayoutGroup)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As LayoutGroup
        Public ReadOnly Property Page As LayoutGroup
    End Class

    Public Delegate Sub LayoutTabPageChangedEventHandler(sender As Object, e As LayoutTabPageChangedEventArgs)

    Public Class LayoutTabPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal prevPage As LayoutGroup, ByVal page As LayoutGroup)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As LayoutGroup
        Public ReadOnly Property Page As LayoutGroup
    End Class

    Public Delegate Sub LayoutTabPageChangingEventHandler(sender As Object, e As LayoutTabPageChangingEventArgs)

    Public Class OptionsView
        Public Property UseDefaultDragAndDropRendering As Boolean = True
        Public Property AllowItemSkinning As Boolean = True
        Public Property ShareLookAndFeelWithChildren As Boolean = True
        Public Property HighlightFocusedItem As Boolean
        Public Property AllowHotTrack As Boolean
        Public Property DrawItemBorders As Boolean
        Public Property EnableIndentsInGroupsWithoutBorders As Boolean
        Public Property UseParentAutoScaleFactor As Boolean
        Public Property AlwaysScrollActiveControlIntoView As Boolean = True
    End Class

    Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle?
        Public Property ShowPropertyGrid As Boolean
        Public Property ShowLoadButton As Boolean = True
        Public Property ShowSaveButton As Boolean = True
        Public Property EnableUndoManager As Boolean = True
    End Class

    Public Class OptionsFocus
        Public Property EnableAutoTabOrder As Boolean = True
        Public Property MoveFocusDirection As Integer
        Public Property MoveFocusRightToLeft As Boolean
        Public Property AllowFocusGroups As Boolean = True
        Public Property AllowFocusTabbedGroups As Boolean = True
    End Class

    Public Class OptionsPrintControl
        Public Property AllowFitToPage As Boolean = True
    End Class

    ' Hosts the controls of its items and shows the layout of its Root group.
    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize, IStyleController

        Private m_Root As LayoutControlGroup
        Private m_Init As Integer
        Private m_Arranging As Boolean
        Private ReadOnly m_Labels As New Dictionary(Of BaseLayoutItem, Label)
        Private ReadOnly m_Frames As New List(Of Tuple(Of Rectangle, String, Font))
        Private ReadOnly m_TabHeaders As New List(Of Tuple(Of Rectangle, TabbedGroup, Integer))

        Public ReadOnly Property OptionsView As New OptionsView
        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property OptionsFocus As New OptionsFocus
        Public ReadOnly Property OptionsItemText As New OptionsItemText
        Public ReadOnly Property OptionsPrint As New OptionsPrintControl
        Public ReadOnly Property HiddenItems As New LayoutItemCollection
        Public ReadOnly Property Appearance As New DevExpress.LookAndFeel.UserLookAndFeel
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property AllowCustomization As Boolean = True
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
        End Sub

        Public Property Root As LayoutControlGroup
            Get
                If m_Root Is Nothing Then Root = New LayoutControlGroup With {.GroupBordersVisible = False, .Name = "Root"}
                Return m_Root
            End Get
            Set(value As LayoutControlGroup)
                If m_Root IsNot Nothing Then m_Root.OwnerControl = Nothing
                m_Root = value
                If value IsNot Nothing Then value.OwnerControl = Me
                Arrange()
            End Set
        End Property

        ' Every item of the layout, nested ones included.
        Public ReadOnly Property Items As ReadOnlyItemCollection
            Get
                Dim list As New List(Of BaseLayoutItem)
                If m_Root IsNot Nothing Then Collect(m_Root, list)
                Return New ReadOnlyItemCollection(list)
            End Get
        End Property

        Private Shared Sub Collect(ByVal item As BaseLayoutItem, ByVal list As List(Of BaseLayoutItem))
            list.Add(item)
            Dim g = TryCast(item, LayoutGroup)
            If g IsNot Nothing Then
                For Each i In g.Items
                    Collect(i, list)
                Next
            End If
            Dim t = TryCast(item, TabbedGroup)
            If t IsNot Nothing Then
                For Each p In t.TabPages
                    Collect(p, list)
                Next
            End If
        End Sub

        Public Function GetItemByControl(ByVal control As Control) As LayoutControlItem
            Return Items.OfType(Of LayoutControlItem)().FirstOrDefault(Function(i) i.Control Is control)
        End Function

        Public Function AddItem(ByVal text As String, ByVal control As Control) As LayoutControlItem
            Return Root.AddItem(text, control)
        End Function

        Public Function AddTabbedGroup() As TabbedControlGroup
            Return Root.AddTabbedGroup()
        End Function

        Public Function AddTabbedGroup(ByVal group As TabbedGroup) As TabbedGroup
            Return Root.AddTabbedGroup(group)
        End Function

        Public Sub Remove(ByVal item As BaseLayoutItem)
            Remove(item, False)
        End Sub

        Public Sub Remove(ByVal item As BaseLayoutItem, ByVal disposeItemAndControls As Boolean)
            If item Is Nothing Then Return
            item.Parent?.Items.Remove(item)
            Dim l As Label = Nothing
            If m_Labels.TryGetValue(item, l) Then
                Controls.Remove(l)
                l.Dispose()
                m_Labels.Remove(item)
            End If
            Dim ci = TryCast(item, LayoutControlItem)
            If ci?.Control IsNot Nothing Then
                Controls.Remove(ci.Control)
                If disposeItemAndControls Then ci.Control.Dispose()
            End If
            Arrange()
        End Sub

        Public Sub BeginUpdate()
            m_Init += 1
        End Sub

        Public Sub EndUpdate()
            m_Init = Math.Max(0, m_Init - 1)
            Arrange()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init = Math.Max(0, m_Init - 1)
            If m_Init = 0 AndAlso m_Default Is Nothing Then SetDefaultLayout()
            Arrange()
        End Sub

        ' The default layout: where each item was and whether it showed, as the designer left it or SetDefaultLayout saw it.
        Private m_Default As Dictionary(Of BaseLayoutItem, Tuple(Of LayoutGroup, Point, Size, LayoutVisibility))

        Public Event DefaultLayoutLoaded As EventHandler

        Public Sub SetDefaultLayout()
            m_Default = Items.ToDictionary(Function(i) i, Function(i) Tuple.Create(i.Parent, i.Location, i.Size, i.Visibility))
        End Sub

        Public Sub RestoreDefaultLayout()
            If m_Default Is Nothing Then Return
            BeginUpdate()
            Try
                For Each kv In m_Default
                    Dim item = kv.Key
                    If kv.Value.Item1 IsNot Nothing AndAlso item.Parent IsNot kv.Value.Item1 Then
                        item.Parent?.Items.Remove(item)
                        kv.Value.Item1.Items.Add(item)
                    End If
                    item.Location = kv.Value.Item2
                    item.Size = kv.Value.Item3
                    item.Visibility = kv.Value.Item4
                Next
            Finally
                EndUpdate()
            End Try
            RaiseEvent DefaultLayoutLoaded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Empty in this stub, so items keep their sizes, whereas DevExpress resizes the layout
        ''' items to fit their contents.
        ''' </summary>
        Public Sub BestFit()
        End Sub

        ''' <summary>
        ''' Empty in this stub, as is HideCustomizationForm, whereas DevExpress opens and closes the
        ''' customization form.
        ''' </summary>
        Public Sub ShowCustomizationForm()
        End Sub

        Public Sub HideCustomizationForm()
        End Sub

        ''' <summary>
        ''' Empty in this stub, so no file is written, and RestoreLayoutFromXml reads none, whereas
        ''' DevExpress saves the layout to an XML file and loads it back.
        ''' </summary>
        Public Sub SaveLayoutToXml(ByVal xmlFile As String)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String)
        End Sub

        '--- arranging ---

        ' Places controls and captions, and notes the frames and tab headers to draw.
        Friend Sub Arrange()
            If m_Init > 0 OrElse m_Arranging OrElse m_Root Is Nothing Then Return
            m_Arranging = True
            SuspendLayout()
            Try
                m_Frames.Clear()
                m_TabHeaders.Clear()
                Dim seen As New HashSet(Of BaseLayoutItem)
                Dim rootPad = If(m_Root.Padding.All = 2, 10, m_Root.Padding.Left)
                m_Root.Bounds = New Rectangle(m_Root.Location, m_Root.Size)
                ArrangeGroup(m_Root, New Point(rootPad, rootPad), True, seen)
                For Each k In m_Labels.Keys.Where(Function(x) Not seen.Contains(x)).ToList()
                    Controls.Remove(m_Labels(k))
                    m_Labels(k).Dispose()
                    m_Labels.Remove(k)
                Next
            Finally
                ResumeLayout()
                m_Arranging = False
            End Try
            Invalidate()
        End Sub

        Private Function ClientOrigin(ByVal g As LayoutGroup, ByVal abs As Point) As Point
            If g.GroupBordersVisible AndAlso g.ParentTabbedGroup Is Nothing Then Return New Point(abs.X + 12, abs.Y + If(g.TextVisible, 30, 12))
            If g.ParentTabbedGroup IsNot Nothing Then Return New Point(abs.X + 12, abs.Y + 34)
            Return abs
        End Function

        Private Sub ArrangeGroup(ByVal g As LayoutGroup, ByVal origin As Point, ByVal shown As Boolean, ByVal seen As HashSet(Of BaseLayoutItem))
            For Each item In g.Items.ToList()
                Dim abs As New Point(origin.X + item.Location.X, origin.Y + item.Location.Y)
                item.Bounds = New Rectangle(abs, item.Size)
                Dim vis = shown AndAlso (item.Visibility = LayoutVisibility.Always OrElse item.Visibility = LayoutVisibility.OnlyInRuntime)
                If TypeOf item Is LayoutGroup Then
                    Dim sub1 = DirectCast(item, LayoutGroup)
                    If vis AndAlso sub1.GroupBordersVisible Then m_Frames.Add(Tuple.Create(item.Bounds, If(sub1.TextVisible, sub1.Text, ""), If(sub1.AppearanceGroup.Options.UseFont, sub1.AppearanceGroup.Font, Nothing)))
                    ArrangeGroup(sub1, ClientOrigin(sub1, abs), vis, seen)
                ElseIf TypeOf item Is TabbedGroup Then
                    Dim t = DirectCast(item, TabbedGroup)
                    Dim x = abs.X + 2
                    For i = 0 To t.TabPages.Count - 1
                        Dim p = t.TabPages(i)
                        Dim pvis = vis AndAlso (p.Visibility = LayoutVisibility.Always OrElse p.Visibility = LayoutVisibility.OnlyInRuntime)
                        If pvis Then
                            Dim w = TextRenderer.MeasureText(If(p.Text = "", " ", p.Text), Font).Width + 16
                            m_TabHeaders.Add(Tuple.Create(New Rectangle(x, abs.Y, w, 22), t, i))
                            x += w + 2
                        End If
                        ArrangeGroup(p, ClientOrigin(p, abs), pvis AndAlso i = t.SelectedTabPageIndex, seen)
                    Next
                    If vis Then m_Frames.Add(Tuple.Create(New Rectangle(abs.X, abs.Y + 22, item.Size.Width, Math.Max(0, item.Size.Height - 22)), "", CType(Nothing, Font)))
                ElseIf TypeOf item Is LayoutControlItem Then
                    PlaceControl(DirectCast(item, LayoutControlItem), vis, seen)
                ElseIf TypeOf item Is SimpleLabelItem Then
                    Dim l = LabelFor(item, seen)
                    l.Bounds = item.Bounds
                    l.Text = item.Text
                    l.Visible = vis
                End If
            Next
        End Sub

        Private Function LabelFor(ByVal item As BaseLayoutItem, ByVal seen As HashSet(Of BaseLayoutItem)) As Label
            seen.Add(item)
            Dim l As Label = Nothing
            If Not m_Labels.TryGetValue(item, l) Then
                l = New Label With {.AutoSize = False, .BackColor = Color.Transparent}
                m_Labels(item) = l
                Controls.Add(l)
            End If
            item.AppearanceItemCaption.ApplyTo(l)
            If Not item.AppearanceItemCaption.Options.UseFont AndAlso item.AppearanceItemCaption.FontStyleDelta <> FontStyle.Regular Then l.Font = New Font(Font, item.AppearanceItemCaption.FontStyleDelta)
            Return l
        End Function

        Private Sub PlaceControl(ByVal item As LayoutControlItem, ByVal vis As Boolean, ByVal seen As HashSet(Of BaseLayoutItem))
            Dim c = item.Control
            Dim captionOn = item.TextVisible AndAlso item.Text <> ""
            Dim textW = If(item.TextSize.Width > 0, item.TextSize.Width, If(captionOn, TextRenderer.MeasureText(item.Text, Font).Width + 2, 0))
            Dim textH = If(item.TextSize.Height > 0, item.TextSize.Height, 14)
            Dim dist = item.TextToControlDistance
            If c IsNot Nothing Then
                If c.Parent IsNot Me Then Controls.Add(c)
                If Not item.AutoPlaced AndAlso c.Location.IsEmpty AndAlso Not item.Size.IsEmpty Then item.AutoPlaced = True
                If item.AutoPlaced Then
                    Dim b = item.Bounds
                    b.Inflate(-2, -2)
                    If captionOn Then
                        If item.TextLocation = Locations.Top Then
                            b = New Rectangle(b.X, b.Y + textH + dist, b.Width, b.Height - textH - dist)
                        Else
                            b = New Rectangle(b.X + textW + dist, b.Y, b.Width - textW - dist, b.Height)
                        End If
                    End If
                    c.Bounds = New Rectangle(b.X, b.Y, Math.Max(20, b.Width), Math.Max(c.Height, Math.Min(b.Height, c.Height)))
                End If
                c.Visible = vis
                If Not item.Enabled Then c.Enabled = False
            End If
            If captionOn Then
                Dim l = LabelFor(item, seen)
                l.Text = item.Text
                If c IsNot Nothing Then
                    If item.TextLocation = Locations.Top Then
                        l.Bounds = New Rectangle(c.Left, c.Top - textH - dist, Math.Max(textW, c.Width), textH + 2)
                    Else
                        l.Bounds = New Rectangle(c.Left - dist - textW, c.Top + Math.Max(0, (Math.Min(c.Height, 24) - textH) \ 2), textW, textH + 2)
                    End If
                Else
                    l.Bounds = New Rectangle(item.Bounds.X + 2, item.Bounds.Y + 2, textW, textH + 2)
                End If
                l.TextAlign = item.AppearanceItemCaption.TextOptions.ToContentAlignment(ContentAlignment.MiddleLeft)
                l.Visible = vis
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            Dim offset = AutoScrollPosition
            For Each f In m_Frames
                Dim r = f.Item1
                r.Offset(offset)
                Using p As New Pen(SystemColors.ControlDark)
                    g.DrawRectangle(p, New Rectangle(r.X, r.Y + If(f.Item2 <> "", 8, 0), r.Width - 1, r.Height - 1 - If(f.Item2 <> "", 8, 0)))
                End Using
                If f.Item2 <> "" Then
                    Dim font = If(f.Item3, New Font(Me.Font, FontStyle.Bold))
                    Dim size = TextRenderer.MeasureText(f.Item2, font)
                    g.FillRectangle(New SolidBrush(BackColor), r.X + 8, r.Y, size.Width, size.Height)
                    TextRenderer.DrawText(g, f.Item2, font, New Point(r.X + 8, r.Y), ForeColor)
                End If
            Next
            For Each t In m_TabHeaders
                Dim r = t.Item1
                r.Offset(offset)
                Dim selected = t.Item2.SelectedTabPageIndex = t.Item3
                g.FillRectangle(If(selected, SystemBrushes.Window, SystemBrushes.Control), r)
                g.DrawRectangle(SystemPens.ControlDark, r)
                TextRenderer.DrawText(g, t.Item2.TabPages(t.Item3).Text, If(selected, New Font(Font, FontStyle.Bold), Font), r, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim pt = New Point(e.X - AutoScrollPosition.X, e.Y - AutoScrollPosition.Y)
            For Each t In m_TabHeaders
                If t.Item1.Contains(pt) Then
                    t.Item2.SelectedTabPageIndex = t.Item3
                    Exit For
                End If
            Next
        End Sub
    End Class

    Public Class LayoutControlItemCollection
        Inherits LayoutItemCollection
    End Class

    Public Class ReadOnlyItemCollection
        Inherits ObjectModel.ReadOnlyCollection(Of BaseLayoutItem)

        Public Sub New(ByVal items As IList(Of BaseLayoutItem))
            MyBase.New(items)
        End Sub

        Public Function FindByName(ByVal name As String) As BaseLayoutItem
            Return Me.FirstOrDefault(Function(i) i.Name = name)
        End Function
    End Class

End Namespace
