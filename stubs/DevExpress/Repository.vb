' Stand-in for DevExpress (DevExpress.XtraEditors.Repository, .Controls, .Mask), see README.
' A repository item is the settings bag of an editor (its Properties) or of a grid column editor;
' PropertiesChanged tells the editor that owns it to show the new settings.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Mask

    Public Enum MaskType
        None = 0
        DateTime = 1
        DateTimeAdvancingCaret = 2
        Numeric = 3
        RegEx = 4
        Regular = 5
        Simple = 6
        Custom = 7
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String = ""
        Public Property MaskType As MaskType
        Public Property BeepOnError As Boolean
        Public Property SaveLiteral As Boolean = True
        Public Property UseMaskAsDisplayFormat As Boolean
        Public Property IgnoreMaskBlank As Boolean = True
        Public Property ShowPlaceHolders As Boolean = True
        Public Property PlaceHolder As Char = "_"c
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default] = 0
        NoBorder = 1
        Simple = 2
        Flat = 3
        HotFlat = 4
        UltraFlat = 5
        Style3D = 6
        Office2003 = 7
    End Enum

    Public Enum TextEditStyles
        Standard = 0
        DisableTextEditor = 1
        HideTextEditor = 2
    End Enum

    Public Enum BestFitMode
        None = 0
        BestFit = 1
        BestFitResizePopup = 2
    End Enum

    Public Enum PictureSizeMode
        Clip = 0
        Stretch = 1
        Zoom = 2
        Squeeze = 3
        StretchHorizontal = 4
        StretchVertical = 5
    End Enum

    Public Enum CheckStyles
        Standard = 0
        Radio = 1
        UserDefined = 2
        Style1 = 3
        Style14 = 16
        Style16 = 18
    End Enum

    Public Enum ProgressViewStyle
        [Default] = 0
        Broken = 1
        Solid = 2
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default] = 0
        Buffered = 1
    End Enum

    Public Enum ButtonPredefines
        Glyph = 0
        Close = 1
        Right = 2
        Left = 3
        Up = 4
        Down = 5
        Ok = 6
        Plus = 7
        Minus = 8
        Redo = 9
        Undo = 10
        Delete = 11
        Ellipsis = 12
        Combo = 13
        DropDown = 14
        SpinUp = 15
        SpinDown = 16
        Search = 17
        Clear = 18
        Separator = 19
        [Default] = 20
    End Enum

    Public Enum PictureStoreMode
        [Default] = 0
        [Object] = 1
        Image = 2
        ByteArray = 3
    End Enum

    Public Enum CameraMenuItemVisibility
        Auto = 0
        Always = 1
        Never = 2
    End Enum

    Public Enum ShowDropDown
        SingleClick = 0
        DoubleClick = 1
        Never = 2
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
        Public Property ImageIndex As Integer = -1
        Public Property ImageToTextAlignment As ImageAlignToText
        Public Property Location As ImageLocation
    End Class

    ' One button of a ButtonEdit, LookUpEdit, DateEdit ... (the designer's long constructors included).
    Public Class EditorButton
        Public Event Changed As EventHandler

        Private m_Visible As Boolean = True
        Private m_Enabled As Boolean = True
        Private m_Caption As String = ""

        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Property Width As Integer = -1
        Public Property IsLeft As Boolean
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property Shortcut As KeyShortcut
        Public Property Appearance As New SerializableAppearanceObject
        Public Property ImageOptions As New EditorButtonImageOptions
        Public Property Image As Image
        Public Property ImageLocation As ImageLocation
        Public Property IsDefaultButton As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String)
            Me.Kind = kind
            m_Caption = caption
        End Sub

        ''' <summary>
        ''' The appearance and enableImageTransparency arguments are ignored in this stub, so the
        ''' button keeps a new default Appearance; DevExpress's EditorButton applies the appearance
        ''' it is given.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean,
                       ByVal isLeft As Boolean, ByVal imageLocation As ImageLocation, ByVal image As Image, ByVal shortcut As KeyShortcut,
                       ByVal appearance As AppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As SuperToolTip,
                       ByVal enableImageTransparency As Boolean)
            Me.New(kind, caption, width, enabled, visible, isLeft)
            Me.ImageLocation = imageLocation
            Me.Image = image
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        ''' <summary>
        ''' The appearance, appearanceHovered, appearancePressed, appearanceDisabled and
        ''' toolTipAnchor arguments are ignored in this stub; DevExpress's EditorButton keeps each
        ''' of them for the button.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean,
                       ByVal isLeft As Boolean, ByVal imageOptions As EditorButtonImageOptions, ByVal shortcut As KeyShortcut,
                       ByVal appearance As AppearanceObject, ByVal appearanceHovered As AppearanceObject, ByVal appearancePressed As AppearanceObject,
                       ByVal appearanceDisabled As AppearanceObject, ByVal toolTip As String, ByVal tag As Object, ByVal superTip As SuperToolTip,
                       ByVal toolTipAnchor As ToolTipAnchor)
            Me.New(kind, caption, width, enabled, visible, isLeft)
            If imageOptions IsNot Nothing Then Me.ImageOptions = imageOptions
            Me.Shortcut = shortcut
            Me.ToolTip = toolTip
            Me.Tag = tag
            Me.SuperTip = superTip
        End Sub

        Private Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal isLeft As Boolean)
            Me.Kind = kind
            m_Caption = caption
            Me.Width = width
            m_Enabled = enabled
            m_Visible = visible
            Me.IsLeft = isLeft
        End Sub

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ' The text that the stand-in's button shows.
        Friend Function DisplayText() As String
            If m_Caption <> "" Then Return m_Caption
            Select Case Kind
                Case ButtonPredefines.Combo, ButtonPredefines.DropDown, ButtonPredefines.Down : Return "▼"
                Case ButtonPredefines.Delete, ButtonPredefines.Close, ButtonPredefines.Clear : Return "X"
                Case ButtonPredefines.Plus : Return "+"
                Case ButtonPredefines.Minus : Return "-"
                Case ButtonPredefines.Search : Return "?"
                Case Else : Return "..."
            End Select
        End Function
    End Class

    Public Class EditorButtonCollection
        Inherits ObjectModel.Collection(Of EditorButton)

        Public Event Changed As EventHandler

        ' The button an editor starts with; a designer that lists the buttons (inside BeginInit/EndInit) replaces it.
        Friend DefaultButton As EditorButton
        Friend Owner As DevExpress.XtraEditors.Repository.RepositoryItem

        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b In buttons
                Add(b)
            Next
        End Sub

        Private Sub OnItemChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As EditorButton)
            If DefaultButton IsNot Nothing AndAlso item IsNot DefaultButton Then
                If Owner IsNot Nothing AndAlso Owner.IsInitializing AndAlso Contains(DefaultButton) Then
                    Dim i = IndexOf(DefaultButton)
                    MyBase.RemoveItem(i)
                    If index > i Then index -= 1
                End If
                DefaultButton = Nothing
            End If
            MyBase.InsertItem(index, item)
            AddHandler item.Changed, AddressOf OnItemChanged
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            RemoveHandler Me(index).Changed, AddressOf OnItemChanged
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each b In Me
                RemoveHandler b.Changed, AddressOf OnItemChanged
            Next
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
        Public Property Button As EditorButton
    End Class

    Public Delegate Sub ButtonPressedEventHandler(sender As Object, e As ButtonPressedEventArgs)

    Public Class LookUpColumnInfo
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
        Public Property FormatType As FormatType
        Public Property FormatString As String = ""
        Public Property Alignment As HorzAlignment
        Public Property SortOrder As DevExpress.Data.ColumnSortOrder

        Public Sub New()
        End Sub

        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
            Caption = fieldName
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal width As Integer)
            Me.FieldName = fieldName
            Caption = fieldName
            Me.Width = width
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal width As Integer, ByVal caption As String)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String,
                       ByVal visible As Boolean, ByVal alignment As HorzAlignment)
            Me.New(fieldName, caption, width)
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub

        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String,
                       ByVal visible As Boolean, ByVal alignment As HorzAlignment, ByVal sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment)
            Me.SortOrder = sortOrder
        End Sub

        ''' <summary>
        ''' The allowSort argument is ignored in this stub, which has no AllowSort property;
        ''' DevExpress's LookUpColumnInfo stores it in its AllowSort property.
        ''' </summary>
        Public Sub New(ByVal fieldName As String, ByVal caption As String, ByVal width As Integer, ByVal formatType As FormatType, ByVal formatString As String,
                       ByVal visible As Boolean, ByVal alignment As HorzAlignment, ByVal sortOrder As DevExpress.Data.ColumnSortOrder, ByVal allowSort As DefaultBoolean)
            Me.New(fieldName, caption, width, formatType, formatString, visible, alignment, sortOrder)
        End Sub
    End Class

    Public Class LookUpColumnInfoCollection
        Inherits ObjectModel.Collection(Of LookUpColumnInfo)

        Public Sub AddRange(ByVal columns As LookUpColumnInfo())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As LookUpColumnInfo
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ' The items of a ComboBoxEdit; Changed tells the editor to show them again.
    Public Class ComboBoxItemCollection
        Inherits ObjectModel.Collection(Of Object)

        Public Event Changed As EventHandler
        Private m_Updating As Integer

        Public Sub AddRange(ByVal items As IEnumerable)
            BeginUpdate()
            For Each i In items
                Add(i)
            Next
            EndUpdate()
        End Sub

        Public Sub BeginUpdate()
            m_Updating += 1
        End Sub

        Public Sub EndUpdate()
            m_Updating -= 1
            OnChanged()
        End Sub

        Private Sub OnChanged()
            If m_Updating = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As Object)
            MyBase.InsertItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            OnChanged()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As Object)
            MyBase.SetItem(index, item)
            OnChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            OnChanged()
        End Sub
    End Class

    Public Class ImageComboBoxItem
        Public Property Description As String = ""
        Public Property Value As Object
        Public Property ImageIndex As Integer = -1

        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Object)
            Me.Value = value
            Description = Convert.ToString(value)
        End Sub

        Public Sub New(ByVal description As String, ByVal value As Object)
            Me.Description = description
            Me.Value = value
        End Sub

        Public Sub New(ByVal description As String, ByVal value As Object, ByVal imageIndex As Integer)
            Me.New(description, value)
            Me.ImageIndex = imageIndex
        End Sub

        Public Sub New(ByVal description As String, ByVal imageIndex As Integer)
            Me.New(description, CObj(description))
            Me.ImageIndex = imageIndex
        End Sub

        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    Public Class ImageComboBoxItemCollection
        Inherits ComboBoxItemCollection

        Public Function GetItem(ByVal value As Object) As ImageComboBoxItem
            Return Me.OfType(Of ImageComboBoxItem)().FirstOrDefault(Function(i) Object.Equals(i.Value, value))
        End Function
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property Enabled As Boolean = True
        Public Property Tag As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String, ByVal enabled As Boolean)
            Me.New(value, description)
            Me.Enabled = enabled
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String, ByVal enabled As Boolean, ByVal tag As Object)
            Me.New(value, description, enabled)
            Me.Tag = tag
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits ObjectModel.Collection(Of RadioGroupItem)

        Public Event Changed As EventHandler

        Public Sub AddRange(ByVal items As RadioGroupItem())
            For Each i In items
                MyBase.InsertItem(Count, i)
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RadioGroupItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Function GetItemIndexByValue(ByVal value As Object) As Integer
            For i = 0 To Count - 1
                If Object.Equals(Me(i).Value, value) Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class CheckedListBoxItem
        Public Property Value As Object
        Public Property Description As String = ""
        Public Property CheckState As CheckState
        Public Property Enabled As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(ByVal value As Object)
            Me.Value = value
        End Sub

        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub

        Public Sub New(ByVal value As Object, ByVal isChecked As Boolean)
            Me.Value = value
            CheckState = If(isChecked, CheckState.Checked, CheckState.Unchecked)
        End Sub

        Public Overrides Function ToString() As String
            Return If(Description <> "", Description, Convert.ToString(Value))
        End Function
    End Class

    Public Class PopupFilterEventArgs
        Inherits EventArgs
        Public Property Criteria As DevExpress.Data.Filtering.CriteriaOperator
        Public Property SearchText As String = ""
    End Class

    Public Delegate Sub PopupFilterEventHandler(sender As Object, e As PopupFilterEventArgs)

    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(ByVal index As Integer, ByVal state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)

    Public Class ItemCheckingEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal index As Integer, ByVal newValue As CheckState, ByVal oldValue As CheckState)
            Me.Index = index
            Me.NewValue = newValue
            Me.OldValue = oldValue
        End Sub
        Public ReadOnly Property Index As Integer
        Public Property NewValue As CheckState
        Public ReadOnly Property OldValue As CheckState
    End Class

    Public Delegate Sub ItemCheckingEventHandler(sender As Object, e As ItemCheckingEventArgs)

    Public Class ChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal oldValue As Object, ByVal newValue As Object)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As Object
        Public Property NewValue As Object
    End Class

    Public Delegate Sub ChangingEventHandler(sender As Object, e As ChangingEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private m_ReadOnly As Boolean
        Private m_Updating As Integer

        ' Tells the editor that shows these settings to show them again.
        Public Event PropertiesChanged As EventHandler

        Public Event EditValueChanged As EventHandler
        Public Event EditValueChanging As ChangingEventHandler
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event Enter As EventHandler
        Public Event Leave As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event Validating As CancelEventHandler

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property AllowFocused As Boolean = True
        Public Property AutoHeight As Boolean = True
        Public Property AllowHtmlDraw As DefaultBoolean
        Public Property AllowMouseWheel As Boolean = True
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode
        Public Property ExportMode As Integer
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceReadOnly As New AppearanceObject
        Public ReadOnly Property AppearanceFocused As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo

        Private m_BorderStyle As BorderStyles
        Public Property BorderStyle As BorderStyles
            Get
                Return m_BorderStyle
            End Get
            Set(value As BorderStyles)
                m_BorderStyle = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return m_ReadOnly
            End Get
            Set(value As Boolean)
                m_ReadOnly = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Sub New()
            AddHandler Appearance.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        ''' <summary>
        ''' No subclass here overrides this, so every item, a RepositoryItemTextEdit or a
        ''' RepositoryItemLookUpEdit alike, gives the name "RepositoryItem"; DevExpress's items each
        ''' give the name of their own editor, such as "TextEdit".
        ''' </summary>
        Public Overridable ReadOnly Property EditorTypeName As String
            Get
                Return GetType(RepositoryItem).Name
            End Get
        End Property

        ' The text a value shows in this editor.
        Public Overridable Function GetDisplayText(ByVal editValue As Object) As String
            Return DisplayFormat.GetDisplayText(editValue)
        End Function

        Public Function GetDisplayText(ByVal format As FormatInfo, ByVal editValue As Object) As String
            Return If(format, DisplayFormat).GetDisplayText(editValue)
        End Function

        ''' <summary>
        ''' This stub copies only ReadOnly, AutoHeight and Tag, and its subclasses add nothing, so
        ''' appearances, formats, buttons, items and data source settings stay as they were;
        ''' DevExpress's Assign copies all of the source item's settings. ReadOnly is written to its
        ''' field directly, so copying it raises no PropertiesChanged.
        ''' </summary>
        Public Overridable Sub Assign(ByVal item As RepositoryItem)
            If item Is Nothing Then Return
            m_ReadOnly = item.ReadOnly
            AutoHeight = item.AutoHeight
            Tag = item.Tag
        End Sub

        Public Sub BeginUpdate()
            m_Updating += 1
        End Sub

        Public Sub EndUpdate()
            m_Updating -= 1
            OnPropertiesChanged()
        End Sub

        Protected Sub OnPropertiesChanged()
            If m_Updating = 0 Then RaiseEvent PropertiesChanged(Me, EventArgs.Empty)
        End Sub

        Private m_Init As Integer

        Friend ReadOnly Property IsInitializing As Boolean
            Get
                Return m_Init > 0
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init += 1
            m_Updating += 1
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init -= 1
            m_Updating -= 1
            OnPropertiesChanged()
        End Sub

        '--- raised by the editors that show this item (and by the grid's in-place editors) ---
        Friend Sub RaiseEditValueChanged(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent EditValueChanged(sender, e)
        End Sub

        ' False when a handler of EditValueChanging refuses the new value.
        Friend Function RaiseEditValueChanging(ByVal sender As Object, ByVal oldValue As Object, ByVal newValue As Object) As Boolean
            Dim e As New ChangingEventArgs(oldValue, newValue)
            RaiseEvent EditValueChanging(sender, e)
            Return Not e.Cancel
        End Function

        Friend Sub RaiseClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Click(sender, e)
        End Sub

        Friend Sub RaiseDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent DoubleClick(sender, e)
        End Sub

        Friend Sub RaiseEnter(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Enter(sender, e)
        End Sub

        Friend Sub RaiseLeave(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent Leave(sender, e)
        End Sub

        Friend Sub RaiseKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyDown(sender, e)
        End Sub

        Friend Sub RaiseKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)
            RaiseEvent KeyUp(sender, e)
        End Sub

        Friend Sub RaiseKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
            RaiseEvent KeyPress(sender, e)
        End Sub

        Friend Sub RaiseValidating(ByVal sender As Object, ByVal e As CancelEventArgs)
            RaiseEvent Validating(sender, e)
        End Sub

        ' Forwards a control's events to the events of this item.
        Friend Sub HookControl(ByVal c As Control)
            AddHandler c.Click, AddressOf RaiseClick
            AddHandler c.DoubleClick, AddressOf RaiseDoubleClick
            AddHandler c.Enter, AddressOf RaiseEnter
            AddHandler c.Leave, AddressOf RaiseLeave
            AddHandler c.KeyDown, AddressOf RaiseKeyDown
            AddHandler c.KeyUp, AddressOf RaiseKeyUp
            AddHandler c.KeyPress, AddressOf RaiseKeyPress
            AddHandler c.Validating, AddressOf RaiseValidating
            AddHandler c.DataBindings.CollectionChanged, AddressOf WatchBinding
            AddHandler c.HandleCreated, AddressOf TakeBindings
        End Sub

        ' .NET binds a control when it gets its binding context, in its form. Mono checks a control's bindings
        ' only when its context changes while it is created, so an editor bound before it was placed and created
        ' later kept bindings with no manager: once created, its context is changed again, which checks them.
        Private Shared Sub TakeBindings(ByVal sender As Object, ByVal e As EventArgs)
            Dim c = DirectCast(sender, Control)
            Dim context = c.BindingContext
            If context Is Nothing OrElse c.DataBindings.Cast(Of Binding)().All(Function(b) b.BindingManagerBase IsNot Nothing) Then Return
            c.BindingContext = Nothing
            c.BindingContext = context
        End Sub

        ' Mono's EndCurrentEdit doesn't write a bound control's value into its row, as .NET does: an editor's
        ' binding writes it as soon as the bound value changes to one that the row doesn't hold.
        Private Shared Sub WatchBinding(ByVal sender As Object, ByVal e As CollectionChangeEventArgs)
            Dim b = TryCast(e.Element, Binding)
            If e.Action <> CollectionChangeAction.Add OrElse b Is Nothing Then Return
            Dim c = DirectCast(sender, ControlBindingsCollection).Control
            TypeDescriptor.GetEvents(c)(b.PropertyName & "Changed")?.AddEventHandler(c, New EventHandler(Sub(s, a) WriteBinding(b)))
        End Sub

        Private Shared Sub WriteBinding(ByVal b As Binding)
            Dim m = b.BindingManagerBase
            If Not b.IsBinding OrElse m.Position < 0 Then Return
            Dim held = m.GetItemProperties().Find(b.BindingMemberInfo.BindingField, True)?.GetValue(m.Current)
            Dim value = TypeDescriptor.GetProperties(b.Control)(b.PropertyName).GetValue(b.Control)
            If EditorHelper.SameValue(held, value) OrElse Convert.ToString(held) = Convert.ToString(value) Then Return
            Try
                b.WriteValue()
            Catch ex As ArgumentException
                ' A value that the column can't take (a number still being typed) leaves the row as it was, as .NET's validation does.
            End Try
        End Sub

        Friend Sub UnhookControl(ByVal c As Control)
            RemoveHandler c.Click, AddressOf RaiseClick
            RemoveHandler c.DoubleClick, AddressOf RaiseDoubleClick
            RemoveHandler c.Enter, AddressOf RaiseEnter
            RemoveHandler c.Leave, AddressOf RaiseLeave
            RemoveHandler c.KeyDown, AddressOf RaiseKeyDown
            RemoveHandler c.KeyUp, AddressOf RaiseKeyUp
            RemoveHandler c.KeyPress, AddressOf RaiseKeyPress
            RemoveHandler c.Validating, AddressOf RaiseValidating
            RemoveHandler c.DataBindings.CollectionChanged, AddressOf WatchBinding
            RemoveHandler c.HandleCreated, AddressOf TakeBindings
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Private m_MaxLength As Integer
        Private m_CharacterCasing As CharacterCasing
        Private m_PasswordChar As Char
        Private m_UseSystemPasswordChar As Boolean
        Private m_NullText As String = ""

        Public ReadOnly Property Mask As New MaskProperties
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default
        Public Property NullValuePrompt As String = ""
        Public Property NullValuePromptShowForEmptyValue As Boolean
        Public Property ValidateOnEnterKey As Boolean
        Public Property HideSelection As Boolean = True

        Public Property MaxLength As Integer
            Get
                Return m_MaxLength
            End Get
            Set(value As Integer)
                m_MaxLength = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return m_CharacterCasing
            End Get
            Set(value As CharacterCasing)
                m_CharacterCasing = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return m_PasswordChar
            End Get
            Set(value As Char)
                m_PasswordChar = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property UseSystemPasswordChar As Boolean
            Get
                Return m_UseSystemPasswordChar
            End Get
            Set(value As Boolean)
                m_UseSystemPasswordChar = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property NullText As String
            Get
                Return m_NullText
            End Get
            Set(value As String)
                m_NullText = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        ' A number under a numeric mask ("n2", "c", "p0" ...) shows in the mask's format.
        Public Overrides Function GetDisplayText(editValue As Object) As String
            If DisplayFormat.FormatType = FormatType.None AndAlso Mask.MaskType = MaskType.Numeric AndAlso TypeOf editValue Is IFormattable AndAlso
                System.Text.RegularExpressions.Regex.IsMatch(If(Mask.EditMask, ""), "^[nNcCdDfFpP]\d{0,2}$") Then
                Return DirectCast(editValue, IFormattable).ToString(Mask.EditMask, Nothing)
            End If
            Return MyBase.GetDisplayText(editValue)
        End Function
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Private m_TextEditStyle As TextEditStyles

        Public Event ButtonClick As ButtonPressedEventHandler
        Public Event ButtonPressed As ButtonPressedEventHandler

        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property ButtonsStyle As BorderStyles

        Public Sub New()
            Dim b As New EditorButton
            Buttons.Add(b)
            Buttons.DefaultButton = b
            Buttons.Owner = Me
            AddHandler Buttons.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        Public Property TextEditStyle As TextEditStyles
            Get
                Return m_TextEditStyle
            End Get
            Set(value As TextEditStyles)
                m_TextEditStyle = value
                OnPropertiesChanged()
            End Set
        End Property

        ' A click of one of the buttons: ButtonPressed, then ButtonClick, as the product raises them.
        Friend Sub RaiseButtonClick(ByVal sender As Object, ByVal button As EditorButton)
            Dim e As New ButtonPressedEventArgs(button)
            RaiseEvent ButtonPressed(sender, e)
            RaiseEvent ButtonClick(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit

        Public Property PopupSizeable As Boolean = True
        Public Property ShowDropDown As ShowDropDown
        Public Property PopupFormSize As Size
        Public Property PopupFormMinSize As Size
        Public Property CloseUpKey As KeyShortcut
        Public Property ShowPopupShadow As Boolean = True

        Public Sub New()
            Buttons(0).Kind = ButtonPredefines.Combo
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemPopupBase

        Public Property Items As ComboBoxItemCollection
        Public Property Sorted As Boolean
        Public Property DropDownRows As Integer = 7
        Public Property ImmediatePopup As Boolean
        Public Property AutoComplete As Boolean = True

        Public Sub New()
            Items = CreateItemCollection()
            AddHandler Items.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub

        Protected Overridable Function CreateItemCollection() As ComboBoxItemCollection
            Return New ComboBoxItemCollection
        End Function
    End Class

    Public Class RepositoryItemImageComboBox
        Inherits RepositoryItemComboBox

        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public Property GlyphAlignment As HorzAlignment

        Public Shadows ReadOnly Property Items As ImageComboBoxItemCollection
            Get
                Return DirectCast(MyBase.Items, ImageComboBoxItemCollection)
            End Get
        End Property

        Protected Overrides Function CreateItemCollection() As ComboBoxItemCollection
            Return New ImageComboBoxItemCollection
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            Dim item = Items.GetItem(editValue)
            Return If(item IsNot Nothing, item.Description, MyBase.GetDisplayText(editValue))
        End Function
    End Class

    Public Class RepositoryItemMRUEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemFontEdit
        Inherits RepositoryItemComboBox
    End Class

    Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase

        Private m_DataSource As Object
        Private m_DisplayMember As String = ""
        Private m_ValueMember As String = ""

        Public Event PopupFilter As PopupFilterEventHandler

        Public Property BestFitMode As BestFitMode
        Public Property PopupWidth As Integer
        Public Property ThrowExceptionOnInvalidLookUpEditValueType As Boolean

        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                m_DataSource = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return m_DisplayMember
            End Get
            Set(value As String)
                m_DisplayMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        Public Property ValueMember As String
            Get
                Return m_ValueMember
            End Get
            Set(value As String)
                m_ValueMember = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        ' The rows of DataSource as a list.
        Friend Function GetRows() As IList
            If m_DataSource Is Nothing Then Return Nothing
            Return TryCast(ListBindingHelper.GetList(m_DataSource), IList)
        End Function

        Friend Shared Function GetMember(ByVal row As Object, ByVal member As String) As Object
            If row Is Nothing Then Return Nothing
            If String.IsNullOrEmpty(member) Then Return row
            Dim p = TypeDescriptor.GetProperties(row).Find(member, True)
            Return If(p Is Nothing, Nothing, p.GetValue(row))
        End Function

        ' The row of DataSource whose ValueMember holds a value, or Nothing.
        Public Function GetDataSourceRowByKeyValue(ByVal keyValue As Object) As Object
            Dim rows = GetRows()
            If rows Is Nothing OrElse keyValue Is Nothing OrElse IsDBNull(keyValue) Then Return Nothing
            For Each r In rows
                Dim v = GetMember(r, m_ValueMember)
                If Object.Equals(v, keyValue) OrElse (v IsNot Nothing AndAlso Convert.ToString(v) = Convert.ToString(keyValue)) Then Return r
            Next
            Return Nothing
        End Function

        Public Function GetDisplayValueByKeyValue(ByVal keyValue As Object) As Object
            Dim r = GetDataSourceRowByKeyValue(keyValue)
            Return If(r Is Nothing, Nothing, GetMember(r, m_DisplayMember))
        End Function

        Public Function GetKeyValueByDisplayValue(ByVal displayValue As Object) As Object
            Dim rows = GetRows()
            If rows Is Nothing Then Return Nothing
            For Each r In rows
                If Object.Equals(GetMember(r, m_DisplayMember), displayValue) Then Return GetMember(r, m_ValueMember)
            Next
            Return Nothing
        End Function

        Public Overrides Function GetDisplayText(editValue As Object) As String
            If editValue Is Nothing OrElse IsDBNull(editValue) Then Return NullText
            Dim d = GetDisplayValueByKeyValue(editValue)
            Return If(d Is Nothing, Convert.ToString(editValue), Convert.ToString(d))
        End Function

        Friend Sub RaisePopupFilter(ByVal sender As Object, ByVal e As PopupFilterEventArgs)
            RaiseEvent PopupFilter(sender, e)
        End Sub
    End Class

    Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase

        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
        Public Property AutoSearchColumnIndex As Integer
        Public Property ShowHeader As Boolean = True
        Public Property ShowFooter As Boolean = True
        Public Property ShowLines As Boolean = True
        Public Property DropDownRows As Integer = 7
        Public Property SearchMode As Integer
        Public Property SortColumnIndex As Integer

        Public Sub New()
            NullText = "[EditValue is null]"
        End Sub

        ''' <summary>
        ''' This stub's body is empty, so the columns keep the widths they have; DevExpress's
        ''' BestFit sizes the lookup columns to fit their content.
        ''' </summary>
        Public Sub BestFit()
        End Sub

        Public Sub PopulateColumns()
            Columns.Clear()
            Dim rows = GetRows()
            If rows Is Nothing Then Return
            For Each p As PropertyDescriptor In ListBindingHelper.GetListItemProperties(rows)
                Columns.Add(New LookUpColumnInfo(p.Name))
            Next
        End Sub
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase

        Public Property MinValue As Date = Date.MinValue
        Public Property MaxValue As Date = Date.MinValue
        Public Property ShowToday As Boolean = True
        Public Property ShowClear As Boolean = True
        Public Property CalendarView As Integer
        Public Property VistaDisplayMode As DefaultBoolean
        Public Property VistaEditTime As DefaultBoolean
        Public ReadOnly Property CalendarTimeProperties As New RepositoryItemTimeEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeSpanEdit

    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit

        Public Property TimeEditStyle As Integer
    End Class

    Public Class RepositoryItemTimeSpanEdit
        Inherits RepositoryItemTimeEdit
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit

        Private m_MinValue As Decimal
        Private m_MaxValue As Decimal
        Private m_IsFloatValue As Boolean = True

        Public Property Increment As Decimal = 1D

        Public Property MinValue As Decimal
            Get
                Return m_MinValue
            End Get
            Set(value As Decimal)
                m_MinValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return m_MaxValue
            End Get
            Set(value As Decimal)
                m_MaxValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Property IsFloatValue As Boolean
            Get
                Return m_IsFloatValue
            End Get
            Set(value As Boolean)
                m_IsFloatValue = value
                OnPropertiesChanged()
            End Set
        End Property

        Public Sub New()
            Buttons(0).Kind = ButtonPredefines.SpinUp
        End Sub
    End Class

    Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
        Public Property Precision As Integer = 6
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit

        Public Property AcceptsReturn As Boolean = True
        Public Property AcceptsTab As Boolean
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Property LinesCount As Integer
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
        Public Property ShowIcon As Boolean = True
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemButtonEdit
        Public Property SingleClick As Boolean
        Public Property Caption As String = ""
        Public Property LinkColor As Color = Color.Empty
    End Class

    Public Class CheckEditImageOptions
        Public Property ImageChecked As Image
        Public Property ImageUnchecked As Image
        Public Property ImageGrayed As Image
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem

        Private m_Caption As String = ""

        Public Property CheckStyle As CheckStyles
        Public Property GlyphAlignment As HorzAlignment
        Public Property DisplayValueChecked As String = ""
        Public Property DisplayValueUnchecked As String = ""
        Public Property DisplayValueGrayed As String = ""
        Public Property PictureChecked As Image
        Public Property PictureUnchecked As Image
        Public Property PictureGrayed As Image
        Public Property ValueChecked As Object = True
        Public Property ValueUnchecked As Object = False
        Public Property ValueGrayed As Object
        Public Property AllowGrayed As Boolean
        Public Property NullStyle As Integer
        Public ReadOnly Property ImageOptions As New CheckEditImageOptions

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = If(value, "")
                OnPropertiesChanged()
            End Set
        End Property

        ''' <summary>
        ''' Any value other than ValueChecked, ValueGrayed and Nothing included, gives
        ''' DisplayValueUnchecked in this stub; DevExpress gives DisplayValueGrayed for a value in
        ''' the grayed state.
        ''' </summary>
        Public Overrides Function GetDisplayText(editValue As Object) As String
            If Object.Equals(editValue, ValueChecked) Then Return DisplayValueChecked
            Return DisplayValueUnchecked
        End Function
    End Class

    Public Class RepositoryItemToggleSwitch
        Inherits RepositoryItemCheckEdit
        Public Property OnText As String = "On"
        Public Property OffText As String = "Off"
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
        Public Property EnableFocusRect As Boolean

        Public Sub New()
            AddHandler Items.Changed, Sub(s, e) OnPropertiesChanged()
        End Sub
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem

        Private m_SizeMode As PictureSizeMode

        Public Property PictureAlignment As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property PictureStoreMode As PictureStoreMode
        Public Property ShowMenu As Boolean = True
        Public Property ShowCameraMenuItem As CameraMenuItemVisibility
        Public Property NullText As String = ""
        Public Property ZoomPercent As Double = 100

        Public Property SizeMode As PictureSizeMode
            Get
                Return m_SizeMode
            End Get
            Set(value As PictureSizeMode)
                m_SizeMode = value
                OnPropertiesChanged()
            End Set
        End Property

        ' The PictureBox mode that shows this size mode.
        Friend Function PictureBoxMode() As PictureBoxSizeMode
            Select Case m_SizeMode
                Case PictureSizeMode.Stretch, PictureSizeMode.StretchHorizontal, PictureSizeMode.StretchVertical : Return PictureBoxSizeMode.StretchImage
                ' Squeeze is shown as Zoom here, so a picture smaller than the box is enlarged to
                ' fill it; DevExpress's Squeeze shows such a picture at its own size and shrinks
                ' only a picture that is larger than the box.
                Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : Return PictureBoxSizeMode.Zoom
                Case Else : Return PictureBoxSizeMode.Normal
            End Select
        End Function
    End Class

    Public Class RepositoryItemImageEdit
        Inherits RepositoryItemPopupBase

        Private m_SizeMode As PictureSizeMode

        Public Property SizeMode As PictureSizeMode
            Get
                Return m_SizeMode
            End Get
            Set(value As PictureSizeMode)
                m_SizeMode = value
                OnPropertiesChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem

        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property [Step] As Integer = 10
        Public Property ShowTitle As Boolean
        Public Property PercentView As Boolean = True
        Public Property ProgressViewStyle As ProgressViewStyle
        Public Property StartColor As Color = Color.Empty
        Public Property EndColor As Color = Color.Empty
        Public Property FlowAnimationEnabled As Boolean
    End Class

    Public Class RepositoryItemMarqueeProgressBar
        Inherits RepositoryItemProgressBar
        Public Property MarqueeAnimationSpeed As Integer = 100
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 10
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemPopupBase

        Public Property PopupControl As PopupContainerControl
        Public Property ShowPopupCloseButton As Boolean = True
        Public Property CloseOnOuterMouseClick As Boolean = True
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItemPopupBase

        Public Property StoreColorAsInteger As Boolean
        Public Property ColorAlignment As HorzAlignment = HorzAlignment.Near
        Public Property ShowSystemColors As Boolean = True
        Public Property ShowWebColors As Boolean = True
        Public Property ShowCustomColors As Boolean = True
    End Class

    Public Class RepositoryItemColorPickEdit
        Inherits RepositoryItemColorEdit

        Public Property AutomaticColor As Color = Color.Black
        Public Property ShowMoreColorsButton As Boolean = True
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItemPopupBase
        Public Property SeparatorChar As Char = ","c
        Public Property DataSource As Object
        Public Property DisplayMember As String = ""
        Public Property ValueMember As String = ""
    End Class

    Public Class RepositoryItemBreadCrumbEdit
        Inherits RepositoryItemPopupBase
    End Class

    Public Class RepositoryItemRichTextEdit
        Inherits RepositoryItem
    End Class

    Public Class RepositoryItemZoomTrackBar
        Inherits RepositoryItemTrackBar
    End Class

    ' The repository items that a grid, a bar manager or a ribbon keeps for its columns and bar editors.
    Public Class RepositoryItemCollection
        Inherits ObjectModel.Collection(Of RepositoryItem)

        Public Sub AddRange(ByVal items As RepositoryItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As RepositoryItem
            Get
                Return Me.FirstOrDefault(Function(r) r.Name = name)
            End Get
        End Property

        ' A new repository item of the editor named ("CheckEdit", "LookUpEdit" ...).
        Public Overloads Function Add(ByVal editorName As String) As RepositoryItem
            Dim t = GetType(RepositoryItem).Assembly.GetType("DevExpress.XtraEditors.Repository.RepositoryItem" & editorName, False, True)
            If t Is Nothing OrElse Not GetType(RepositoryItem).IsAssignableFrom(t) Then Throw New ArgumentException("Unknown editor: " & editorName)
            Dim item = DirectCast(Activator.CreateInstance(t), RepositoryItem)
            Add(item)
            Return item
        End Function
    End Class

    Public Class PersistentRepository
        Inherits Component

        Public ReadOnly Property Items As New RepositoryItemCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

End Namespace
