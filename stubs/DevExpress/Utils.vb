' Stand-in for DevExpress (DevExpress.Utils and its small neighbours), see README.
' Appearance, format, tooltip and image helpers that the editors, bars and grid stand-ins share.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace DevExpress.Utils

    ''' <summary>
    ''' Imitates DevExpress utility types with plain Windows Forms and .NET pieces. Appearances copy
    ''' their colours and font onto a control, super tooltips become plain text in a Windows Forms
    ''' ToolTip, image collections are lists with a parallel list of keys, and criteria are kept as
    ''' raw text.
    ''' </summary>
    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum HKeyPrefix
        [Default] = 0
        None = 1
        Show = 2
        Hide = 3
    End Enum

    Public Enum Trimming
        [Default] = 0
        None = 1
        Character = 2
        Word = 3
        EllipsisCharacter = 4
        EllipsisWord = 5
        EllipsisPath = 6
    End Enum

    Public Enum FormatType
        None = 0
        Numeric = 1
        DateTime = 2
        Custom = 3
    End Enum

    Public Enum Locations
        [Default] = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
    End Enum

    Public Enum GroupElementLocation
        [Default] = 0
        BeforeText = 1
        AfterText = 2
    End Enum

    Public Enum ToolTipAnchor
        [Default] = 0
        [Object] = 1
        Cursor = 2
    End Enum

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
        Public Property WordWrap As WordWrap
        Public Property HotkeyPrefix As HKeyPrefix
        Public Property Trimming As Trimming

        ' The content alignment that a Windows Forms control shows for these options.
        Public Function ToContentAlignment(ByVal fallback As ContentAlignment) As ContentAlignment
            Dim h As Integer = If(HAlignment = HorzAlignment.Center, 1, If(HAlignment = HorzAlignment.Far, 2, If(HAlignment = HorzAlignment.Near, 0, -1)))
            Dim v As Integer = If(VAlignment = VertAlignment.Center, 1, If(VAlignment = VertAlignment.Bottom, 2, If(VAlignment = VertAlignment.Top, 0, -1)))
            If h < 0 AndAlso v < 0 Then Return fallback
            Dim fh As Integer = {0, 1, 2, 0, 1, 2, 0, 1, 2}(Array.IndexOf(AllAlignments, fallback))
            Dim fv As Integer = {0, 0, 0, 1, 1, 1, 2, 2, 2}(Array.IndexOf(AllAlignments, fallback))
            Return AllAlignments(If(v < 0, fv, v) * 3 + If(h < 0, fh, h))
        End Function

        Private Shared ReadOnly AllAlignments As ContentAlignment() = {ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight,
            ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight,
            ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseImage As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    ' Colours, font and text options of one visual element; Changed tells the owning control to show them.
    Public Class AppearanceObject
        Private m_BackColor As Color = Color.Empty
        Private m_ForeColor As Color = Color.Empty
        Private m_Font As Font

        Public Event Changed As EventHandler

        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property BackColor2 As Color = Color.Empty
        ''' <summary>
        ''' Setting this, and BackColor2, FontStyleDelta, FontSizeDelta or Image, leaves Options
        ''' unchanged and raises no Changed. In DevExpress, setting an appearance property turns on
        ''' its Use option, as the BackColor, ForeColor and Font setters here do.
        ''' </summary>
        Public Property BorderColor As Color = Color.Empty
        Public Property FontStyleDelta As FontStyle
        Public Property FontSizeDelta As Integer
        Public Property Image As Image

        Public Property BackColor As Color
            Get
                Return m_BackColor
            End Get
            Set(value As Color)
                m_BackColor = value
                Options.UseBackColor = True
                OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_ForeColor
            End Get
            Set(value As Color)
                m_ForeColor = value
                Options.UseForeColor = True
                OnChanged()
            End Set
        End Property

        ' The default font until one is set, as the product gives; Options.UseFont tells whether one was.
        Public Property Font As Font
            Get
                Return If(m_Font, Control.DefaultFont)
            End Get
            Set(value As Font)
                m_Font = value
                Options.UseFont = value IsNot Nothing
                OnChanged()
            End Set
        End Property

        Public Sub SetFont(ByVal font As Font)
            Me.Font = font
        End Sub

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ' Shows the colours and font set here on a control.
        Public Sub ApplyTo(ByVal c As Control)
            If c Is Nothing Then Return
            If Not m_BackColor.IsEmpty Then c.BackColor = m_BackColor
            If Not m_ForeColor.IsEmpty Then c.ForeColor = m_ForeColor
            If m_Font IsNot Nothing Then c.Font = m_Font
        End Sub
    End Class

    <Serializable>
    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType

        ' The text of a value under this format ("{0:n2}" or "n2").
        Public Function GetDisplayText(ByVal value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            If String.IsNullOrEmpty(FormatString) OrElse FormatType = FormatType.None Then Return Convert.ToString(value)
            Try
                If FormatString.Contains("{") Then Return String.Format(FormatString, value)
                Dim f = TryCast(value, IFormattable)
                If f IsNot Nothing Then Return f.ToString(FormatString, Nothing)
            Catch ex As FormatException
            End Try
            Return Convert.ToString(value)
        End Function

        ' The .NET format string for a grid cell ("{0:n2}" gives "n2").
        Public Function CellFormat() As String
            If String.IsNullOrEmpty(FormatString) OrElse FormatType = FormatType.None Then Return ""
            Dim s = FormatString
            If s.StartsWith("{0:") AndAlso s.EndsWith("}") Then Return s.Substring(3, s.Length - 4)
            If s.Contains("{") Then Return ""
            Return s
        End Function
    End Class

    Public Class KeyShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    '--- super tooltips ---

    Public MustInherit Class BaseToolTipItem
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
        Public Property Text As String = ""
        Public Property Image As Image
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipItemCollection
        Inherits ObjectModel.Collection(Of BaseToolTipItem)

        Public Overloads Function Add(ByVal text As String) As ToolTipItem
            Dim item As New ToolTipItem With {.Text = text}
            Add(item)
            Return item
        End Function

        Public Function AddTitle(ByVal text As String) As ToolTipTitleItem
            Dim item As New ToolTipTitleItem With {.Text = text}
            Add(item)
            Return item
        End Function

        Public Function AddSeparator() As ToolTipSeparatorItem
            Dim item As New ToolTipSeparatorItem
            Add(item)
            Return item
        End Function
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New ToolTipItemCollection

        ''' <summary>
        ''' Only the texts of Title, Contents and Footer are taken, and their images are dropped;
        ''' DevExpress shows those images too.
        ''' </summary>
        Public Sub Setup(ByVal args As SuperToolTipSetupArgs)
            Items.Clear()
            If args Is Nothing Then Return
            If args.Title.Text <> "" Then Items.AddTitle(args.Title.Text)
            If args.Contents.Text <> "" Then Items.Add(args.Contents.Text)
            If args.Footer.Text <> "" Then
                If args.ShowFooterSeparator Then Items.AddSeparator()
                Items.Add(args.Footer.Text)
            End If
        End Sub

        ' The plain text of the tooltip, one line per item.
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.OfType(Of ToolTipItem)().Select(Function(i) i.Text))
        End Function
    End Class

    Public Class SuperToolTipSetupArgs
        Public Property Title As New ToolTipItem
        Public Property Contents As New ToolTipItem
        Public Property Footer As New ToolTipItem
        Public Property ShowFooterSeparator As Boolean
    End Class

    Public Class ToolTipControlInfo
        Public Property [Object] As Object
        Public Property Text As String = ""
        Public Property SuperTip As SuperToolTip
    End Class

    Public Class ToolTipControllerGetActiveObjectInfoEventArgs
        Inherits EventArgs
        Public Sub New(ByVal control As Control, ByVal position As Point)
            SelectedControl = control
            ControlMousePosition = position
        End Sub
        Public ReadOnly Property SelectedControl As Control
        Public ReadOnly Property ControlMousePosition As Point
        Public Property Info As ToolTipControlInfo
    End Class

    Public Delegate Sub ToolTipControllerGetActiveObjectInfoEventHandler(sender As Object, e As ToolTipControllerGetActiveObjectInfoEventArgs)

    ' Shows the tooltip that GetActiveObjectInfo gives for the control under the mouse.
    Public Class ToolTipController
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Tip As New ToolTip
        Private ReadOnly m_Controls As New List(Of Control)

        Public Event GetActiveObjectInfo As ToolTipControllerGetActiveObjectInfoEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Sub SetToolTip(ByVal control As Control, ByVal text As String)
            m_Tip.SetToolTip(control, text)
        End Sub

        ' Asks for the tooltip of a control each time the mouse rests on it.
        Public Sub Attach(ByVal control As Control)
            If control Is Nothing OrElse m_Controls.Contains(control) Then Return
            m_Controls.Add(control)
            AddHandler control.MouseHover, Sub(s, e)
                                               Dim args As New ToolTipControllerGetActiveObjectInfoEventArgs(control, control.PointToClient(Control.MousePosition))
                                               RaiseEvent GetActiveObjectInfo(Me, args)
                                               If args.Info IsNot Nothing Then
                                                   Dim text = If(args.Info.SuperTip IsNot Nothing, args.Info.SuperTip.ToString(), args.Info.Text)
                                                   m_Tip.Show(text, control, args.ControlMousePosition.X + 12, args.ControlMousePosition.Y + 12, 4000)
                                               End If
                                           End Sub
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_Tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DXMouseEventArgs
        Inherits MouseEventArgs
        Public Sub New(ByVal button As MouseButtons, ByVal clicks As Integer, ByVal x As Integer, ByVal y As Integer, ByVal delta As Integer)
            MyBase.New(button, clicks, x, y, delta)
        End Sub
        Public Property Handled As Boolean

        ''' <summary>
        ''' Each call builds a new object, so setting Handled on the result never reaches the event
        ''' args that were passed in. In DevExpress the passed DXMouseEventArgs itself comes back,
        ''' and setting its Handled stops the control's default handling.
        ''' </summary>
        Public Shared Function GetMouseArgs(ByVal e As EventArgs) As DXMouseEventArgs
            Dim m = TryCast(e, MouseEventArgs)
            If m Is Nothing Then Return New DXMouseEventArgs(MouseButtons.None, 0, 0, 0, 0)
            Return New DXMouseEventArgs(m.Button, m.Clicks, m.X, m.Y, m.Delta)
        End Function
    End Class

    Public Class HyperlinkClickEventArgs
        Inherits EventArgs
        Public Property Link As String = ""
        Public Property Text As String = ""
    End Class

    Public Delegate Sub HyperlinkClickEventHandler(sender As Object, e As HyperlinkClickEventArgs)

    Public Class OptionsLayoutBase
        Public Shared ReadOnly Property FullLayout As New OptionsLayoutBase
    End Class

    '--- images ---

    ' What a designer hands to ImageCollection.ImageStream: the images it holds, stored in the form's resources.
    <Serializable>
    Public Class ImageCollectionStreamer
        Implements ISerializable

        Public ReadOnly Property Images As New List(Of Image)

        Public Sub New()
        End Sub

        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            Dim stored = TryCast(info.GetValue("Images", GetType(Image())), Image())
            If stored IsNot Nothing Then Images.AddRange(stored)
        End Sub

        Public Sub GetObjectData(info As SerializationInfo, context As StreamingContext) Implements ISerializable.GetObjectData
            info.AddValue("Images", Images.ToArray())
        End Sub
    End Class

    Public Class ImageKeyCollection
        Inherits List(Of String)
    End Class

    ' The images of an ImageCollection, reachable by index or by key.
    Public Class ImageCollectionImages
        Inherits ObjectModel.Collection(Of Image)

        Public ReadOnly Property Keys As New ImageKeyCollection

        Public Sub SetKeyName(ByVal index As Integer, ByVal name As String)
            While Keys.Count <= index
                Keys.Add("")
            End While
            Keys(index) = name
        End Sub

        Public Overloads Sub Add(ByVal image As Image, ByVal key As String)
            Add(image)
            SetKeyName(Count - 1, key)
        End Sub

        Public Overloads Function IndexOf(ByVal key As String) As Integer
            Return Keys.IndexOf(key)
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal key As String) As Image
            Get
                Dim i = Keys.IndexOf(key)
                Return If(i >= 0 AndAlso i < Count, Me(i), Nothing)
            End Get
        End Property

        Public Sub Save(ByVal fileName As String)
            ' Nothing to write: the collection stores no stream of its own.
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            If index < Keys.Count Then Keys.RemoveAt(index)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Keys.Clear()
        End Sub
    End Class

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Images As New ImageCollectionImages
        Public Property ImageSize As Size = New Size(16, 16)
        Public Property TransparentColor As Color = Color.Transparent

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        ' A designer's stream: takes its images; a blank resource leaves the collection empty.
        Public Property ImageStream As Object
            Get
                Dim s As New ImageCollectionStreamer
                s.Images.AddRange(Images)
                Return s
            End Get
            Set(value As Object)
                Dim s = TryCast(value, ImageCollectionStreamer)
                If s Is Nothing Then Return
                Images.Clear()
                For Each img In s.Images
                    Images.Add(img)
                Next
            End Set
        End Property

        Public Sub AddImage(ByVal image As Image)
            Images.Add(image)
        End Sub

        Public Sub AddImage(ByVal image As Image, ByVal key As String)
            Images.Add(image, key)
        End Sub

        Public Sub InsertImage(ByVal image As Image, ByVal key As String, ByVal resourceType As Type, ByVal index As Integer)
            While Images.Count < index
                Images.Add(Nothing)
            End While
            Images.Insert(index, image)
            While Images.Keys.Count < index
                Images.Keys.Add("")
            End While
            Images.Keys.Insert(index, key)
        End Sub

        ' The image at an index, or Nothing when the collection (a blank resource) lacks it.
        Public Shared Function GetImageListImage(ByVal images As Object, ByVal index As Integer) As Image
            If index < 0 Then Return Nothing
            Dim ic = TryCast(images, ImageCollection)
            If ic IsNot Nothing Then Return If(index < ic.Images.Count, ic.Images(index), Nothing)
            Dim il = TryCast(images, ImageList)
            If il IsNot Nothing Then Return If(index < il.Images.Count, il.Images(index), Nothing)
            Return Nothing
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Menu

    ' What a BarManager or RibbonControl offers editors for their context menus.
    Public Interface IDXMenuManager
    End Interface

    Public Class DXMenuItem
        Public Property Caption As String = ""
        Public Property Tag As Object
        Public Property Enabled As Boolean = True
        Public Property BeginGroup As Boolean
        Public Property Image As Image
        Public Event Click As EventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            Me.Caption = caption
        End Sub

        Public Sub New(ByVal caption As String, ByVal click As EventHandler)
            Me.Caption = caption
            If click IsNot Nothing Then AddHandler Me.Click, click
        End Sub

        Public Sub PerformClick()
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class DXSubMenuItem
        Inherits DXMenuItem
        Public ReadOnly Property Items As New List(Of DXMenuItem)

        Public Sub New()
        End Sub

        Public Sub New(ByVal caption As String)
            MyBase.New(caption)
        End Sub
    End Class

    Public Class DXPopupMenu
        Inherits DXSubMenuItem
    End Class

