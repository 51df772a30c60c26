' Stand-in for DevExpress (DevExpress.XtraEditors: the data editors), see README.
' Each editor holds its EditValue, shows it through the Windows Forms control it stands on,
' takes its settings from Properties (a repository item) and raises EditValueChanged when the value changes.
' Editor events that the product forwards to Properties (EditValueChanged, ButtonClick ...) are forwarded here too.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    Public Class TextEdit
        Inherits TextBox
        Implements IStandInEdit

        Private m_Properties As RepositoryItemTextEdit
        Private m_EditValue As Object
        Protected m_Setting As Boolean

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public Property IsModified As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Init(CreateProperties())
        End Sub

        ' An editor that shows a repository item kept elsewhere (a bar edit item's or a grid column's).
        Friend Sub New(ByVal properties As RepositoryItemTextEdit)
            Init(properties)
        End Sub

        Private Sub Init(ByVal properties As RepositoryItemTextEdit)
            m_Properties = properties
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) ApplyProperties()
            m_Properties.HookControl(Me)
            ApplyProperties()
        End Sub

        Private ReadOnly Property EditProperties As RepositoryItem Implements IStandInEdit.EditProperties
            Get
                Return m_Properties
            End Get
        End Property

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit
        End Function

        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
                m_Properties.RaiseEditValueChanged(sender, e)
            End RaiseEvent
        End Event

        Public Custom Event EditValueChanging As ChangingEventHandler
            AddHandler(value As ChangingEventHandler)
                AddHandler m_Properties.EditValueChanging, value
            End AddHandler
            RemoveHandler(value As ChangingEventHandler)
                RemoveHandler m_Properties.EditValueChanging, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ChangingEventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Overridable Property EditValue As Object Implements IStandInEdit.EditValue
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                Dim old = m_EditValue
                If Not m_Properties.RaiseEditValueChanging(Me, old, value) Then Return
                m_EditValue = value
                m_Setting = True
                Try
                    Text = m_Properties.GetDisplayText(value)
                Finally
                    m_Setting = False
                End Try
                If Not EditorHelper.SameValue(old, value) Then OnEditValueChanged()
            End Set
        End Property

        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return m_Properties.ReadOnly
            End Get
            Set(value As Boolean)
                m_Properties.ReadOnly = value
            End Set
        End Property

        Protected Overridable Sub OnEditValueChanged()
            m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        ' Typing (or setting Text) gives the edit value, as in the product.
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If m_Setting Then Return
            If m_EditValue Is Nothing AndAlso Text = "" Then Return
            If TypeOf m_EditValue Is String AndAlso CStr(m_EditValue) = Text Then Return
            ' Typed text becomes the value without EditValueChanging being raised, so no handler
            ' can cancel it here. DevExpress raises EditValueChanging for typed changes as well as
            ' for code.
            m_EditValue = ValueFromText()
            IsModified = True
            OnEditValueChanged()
        End Sub

        ' The value that typed text gives: a number under a numeric mask (of the type the value had), else the text.
        Private Function ValueFromText() As Object
            ' Only a numeric mask turns typed text into a typed value in this stub. Under a
            ' date-time mask it keeps the text, where DevExpress would give a Date.
            If m_Properties.Mask.MaskType <> DevExpress.XtraEditors.Mask.MaskType.Numeric Then Return Text
            Dim d As Decimal
            Dim clean = Text.Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.CurrencySymbol, "").Replace(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, "").Replace("%", "").Trim()
            If clean = "" Then Return Nothing
            If Not Decimal.TryParse(clean, d) Then Return Text
            If m_EditValue IsNot Nothing AndAlso Not TypeOf m_EditValue Is String AndAlso TypeOf m_EditValue Is IConvertible Then
                Try
                    Return Convert.ChangeType(d, m_EditValue.GetType())
                Catch ex As Exception
                End Try
            End If
            Return d
        End Function

        Protected Overridable Sub ApplyProperties()
            Dim p = m_Properties
            MyBase.ReadOnly = p.ReadOnly
            MaxLength = If(p.MaxLength > 0, p.MaxLength, 32767)
            CharacterCasing = p.CharacterCasing
            If p.PasswordChar <> Nothing Then PasswordChar = p.PasswordChar
            UseSystemPasswordChar = p.UseSystemPasswordChar
            If p.BorderStyle = BorderStyles.NoBorder Then BorderStyle = System.Windows.Forms.BorderStyle.None
            p.Appearance.ApplyTo(Me)
            Select Case p.Appearance.TextOptions.HAlignment
                Case HorzAlignment.Center : TextAlign = HorizontalAlignment.Center
                Case HorzAlignment.Far : TextAlign = HorizontalAlignment.Right
                Case HorzAlignment.Near : TextAlign = HorizontalAlignment.Left
            End Select
        End Sub

        Public Sub Reset()
            EditValue = Nothing
        End Sub

        Public Function CalcBestSize() As Size
            Return PreferredSize
        End Function

        Private m_ErrorText As String = ""
        Private m_ErrorIcon As ErrorProvider

        ' Shown as an error icon beside the editor, with the text as its tip, until set to "".
        Public Property ErrorText As String
            Get
                Return m_ErrorText
            End Get
            Set(value As String)
                m_ErrorText = If(value, "")
                If m_ErrorIcon Is Nothing AndAlso m_ErrorText = "" Then Return
                If m_ErrorIcon Is Nothing Then m_ErrorIcon = New ErrorProvider With {.BlinkStyle = ErrorBlinkStyle.NeverBlink}
                m_ErrorIcon.SetError(Me, m_ErrorText)
            End Set
        End Property

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_ErrorIcon?.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ' A text box with buttons at its side; a click of one raises ButtonClick with that button.
    Public Class ButtonEdit
        Inherits TextEdit

        Public Sub New()
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemButtonEdit)
            MyBase.New(properties)
        End Sub

        ' Made on first use: ApplyProperties runs from the base constructor, before this class's fields are set.
        Private m_ButtonControls As List(Of Button)

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemButtonEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemButtonEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemButtonEdit)
            End Get
        End Property

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        Public Custom Event ButtonPressed As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler Properties.ButtonPressed, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler Properties.ButtonPressed, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        Public Sub PerformClick(ByVal button As EditorButton)
            Properties.RaiseButtonClick(Me, button)
        End Sub

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            If Properties.TextEditStyle <> TextEditStyles.Standard Then DirectCast(Me, TextBox).ReadOnly = True
            RebuildButtons()
        End Sub

        Protected Overridable ReadOnly Property ShowsButtons As Boolean
            Get
                Return True
            End Get
        End Property

        Private Sub RebuildButtons()
            If m_ButtonControls Is Nothing Then m_ButtonControls = New List(Of Button)
            For Each b In m_ButtonControls
                Controls.Remove(b)
                b.Dispose()
            Next
            m_ButtonControls.Clear()
            If Not ShowsButtons Then Return
            For Each eb In Properties.Buttons
                If Not eb.Visible Then Continue For
                Dim button = eb
                Dim b As New Button With {
                    .Text = eb.DisplayText(), .Width = If(eb.Width > 0, eb.Width, 22), .Dock = If(eb.IsLeft, DockStyle.Left, DockStyle.Right),
                    .Enabled = eb.Enabled, .TabStop = False, .Cursor = Cursors.Default, .FlatStyle = FlatStyle.Flat, .Margin = New System.Windows.Forms.Padding(0)}
                If eb.Image IsNot Nothing Then b.Image = eb.Image : b.Text = ""
                If eb.ImageOptions.Image IsNot Nothing Then b.Image = eb.ImageOptions.Image : b.Text = ""
                AddHandler b.Click, Sub(s, e) Properties.RaiseButtonClick(Me, button)
                m_ButtonControls.Add(b)
                Controls.Add(b)
            Next
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            ScrollBars = ScrollBars.Vertical
            AcceptsReturn = True
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemMemoEdit)
            MyBase.New(properties)
            Multiline = True
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property

        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Multiline = True
            AcceptsReturn = Properties.AcceptsReturn
            AcceptsTab = Properties.AcceptsTab
            ScrollBars = Properties.ScrollBars
            WordWrap = Properties.WordWrap
        End Sub
    End Class

    ''' <summary>
    ''' This is an ordinary inline memo box here, with no drop-down. DevExpress edits the text in a
    ''' popup window that opens from a button.
    ''' </summary>
    Public Class MemoExEdit
        Inherits MemoEdit
    End Class

    ' A drop-down on a text box: the popup shows Properties.PopupControl under the editor.
    Public Class PopupContainerEdit
        Inherits ButtonEdit

        Private m_Drop As ToolStripDropDown

        Public Event QueryPopUp As CancelEventHandler
        Public Event Popup As EventHandler
        Public Event Closed As EventHandler

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemPopupContainerEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemPopupContainerEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemPopupContainerEdit)
            End Get
        End Property

        Public Sub New()
            AddHandler Properties.ButtonClick, Sub(s, e) If e.Button.Kind = ButtonPredefines.Combo Then ShowPopup()
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemPopupContainerEdit)
            MyBase.New(properties)
            ' The item is a bar edit item's, shared by the editors of its links: only the clicked one opens.
            AddHandler properties.ButtonClick, Sub(s, e) If s Is Me AndAlso e.Button.Kind = ButtonPredefines.Combo Then ShowPopup()
        End Sub

        Public ReadOnly Property IsPopupOpen As Boolean
            Get
                Return m_Drop IsNot Nothing AndAlso m_Drop.Visible
            End Get
        End Property

        Public Sub ShowPopup()
            Dim pc = Properties.PopupControl
            If pc Is Nothing OrElse IsPopupOpen Then Return
            Dim c As New CancelEventArgs
            RaiseEvent QueryPopUp(Me, c)
            If c.Cancel Then Return
            pc.OwnerEdit = Me
            ' The panel keeps its own size: under Mono a panel's preferred size is 0x0, so an auto-sized host hid it.
            m_Drop = New ToolStripDropDown With {.AutoSize = True}
            m_Drop.Items.Add(New ToolStripControlHost(pc) With {.AutoSize = False, .Size = pc.Size})
            AddHandler m_Drop.Closed, Sub(s, e) RaiseEvent Closed(Me, EventArgs.Empty)
            pc.Visible = True
            m_Drop.Show(Me, New Point(0, Height))
            RaiseEvent Popup(Me, EventArgs.Empty)
        End Sub

        Public Sub ClosePopup()
            If m_Drop IsNot Nothing Then m_Drop.Close()
        End Sub

        Public Sub CancelPopup()
            ClosePopup()
        End Sub
    End Class

    ' A list of items to choose from, or to type in (TextEditStyle Standard).
    Public Class ComboBoxEdit
        Inherits ComboBox
        Implements IStandInEdit

        Private m_Properties As RepositoryItemComboBox
        Private m_EditValue As Object
        Private m_Setting As Boolean

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public Property IsModified As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Init(CreateProperties())
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemComboBox)
            Init(properties)
        End Sub

        Private Sub Init(ByVal properties As RepositoryItemComboBox)
            m_Properties = properties
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) ApplyProperties()
            m_Properties.HookControl(Me)
            ApplyProperties()
        End Sub

        Private ReadOnly Property EditProperties As RepositoryItem Implements IStandInEdit.EditProperties
            Get
                Return m_Properties
            End Get
        End Property

        Protected Overridable Function CreateProperties() As RepositoryItemComboBox
            Return New RepositoryItemComboBox
        End Function

        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler m_Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler m_Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Property EditValue As Object Implements IStandInEdit.EditValue
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                Dim old = m_EditValue
                If Not m_Properties.RaiseEditValueChanging(Me, old, value) Then Return
                m_EditValue = value
                ShowValue()
                If Not EditorHelper.SameValue(old, value) Then m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return m_Properties.ReadOnly
            End Get
            Set(value As Boolean)
                m_Properties.ReadOnly = value
            End Set
        End Property

        Private Sub ShowValue()
            m_Setting = True
            Try
                Dim i = IndexOfValue(m_EditValue)
                If i >= 0 Then
                    SelectedIndex = i
                Else
                    SelectedIndex = -1
                    If DropDownStyle <> ComboBoxStyle.DropDownList Then Text = Convert.ToString(m_EditValue)
                End If
            Finally
                m_Setting = False
            End Try
        End Sub

        Private Function IndexOfValue(ByVal value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) Then Return -1
            Dim i = Items.IndexOf(value)
            If i >= 0 Then Return i
            For j = 0 To Items.Count - 1
                Dim it = Items(j)
                Dim ic = TryCast(it, ImageComboBoxItem)
                If ic IsNot Nothing AndAlso Object.Equals(ic.Value, value) Then Return j
                If Convert.ToString(it) = Convert.ToString(value) Then Return j
            Next
            Return -1
        End Function

        Private Function ValueOf(ByVal item As Object) As Object
            Dim ic = TryCast(item, ImageComboBoxItem)
            Return If(ic IsNot Nothing, ic.Value, item)
        End Function

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If m_Setting OrElse SelectedIndex < 0 Then Return
            SetFromUser(ValueOf(SelectedItem))
        End Sub

        ' An index out of the list selects nothing, as in DevExpress.
        Public Overrides Property SelectedIndex As Integer
            Get
                Return MyBase.SelectedIndex
            End Get
            Set(value As Integer)
                MyBase.SelectedIndex = If(value < -1 OrElse value >= Items.Count, -1, value)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If m_Setting OrElse DropDownStyle = ComboBoxStyle.DropDownList OrElse SelectedIndex >= 0 Then Return
            If m_EditValue Is Nothing AndAlso Text = "" Then Return
            SetFromUser(Text)
        End Sub

        Private Sub SetFromUser(ByVal value As Object)
            If EditorHelper.SameValue(value, m_EditValue) Then Return
            If Not m_Properties.RaiseEditValueChanging(Me, m_EditValue, value) Then
                ShowValue()
                Return
            End If
            m_EditValue = value
            IsModified = True
            m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        ' Read-only: the list does not open and keys change nothing.
        Protected Overrides Sub OnDropDown(e As EventArgs)
            MyBase.OnDropDown(e)
            If m_Properties.ReadOnly Then BeginInvoke(New Action(Sub() DroppedDown = False))
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If m_Properties.ReadOnly AndAlso e.KeyCode <> Keys.Tab Then e.Handled = True : e.SuppressKeyPress = True
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If m_Properties.ReadOnly Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        Private Sub ApplyProperties()
            Dim p = m_Properties
            Dim style = If(p.TextEditStyle = TextEditStyles.Standard AndAlso Not p.ReadOnly, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            If DropDownStyle <> style Then DropDownStyle = style
            If Not Items.Cast(Of Object)().SequenceEqual(p.Items) Then
                m_Setting = True
                Try
                    BeginUpdate()
                    Items.Clear()
                    For Each i In p.Items
                        If i IsNot Nothing Then Items.Add(i)
                    Next
                    EndUpdate()
                Finally
                    m_Setting = False
                End Try
                ShowValue()
            End If
            If p.MaxLength > 0 Then MaxLength = p.MaxLength
            p.Appearance.ApplyTo(Me)
        End Sub

        Public Sub ShowPopup()
            If Not m_Properties.ReadOnly Then DroppedDown = True
        End Sub

        Public Sub ClosePopup()
            DroppedDown = False
        End Sub

        Public Function CalcBestSize() As Size
            Return PreferredSize
        End Function
    End Class

    ''' <summary>
    ''' The items are listed without their images. DevExpress draws each item's image beside its
    ''' text.
    ''' </summary>
    Public Class ImageComboBoxEdit
        Inherits ComboBoxEdit

        Protected Overrides Function CreateProperties() As RepositoryItemComboBox
            Return New RepositoryItemImageComboBox
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemImageComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemImageComboBox)
            End Get
        End Property
    End Class

    ' A value chosen from the rows of Properties.DataSource: EditValue is the row's ValueMember,
    ' the box shows its DisplayMember. Until the user or the code chooses, EditValue stays Nothing.
    ' The drop-down shows a row per record with Properties.Columns, made from the source's fields when none is defined.
    Public Class LookUpEdit
        Inherits ComboBox
        Implements IStandInEdit

        Private m_Properties As RepositoryItemLookUpEdit
        Private m_EditValue As Object
        Private m_Setting As Boolean
        Private m_BoundSource As Object
        Private m_BoundDisplay As String
        Private m_BoundValue As String

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public Property IsModified As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Init(CreateProperties())
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemLookUpEdit)
            Init(properties)
        End Sub

        Private Sub Init(ByVal properties As RepositoryItemLookUpEdit)
            DropDownStyle = ComboBoxStyle.DropDownList
            DrawMode = DrawMode.OwnerDrawFixed
            m_Properties = properties
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) ApplyProperties()
            m_Properties.HookControl(Me)
            ApplyProperties()
        End Sub

        Private ReadOnly Property EditProperties As RepositoryItem Implements IStandInEdit.EditProperties
            Get
                Return m_Properties
            End Get
        End Property

        Protected Overridable Function CreateProperties() As RepositoryItemLookUpEdit
            Return New RepositoryItemLookUpEdit
        End Function

        Public ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        Public Custom Event EditValueChanging As ChangingEventHandler
            AddHandler(value As ChangingEventHandler)
                AddHandler m_Properties.EditValueChanging, value
            End AddHandler
            RemoveHandler(value As ChangingEventHandler)
                RemoveHandler m_Properties.EditValueChanging, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ChangingEventArgs)
            End RaiseEvent
        End Event

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler m_Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler m_Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        Public Custom Event ButtonPressed As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler m_Properties.ButtonPressed, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler m_Properties.ButtonPressed, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        Public Custom Event PopupFilter As PopupFilterEventHandler
            AddHandler(value As PopupFilterEventHandler)
                AddHandler m_Properties.PopupFilter, value
            End AddHandler
            RemoveHandler(value As PopupFilterEventHandler)
                RemoveHandler m_Properties.PopupFilter, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As PopupFilterEventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Property EditValue As Object Implements IStandInEdit.EditValue
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                Dim old = m_EditValue
                If Not m_Properties.RaiseEditValueChanging(Me, old, value) Then Return
                m_EditValue = value
                ShowValue()
                If Not EditorHelper.SameValue(old, value) Then m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Property [ReadOnly] As Boolean
            Get
                Return m_Properties.ReadOnly
            End Get
            Set(value As Boolean)
                m_Properties.ReadOnly = value
            End Set
        End Property

        ' The row of DataSource that EditValue points at (a DataRowView for a table).
        Public Function GetSelectedDataRow() As Object
            Return m_Properties.GetDataSourceRowByKeyValue(m_EditValue)
        End Function

        Public Function GetColumnValue(ByVal fieldName As String) As Object
            Return RepositoryItemLookUpEditBase.GetMember(GetSelectedDataRow(), fieldName)
        End Function

        Public Sub ShowPopup()
            If m_Properties.ReadOnly Then Return
            ' The arguments go to the handlers and are never read back, so a handler cannot narrow
            ' the list here. In DevExpress, a handler's criteria filter the popup's rows.
            m_Properties.RaisePopupFilter(Me, New PopupFilterEventArgs)
            DroppedDown = True
        End Sub

        Public Sub ClosePopup()
            DroppedDown = False
        End Sub

        Public Function CalcBestSize() As Size
            Return PreferredSize
        End Function

        ' Shows the row of EditValue (or none).
        Private Sub ShowValue()
            m_Setting = True
            Try
                Dim index = -1
                If DataSource IsNot Nothing AndAlso m_EditValue IsNot Nothing AndAlso Not IsDBNull(m_EditValue) Then
                    Dim row = m_Properties.GetDataSourceRowByKeyValue(m_EditValue)
                    If row IsNot Nothing Then index = Items.IndexOf(row)
                    If index < 0 AndAlso row IsNot Nothing Then
                        For i = 0 To Items.Count - 1
                            If Object.Equals(RepositoryItemLookUpEditBase.GetMember(Items(i), m_Properties.ValueMember), RepositoryItemLookUpEditBase.GetMember(row, m_Properties.ValueMember)) Then index = i : Exit For
                        Next
                    End If
                End If
                If index < Items.Count Then SelectedIndex = index
                If index < 0 Then SelectedIndex = -1
            Catch ex As ArgumentException
            Finally
                m_Setting = False
            End Try
        End Sub

        Private Sub ApplyProperties()
            Dim p = m_Properties
            If p.DataSource IsNot m_BoundSource OrElse p.DisplayMember <> m_BoundDisplay OrElse p.ValueMember <> m_BoundValue Then
                m_BoundSource = p.DataSource
                m_BoundDisplay = p.DisplayMember
                m_BoundValue = p.ValueMember
                m_Setting = True
                Try
                    DataSource = Nothing
                    DisplayMember = ""
                    ValueMember = ""
                    If p.DataSource IsNot Nothing Then
                        Try
                            ' A plain collection (an ICollection of the code's) is listed as it enumerates; a list is
                            ' listed through a BindingSource of its own, so lookups over one list choose apart, with
                            ' its view's filter (a DataTable's DefaultView RowFilter), which Mono's BindingSource empties.
                            Dim Filter = TryCast(ListBindingHelper.GetList(p.DataSource), IBindingListView)?.Filter
                            DataSource = If(TypeOf p.DataSource Is IList OrElse TypeOf p.DataSource Is IListSource, New BindingSource(p.DataSource, "") With {.Filter = Filter},
                                            If(Not TypeOf p.DataSource Is IEnumerable, p.DataSource, CType(p.DataSource, IEnumerable).Cast(Of Object)().ToList()))
                            DisplayMember = p.DisplayMember
                        Catch ex As ArgumentException
                        End Try
                    End If
                Finally
                    m_Setting = False
                End Try
                ShowValue()
            End If
            p.Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnBindingContextChanged(e As EventArgs)
            m_Setting = True
            Try
                MyBase.OnBindingContextChanged(e)
            Finally
                m_Setting = False
            End Try
            ShowValue()
        End Sub

        Protected Overrides Sub OnDataSourceChanged(e As EventArgs)
            m_Setting = True
            Try
                MyBase.OnDataSourceChanged(e)
            Finally
                m_Setting = False
            End Try
        End Sub

        ' Mono's list control moves its position by itself to its list's (on a binding context, a filter,
        ' a first row): the lookup's value is what the user picks or the code sets, so its list only follows it.
        Protected Overrides ReadOnly Property AllowSelection As Boolean
            Get
                Return False
            End Get
        End Property

        ' A list refilled (filtered) shows the value again, or none if the list no longer holds it.
        Protected Overrides Sub SetItemsCore(items As IList)
            Dim Setting = m_Setting
            m_Setting = True
            Try
                MyBase.SetItemsCore(items)
            Finally
                m_Setting = Setting
            End Try
            If Not Setting Then ShowValue()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If m_Setting OrElse SelectedIndex < 0 Then Return
            Dim value = RepositoryItemLookUpEditBase.GetMember(SelectedItem, m_Properties.ValueMember)
            If EditorHelper.SameValue(value, m_EditValue) Then Return
            If Not m_Properties.RaiseEditValueChanging(Me, m_EditValue, value) Then
                ShowValue()
                Return
            End If
            m_EditValue = value
            IsModified = True
            m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        ' A list opened with no columns defined takes the source's fields, as DevExpress does.
        Protected Overrides Sub OnDropDown(e As EventArgs)
            If m_Properties.Columns.Count = 0 Then m_Properties.PopulateColumns()
            MyBase.OnDropDown(e)
            If m_Properties.ReadOnly Then BeginInvoke(New Action(Sub() DroppedDown = False))
        End Sub

        ' The box draws the row's DisplayMember; the drop-down its columns, each in a share of the row as wide as the column.
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            e.DrawBackground()
            If e.Index >= 0 AndAlso e.Index < Items.Count Then
                Dim columns = m_Properties.Columns.Where(Function(c) c.Visible).ToList()
                If (e.State And DrawItemState.ComboBoxEdit) <> 0 OrElse columns.Count = 0 Then
                    TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), e.Font, e.Bounds, e.ForeColor, TextFormatFlags.VerticalCenter)
                Else
                    Dim x = e.Bounds.X, total = Math.Max(1, columns.Sum(Function(c) c.Width))
                    For Each c In columns
                        Dim w = e.Bounds.Width * c.Width \ total
                        TextRenderer.DrawText(e.Graphics, Convert.ToString(RepositoryItemLookUpEditBase.GetMember(Items(e.Index), c.FieldName)), e.Font, New Rectangle(x, e.Bounds.Y, w, e.Bounds.Height), e.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                        x += w
                    Next
                End If
            End If
            MyBase.OnDrawItem(e)
        End Sub

        ' Keys: read-only takes none; Delete asks the editor's Delete button, if it has one.
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If m_Properties.ReadOnly AndAlso e.KeyCode <> Keys.Tab Then
                e.Handled = True
                e.SuppressKeyPress = True
            ElseIf e.KeyCode = Keys.Delete Then
                Dim del = m_Properties.Buttons.FirstOrDefault(Function(b) b.Visible AndAlso b.Kind = ButtonPredefines.Delete)
                If del IsNot Nothing Then m_Properties.RaiseButtonClick(Me, del) : e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If m_Properties.ReadOnly Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>
    ''' The drop-down here is the plain lookup list drawn by LookUpEdit. It has no grid view with
    ''' sorting, grouping or a filter row, unlike DevExpress.
    ''' </summary>
    Public Class GridLookUpEdit
        Inherits LookUpEdit
    End Class

    ''' <summary>
    ''' The drop-down here is the plain lookup list, with no search box above the rows. DevExpress
    ''' filters its rows as the user types in a search panel.
    ''' </summary>
    Public Class SearchLookUpEdit
        Inherits LookUpEdit
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Implements IStandInEdit

        Private m_Properties As RepositoryItemCheckEdit
        Private m_ShownCaption As String

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Me.New(New RepositoryItemCheckEdit)
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemCheckEdit)
            m_Properties = properties
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) ApplyProperties()
            m_Properties.HookControl(Me)
            ApplyProperties()
        End Sub

        Private ReadOnly Property EditProperties As RepositoryItem Implements IStandInEdit.EditProperties
            Get
                Return m_Properties
            End Get
        End Property

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Property EditValue As Object Implements IStandInEdit.EditValue
            Get
                ' There are only two states here. The box is never grayed, so neither AllowGrayed
                ' nor ValueGrayed has any effect, unlike DevExpress's three-state check editor.
                Return If(Checked, m_Properties.ValueChecked, m_Properties.ValueUnchecked)
            End Get
            Set(value As Object)
                ' Setting the value raises no EditValueChanging here, so a handler cannot cancel
                ' it. DevExpress raises EditValueChanging before a check editor's value changes.
                Checked = IsCheckedValue(value)
            End Set
        End Property

        Private Function IsCheckedValue(ByVal value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If Object.Equals(value, m_Properties.ValueChecked) Then Return True
            If Object.Equals(value, m_Properties.ValueUnchecked) Then Return False
            Try
                Return CBool(value)
            Catch ex As InvalidCastException
                Return False
            End Try
        End Function

        Public Property [ReadOnly] As Boolean
            Get
                Return m_Properties.ReadOnly
            End Get
            Set(value As Boolean)
                m_Properties.ReadOnly = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ApplyProperties()
            Dim p = m_Properties
            AutoCheck = Not p.ReadOnly
            If p.Caption <> m_ShownCaption Then
                m_ShownCaption = p.Caption
                Text = p.Caption
            End If
            Select Case p.GlyphAlignment
                Case HorzAlignment.Far : CheckAlign = ContentAlignment.MiddleRight
                Case HorzAlignment.Center : CheckAlign = ContentAlignment.MiddleCenter
                Case Else : CheckAlign = ContentAlignment.MiddleLeft
            End Select
            p.Appearance.ApplyTo(Me)
        End Sub
    End Class

    ''' <summary>
    ''' This is drawn as an ordinary check box, not as a sliding switch as in DevExpress.
    ''' </summary>
    Public Class ToggleSwitch
        Inherits CheckEdit
        Public ReadOnly Property IsOn As Boolean
            Get
                Return Checked
            End Get
        End Property
    End Class

    ' A number with up/down buttons; without MinValue and MaxValue it has no limits.
    Public Class SpinEdit
        Inherits NumericUpDown
        Implements IStandInEdit

        Private m_Properties As RepositoryItemSpinEdit
        Private m_EditValue As Object = 0D
        Private m_Setting As Boolean

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Me.New(New RepositoryItemSpinEdit)
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemSpinEdit)
            m_Properties = properties
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) ApplyProperties()
            m_Properties.HookControl(Me)
            ApplyProperties()
        End Sub

        Private ReadOnly Property EditProperties As RepositoryItem Implements IStandInEdit.EditProperties
            Get
                Return m_Properties
            End Get
        End Property

        Public ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Property EditValue As Object Implements IStandInEdit.EditValue
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                ' No EditValueChanging is raised before the value is stored, so a handler cannot
                ' refuse it here. DevExpress raises it before the value changes.
                Dim old = m_EditValue
                m_EditValue = value
                m_Setting = True
                Try
                    Dim d As Decimal = 0D
                    If value IsNot Nothing AndAlso Not IsDBNull(value) Then
                        Try
                            d = Convert.ToDecimal(value)
                        Catch ex As Exception
                        End Try
                    End If
                    MyBase.Value = Math.Max(Minimum, Math.Min(Maximum, d))
                Finally
                    m_Setting = False
                End Try
                If Not EditorHelper.SameValue(old, value) Then m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Shadows Property Value As Decimal
            Get
                Return MyBase.Value
            End Get
            Set(value As Decimal)
                EditValue = value
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            If m_Setting Then Return
            m_EditValue = MyBase.Value
            m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub ApplyProperties()
            Dim p = m_Properties
            m_Setting = True
            Try
                ' When neither limit is set, the box stops at plus or minus 1,000,000,000,000,
                ' because NumericUpDown always has a Minimum and a Maximum. DevExpress applies no
                ' limit at all in this case.
                If p.MinValue = 0D AndAlso p.MaxValue = 0D Then
                    Minimum = -1000000000000D
                    Maximum = 1000000000000D
                Else
                    Minimum = p.MinValue
                    Maximum = Math.Max(p.MinValue, p.MaxValue)
                End If
                Dim places = 0
                Dim m = System.Text.RegularExpressions.Regex.Match(If(p.Mask.EditMask, ""), "^[nNfFcC](\d+)$")
                If m.Success Then
                    places = CInt(m.Groups(1).Value)
                ElseIf p.IsFloatValue AndAlso p.Mask.EditMask <> "" AndAlso p.Mask.EditMask.Contains(".") Then
                    places = p.Mask.EditMask.Length - p.Mask.EditMask.IndexOf("."c) - 1
                ElseIf p.IsFloatValue Then
                    places = 2
                End If
                DecimalPlaces = Math.Min(places, 10)
                Increment = p.Increment
                MyBase.ReadOnly = p.ReadOnly
                InterceptArrowKeys = Not p.ReadOnly
            Finally
                m_Setting = False
            End Try
            p.Appearance.ApplyTo(Me)
        End Sub
    End Class

    ''' <summary>
    ''' This is a plain spin box here, with no drop-down calculator as DevExpress has.
    ''' </summary>
    Public Class CalcEdit
        Inherits SpinEdit
    End Class

    ' A date picker whose EditValue may be empty (Nothing): then it shows no date.
    Public Class DateEdit
        Inherits DateTimePicker
        Implements IStandInEdit

        Private m_Properties As RepositoryItemDateEdit
        Private m_EditValue As Object
        Private m_Setting As Boolean

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""
        Public Property EnterMoveNextControl As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Sub New()
            Me.New(New RepositoryItemDateEdit)
        End Sub

        Friend Sub New(ByVal properties As RepositoryItemDateEdit)
            m_Properties = properties
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) ApplyFormat()
            m_Properties.HookControl(Me)
            ApplyFormat()
        End Sub

        Private ReadOnly Property EditProperties As RepositoryItem Implements IStandInEdit.EditProperties
            Get
                Return m_Properties
            End Get
        End Property

        Public ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler m_Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler m_Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Property EditValue As Object Implements IStandInEdit.EditValue
            Get
                Return m_EditValue
            End Get
            Set(value As Object)
                ' No EditValueChanging is raised here, so the change cannot be cancelled.
                ' DevExpress raises that event before a date editor's value changes.
                Dim old = m_EditValue
                If value IsNot Nothing AndAlso Not IsDBNull(value) AndAlso Not TypeOf value Is Date Then
                    Dim d As Date
                    value = If(Date.TryParse(Convert.ToString(value), d), CObj(d), Nothing)
                End If
                If IsDBNull(value) Then value = Nothing
                m_EditValue = value
                ShowValue()
                If Not EditorHelper.SameValue(old, value) Then m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' The date shown, or Date.MinValue when empty.
        Public Property DateTime As Date
            Get
                Return If(m_EditValue Is Nothing, Date.MinValue, CDate(m_EditValue))
            End Get
            Set(value As Date)
                EditValue = If(value = Date.MinValue, Nothing, CObj(value))
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return m_Properties.ReadOnly
            End Get
            Set(value As Boolean)
                m_Properties.ReadOnly = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(m_EditValue Is Nothing, "", MyBase.Text)
            End Get
            Set(value As String)
                If m_Setting Then
                    MyBase.Text = value
                Else
                    EditValue = If(String.IsNullOrWhiteSpace(value), Nothing, CObj(value))
                End If
            End Set
        End Property

        Private Sub ShowValue()
            m_Setting = True
            Try
                If m_EditValue Is Nothing Then
                    Format = DateTimePickerFormat.Custom
                    CustomFormat = " "
                Else
                    Dim d = CDate(m_EditValue)
                    If d < MinDate Then d = MinDate
                    If d > MaxDate Then d = MaxDate
                    Value = d
                    ApplyFormat()
                End If
            Finally
                m_Setting = False
            End Try
        End Sub

        Private Sub ApplyFormat()
            Dim f = m_Properties.DisplayFormat.FormatString
            If String.IsNullOrEmpty(f) Then f = m_Properties.Mask.EditMask
            If f IsNot Nothing AndAlso f.StartsWith("{0:") AndAlso f.EndsWith("}") Then f = f.Substring(3, f.Length - 4)
            Dim wasSetting = m_Setting
            m_Setting = True
            Try
                If m_EditValue Is Nothing Then
                    Format = DateTimePickerFormat.Custom
                    CustomFormat = " "
                ElseIf String.IsNullOrEmpty(f) OrElse f = "d" Then
                    Format = DateTimePickerFormat.Short
                ElseIf f = "D" Then
                    Format = DateTimePickerFormat.Long
                ElseIf f = "t" OrElse f = "T" Then
                    Format = DateTimePickerFormat.Time
                ElseIf f.Length = 1 Then
                    Format = DateTimePickerFormat.Custom
                    CustomFormat = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " " & Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
                Else
                    Format = DateTimePickerFormat.Custom
                    CustomFormat = f
                End If
                If m_Properties.MinValue > MinimumDateTime AndAlso m_Properties.MinValue < MaxDate Then MinDate = m_Properties.MinValue
                If m_Properties.MaxValue > MinDate Then MaxDate = m_Properties.MaxValue
            Finally
                m_Setting = wasSetting
            End Try
            m_Properties.Appearance.ApplyTo(Me)
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            If m_Setting Then Return
            If m_Properties.ReadOnly Then
                ShowValue()
                Return
            End If
            Dim old = m_EditValue
            m_EditValue = Value
            ApplyFormat()
            If Not EditorHelper.SameValue(old, m_EditValue) Then m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnDropDown(eventargs As EventArgs)
            MyBase.OnDropDown(eventargs)
            If m_EditValue Is Nothing AndAlso Not m_Properties.ReadOnly Then
                m_Setting = True
                Value = Date.Today
                m_Setting = False
            End If
        End Sub

        ' Delete empties the date, as in the product.
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If Not m_Properties.ReadOnly AndAlso (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) AndAlso e.Control Then EditValue = Nothing
            MyBase.OnKeyDown(e)
        End Sub

        ''' <summary>
        ''' Both ShowPopup and ClosePopup do nothing in this stub. DevExpress opens and closes the
        ''' editor's calendar drop-down with them.
        ''' </summary>
        Public Sub ShowPopup()
        End Sub

        Public Sub ClosePopup()
        End Sub
    End Class

    Public Class TimeEdit
        Inherits DateTimePicker

        Private ReadOnly m_Properties As New RepositoryItemTimeEdit
        Private m_Setting As Boolean

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""

        Public Sub New()
            Format = DateTimePickerFormat.Time
            ShowUpDown = True
            ' Settings in Properties, such as ReadOnly or a mask, are never applied to the picker.
            ' This line only reassigns Enabled to itself.
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) Enabled = Enabled
            m_Properties.HookControl(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemTimeEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        Public Property Time As Date
            Get
                Return Value
            End Get
            Set(value As Date)
                Me.Value = If(value < MinDate, MinDate, value)
            End Set
        End Property

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                ' Nothing and DBNull are ignored, so the old time stays shown. In DevExpress, a
                ' null EditValue empties the editor.
                If value Is Nothing OrElse IsDBNull(value) Then Return
                If TypeOf value Is TimeSpan Then
                    Time = Date.Today.Add(CType(value, TimeSpan))
                Else
                    Dim d As Date
                    If Date.TryParse(Convert.ToString(value), d) Then Time = d
                End If
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            ' In read-only mode, the user can still change the time in the picker here; only the
            ' change events are withheld. A read-only DevExpress editor refuses the edit itself.
            If m_Properties.ReadOnly AndAlso Not m_Setting Then Return
            MyBase.OnValueChanged(e)
            m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
        End Sub
    End Class

    ' Radio buttons made from Properties.Items; EditValue is the chosen item's Value.
    Public Class RadioGroup
        Inherits Panel

        Private ReadOnly m_Properties As New RepositoryItemRadioGroup
        Private ReadOnly m_Buttons As New List(Of RadioButton)
        Private m_SelectedIndex As Integer = -1
        Private m_Setting As Boolean

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            AddHandler m_Properties.PropertiesChanged, Sub(s, e) BuildButtons()
            m_Properties.HookControl(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemRadioGroup
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        Public Property SelectedIndex As Integer
            Get
                Return m_SelectedIndex
            End Get
            Set(value As Integer)
                If value < -1 OrElse value >= m_Properties.Items.Count Then value = -1
                If value = m_SelectedIndex Then Return
                m_SelectedIndex = value
                m_Setting = True
                For i = 0 To m_Buttons.Count - 1
                    m_Buttons(i).Checked = i = value
                Next
                m_Setting = False
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return If(m_SelectedIndex >= 0 AndAlso m_SelectedIndex < m_Properties.Items.Count, m_Properties.Items(m_SelectedIndex).Value, Nothing)
            End Get
            Set(value As Object)
                SelectedIndex = m_Properties.Items.GetItemIndexByValue(value)
            End Set
        End Property

        Private Sub BuildButtons()
            For Each b In m_Buttons
                Controls.Remove(b)
                b.Dispose()
            Next
            m_Buttons.Clear()
            Dim items = m_Properties.Items
            If items.Count = 0 Then Return
            ' One column (Columns = 0 on a tall box), else the columns asked for, or one row.
            Dim cols = If(m_Properties.Columns > 0, m_Properties.Columns, If(Height >= items.Count * 22, 1, items.Count))
            Dim rows = CInt(Math.Ceiling(items.Count / cols))
            Dim w = Math.Max(40, (Width - 8) \ cols)
            Dim h = Math.Max(20, (Height - 4) \ Math.Max(1, rows))
            For i = 0 To items.Count - 1
                Dim index = i
                Dim b As New RadioButton With {.Text = items(i).Description, .Enabled = items(i).Enabled AndAlso Not m_Properties.ReadOnly,
                    .Location = New Point(4 + (i Mod cols) * w, 2 + (i \ cols) * h), .Size = New Size(w - 4, Math.Min(h, 24)), .Checked = i = m_SelectedIndex, .AutoCheck = Not m_Properties.ReadOnly}
                AddHandler b.CheckedChanged, Sub(s, e)
                                                 If Not m_Setting AndAlso DirectCast(s, RadioButton).Checked Then SelectedIndex = index
                                             End Sub
                m_Buttons.Add(b)
                Controls.Add(b)
            Next
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            If m_Buttons.Count > 0 Then BuildButtons()
        End Sub
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Property StyleController As IStyleController
        Public Property SuperTip As SuperToolTip
        Public Property MenuManager As IDXMenuManager
        ''' <summary>
        ''' This Appearance is never applied to the list, so its font and colours have no effect in
        ''' this stub.
        ''' </summary>
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Public Property StyleController As IStyleController
        Public Property SuperTip As SuperToolTip
        Public Property CheckStyle As CheckStyles
        Public Property CheckMode As CheckMode

        ' Raised once the item shows its new state (the Windows Forms event comes before).
        Public Shadows Event ItemCheck As DevExpress.XtraEditors.Controls.ItemCheckEventHandler

        Public Sub New()
            CheckOnClick = True
        End Sub

        Private m_Checking As Boolean

        Protected Overrides Sub OnItemCheck(ice As System.Windows.Forms.ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If m_Checking OrElse m_SettingAll Then Return
            Dim e As New DevExpress.XtraEditors.Controls.ItemCheckEventArgs(ice.Index, ice.NewValue)
            If IsHandleCreated Then
                BeginInvoke(New Action(Sub() RaiseEvent ItemCheck(Me, e)))
            Else
                RaiseEvent ItemCheck(Me, e)
            End If
        End Sub

        ' A check set by code raises ItemCheck at once, after the item shows it (a handler's own checks
        ' run inside it), as DevExpress does.
        Public Shadows Sub SetItemChecked(ByVal index As Integer, ByVal value As Boolean)
            SetItemCheckState(index, If(value, CheckState.Checked, CheckState.Unchecked))
        End Sub

        Public Shadows Sub SetItemCheckState(ByVal index As Integer, ByVal value As CheckState)
            Dim old = GetItemCheckState(index)
            m_Checking = True
            Try
                MyBase.SetItemCheckState(index, value)
            Finally
                m_Checking = False
            End Try
            If GetItemCheckState(index) <> old Then RaiseEvent ItemCheck(Me, New DevExpress.XtraEditors.Controls.ItemCheckEventArgs(index, GetItemCheckState(index)))
        End Sub

        Public ReadOnly Property CheckedItemsCount As Integer
            Get
                Return CheckedItems.Count
            End Get
        End Property

        ' Checks or unchecks every item at once, raising neither ItemChecking nor ItemCheck, as the product does.
        Public Sub CheckAll()
            SetAll(CheckState.Checked)
        End Sub

        Public Sub UnCheckAll()
            SetAll(CheckState.Unchecked)
        End Sub

        Protected m_SettingAll As Boolean

        Private Sub SetAll(ByVal value As CheckState)
            WithoutItemEvents(Sub()
                                  For i = 0 To Items.Count - 1
                                      MyBase.SetItemCheckState(i, value)
                                  Next
                              End Sub)
        End Sub

        ' Runs work that sets the list's checks itself, with m_SettingAll up so that no item event is raised.
        Protected Sub WithoutItemEvents(ByVal work As Action)
            m_SettingAll = True
            Try
                work()
            Finally
                m_SettingAll = False
            End Try
        End Sub

        Public Sub CheckSelectedItems()
            For Each i As Integer In SelectedIndices
                SetItemChecked(i, True)
            Next
        End Sub

        Public Function GetItemValue(ByVal index As Integer) As Object
            Dim item = Items(index)
            Dim c = TryCast(item, CheckedListBoxItem)
            Return If(c IsNot Nothing, c.Value, item)
        End Function

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Shows an image (or the bytes of one) as its EditValue.
    Public Class PictureEdit
        Inherits PictureBox

        Private ReadOnly m_Properties As New RepositoryItemPictureEdit
        Private m_EditValue As Object

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip
        Public Property ToolTip As String = ""

        Public Sub New()
            AddHandler m_Properties.PropertiesChanged, Sub(s, e)
                                                           SizeMode = m_Properties.PictureBoxMode()
                                                           m_Properties.Appearance.ApplyTo(Me)
                                                           If m_Properties.BorderStyle = BorderStyles.NoBorder Then BorderStyle = System.Windows.Forms.BorderStyle.None
                                                       End Sub
            m_Properties.HookControl(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemPictureEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return If(m_EditValue, Image)
            End Get
            Set(value As Object)
                ' EditValueChanged is raised on every set, even when the same value is set again.
                ' DevExpress raises it only when the value actually changes.
                m_EditValue = value
                Image = EditorImage.FromValue(value)
                m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub LoadImage()
            Using d As New OpenFileDialog With {.Filter = "Images|*.bmp;*.jpg;*.jpeg;*.png;*.gif|*.*|*.*"}
                If d.ShowDialog() = DialogResult.OK Then EditValue = Image.FromFile(d.FileName)
            End Using
        End Sub
    End Class

    Public Class ImageEdit
        Inherits PictureBox

        Private ReadOnly m_Properties As New RepositoryItemImageEdit

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager
        Public Property SuperTip As SuperToolTip

        Public Sub New()
            AddHandler m_Properties.PropertiesChanged, Sub(s, e)
                                                           Select Case m_Properties.SizeMode
                                                               Case PictureSizeMode.Stretch : SizeMode = PictureBoxSizeMode.StretchImage
                                                               Case PictureSizeMode.Zoom, PictureSizeMode.Squeeze : SizeMode = PictureBoxSizeMode.Zoom
                                                               Case Else : SizeMode = PictureBoxSizeMode.Normal
                                                           End Select
                                                       End Sub
            m_Properties.HookControl(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemImageEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event ButtonClick As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler m_Properties.ButtonClick, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler m_Properties.ButtonClick, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        Public Custom Event ButtonPressed As ButtonPressedEventHandler
            AddHandler(value As ButtonPressedEventHandler)
                AddHandler m_Properties.ButtonPressed, value
            End AddHandler
            RemoveHandler(value As ButtonPressedEventHandler)
                RemoveHandler m_Properties.ButtonPressed, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As ButtonPressedEventArgs)
            End RaiseEvent
        End Event

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                Image = EditorImage.FromValue(value)
            End Set
        End Property

        ' A click asks the editor's first button, as a click of the product's drop-down button does.
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Dim b = m_Properties.Buttons.FirstOrDefault(Function(x) x.Visible)
            If b IsNot Nothing Then m_Properties.RaiseButtonClick(Me, b)
        End Sub
    End Class

    ' An editor of this stand-in: its value and the repository item it shows.
    Friend Interface IStandInEdit
        Property EditValue As Object
        ReadOnly Property EditProperties As RepositoryItem
    End Interface

    ' The editor that shows a repository item kept elsewhere (a bar edit item's, a grid column's).
    Friend Module EditorFactory
        Public Function Create(ByVal item As RepositoryItem) As Control
            If TypeOf item Is RepositoryItemLookUpEdit Then Return New LookUpEdit(DirectCast(item, RepositoryItemLookUpEdit))
            If TypeOf item Is RepositoryItemComboBox Then Return New ComboBoxEdit(DirectCast(item, RepositoryItemComboBox))
            If TypeOf item Is RepositoryItemDateEdit Then Return New DateEdit(DirectCast(item, RepositoryItemDateEdit))
            If TypeOf item Is RepositoryItemSpinEdit Then Return New SpinEdit(DirectCast(item, RepositoryItemSpinEdit))
            If TypeOf item Is RepositoryItemCheckEdit Then Return New CheckEdit(DirectCast(item, RepositoryItemCheckEdit))
            If TypeOf item Is RepositoryItemMemoEdit Then Return New MemoEdit(DirectCast(item, RepositoryItemMemoEdit))
            If TypeOf item Is RepositoryItemPopupContainerEdit Then Return New PopupContainerEdit(DirectCast(item, RepositoryItemPopupContainerEdit))
            If TypeOf item Is RepositoryItemButtonEdit Then Return New ButtonEdit(DirectCast(item, RepositoryItemButtonEdit))
            If TypeOf item Is RepositoryItemTextEdit Then Return New TextEdit(DirectCast(item, RepositoryItemTextEdit))
            If TypeOf item Is RepositoryItemProgressBar Then
                Dim p = DirectCast(item, RepositoryItemProgressBar)
                Return New ProgressBar With {.Minimum = p.Minimum, .Maximum = Math.Max(p.Minimum, p.Maximum), .Step = p.Step}
            End If
            Return New TextEdit
        End Function

        Public Function GetValue(ByVal editor As Control) As Object
            Dim e = TryCast(editor, IStandInEdit)
            If e IsNot Nothing Then Return e.EditValue
            Dim pb = TryCast(editor, ProgressBar)
            If pb IsNot Nothing Then Return pb.Value
            Return editor?.Text
        End Function

        Public Sub SetValue(ByVal editor As Control, ByVal value As Object)
            Dim e = TryCast(editor, IStandInEdit)
            If e IsNot Nothing Then
                e.EditValue = value
                Return
            End If
            Dim pb = TryCast(editor, ProgressBar)
            If pb IsNot Nothing Then
                Dim v As Integer
                If value IsNot Nothing AndAlso Integer.TryParse(Convert.ToString(value), v) Then pb.Value = Math.Max(pb.Minimum, Math.Min(pb.Maximum, v))
                Return
            End If
            If editor IsNot Nothing Then editor.Text = Convert.ToString(value)
        End Sub
    End Module

    Friend Module EditorImage
        ' An image from an edit value: an Image, or the bytes of one.
        Public Function FromValue(ByVal value As Object) As Image
            If value Is Nothing OrElse IsDBNull(value) Then Return Nothing
            Dim img = TryCast(value, Image)
            If img IsNot Nothing Then Return img
            Dim bytes = TryCast(value, Byte())
            If bytes IsNot Nothing AndAlso bytes.Length > 0 Then
                Try
                    Return Image.FromStream(New IO.MemoryStream(bytes))
                Catch ex As ArgumentException
                End Try
            End If
            Return Nothing
        End Function
    End Module

    ' A colour chosen in the colour dialog; the box shows it.
    Public Class ColorPickEdit
        Inherits Panel

        Private ReadOnly m_Properties As New RepositoryItemColorPickEdit
        Private m_Color As Color = Color.Empty

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager

        Public Event ColorChanged As EventHandler

        Public Sub New()
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Height = 20
            m_Properties.HookControl(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemColorPickEdit
            Get
                Return m_Properties
            End Get
        End Property

        Public Custom Event EditValueChanged As EventHandler
            AddHandler(value As EventHandler)
                AddHandler m_Properties.EditValueChanged, value
            End AddHandler
            RemoveHandler(value As EventHandler)
                RemoveHandler m_Properties.EditValueChanged, value
            End RemoveHandler
            RaiseEvent(sender As Object, e As EventArgs)
            End RaiseEvent
        End Event

        Public Property Color As Color
            Get
                Return m_Color
            End Get
            Set(value As Color)
                If value = m_Color Then Return
                m_Color = value
                BackColor = If(value.IsEmpty, SystemColors.Window, value)
                RaiseEvent ColorChanged(Me, EventArgs.Empty)
                m_Properties.RaiseEditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                If m_Properties.StoreColorAsInteger Then Return m_Color.ToArgb()
                Return m_Color
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then
                    Color = Color.Empty
                ElseIf TypeOf value Is Color Then
                    Color = CType(value, Color)
                Else
                    Try
                        Color = Color.FromArgb(Convert.ToInt32(value))
                    Catch ex As Exception
                        Color = Color.Empty
                    End Try
                End If
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If m_Properties.ReadOnly Then Return
            Using d As New ColorDialog With {.Color = If(m_Color.IsEmpty, m_Properties.AutomaticColor, m_Color)}
                If d.ShowDialog(FindForm()) = DialogResult.OK Then Color = d.Color
            End Using
        End Sub
    End Class

    Public Class ColorEdit
        Inherits ColorPickEdit
    End Class

    Public Class ProgressBarControl
        Inherits ProgressBar

        Private ReadOnly m_Properties As New RepositoryItemProgressBar

        Public Property StyleController As IStyleController
        Public Property MenuManager As IDXMenuManager

        Public Sub New()
            AddHandler m_Properties.PropertiesChanged, Sub(s, e)
                                                           Minimum = m_Properties.Minimum
                                                           Maximum = Math.Max(m_Properties.Minimum, m_Properties.Maximum)
                                                           [Step] = m_Properties.Step
                                                       End Sub
        End Sub

        Public ReadOnly Property Properties As RepositoryItemProgressBar
            Get
                Return m_Properties
            End Get
        End Property

        Public Property Position As Integer
            Get
                Return Value
            End Get
            Set(value As Integer)
                Me.Value = Math.Max(Minimum, Math.Min(Maximum, value))
            End Set
        End Property

        <Bindable(True)>
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) Then Position = Minimum Else Position = Convert.ToInt32(value)
            End Set
        End Property
    End Class

    Public Class MarqueeProgressBarControl
        Inherits ProgressBar

        Public Property StyleController As IStyleController

        Public Sub New()
            Style = ProgressBarStyle.Marquee
        End Sub

        Public ReadOnly Property Properties As New RepositoryItemMarqueeProgressBar
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Calendar

    Public Class DisableCalendarDateEventArgs
        Inherits EventArgs
        Public Sub New(ByVal [date] As Date)
            Me.Date = [date]
        End Sub
        Public ReadOnly Property [Date] As Date
        Public Property IsDisabled As Boolean
    End Class

    Public Delegate Sub DisableCalendarDateEventHandler(sender As Object, e As DisableCalendarDateEventArgs)

End Namespace

Namespace DevExpress.XtraEditors.DXErrorProvider

    Public Enum ErrorType
        None = 0
        [Default] = 1
        Information = 2
        Warning = 3
        Critical = 4
        User1 = 5
        User2 = 6
        User3 = 7
        User4 = 8
        User5 = 9
        User6 = 10
        User7 = 11
        User8 = 12
        User9 = 13
    End Enum

    Public Enum CompareControlOperator
        None = 0
        Equals = 1
        NotEquals = 2
        Less = 3
        Greater = 4
        GreaterOrEqual = 5
        LessOrEqual = 6
    End Enum

    Public Enum ConditionOperator
        None = 0
        Equals = 1
        NotEquals = 2
        Between = 3
        NotBetween = 4
        Less = 5
        Greater = 6
        GreaterOrEqual = 7
        LessOrEqual = 8
        BeginsWith = 9
        EndsWith = 10
        Contains = 11
        NotContains = 12
        [Like] = 13
        NotLike = 14
        IsBlank = 15
        IsNotBlank = 16
        AnyOf = 17
        NotAnyOf = 18
    End Enum

    Public Class DXErrorProvider
        Inherits ErrorProvider

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            MyBase.New(container)
        End Sub

        Public Sub New(ByVal parentControl As ContainerControl)
            MyBase.New(parentControl)
        End Sub

        ''' <summary>
        ''' The error type is ignored, so every type shows the same standard error icon. DevExpress
        ''' shows a different icon for each ErrorType.
        ''' </summary>
        Public Overloads Sub SetError(ByVal control As Control, ByVal errorText As String, ByVal errorType As ErrorType)
            SetError(control, errorText)
        End Sub

        ''' <summary>
        ''' This always gives False here, even while errors are shown. DevExpress reports whether
        ''' any control currently has an error.
        ''' </summary>
        Public ReadOnly Property HasErrors As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public MustInherit Class ValidationRuleBase
        Public Property ErrorText As String = ""
        Public Property ErrorType As ErrorType = ErrorType.Default
        Public Property CaseSensitive As Boolean

        Public MustOverride Function Validate(ByVal control As Control, ByVal value As Object) As Boolean

        Friend Shared Function ValueOf(ByVal control As Control) As Object
            If control Is Nothing Then Return Nothing
            Dim p = control.GetType().GetProperty("EditValue")
            Return If(p IsNot Nothing, p.GetValue(control, Nothing), control.Text)
        End Function

        Friend Function Compare(ByVal a As Object, ByVal b As Object) As Integer
            If (a Is Nothing OrElse IsDBNull(a)) AndAlso (b Is Nothing OrElse IsDBNull(b)) Then Return 0
            If a Is Nothing OrElse IsDBNull(a) Then Return -1
            If b Is Nothing OrElse IsDBNull(b) Then Return 1
            If TypeOf a Is IComparable AndAlso a.GetType() Is b.GetType() Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(Convert.ToString(a), Convert.ToString(b), Not CaseSensitive)
        End Function
    End Class

    Public Class ConditionValidationRule
        Inherits ValidationRuleBase

        Public Property ConditionOperator As ConditionOperator
        Public Property Value1 As Object
        Public Property Value2 As Object

        Public Overrides Function Validate(control As Control, value As Object) As Boolean
            Dim blank = value Is Nothing OrElse IsDBNull(value) OrElse Convert.ToString(value).Trim() = ""
            Select Case ConditionOperator
                Case ConditionOperator.IsBlank : Return blank
                Case ConditionOperator.IsNotBlank : Return Not blank
                Case ConditionOperator.Equals : Return Compare(value, Value1) = 0
                Case ConditionOperator.NotEquals : Return Compare(value, Value1) <> 0
                Case ConditionOperator.Less : Return Compare(value, Value1) < 0
                Case ConditionOperator.Greater : Return Compare(value, Value1) > 0
                Case ConditionOperator.GreaterOrEqual : Return Compare(value, Value1) >= 0
                Case ConditionOperator.LessOrEqual : Return Compare(value, Value1) <= 0
                Case ConditionOperator.Between : Return Compare(value, Value1) >= 0 AndAlso Compare(value, Value2) <= 0
                Case ConditionOperator.NotBetween : Return Compare(value, Value1) < 0 OrElse Compare(value, Value2) > 0
                Case ConditionOperator.Contains : Return Convert.ToString(value).IndexOf(Convert.ToString(Value1), If(CaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)) >= 0
                Case ConditionOperator.BeginsWith : Return Convert.ToString(value).StartsWith(Convert.ToString(Value1), If(CaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase))
                Case ConditionOperator.EndsWith : Return Convert.ToString(value).EndsWith(Convert.ToString(Value1), If(CaseSensitive, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase))
                ' Like, NotLike, AnyOf and NotAnyOf fall to this branch, so every value passes
                ' them here. DevExpress actually evaluates these operators.
                Case Else : Return True
            End Select
        End Function
    End Class

    Public Class CompareAgainstControlValidationRule
        Inherits ValidationRuleBase

        Public Property Control As Control
        Public Property CompareControlOperator As CompareControlOperator

        Public Overrides Function Validate(control As Control, value As Object) As Boolean
            Dim other = ValueOf(Me.Control)
            Select Case CompareControlOperator
                Case CompareControlOperator.Equals : Return Compare(value, other) = 0
                Case CompareControlOperator.NotEquals : Return Compare(value, other) <> 0
                Case CompareControlOperator.Less : Return Compare(value, other) < 0
                Case CompareControlOperator.Greater : Return Compare(value, other) > 0
                Case CompareControlOperator.GreaterOrEqual : Return Compare(value, other) >= 0
                Case CompareControlOperator.LessOrEqual : Return Compare(value, other) <= 0
                Case Else : Return True
            End Select
        End Function
    End Class

    ' Checks each control against its rule and shows the rule's error text beside the failing ones.
    Public Class DXValidationProvider
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Rules As New Dictionary(Of Control, ValidationRuleBase)
        Private ReadOnly m_Errors As New ErrorProvider

        ''' <summary>
        ''' ValidationMode is only stored and has no effect. Controls are checked only when Validate
        ''' is called, whereas DevExpress in Auto mode also validates a control as it loses focus.
        ''' </summary>
        Public Property ValidationMode As Integer

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        Public Sub SetValidationRule(ByVal control As Control, ByVal rule As ValidationRuleBase)
            If control Is Nothing Then Return
            If rule Is Nothing Then m_Rules.Remove(control) Else m_Rules(control) = rule
        End Sub

        Public Function GetValidationRule(ByVal control As Control) As ValidationRuleBase
            Dim r As ValidationRuleBase = Nothing
            m_Rules.TryGetValue(control, r)
            Return r
        End Function

        Public Function Validate() As Boolean
            Dim ok = True
            For Each c In m_Rules.Keys.ToList()
                If Not Validate(c) Then ok = False
            Next
            Return ok
        End Function

        Public Function Validate(ByVal control As Control) As Boolean
            Dim rule = GetValidationRule(control)
            If rule Is Nothing Then Return True
            Dim ok = rule.Validate(control, ValidationRuleBase.ValueOf(control))
            m_Errors.SetError(control, If(ok, "", rule.ErrorText))
            Return ok
        End Function

        Public Function GetInvalidControls() As IList(Of Control)
            Return m_Rules.Keys.Where(Function(c) m_Errors.GetError(c) <> "").ToList()
        End Function

        Public Sub RemoveControlError(ByVal control As Control)
            m_Errors.SetError(control, "")
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then m_Errors.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
