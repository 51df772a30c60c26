' Stand-in for DevExpress (DevExpress.XtraTab, .XtraWizard, .XtraSplashScreen, .XtraWaitForm,
' .XtraBars.Navigation, .XtraBars.Docking), see README.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Namespace DevExpress.XtraTab

    Public Class TabPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prevPage As XtraTabPage, ByVal page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangedEventHandler(sender As Object, e As TabPageChangedEventArgs)

    Public Class TabPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal prevPage As XtraTabPage, ByVal page As XtraTabPage)
            Me.PrevPage = prevPage
            Me.Page = page
        End Sub
        Public ReadOnly Property PrevPage As XtraTabPage
        Public ReadOnly Property Page As XtraTabPage
    End Class

    Public Delegate Sub TabPageChangingEventHandler(sender As Object, e As TabPageChangingEventArgs)

    Public Class XtraTabPage
        Inherits TabPage

        Private m_Visible As Boolean = True
        Private m_Enabled As Boolean = True

        Public Property Tooltip As String = ""
        Public Property TooltipTitle As String = ""
        Public Property SuperTip As SuperToolTip
        Public Property ShowCloseButton As DefaultBoolean
        Public ReadOnly Property Appearance As New XtraTabPageAppearance
        Public Property Image As Image

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String)
            MyBase.New(text)
        End Sub

        Public ReadOnly Property TabControl As XtraTabControl
            Get
                Return If(TryCast(Parent, XtraTabControl), m_Owner)
            End Get
        End Property

        Friend m_Owner As XtraTabControl

        ' A hidden page leaves the tab control's tabs and comes back in its place.
        Public Property PageVisible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                If m_Visible = value Then Return
                m_Visible = value
                TabControl?.ShowPages()
            End Set
        End Property

        Public Property PageEnabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                For Each c As Control In Controls
                    c.Enabled = value
                Next
            End Set
        End Property
    End Class

    Public Class XtraTabPageAppearance
        Public ReadOnly Property Header As New AppearanceObject
        Public ReadOnly Property HeaderActive As New AppearanceObject
        Public ReadOnly Property PageClient As New AppearanceObject
    End Class

    ' All pages of an XtraTabControl, hidden ones included.
    Public Class XtraTabPageCollection
        Implements IEnumerable(Of XtraTabPage)

        Private ReadOnly m_Owner As XtraTabControl
        Friend ReadOnly All As New List(Of XtraTabPage)

        Friend Sub New(ByVal owner As XtraTabControl)
            m_Owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return All.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As XtraTabPage
            Get
                Return All(index)
            End Get
        End Property

        Public Function Add() As XtraTabPage
            Dim p As New XtraTabPage
            Add(p)
            Return p
        End Function

        Public Function Add(ByVal text As String) As XtraTabPage
            Dim p As New XtraTabPage(text)
            Add(p)
            Return p
        End Function

        Public Sub Add(ByVal page As XtraTabPage)
            Insert(All.Count, page)
        End Sub

        Public Sub AddRange(ByVal pages As XtraTabPage())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Public Sub Insert(ByVal index As Integer, ByVal page As XtraTabPage)
            If page Is Nothing OrElse All.Contains(page) Then Return
            All.Insert(Math.Max(0, Math.Min(index, All.Count)), page)
            page.m_Owner = m_Owner
            m_Owner.ShowPages()
        End Sub

        Public Sub Remove(ByVal page As XtraTabPage)
            If All.Remove(page) Then
                page.m_Owner = Nothing
                m_Owner.BaseTabs.Remove(page)
            End If
        End Sub

        Public Sub RemoveAt(ByVal index As Integer)
            Remove(All(index))
        End Sub

        Public Sub Clear()
            For Each p In All.ToList()
                Remove(p)
            Next
        End Sub

        Public Function Contains(ByVal page As XtraTabPage) As Boolean
            Return All.Contains(page)
        End Function

        Public Function IndexOf(ByVal page As XtraTabPage) As Integer
            Return All.IndexOf(page)
        End Function

        Public Function GetEnumerator() As IEnumerator(Of XtraTabPage) Implements IEnumerable(Of XtraTabPage).GetEnumerator
            Return All.ToList().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private m_Showing As Boolean
        Private m_LastPage As XtraTabPage

        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property AppearancePage As New XtraTabPageAppearance
        ''' <summary>
        ''' These header and border settings are stored but not applied to the underlying
        ''' TabControl. In DevExpress they change where and how the tab headers are drawn.
        ''' </summary>
        Public Property ClosePageButtonShowMode As Integer
        Public Property HeaderLocation As Integer
        Public Property HeaderOrientation As Integer
        Public Property MultiLine As DefaultBoolean
        Public Property ShowTabHeader As DefaultBoolean
        Public Property BorderStyle As Integer
        Public Property Images As Object

        Public Event SelectedPageChanged As TabPageChangedEventHandler
        Public Event SelectedPageChanging As TabPageChangingEventHandler
        ''' <summary>
        ''' CloseButtonClick is never raised in this stub, and pages draw no close button whatever
        ''' ShowCloseButton or ClosePageButtonShowMode say. DevExpress raises it when a page's close
        ''' button is clicked.
        ''' </summary>
        Public Event CloseButtonClick As EventHandler

        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
        End Sub

        Public Shadows ReadOnly Property TabPages As XtraTabPageCollection

        Friend ReadOnly Property BaseTabs As TabPageCollection
            Get
                Return MyBase.TabPages
            End Get
        End Property

        ' The base tabs are the visible pages, in the order of all pages.
        Friend Sub ShowPages()
            If m_Showing Then Return
            m_Showing = True
            Try
                Dim want = TabPages.All.Where(Function(p) p.PageVisible).ToList()
                If Not MyBase.TabPages.Cast(Of TabPage)().SequenceEqual(want) Then
                    Dim sel = SelectedTab
                    MyBase.TabPages.Clear()
                    For Each p In want
                        MyBase.TabPages.Add(p)
                    Next
                    If sel IsNot Nothing AndAlso want.Contains(sel) Then SelectedTab = sel
                End If
            Finally
                m_Showing = False
            End Try
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, XtraTabPage)
            If p IsNot Nothing AndAlso Not TabPages.Contains(p) AndAlso Not m_Showing Then
                TabPages.All.Add(p)
                p.m_Owner = Me
            End If
        End Sub

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(value As XtraTabPage)
                If value IsNot Nothing AndAlso MyBase.TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Property SelectedTabPageIndex As Integer
            Get
                Return TabPages.IndexOf(SelectedTabPage)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < TabPages.Count Then SelectedTabPage = TabPages(value)
            End Set
        End Property

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If m_Showing Then Return
            Dim page = TryCast(e.TabPage, XtraTabPage)
            If page IsNot Nothing AndAlso Not page.PageEnabled Then
                e.Cancel = True
                Return
            End If
            Dim c As New TabPageChangingEventArgs(m_LastPage, page)
            RaiseEvent SelectedPageChanging(Me, c)
            If c.Cancel Then e.Cancel = True
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim page = SelectedTabPage
            If page Is m_LastPage Then Return
            Dim prev = m_LastPage
            m_LastPage = page
            RaiseEvent SelectedPageChanged(Me, New TabPageChangedEventArgs(prev, page))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowPages()
            m_LastPage = SelectedTabPage
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraWizard

    Public Enum Direction
        Forward = 0
        Backward = 1
    End Enum

    Public Enum WizardStyle
        Wizard97 = 0
        WizardAero = 1
    End Enum

    Public Class WizardPageValidatingEventArgs
        Inherits EventArgs
        Public Sub New(ByVal direction As Direction)
            Me.Direction = direction
        End Sub
        Public ReadOnly Property Direction As Direction
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
        Public Property ErrorIconType As MessageBoxIcon = MessageBoxIcon.Error
    End Class

    Public Delegate Sub WizardPageValidatingEventHandler(sender As Object, e As WizardPageValidatingEventArgs)

    Public Class WizardPageChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(ByVal prevPage As BaseWizardPage, ByVal page As BaseWizardPage, ByVal direction As Direction)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub
        Public ReadOnly Property PrevPage As BaseWizardPage
        Public Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class

    Public Delegate Sub WizardPageChangingEventHandler(sender As Object, e As WizardPageChangingEventArgs)

    Public Class WizardPageChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prevPage As BaseWizardPage, ByVal page As BaseWizardPage, ByVal direction As Direction)
            Me.PrevPage = prevPage
            Me.Page = page
            Me.Direction = direction
        End Sub
        Public ReadOnly Property PrevPage As BaseWizardPage
        Public ReadOnly Property Page As BaseWizardPage
        Public ReadOnly Property Direction As Direction
    End Class

    Public Delegate Sub WizardPageChangedEventHandler(sender As Object, e As WizardPageChangedEventArgs)

    Public Class WizardCommandButtonClickEventArgs
        Inherits EventArgs
        Public Sub New(ByVal page As BaseWizardPage)
            Me.Page = page
        End Sub
        Public ReadOnly Property Page As BaseWizardPage
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub WizardCommandButtonClickEventHandler(sender As Object, e As WizardCommandButtonClickEventArgs)

    ' A page of a wizard: its controls show while it is the selected page.
    Public Class BaseWizardPage
        Inherits Panel

        Private m_AllowNext As Boolean = True
        Private m_AllowBack As Boolean = True
        Private m_AllowCancel As Boolean = True
        Private m_AllowFinish As Boolean = True

        Public Event PageValidating As WizardPageValidatingEventHandler
        Public Event PageCommit As EventHandler
        Public Event PageInit As EventHandler
        Public Event PageRollback As EventHandler

        Public Property Owner As WizardControl

        Public Sub New()
            Visible = False
        End Sub

        Public Property AllowNext As Boolean
            Get
                Return m_AllowNext
            End Get
            Set(value As Boolean)
                m_AllowNext = value
                Owner?.UpdateButtons()
            End Set
        End Property

        Public Property AllowBack As Boolean
            Get
                Return m_AllowBack
            End Get
            Set(value As Boolean)
                m_AllowBack = value
                Owner?.UpdateButtons()
            End Set
        End Property

        Public Property AllowCancel As Boolean
            Get
                Return m_AllowCancel
            End Get
            Set(value As Boolean)
                m_AllowCancel = value
                Owner?.UpdateButtons()
            End Set
        End Property

        Public Property AllowFinish As Boolean
            Get
                Return m_AllowFinish
            End Get
            Set(value As Boolean)
                m_AllowFinish = value
                Owner?.UpdateButtons()
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                Owner?.UpdateHeader()
            End Set
        End Property

        ' The words the header shows under the title.
        Protected Friend Overridable ReadOnly Property HeaderDescription As String
            Get
                Return ""
            End Get
        End Property

        Friend Function RaiseValidating(ByVal direction As Direction) As WizardPageValidatingEventArgs
            Dim e As New WizardPageValidatingEventArgs(direction)
            RaiseEvent PageValidating(Me, e)
            Return e
        End Function

        Friend Sub RaiseCommit()
            RaiseEvent PageCommit(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseInit()
            RaiseEvent PageInit(Me, EventArgs.Empty)
        End Sub

        Friend Sub RaiseRollback()
            RaiseEvent PageRollback(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class WizardPage
        Inherits BaseWizardPage

        Private m_Description As String = ""

        Public Property DescriptionText As String
            Get
                Return m_Description
            End Get
            Set(value As String)
                m_Description = If(value, "")
                Owner?.UpdateHeader()
            End Set
        End Property

        Protected Friend Overrides ReadOnly Property HeaderDescription As String
            Get
                Return m_Description
            End Get
        End Property
    End Class

    ' A first or last page: its text shows in a label above the page's own controls.
    Public Class TextWizardPage
        Inherits BaseWizardPage

        Private ReadOnly m_Title As New Label With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 32, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 12, FontStyle.Bold)}
        Private ReadOnly m_Label As New Label With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 64}
        Private ReadOnly m_Proceed As New Label With {.Dock = DockStyle.Bottom, .AutoSize = False, .Height = 24}

        Public Sub New()
            Controls.Add(m_Label)
            Controls.Add(m_Title)
            Controls.Add(m_Proceed)
        End Sub

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                m_Title.Text = value
            End Set
        End Property

        Protected Property PageText As String
            Get
                Return m_Label.Text
            End Get
            Set(value As String)
                m_Label.Text = value
            End Set
        End Property

        Public Property ProceedText As String
            Get
                Return m_Proceed.Text
            End Get
            Set(value As String)
                m_Proceed.Text = value
            End Set
        End Property
    End Class

    Public Class WelcomeWizardPage
        Inherits TextWizardPage

        Public Property IntroductionText As String
            Get
                Return PageText
            End Get
            Set(value As String)
                PageText = value
            End Set
        End Property
    End Class

    Public Class CompletionWizardPage
        Inherits TextWizardPage

        Public Property FinishText As String
            Get
                Return PageText
            End Get
            Set(value As String)
                PageText = value
            End Set
        End Property
    End Class

    Public Class WizardPageCollection
        Inherits ObjectModel.Collection(Of BaseWizardPage)

        Private ReadOnly m_Owner As WizardControl

        Friend Sub New(ByVal owner As WizardControl)
            m_Owner = owner
        End Sub

        Public Sub AddRange(ByVal pages As BaseWizardPage())
            For Each p In pages
                If Not Contains(p) Then Add(p)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseWizardPage)
            MyBase.InsertItem(index, item)
            m_Owner.OnPageAdded(item)
        End Sub
    End Class

    ' One page at a time, a header with the page's title, and Back / Next (Finish) / Cancel buttons.
    Public Class WizardControl
        Inherits Panel
        Implements ISupportInitialize

        Private ReadOnly m_Header As New Panel With {.Dock = DockStyle.Top, .Height = 56, .BackColor = SystemColors.Window}
        Private ReadOnly m_Title As New Label With {.Left = 12, .Top = 8, .AutoSize = True, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
        Private ReadOnly m_Description As New Label With {.Left = 24, .Top = 28, .AutoSize = True}
        Private ReadOnly m_Buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft, .Padding = New System.Windows.Forms.Padding(4, 6, 4, 4)}
        Private ReadOnly m_Back As New Button With {.Text = "< Back", .Width = 80}
        Private ReadOnly m_Next As New Button With {.Text = "Next >", .Width = 80}
        Private ReadOnly m_Cancel As New Button With {.Text = "Cancel", .Width = 80}
        Private m_Selected As BaseWizardPage
        Private m_NextText As String = "&Next >"
        Private m_FinishText As String = "&Finish"
        Private m_PreviousText As String = "< &Back"
        Private m_CancelText As String = "Cancel"
        Private m_UseCancel As Boolean = True

        Public ReadOnly Property Pages As WizardPageCollection
        Public Property HelpText As String = "&Help"
        ''' <summary>
        ''' The image and style settings are stored but never drawn. DevExpress shows them in the
        ''' wizard's header and side area.
        ''' </summary>
        Public Property Image As Image
        Public Property TitleImage As Image
        Public Property HeaderImage As Image
        Public Property ImageLayout As ImageLayout
        Public Property ImageWidth As Integer
        Public Property ShowHeaderImage As Boolean
        Public Property WizardStyle As WizardStyle
        Public Property AllowHtmlText As Boolean
        Public Property AllowPagePadding As Boolean = True
        Public Property UseHelpButton As Boolean
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel

        Public Event NextClick As WizardCommandButtonClickEventHandler
        Public Event PrevClick As WizardCommandButtonClickEventHandler
        Public Event FinishClick As CancelEventHandler
        Public Event CancelClick As CancelEventHandler
        ''' <summary>
        ''' HelpClick is never raised, and UseHelpButton and HelpText have no effect. The stub shows
        ''' only Back, Next/Finish and Cancel, while DevExpress shows a Help button when
        ''' UseHelpButton is set.
        ''' </summary>
        Public Event HelpClick As WizardCommandButtonClickEventHandler
        Public Event SelectedPageChanging As WizardPageChangingEventHandler
        Public Event SelectedPageChanged As WizardPageChangedEventHandler

        Public Sub New()
            Pages = New WizardPageCollection(Me)
            m_Header.Controls.Add(m_Title)
            m_Header.Controls.Add(m_Description)
            m_Buttons.Controls.AddRange({m_Cancel, m_Next, m_Back})
            AddHandler m_Back.Click, Sub(s, e) GoBack()
            AddHandler m_Next.Click, Sub(s, e) GoNext()
            AddHandler m_Cancel.Click, Sub(s, e) DoCancel()
            Controls.Add(m_Header)
            Controls.Add(m_Buttons)
            Dock = DockStyle.Fill
            UpdateButtons()
        End Sub

        Public Property NextText As String
            Get
                Return m_NextText
            End Get
            Set(value As String)
                m_NextText = value
                UpdateButtons()
            End Set
        End Property

        Public Property FinishText As String
            Get
                Return m_FinishText
            End Get
            Set(value As String)
                m_FinishText = value
                UpdateButtons()
            End Set
        End Property

        Public Property PreviousText As String
            Get
                Return m_PreviousText
            End Get
            Set(value As String)
                m_PreviousText = value
                UpdateButtons()
            End Set
        End Property

        Public Property CancelText As String
            Get
                Return m_CancelText
            End Get
            Set(value As String)
                m_CancelText = value
                UpdateButtons()
            End Set
        End Property

        Public Property UseCancelButton As Boolean
            Get
                Return m_UseCancel
            End Get
            Set(value As Boolean)
                m_UseCancel = value
                UpdateButtons()
            End Set
        End Property

        Friend Sub OnPageAdded(ByVal page As BaseWizardPage)
            page.Owner = Me
            If Not Controls.Contains(page) Then Controls.Add(page)
            page.Dock = DockStyle.Fill
            page.Visible = page Is m_Selected
            If m_Selected Is Nothing Then ShowPage(page)
        End Sub

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim p = TryCast(e.Control, BaseWizardPage)
            If p IsNot Nothing Then
                p.Owner = Me
                p.Dock = DockStyle.Fill
                p.Visible = p Is m_Selected
                p.BringToFront()
            End If
        End Sub

        Public ReadOnly Property SelectedPageIndex As Integer
            Get
                Return Pages.IndexOf(m_Selected)
            End Get
        End Property

        ' Choosing a page asks SelectedPageChanging first, as the product does.
        Public Property SelectedPage As BaseWizardPage
            Get
                Return m_Selected
            End Get
            Set(value As BaseWizardPage)
                If value Is Nothing OrElse value Is m_Selected Then Return
                Dim dir = If(Pages.IndexOf(value) >= SelectedPageIndex, Direction.Forward, Direction.Backward)
                ChangePage(value, dir)
            End Set
        End Property

        Private Function ChangePage(ByVal page As BaseWizardPage, ByVal dir As Direction) As Boolean
            Dim prev = m_Selected
            Dim c As New WizardPageChangingEventArgs(prev, page, dir)
            RaiseEvent SelectedPageChanging(Me, c)
            If c.Cancel OrElse c.Page Is Nothing Then Return False
            ShowPage(c.Page)
            c.Page.RaiseInit()
            RaiseEvent SelectedPageChanged(Me, New WizardPageChangedEventArgs(prev, c.Page, dir))
            Return True
        End Function

        Private Sub ShowPage(ByVal page As BaseWizardPage)
            m_Selected = page
            For Each p In Pages
                p.Visible = p Is page
            Next
            page.BringToFront()
            UpdateHeader()
            UpdateButtons()
        End Sub

        Friend Sub UpdateHeader()
            If m_Selected Is Nothing Then Return
            m_Title.Text = m_Selected.Text
            m_Description.Text = m_Selected.HeaderDescription
            m_Header.Visible = Not (TypeOf m_Selected Is TextWizardPage)
        End Sub

        Friend Sub UpdateButtons()
            Dim p = m_Selected
            Dim last = p IsNot Nothing AndAlso (TypeOf p Is CompletionWizardPage OrElse Pages.IndexOf(p) = Pages.Count - 1)
            m_Back.Text = m_PreviousText
            m_Next.Text = If(last, m_FinishText, m_NextText)
            m_Cancel.Text = m_CancelText
            m_Back.Enabled = p IsNot Nothing AndAlso p.AllowBack AndAlso Pages.IndexOf(p) > 0
            m_Next.Enabled = p IsNot Nothing AndAlso If(last, p.AllowFinish, p.AllowNext)
            m_Cancel.Enabled = p Is Nothing OrElse p.AllowCancel
            m_Cancel.Visible = m_UseCancel
        End Sub

        ' Next: NextClick, the page's validation and commit, then the next page (or Finish on the last one).
        Public Sub SetNextPage()
            GoNext()
        End Sub

        Public Sub SetPreviousPage()
            GoBack()
        End Sub

        Private Sub GoNext()
            Dim p = m_Selected
            If p Is Nothing Then Return
            Dim index = Pages.IndexOf(p)
            Dim last = TypeOf p Is CompletionWizardPage OrElse index = Pages.Count - 1
            If Not last Then
                Dim b As New WizardCommandButtonClickEventArgs(p)
                RaiseEvent NextClick(Me, b)
                If b.Handled Then Return
            End If
            Dim v = p.RaiseValidating(Direction.Forward)
            If Not v.Valid Then
                If v.ErrorText <> "" Then MessageBox.Show(FindForm(), v.ErrorText, Text, MessageBoxButtons.OK, v.ErrorIconType)
                Return
            End If
            p.RaiseCommit()
            If last Then
                Dim f As New CancelEventArgs
                RaiseEvent FinishClick(Me, f)
                If Not f.Cancel Then CloseForm(DialogResult.OK)
                Return
            End If
            If Pages.Count > index + 1 Then ChangePage(Pages(index + 1), Direction.Forward)
        End Sub

        Private Sub GoBack()
            Dim p = m_Selected
            Dim index = Pages.IndexOf(p)
            If p Is Nothing OrElse index <= 0 Then Return
            Dim b As New WizardCommandButtonClickEventArgs(p)
            RaiseEvent PrevClick(Me, b)
            If b.Handled Then Return
            Dim v = p.RaiseValidating(Direction.Backward)
            If Not v.Valid Then Return
            p.RaiseRollback()
            ChangePage(Pages(index - 1), Direction.Backward)
        End Sub

        Private Sub DoCancel()
            Dim c As New CancelEventArgs
            RaiseEvent CancelClick(Me, c)
            If Not c.Cancel Then CloseForm(DialogResult.Cancel)
        End Sub

        Private Sub CloseForm(ByVal result As DialogResult)
            Dim f = FindForm()
            If f Is Nothing Then Return
            If f.Modal Then f.DialogResult = result Else f.Close()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If m_Selected Is Nothing AndAlso Pages.Count > 0 Then ShowPage(Pages(0))
            UpdateButtons()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraWaitForm

    ' The form a SplashScreenManager shows while work goes on: a caption and a description.
    Public Class WaitForm
        Inherits XtraForm

        Private ReadOnly m_Panel As New ProgressPanel With {.Dock = DockStyle.Fill}

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
            Size = New Size(260, 66)
            Controls.Add(m_Panel)
        End Sub

        Public Overridable Sub SetCaption(ByVal caption As String)
            m_Panel.Caption = caption
        End Sub

        Public Overridable Sub SetDescription(ByVal description As String)
            m_Panel.Description = description
        End Sub

        Public Overridable Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        End Sub
    End Class

    Public Class ProgressPanel
        Inherits Panel

        Private ReadOnly m_Caption As New Label With {.Dock = DockStyle.Top, .Height = 22, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold), .Text = "Please Wait"}
        Private ReadOnly m_Description As New Label With {.Dock = DockStyle.Top, .Height = 20, .Text = "Loading ..."}
        Private ReadOnly m_Bar As New ProgressBar With {.Dock = DockStyle.Bottom, .Height = 10, .Style = ProgressBarStyle.Marquee}

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceCaption As New AppearanceObject
        Public ReadOnly Property AppearanceDescription As New AppearanceObject
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property BarAnimationElementThickness As Integer
        Public Property ShowCaption As Boolean = True
        Public Property ShowDescription As Boolean = True
        Public Property WaitAnimationType As Integer
        Public Property AnimationToTextDistance As Integer

        Public Sub New()
            Controls.Add(m_Bar)
            Controls.Add(m_Description)
            Controls.Add(m_Caption)
            AddHandler AppearanceCaption.Changed, Sub(s, e) AppearanceCaption.ApplyTo(m_Caption)
            AddHandler AppearanceDescription.Changed, Sub(s, e) AppearanceDescription.ApplyTo(m_Description)
            AddHandler Appearance.Changed, Sub(s, e) Appearance.ApplyTo(Me)
        End Sub

        Public Property Caption As String
            Get
                Return m_Caption.Text
            End Get
            Set(value As String)
                m_Caption.Text = value
            End Set
        End Property

        Public Property Description As String
            Get
                Return m_Description.Text
            End Get
            Set(value As String)
                m_Description.Text = value
            End Set
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraSplashScreen

    Public Enum SplashFormStartPosition
        [Default] = 0
        Manual = 1
    End Enum

    Public Class SplashScreen
        Inherits XtraForm

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
        End Sub

        Public Overridable Sub ProcessCommand(ByVal cmd As [Enum], ByVal arg As Object)
        End Sub
    End Class

    ' Shows a wait form (or splash form) of the given type over its parent and closes it again.
    ' The form runs on the caller's thread; messages are pumped so that it paints.
    Public Class SplashScreenManager
        Inherits Component

        Private Shared s_Default As SplashScreenManager
        Private ReadOnly m_Parent As ContainerControl
        Private ReadOnly m_Type As Type
        Private m_Form As Form

        ''' <summary>
        ''' ClosingDelay, SplashFormStartPosition and SplashFormLocation are stored but never read
        ''' in this stub. DevExpress uses them to delay closing and to place the splash form.
        ''' </summary>
        Public Property ClosingDelay As Integer
        Public Property SplashFormStartPosition As SplashFormStartPosition
        Public Property SplashFormLocation As Point

        Public Sub New()
        End Sub

        ''' <summary>
        ''' useFadeIn and useFadeOut are ignored here, so the form appears and disappears without
        ''' fading, unlike DevExpress.
        ''' </summary>
        Public Sub New(ByVal parentForm As ContainerControl, ByVal splashFormType As Type, ByVal useFadeIn As Boolean, ByVal useFadeOut As Boolean)
            m_Parent = parentForm
            m_Type = splashFormType
        End Sub

        Public Sub New(ByVal parentForm As ContainerControl, ByVal splashFormType As Type, ByVal useFadeIn As Boolean, ByVal useFadeOut As Boolean, ByVal userControlType As Type)
            Me.New(parentForm, splashFormType, useFadeIn, useFadeOut)
        End Sub

        Public Sub New(ByVal parentForm As ContainerControl, ByVal splashFormType As Type, ByVal useFadeIn As Boolean, ByVal useFadeOut As Boolean, ByVal throwExceptionIfAlreadyOpened As Boolean)
            Me.New(parentForm, splashFormType, useFadeIn, useFadeOut)
        End Sub

        Public Shared Property [Default] As SplashScreenManager
            Get
                Return s_Default
            End Get
            Set(value As SplashScreenManager)
                s_Default = value
            End Set
        End Property

        Public ReadOnly Property IsSplashFormVisible As Boolean
            Get
                Return m_Form IsNot Nothing AndAlso Not m_Form.IsDisposed AndAlso m_Form.Visible
            End Get
        End Property

        Public Sub ShowWaitForm()
            If IsSplashFormVisible Then Throw New InvalidOperationException("Splash Form has already been opened.")
            m_Form = CreateForm(m_Type)
            If m_Form Is Nothing Then Return
            Dim owner = If(TryCast(m_Parent, Form), m_Parent?.FindForm())
            If owner IsNot Nothing AndAlso owner.Visible Then
                m_Form.StartPosition = FormStartPosition.CenterParent
                m_Form.Show(owner)
            Else
                m_Form.Show()
            End If
            m_Form.Refresh()
            s_Default = Me
            Application.DoEvents()
        End Sub

        Public Sub CloseWaitForm()
            If Not IsSplashFormVisible Then Throw New InvalidOperationException("Splash Form was not opened.")
            m_Form.Close()
            m_Form.Dispose()
            m_Form = Nothing
            If s_Default Is Me Then s_Default = Nothing
        End Sub

        Public Sub SetWaitFormCaption(ByVal caption As String)
            Dim w = TryCast(m_Form, DevExpress.XtraWaitForm.WaitForm)
            If w IsNot Nothing Then w.SetCaption(caption) : w.Refresh()
        End Sub

        Public Sub SetWaitFormDescription(ByVal description As String)
            Dim w = TryCast(m_Form, DevExpress.XtraWaitForm.WaitForm)
            If w IsNot Nothing Then w.SetDescription(description) : w.Refresh()
        End Sub

        Public Sub SendCommand(ByVal cmd As [Enum], ByVal arg As Object)
            Dim w = TryCast(m_Form, DevExpress.XtraWaitForm.WaitForm)
            w?.ProcessCommand(cmd, arg)
            Dim s = TryCast(m_Form, SplashScreen)
            s?.ProcessCommand(cmd, arg)
        End Sub

        Private Shared Function CreateForm(ByVal type As Type) As Form
            If type Is Nothing OrElse Not GetType(Form).IsAssignableFrom(type) Then Return New DevExpress.XtraWaitForm.WaitForm
            Return DirectCast(Activator.CreateInstance(type), Form)
        End Function

        Public Shared Sub ShowForm(ByVal type As Type)
            ShowForm(Nothing, type, False, False, False)
        End Sub

        Public Shared Sub ShowForm(ByVal parentForm As Form, ByVal type As Type)
            ShowForm(parentForm, type, False, False, False)
        End Sub

        Public Shared Sub ShowForm(ByVal parentForm As Form, ByVal type As Type, ByVal useFadeIn As Boolean, ByVal useFadeOut As Boolean)
            ShowForm(parentForm, type, useFadeIn, useFadeOut, False)
        End Sub

        Public Shared Sub ShowForm(ByVal parentForm As Form, ByVal type As Type, ByVal useFadeIn As Boolean, ByVal useFadeOut As Boolean, ByVal throwExceptionIfAlreadyOpened As Boolean)
            If s_Default IsNot Nothing AndAlso s_Default.IsSplashFormVisible Then
                If throwExceptionIfAlreadyOpened Then Throw New InvalidOperationException("Splash Form has already been opened.")
                Return
            End If
            Dim m As New SplashScreenManager(parentForm, type, useFadeIn, useFadeOut)
            m.ShowWaitForm()
        End Sub

        Public Shared Sub ShowWaitForm(ByVal parentForm As Form, ByVal type As Type)
            ShowForm(parentForm, type)
        End Sub

        Public Shared Sub CloseForm()
            CloseForm(False)
        End Sub

        Public Shared Sub CloseForm(ByVal throwExceptionIfAlreadyClosed As Boolean)
            If s_Default Is Nothing OrElse Not s_Default.IsSplashFormVisible Then
                If throwExceptionIfAlreadyClosed Then Throw New InvalidOperationException("Splash Form was not opened.")
                Return
            End If
            s_Default.CloseWaitForm()
        End Sub

        ''' <summary>
        ''' closingDelay and parentForm are ignored, so the form closes at once. DevExpress waits
        ''' the given delay before closing.
        ''' </summary>
        Public Shared Sub CloseForm(ByVal throwExceptionIfAlreadyClosed As Boolean, ByVal closingDelay As Integer, ByVal parentForm As Form)
            CloseForm(throwExceptionIfAlreadyClosed)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso IsSplashFormVisible Then CloseWaitForm()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Navigation

    Public Class NavigationPageBase
        Inherits TabPage

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property PageText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class NavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class NavigationPageCollection
        Private ReadOnly m_Owner As TabControl

        Friend Sub New(ByVal owner As TabControl)
            m_Owner = owner
        End Sub

        Public Sub Add(ByVal page As NavigationPageBase)
            If Not m_Owner.TabPages.Contains(page) Then m_Owner.TabPages.Add(page)
        End Sub

        Public Sub AddRange(ByVal pages As NavigationPageBase())
            For Each p In pages
                Add(p)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Owner.TabPages.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As NavigationPageBase
            Get
                Return TryCast(m_Owner.TabPages(index), NavigationPageBase)
            End Get
        End Property
    End Class

    Public Class TabPane
        Inherits TabControl
        Implements ISupportInitialize

        Public ReadOnly Property Pages As NavigationPageCollection
        ''' <summary>
        ''' AllowCollapse and RegularSize are stored but ignored, so the pane never collapses.
        ''' DevExpress can collapse a TabPane to its headers.
        ''' </summary>
        Public Property AllowCollapse As DefaultBoolean
        Public Property RegularSize As Size

        Public Sub New()
            Pages = New NavigationPageCollection(Me)
        End Sub

        Public Property SelectedPage As NavigationPageBase
            Get
                Return TryCast(SelectedTab, NavigationPageBase)
            End Get
            Set(value As NavigationPageBase)
                If value IsNot Nothing AndAlso TabPages.Contains(value) Then SelectedTab = value
            End Set
        End Property

        Public Property SelectedPageIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class NavigationPane
        Inherits TabPane
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking

    Public Enum DockVisibility
        Visible = 0
        Hidden = 1
        AutoHide = 2
    End Enum

    Public Enum DockingStyle
        Float = 0
        Top = 1
        Bottom = 2
        Left = 3
        Right = 4
        Fill = 5
    End Enum

    Public Enum TabsPosition
        Bottom = 0
        Top = 1
        Left = 2
        Right = 3
    End Enum

    Public Class DockPanelOptions
        Public Property AllowDockAsTabbedDocument As Boolean = True
        Public Property AllowDockFill As Boolean = True
        Public Property AllowFloating As Boolean = True
        Public Property AllowDockBottom As Boolean = True
        Public Property AllowDockLeft As Boolean = True
        Public Property AllowDockRight As Boolean = True
        Public Property AllowDockTop As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
        Public Property FloatOnDblClick As Boolean = True
    End Class

    Public Class DockingOptions
        Public Property HideImmediatelyOnAutoHide As Boolean
        Public Property HidePanelsImmediately As Helpers.HidePanelsImmediatelyMode
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
        Public Property ShowAutoHideButton As Boolean = True
        Public Property FloatOnDblClick As Boolean = True
        Public Property AllowDockToCenter As DefaultBoolean
    End Class

    Public Class ControlContainer
        Inherits Panel
    End Class

    Public Class AutoHideContainer
        Inherits Panel

        Public Property Position As DockingStyle
    End Class

    ' A panel docked to a side of the form, with its caption above its control container.
    Public Class DockPanel
        Inherits Panel

        Private m_Visibility As DockVisibility = DockVisibility.Visible
        Private ReadOnly m_Caption As New Label With {.Dock = DockStyle.Top, .Height = 20, .BackColor = SystemColors.ActiveCaption, .ForeColor = SystemColors.ActiveCaptionText}
        Private m_Container As ControlContainer

        Public Property ID As Guid
        Public Property FloatVertical As Boolean
        Public Property OriginalSize As Size
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public Property SavedSizeFactor As Double
        Public Property SavedParent As DockPanel
        Public Property SavedTabbed As Boolean
        Public Property TabsPosition As TabsPosition
        Public Property TabText As String = ""
        Public Property Tabbed As Boolean
        Public Property FloatLocation As Point
        Public Property FloatSize As Size
        Public Property Hint As String = ""
        Public Property Image As Image
        Public Property DockManager As DockManager
        Public ReadOnly Property Options As New DockPanelOptions
        Public ReadOnly Property ParentPanel As DockPanel
            Get
                Return TryCast(Parent, DockPanel)
            End Get
        End Property

        Public Event ClosingPanel As DockPanelCancelEventHandler
        Public Event ClosedPanel As DockPanelEventHandler
        Public Event VisibilityChanged As VisibilityChangedEventHandler

        Public Sub New()
            Controls.Add(m_Caption)
        End Sub

        Public Sub New(ByVal createControlContainer As Boolean, ByVal dock As DockingStyle, ByVal manager As DockManager)
            Me.New()
            Me.Dock = dock
            DockManager = manager
        End Sub

        ' The caption here is a label, but callers read the container as the panel's first control (Controls(0)).
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is ControlContainer Then Controls.SetChildIndex(e.Control, 0)
        End Sub

        Public ReadOnly Property ControlContainer As ControlContainer
            Get
                If m_Container Is Nothing Then
                    m_Container = Controls.OfType(Of ControlContainer)().FirstOrDefault()
                    If m_Container Is Nothing Then
                        m_Container = New ControlContainer With {.Dock = DockStyle.Fill}
                        Controls.Add(m_Container)
                    End If
                End If
                Return m_Container
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                m_Caption.Text = value
            End Set
        End Property

        Public Shadows Property Dock As DockingStyle
            Get
                Select Case MyBase.Dock
                    Case DockStyle.Top : Return DockingStyle.Top
                    Case DockStyle.Bottom : Return DockingStyle.Bottom
                    Case DockStyle.Left : Return DockingStyle.Left
                    Case DockStyle.Right : Return DockingStyle.Right
                    Case DockStyle.Fill : Return DockingStyle.Fill
                    Case Else : Return DockingStyle.Float
                End Select
            End Get
            Set(value As DockingStyle)
                Select Case value
                    Case DockingStyle.Top : MyBase.Dock = DockStyle.Top
                    Case DockingStyle.Bottom : MyBase.Dock = DockStyle.Bottom
                    Case DockingStyle.Left : MyBase.Dock = DockStyle.Left
                    Case DockingStyle.Right : MyBase.Dock = DockStyle.Right
                    Case DockingStyle.Fill : MyBase.Dock = DockStyle.Fill
                    ' Float maps to DockStyle.None, so the panel stays inside its parent undocked.
                    ' DevExpress instead moves a floating panel into its own floating window.
                    Case Else : MyBase.Dock = DockStyle.None
                End Select
            End Set
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return m_Visibility
            End Get
            Set(value As DockVisibility)
                If value = m_Visibility Then Return
                m_Visibility = value
                ' AutoHide counts as visible here: the panel keeps its full docked size.
                ' DevExpress collapses an auto-hidden panel to a tab on the form's edge.
                Visible = value <> DockVisibility.Hidden
                RaiseEvent VisibilityChanged(Me, New VisibilityChangedEventArgs(Me, value))
            End Set
        End Property

        Public Sub Show()
            Visibility = DockVisibility.Visible
        End Sub

        Public Shadows Sub Hide()
            Visibility = DockVisibility.Hidden
        End Sub

        Public Sub Close()
            Dim c As New DockPanelCancelEventArgs(Me)
            RaiseEvent ClosingPanel(Me, c)
            If c.Cancel Then Return
            Hide()
            RaiseEvent ClosedPanel(Me, New DockPanelEventArgs(Me))
        End Sub

        Public Function AddPanel() As DockPanel
            Dim p As New DockPanel With {.DockManager = DockManager}
            p.Dock = DockingStyle.Fill
            ControlContainer.Controls.Add(p)
            Return p
        End Function
    End Class

    Public Class DockPanelEventArgs
        Inherits EventArgs
        Public Sub New(ByVal panel As DockPanel)
            Me.Panel = panel
        End Sub
        Public Property Panel As DockPanel
    End Class

    Public Delegate Sub DockPanelEventHandler(sender As Object, e As DockPanelEventArgs)

    Public Class DockPanelCancelEventArgs
        Inherits DockPanelEventArgs
        Public Sub New(ByVal panel As DockPanel)
            MyBase.New(panel)
        End Sub
        Public Property Cancel As Boolean
    End Class

    Public Delegate Sub DockPanelCancelEventHandler(sender As Object, e As DockPanelCancelEventArgs)

    Public Class VisibilityChangedEventArgs
        Inherits DockPanelEventArgs
        Public Sub New(ByVal panel As DockPanel, ByVal visibility As DockVisibility)
            MyBase.New(panel)
            Me.Visibility = visibility
        End Sub
        Public ReadOnly Property Visibility As DockVisibility
    End Class

    Public Delegate Sub VisibilityChangedEventHandler(sender As Object, e As VisibilityChangedEventArgs)

    Public Class EndDockingEventArgs
        Inherits DockPanelEventArgs
        Public Sub New(ByVal panel As DockPanel, ByVal dockedPanels As DockPanel())
            MyBase.New(panel)
            Me.DockedPanels = dockedPanels
        End Sub
        Public ReadOnly Property DockedPanels As DockPanel()
        Public Property Canceled As Boolean
    End Class

    Public Delegate Sub EndDockingEventHandler(sender As Object, e As EndDockingEventArgs)

    Public Class DockPanelCollection
        Inherits ObjectModel.Collection(Of DockPanel)

        Public Sub AddRange(ByVal panels As DockPanel())
            For Each p In panels
                Add(p)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal id As Guid) As DockPanel
            Get
                Return Me.FirstOrDefault(Function(p) p.ID = id)
            End Get
        End Property
    End Class

    Public Class AutoHideContainerCollection
        Inherits ObjectModel.Collection(Of AutoHideContainer)

        Public Sub AddRange(ByVal containers As AutoHideContainer())
            For Each c In containers
                Add(c)
            Next
        End Sub
    End Class

    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Property Form As ContainerControl
        Public Property DockModeVS2005FadeFramesCount As Integer
        Public Property DockModeVS2005FadeSpeed As Integer
        Public Property MenuManager As DevExpress.Utils.Menu.IDXMenuManager
        Public Property Images As Object
        Public ReadOnly Property DockingOptions As New DockingOptions
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public ReadOnly Property AutoHideContainers As New AutoHideContainerCollection
        Public ReadOnly Property RootPanels As New DockPanelCollection

        ''' <summary>
        ''' This stub never raises ClosingPanel, ClosedPanel, EndDocking, ActivePanelChanged or
        ''' VisibilityChanged on the manager. Its DockPanel raises its own ClosingPanel, ClosedPanel
        ''' and VisibilityChanged instead. In DevExpress the DockManager raises these when a panel
        ''' it manages closes, changes visibility, finishes a drag or becomes active.
        ''' </summary>
        Public Event ClosingPanel As DockPanelCancelEventHandler
        Public Event ClosedPanel As DockPanelEventHandler
        Public Event EndDocking As EndDockingEventHandler
        Public Event ActivePanelChanged As EventHandler
        Public Event VisibilityChanged As VisibilityChangedEventHandler

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub

        ''' <summary>
        ''' This builds a fresh collection of only the DockPanels that sit directly in
        ''' Form.Controls. Panels nested inside another panel's container are left out, and so is
        ''' any panel when Form is Nothing. In DevExpress this lists every panel the manager owns.
        ''' </summary>
        Public ReadOnly Property Panels As DockPanelCollection
            Get
                Dim c As New DockPanelCollection
                If Form IsNot Nothing Then
                    For Each p In Form.Controls.OfType(Of DockPanel)()
                        c.Add(p)
                    Next
                End If
                Return c
            End Get
        End Property

        Public Event RegisterDockPanel As DockPanelEventHandler

        Public Function AddPanel(ByVal dock As DockingStyle) As DockPanel
            Return AddPanel(dock, New DockPanel)
        End Function

        ' Docks a panel on the form, raising RegisterDockPanel.
        Public Function AddPanel(ByVal dock As DockingStyle, ByVal panel As DockPanel) As DockPanel
            panel.DockManager = Me
            panel.Dock = dock
            Form?.Controls.Add(panel)
            If Not RootPanels.Contains(panel) Then RootPanels.Add(panel)
            RaiseEvent RegisterDockPanel(Me, New DockPanelEventArgs(panel))
            Return panel
        End Function

        Public Sub RemovePanel(ByVal panel As DockPanel)
            If panel Is Nothing Then Return
            RootPanels.Remove(panel)
            panel.Parent?.Controls.Remove(panel)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' BeginUpdate and EndUpdate do nothing here, so no layout work is batched.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
        End Sub

        ''' <summary>
        ''' Both layout methods have empty bodies in this stub. Nothing is written to or read from
        ''' the XML file, so a saved or restored layout has no effect. In DevExpress they save and
        ''' restore the docking layout.
        ''' </summary>
        Public Sub SaveLayoutToXml(ByVal xmlFile As String)
        End Sub

        Public Sub RestoreLayoutFromXml(ByVal xmlFile As String)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Docking.Helpers

    Public Enum HidePanelsImmediatelyMode
        [Default] = 0
        Always = 1
        DuringDragging = 2
        ResetAnimations = 3
        Never = 4
    End Enum

End Namespace

Namespace DevExpress.XtraBars.Docking2010.Views.Tabbed

    Public Class TabbedView
        Inherits Component

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

End Namespace