End Namespace

Namespace DevExpress.Utils.Behaviors

    Public Class BehaviorManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Utils.Controls

    Public Enum ExpandButtonMode
        Normal = 0
        Inverted = 1
    End Enum

End Namespace

Namespace DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat = 0
        UltraFlat = 1
        Style3D = 2
        Office2003 = 3
        Skin = 4
    End Enum

    ' Skins are not drawn here: the names are kept and nothing else changes.
    Public Class UserLookAndFeel
        Public Shared ReadOnly Property [Default] As New UserLookAndFeel
        Public Property SkinName As String = "DevExpress Style"
        Public Property UseDefaultLookAndFeel As Boolean = True
        Public Property UseWindowsXPTheme As Boolean
        Public Property Style As LookAndFeelStyle = LookAndFeelStyle.Skin

        Public Sub SetSkinStyle(ByVal skinName As String)
            Me.SkinName = skinName
        End Sub

        Public Sub SetDefaultStyle()
            UseDefaultLookAndFeel = True
        End Sub
    End Class

    Public Class DefaultLookAndFeel
        Inherits Component
        Implements ISupportInitialize

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return UserLookAndFeel.Default
            End Get
        End Property

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.Data

    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        [DateTime] = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum

    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Average = 4
        Custom = 5
        None = 6
    End Enum

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal action As CollectionChangeAction, ByVal controllerRow As Integer)
            Me.Action = action
            Me.ControllerRow = controllerRow
        End Sub
        Public ReadOnly Property Action As CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer
    End Class

    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

