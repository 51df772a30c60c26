Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Xunit.Abstractions
Imports Xunit.Sdk

<Assembly: Xunit.TestFramework("LORVAVEX.Tests.TestRun", "LORVAVEX.Tests")>

''' <summary>
''' The test run: xunit's own framework, plus a watch that closes a message box which the code under test
''' left open for more than a few seconds (a modal box would otherwise stop the run under Xvfb).
''' Its text goes to the console, so that the test that showed it can be found.
''' </summary>
Public Class TestRun
    Inherits XunitTestFramework

    Private Shared ReadOnly Watch As New Threading.Timer(AddressOf CloseLeftBoxes, Nothing, 3000, 3000)
    Private Shared Seen As New List(Of Form)

    Public Sub New(ByVal Sink As IMessageSink)
        MyBase.New(Sink)
    End Sub

    Private Shared Sub CloseLeftBoxes(ByVal State As Object)
        Try
            Dim Boxes = Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList
            For Each Box In Boxes.Where(Function(b) Seen.Contains(b))
                Dim Text = Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)
                Console.WriteLine("Message box left open, closed: " & CStr(Text))
                Box.BeginInvoke(New MethodInvoker(AddressOf Box.Close))
            Next
            Seen = Boxes
        Catch ex As InvalidOperationException
            ' The open forms changed while they were read: the next tick reads them again.
        End Try
    End Sub

End Class

''' <summary>
''' A test class whose tests set the settings (CONFIG) and the signed-in user (gUsuario) as a start does:
''' both are put back as they were after each test.
''' </summary>
Public MustInherit Class KeepsSettingsAndUser
    Implements IDisposable

    Private ReadOnly m_Config As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99 = LORVAVEX.EVRERA.[GLOBAL].CONFIG
    Private ReadOnly m_User As LORVAVEX.EVRERA.Classes.CLS_USUARIO = LORVAVEX.EVRERA.[GLOBAL].gUsuario

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        LORVAVEX.EVRERA.[GLOBAL].CONFIG = m_Config
        LORVAVEX.EVRERA.[GLOBAL].gUsuario = m_User
    End Sub
End Class

''' <summary>
''' What the tests do with the screens they open.
''' </summary>
Public Module Screens

    ''' <summary>
    ''' Runs Action while every message box it opens is read and closed (answered Answer, when given); returns their texts.
    ''' </summary>
    Public Function MessagesOf(ByVal Action As Action, Optional ByVal Answer As DialogResult = DialogResult.None) As List(Of String)
        Dim Messages As New List(Of String)
        Using Closer As New Timer With {.Interval = 200}
            AddHandler Closer.Tick, Sub()
                                        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList
                                            If Box.GetType.Name = "MessageBoxForm" Then
                                                Messages.Add(CStr(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
                                                If Answer <> DialogResult.None Then Box.DialogResult = Answer
                                                Box.Close()
                                            End If
                                        Next
                                    End Sub
            Closer.Start()
            Action()
            Application.DoEvents()
        End Using
        Return Messages
    End Function

    ''' <summary>
    ''' A control of a screen by its designer name (the designer's fields are not visible here).
    ''' </summary>
    Public Function Find(ByVal Screen As Control, ByVal Name As String) As Control
        Return Screen.Controls.Find(Name, True).Single
    End Function

    ''' <summary>
    ''' Picks a row of a lookup or list with the mouse, as a user does: a click on its arrow opens its list, a click on the
    ''' row (the list opens below the box, a row per record) picks it.
    ''' </summary>
    Public Sub PickRow(ByVal Lookup As ComboBox, ByVal Index As Integer)
        ClickOn(Lookup, New Drawing.Point(Lookup.Width - 8, Lookup.Height \ 2), Function() Lookup.DroppedDown)
        ClickOn(Lookup, New Drawing.Point(Lookup.Width \ 2, Lookup.PreferredHeight + 1 + Lookup.ItemHeight * Index + Lookup.ItemHeight \ 2), Function() Not Lookup.DroppedDown)
    End Sub

    ''' <summary>
    ''' Drops the named databases of the settings' server (those left by an earlier run); with Create, makes them again, empty.
    ''' </summary>
    Public Sub ResetDatabases(ByVal Config As LORVAVEX.EVRERA.BusinessLayer.CLS_Config99, ByVal Create As Boolean, ByVal ParamArray Names As String())
        For Each Name As String In Names
            Try
                LORVAVEX.EVRERA.DataAccess.SqlHelper.DropDatabase(Config.Server, Config.Username, Config.Password, Name)
            Catch Missing As Exception
            End Try
            If Create Then LORVAVEX.EVRERA.DataAccess.SqlHelper.CreateDatabase(Config.Server, Config.Username, Config.Password, Name)
        Next
    End Sub

End Module

''' <summary>
''' The X display of the run, for the tests that start a program as its own process and read or answer its windows.
''' </summary>
Public Module XDisplay

    <DllImport("libX11.so.6")> Private Function XOpenDisplay(ByVal Name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XCloseDisplay(ByVal Display As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XDefaultRootWindow(ByVal Display As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XQueryTree(ByVal Display As IntPtr, ByVal Window As IntPtr, ByRef Root As IntPtr, ByRef Parent As IntPtr, ByRef Children As IntPtr, ByRef Count As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XFetchName(ByVal Display As IntPtr, ByVal Window As IntPtr, ByRef Name As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XFree(ByVal Data As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XKeysymToKeycode(ByVal Display As IntPtr, ByVal Keysym As IntPtr) As Byte
    End Function
    <DllImport("libX11.so.6")> Private Function XFlush(ByVal Display As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Function XTestFakeKeyEvent(ByVal Display As IntPtr, ByVal Keycode As UInteger, ByVal IsPress As Boolean, ByVal Delay As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Function XTestFakeMotionEvent(ByVal Display As IntPtr, ByVal Screen As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Delay As IntPtr) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Function XTestFakeButtonEvent(ByVal Display As IntPtr, ByVal Button As UInteger, ByVal IsPress As Boolean, ByVal Delay As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' The titles of the top windows on the display (another process's windows among them); with Inside, the names of the
    ''' windows inside them too (a message box shown without a caption is seen by its button).
    ''' </summary>
    Public Function WindowTitles(Optional ByVal Inside As Boolean = False) As List(Of String)
        Dim Titles As New List(Of String)
        Dim Display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Try
            AddTitles(Display, XDefaultRootWindow(Display), Inside, Titles)
        Finally
            XCloseDisplay(Display)
        End Try
        Return Titles
    End Function

    Private Sub AddTitles(ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Inside As Boolean, ByVal Titles As List(Of String))
        Dim Root, Parent, Children As IntPtr
        Dim Count As Integer
        XQueryTree(Display, Window, Root, Parent, Children, Count)
        For i As Integer = 0 To Count - 1
            Dim Child As IntPtr = Marshal.ReadIntPtr(Children, i * IntPtr.Size)
            Dim Name As IntPtr
            If XFetchName(Display, Child, Name) <> 0 AndAlso Name <> IntPtr.Zero Then
                Titles.Add(Marshal.PtrToStringAnsi(Name))
                XFree(Name)
            End If
            If Inside Then AddTitles(Display, Child, True, Titles)
        Next
        If Children <> IntPtr.Zero Then XFree(Children)
    End Sub

    Private LastClick As Date

    ''' <summary>
    ''' Clicks the mouse's first button (Twice: double-clicks it) at a point of a control, then types Typed (letters and digits),
    ''' as a user does, and lets the windows handle them until Done says so (at most 5 seconds). The pointer goes back where it was: with
    ''' no window manager the keys go to the window under it, and a later test's message box, in the middle of the screen, is answered by Enter.
    ''' A click comes at least the double-click time after the one before, as a user's next click does (sooner, at the same
    ''' point of another control, it is taken for a double click).
    ''' </summary>
    Public Sub ClickOn(ByVal Target As Control, ByVal Where As Drawing.Point, ByVal Done As Func(Of Boolean), Optional ByVal Typed As String = "", Optional ByVal Twice As Boolean = False)
        Do While Date.Now < LastClick.AddMilliseconds(SystemInformation.DoubleClickTime)
            Application.DoEvents()
        Loop
        Dim Display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim Before As Drawing.Point = Cursor.Position
        Dim OnScreen As Drawing.Point = Target.PointToScreen(Where)
        XTestFakeMotionEvent(Display, -1, OnScreen.X, OnScreen.Y, IntPtr.Zero)
        For Click As Integer = 0 To If(Twice, 1, 0)
            XTestFakeButtonEvent(Display, 1, True, IntPtr.Zero)
            XTestFakeButtonEvent(Display, 1, False, IntPtr.Zero)
        Next
        LastClick = Date.Now
        Dim Shift As Byte = XKeysymToKeycode(Display, New IntPtr(&HFFE1))
        For Each Key As Char In Typed
            Dim Code As Byte = XKeysymToKeycode(Display, New IntPtr(AscW(Char.ToLower(Key))))
            If Char.IsUpper(Key) Then XTestFakeKeyEvent(Display, Shift, True, IntPtr.Zero)
            XTestFakeKeyEvent(Display, Code, True, IntPtr.Zero)
            XTestFakeKeyEvent(Display, Code, False, IntPtr.Zero)
            If Char.IsUpper(Key) Then XTestFakeKeyEvent(Display, Shift, False, IntPtr.Zero)
        Next
        XFlush(Display)
        Dim Until As Date = Date.Now.AddSeconds(5)
        Do Until Done() OrElse Date.Now > Until
            Application.DoEvents()
        Loop
        XTestFakeMotionEvent(Display, -1, Before.X, Before.Y, IntPtr.Zero)
        XFlush(Display)
        XCloseDisplay(Display)
    End Sub

    ''' <summary>Presses Enter on the display, as a user answers the window that has the focus.</summary>
    Public Sub PressEnter()
        Dim Display As IntPtr = XOpenDisplay(IntPtr.Zero)
        Dim Code As Byte = XKeysymToKeycode(Display, New IntPtr(&HFF0D))
        XTestFakeKeyEvent(Display, Code, True, IntPtr.Zero)
        XTestFakeKeyEvent(Display, Code, False, IntPtr.Zero)
        XFlush(Display)
        XCloseDisplay(Display)
    End Sub

End Module

''' <summary>The thread's culture set for a test's block, and put back at its end.</summary>
Public Class CultureScope
    Implements IDisposable
    Private ReadOnly Previous As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    Public Sub New(ByVal Culture As Globalization.CultureInfo)
        Threading.Thread.CurrentThread.CurrentCulture = Culture
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Threading.Thread.CurrentThread.CurrentCulture = Previous
    End Sub
End Class