End Namespace

Namespace DevExpress.Data.Filtering

    ' A filter text kept as written (a DataView RowFilter where the grid can apply it).
    Public Class CriteriaOperator
        Private ReadOnly m_Text As String

        Protected Sub New(ByVal text As String)
            m_Text = text
        End Sub

        ''' <summary>
        ''' The text is stored unparsed and the parameters are ignored. DevExpress parses the text
        ''' into an operator tree, throws on bad syntax, and puts the parameters in place of its ?
        ''' placeholders.
        ''' </summary>
        Public Shared Function Parse(ByVal criteria As String, ParamArray parameters As Object()) As CriteriaOperator
            Return New CriteriaOperator(criteria)
        End Function

        Public Overrides Function ToString() As String
            Return m_Text
        End Function
    End Class

End Namespace

Namespace DevExpress.Export

    Public Enum ClipboardMode
        [Default] = 0
        PlainText = 1
        Formatted = 2
    End Enum

    Public Enum PasteMode
        [Default] = 0
        None = 1
        Append = 2
        Update = 3
    End Enum

    Public Enum ExportType
        [Default] = 0
        DataAware = 1
        WYSIWYG = 2
    End Enum

End Namespace

Namespace DevExpress.Images

    ' The product's built-in image library cannot be had: every image asked for is a blank one.
    Public Class ImageResourceCache
        Public Shared ReadOnly Property [Default] As New ImageResourceCache

        ''' <summary>
        ''' The id is ignored, so an id that names a 32 by 32 image still gives a new 16 by 16
        ''' bitmap.
        ''' </summary>
        Public Function GetImage(ByVal id As String) As Image
            Return New Bitmap(16, 16)
        End Function
    End Class

End Namespace
