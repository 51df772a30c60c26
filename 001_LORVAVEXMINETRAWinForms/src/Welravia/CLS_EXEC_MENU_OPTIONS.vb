' Runs the menu options of the application. ExecuteOptionMenu loads the option's type and hands
' the option to one handler: it starts an external program, opens a form of the application, runs
' a process or stored procedure, or opens a URL. Most handlers read a numeric target id from the
' option's space-separated Parameters, usually the third token, and use LongDescription when that
' token is missing. External launches build their command line through parseParametros_, which
' substitutes the current user's login and password and can append a session id. Several launchers
' also fall back to eBOOK.exe in the startup folder. Forms open as MDI children when ParentForm is
' an MDI container and open modally otherwise, so ParentForm must be set before dispatching.
Imports System.IO
Imports System.Text.RegularExpressions
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.WinForms.Common.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess


Namespace Welravia
''' <summary>
''' Instance methods depend on ParentForm to decide how forms are hosted. The Shared handlers never
''' read ParentForm: they either launch processes or open modal forms.
''' </summary>
Public Class CLS_EXEC_MENU_OPTIONS

    Private m_ParentForm As Form

    ''' <summary>
    ''' Host window for the forms opened here. When it is an MDI container, most handlers attach
    ''' their form as a child and return at once. When it is Nothing or not a container, the same
    ''' handlers show the form modally and only return after it closes.
    ''' </summary>
    Public Property ParentForm As Form
        Get
            Return m_ParentForm
        End Get
        Set(value As Form)
            m_ParentForm = value
        End Set
    End Property

    ''' <summary>
    ''' Passes session id 0, so no SESSIONID token is appended. Callers that have no session to
    ''' forward use this overload.
    ''' </summary>
    Private Shared Function parseParametros_(ByVal cLine As String) As String
        Return parseParametros_(cLine, 0)
    End Function

    ''' <summary>
    ''' Rebuilds a parameter line token by token. &amp;USR and &amp;PASS become the current user's
    ''' login and password, every other token is copied trimmed, and SESSIONID=&lt;id&gt; is added
    ''' last when sessionId is positive. For example, "-r &amp;usr &amp;pass" with sessionId 7 gives
    ''' "-r &lt;login&gt; &lt;password&gt; SESSIONID=7". An empty line with sessionId 5 gives
    ''' "SESSIONID=5".
    ''' </summary>
    Private Shared Function parseParametros_(ByVal cLine As String, sessionId As Integer) As String
        Try
            ' The split is on single spaces, so "a  b" yields an empty middle token. That token is
            ' re-emitted as an extra space, and the result keeps the double space as "a  b".
            Dim params() As String = cLine.Split(" "c)
            Dim parValue As String
            Dim cp As String = ""


            If params.Length > 0 Then
                For a As Integer = 0 To params.Length - 1
                    ' Placeholders match after Trim and ToUpper, so "&usr", " &Usr" and "&USR" are
                    ' all substituted.
                    Select Case params(a).Trim.ToUpper()
                        Case "&USR"
                            cp &= String.Format("{0} ", [GLOBAL].gUsuario.Login)

                        Case "&PASS"
                            cp &= String.Format("{0} ", [GLOBAL].gUsuario.Password)

                        Case Else
                            parValue = params(a).Trim
                            cp &= String.Format("{0} ", parValue)
                    End Select
                Next

                ' Each token was appended with a trailing space, so the session token needs no
                ' separator of its own.
                If sessionId > 0 Then
                    cp &= "SESSIONID=" & sessionId
                End If

                ' Trim removes the separator left after the last token. When every token was
                ' empty, the result is "".
                Return cp.Trim
            Else
                Return ""
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("parseParametros_: {0}", ex.Message))
            Funciones.push_error_([GLOBAL].gUsuario, ex)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Starts the option's executable with parsed arguments and the session id, and blocks until it
    ''' exits. When the configured file is absent, it runs eBOOK.exe from the startup folder with
    ''' the same arguments instead. Returns 0 once the process has finished, and -1 when neither
    ''' file exists or the launch throws.
    ''' </summary>
    Public Shared Function performPanel(ByVal mnu As CLS_MenuOptionInfo, sessionId As Integer) As Integer
        Dim p As New Process
        Try
            If File.Exists(mnu.FileFullPath) Then

                Dim Path_App As String = mnu.FileFullPath

                ' InStrRev gives the 1-based position of the last backslash, so Substring keeps
                ' the folder with its trailing backslash. For example, "C:\Apps\x.exe" has its
                ' last "\" at 8, giving "C:\Apps\". A path without a backslash gives position 0
                ' and an empty working directory.
                Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                Dim si As New ProcessStartInfo(mnu.FileFullPath)

                si.WorkingDirectory = Path_App
                si.Arguments = parseParametros_(mnu.Parameters, sessionId)

                p.StartInfo = si

                p.Start()
                ' WaitForExit blocks the calling UI thread, so the menu stays unresponsive until
                ' the launched program closes.
                p.WaitForExit()

                Return 0

            Else

                ' The fallback receives the same option parameters, so eBOOK.exe is expected to
                ' read them and act on the option itself.
                Dim strPath_EBOOK As String = Funciones.mod_path_(Application.StartupPath) & "eBOOK.exe"

                If File.Exists(strPath_EBOOK) Then

                    Dim Path_App As String = strPath_EBOOK

                    Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                    Dim si As New ProcessStartInfo(strPath_EBOOK)

                    si.WorkingDirectory = Path_App
                    si.Arguments = parseParametros_(mnu.Parameters, sessionId)

                    p.StartInfo = si

                    p.Start()
                    p.WaitForExit()

                    Return 0

                Else

                    ' The message refers to the F10 option for reconfiguring the executable path.
                    MessageBox.Show("No encuentro el archivo: " & strPath_EBOOK & ". Verifique que el archivo exista o que tenga acceso, o reconfigure el executable con la opción F10")

                    Return -1

                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en funcion performPanel: {0}", ex.Message))

            Return -1

        End Try

    End Function

    ''' <summary>
    ''' Opens a dashboard whose numeric id is stored in LongDescription. When LongDescription is
    ''' missing or not numeric, nothing is opened and the method still ends with 0, because a VB
    ''' Function that reaches End Function returns the default Integer.
    ''' </summary>
    Public Function PerformDashBoard(mnu As CLS_MenuOptionInfo, SessionId As Integer) As Integer
        Try

            If mnu IsNot Nothing AndAlso mnu.LongDescription IsNot Nothing AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription) Then
                ' The dashboard record decides the presentation. A chart dashboard is shown in the
                ' EC340020 form, and any other menu type is treated as an external panel.
                Dim dash As New CLS_DashBoard(mnu.LongDescription)

                If dash.MenuType = CLS_DashBoard.eMenuType.Charts Then
                    With New EC340020
                        .DashBoard = dash
                        .SessionId = SessionId
                        ' As an MDI child the form outlives this call and is released by its MDI
                        ' parent. In the modal branch, Dispose runs right after the user closes
                        ' the dialog.
                        If Me.ParentForm IsNot Nothing AndAlso Me.ParentForm.IsMdiContainer Then
                            .MdiParent = Me.ParentForm
                            .Show()
                        Else
                            .ShowDialog()
                            .Dispose()
                        End If
                    End With

                Else
                    ' The launcher's 0 or -1 is not passed back. This method returns 0 on this
                    ' path whichever way the launch went.
                    performPanel(mnu, SessionId)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("PerformDashBoard: {0}", ex.Message))
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Opens a report through CLS_Report. The report id comes from Parameters when they hold
    ''' exactly three tokens (the third is used) or exactly one token, and that token must be a
    ''' positive number. Otherwise the id comes from LongDescription. Returns -1 on any error and 0
    ''' when it completes.
    ''' </summary>
    Public Function performReport(ByVal sender As CLS_MenuOptionInfo, sessionid As Integer) As Integer
        Dim oMnu As CLS_MenuOptionInfo = DirectCast(sender, CLS_MenuOptionInfo)
        Dim arr As String()
        Dim newid As Integer
        Dim p As New Process

        Try
            ' VB Split on " " keeps empty tokens. So "a  42" splits into three tokens and takes
            ' the third, while "a 42" has two tokens and falls back to LongDescription.
            arr = Split(oMnu.Parameters, " ")

            ' Examples: "x y 42" gives 42, "42" gives 42, and "x y 0" or "x y z" leave newid at 0.
            If arr.Length = 3 AndAlso arr(2).Trim <> String.Empty AndAlso IsNumeric(arr(2).Trim) AndAlso CInt(arr(2).Trim) > 0 Then
                newid = arr(2).Trim

            ElseIf arr.Length = 1 AndAlso arr(0).Trim <> String.Empty AndAlso IsNumeric(arr(0).Trim) AndAlso CInt(arr(0).Trim) > 0 Then
                'con este cambio se hace posible ejecutar reportes desde el mismo eBOOK
                newid = arr(0).Trim

            End If

            'LA LINEA 2 DE ESTA OPCIÓN DE MENÚ TIENE EL ID DEL REPORTE

            If newid = 0 Then newid = oMnu.LongDescription

            ' MdiParent is assigned from ParentForm unconditionally, with no IsMdiContainer check.
            ' CLS_Report.PerformReport then receives the id and the session.
            Dim ReportFrm As New CLS_Report()
            With ReportFrm
                .MdiParent = Me.ParentForm
                .UrlDocumentation = sender.UrlDocumentation
                .PerformReport(newid, sessionid)
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la funcion performReport: {0}", ex.Message))
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Uses the same launch sequence as performPanel: the configured file, otherwise eBOOK.exe,
    ''' with the session id appended and a blocking wait. Returns 0 after the process exits and -1
    ''' when no file is found or an exception occurs.
    ''' </summary>
    Public Shared Function PerformImport(ByVal sender As CLS_MenuOptionInfo, sessionId As Integer) As Integer
        Dim p As New Process
        Try
            If File.Exists(sender.FileFullPath) Then

                Dim Path_App As String = sender.FileFullPath

                Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                Dim si As New ProcessStartInfo(sender.FileFullPath)

                si.WorkingDirectory = Path_App
                si.Arguments = parseParametros_(sender.Parameters, sessionId)

                p.StartInfo = si

                p.Start()
                p.WaitForExit()

                Return 0

            Else
                Dim strPath_EBOOK As String = Funciones.mod_path_(Application.StartupPath) & "eBOOK.exe"

                If File.Exists(strPath_EBOOK) Then

                    Dim Path_App As String = strPath_EBOOK

                    Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                    Dim si As New ProcessStartInfo(strPath_EBOOK)

                    si.WorkingDirectory = Path_App
                    si.Arguments = parseParametros_(sender.Parameters, sessionId)

                    p.StartInfo = si

                    p.Start()
                    p.WaitForExit()

                    Return 0

                Else

                    MessageBox.Show("No encuentro el archivo: " & strPath_EBOOK & ". Verifique que el archivo exista o que tenga acceso, o reconfigure el executable con la opción F10")

                    Return -1

                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error en funcion performImport: " & ex.Message)

            Return -1

        End Try

    End Function

    ''' <summary>
    ''' Variant of the launcher that passes no session id and does not wait. It returns 0 as soon as
    ''' the process has started, so the caller continues while the program runs.
    ''' </summary>
    Private Shared Function performTabularInput(ByVal sender As CLS_MenuOptionInfo) As Integer
        Dim p As New Process
        Try
            If File.Exists(sender.FileFullPath) Then

                Dim Path_App As String = sender.FileFullPath

                Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                Dim si As New ProcessStartInfo(sender.FileFullPath)

                si.WorkingDirectory = Path_App
                si.Arguments = parseParametros_(sender.Parameters)

                p.StartInfo = si

                p.Start()

                Return 0
            Else
                Dim strPath_EBOOK As String = Funciones.mod_path_(Application.StartupPath) & "eBOOK.exe"

                If File.Exists(strPath_EBOOK) Then

                    Dim Path_App As String = strPath_EBOOK

                    Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                    Dim si As New ProcessStartInfo(strPath_EBOOK)

                    si.WorkingDirectory = Path_App
                    si.Arguments = parseParametros_(sender.Parameters)

                    p.StartInfo = si

                    p.Start()
                    Return 0
                Else
                    MessageBox.Show("No encuentro el archivo: " & strPath_EBOOK & ". Verifique que el archivo exista o que tenga acceso, o reconfigure el executable con la opción F10")

                    Return -1
                End If

            End If
        Catch ex As Exception
            MessageBox.Show("Error en funcion performTabularInput: " & ex.Message)

            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Opens the table input form for a book, with an optional template. The thread culture is
    ''' switched to en-US while the form is created and shown. Returns 0, or -1 when the form
    ''' throws.
    ''' </summary>
    Public Function performTableInput(bookId As Integer, TemplateId As Integer, sessionId As String) As Integer
        ' The caller's culture is captured first so that the Finally block can put it back.
        Dim currentCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The switch applies to the current (UI) thread. Formatting done in the form's
            ' constructor and in the synchronous part of Show or ShowDialog sees en-US.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")

            With New xEBC140015
                ' sessionId is declared as String here. Integer session ids from ExecuteOptionMenu
                ' are converted implicitly at the call.
                .SessionId = sessionId
                .Book = bookId
                ' Only positive template ids are applied. Both 0 ("no template text") and -1 ("no
                ' '=' in Parameters") from getTableInputTempId leave the form's default template
                ' in place.
                If TemplateId > 0 Then .Template = TemplateId
                .allowEditColumns = True
                .Busqueda = False
                If ParentForm IsNot Nothing AndAlso ParentForm.IsMdiContainer Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                    .Dispose()
                End If

            End With

            Return 0

        Catch ex As Exception
            MessageBox.Show("Error en la función performTableInput(" & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1

        Finally
            ' Runs on success, error and early return alike, so the culture change never leaks
            ' beyond this method.
            System.Threading.Thread.CurrentThread.CurrentCulture = currentCulture
        End Try
    End Function

    ''' <summary>
    ''' Starts the configured executable only; unlike the other launchers, it has no eBOOK.exe
    ''' fallback. Arguments are the parsed Parameters, then up to five session variables, then a
    ''' documentation URL. The caller blocks until exit only when there is no MDI container to
    ''' return to.
    ''' </summary>
    Public Function PerformExe(mnu As CLS_MenuOptionInfo, sessionId As Integer) As Integer
        Dim p As New Process
        Dim cp As String = ""
        Try
            If File.Exists(mnu.FileFullPath) Then

                Dim Path_App As String = mnu.FileFullPath

                Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                Dim si As New ProcessStartInfo(mnu.FileFullPath)

                si.WorkingDirectory = Path_App
                ' The one-argument overload is used, so the session is not passed as SESSIONID.
                ' Session data arrives instead as the EXE.ARG1 to EXE.ARG5 values below.
                cp = parseParametros_(mnu.Parameters)

                If sessionId <> 0 Then
                    ' Each variable is trimmed and followed by a space, and the whole line is
                    ' trimmed at the end. With Parameters "-x", ARG1 "a", ARG2 "b" and the rest
                    ' empty, the result is "-x a b". With ARG1 empty and ARG2 "b", it is "-x  b"
                    ' with two spaces.
                    Dim sesvars As New CLS_SESS_VARS(sessionId)

                    If sesvars IsNot Nothing Then
                        Dim apar As Boolean
                        cp &= String.Format(" {0} ", sesvars.getVar("EXE.ARG1", apar).Trim)
                        cp &= String.Format("{0} ", sesvars.getVar("EXE.ARG2", apar).Trim)
                        cp &= String.Format("{0} ", sesvars.getVar("EXE.ARG3", apar).Trim)
                        cp &= String.Format("{0} ", sesvars.getVar("EXE.ARG4", apar).Trim)
                        cp &= String.Format("{0} ", sesvars.getVar("EXE.ARG5", apar).Trim)
                        cp = cp.Trim
                    End If
                End If

                ' The documentation link is appended after the session values as a separate "
                ' ?URLDOC=" token, so the called program sees it last.
                If Not String.IsNullOrEmpty(mnu.UrlDocumentation) Then cp &= String.Format(" ?URLDOC={0}", mnu.UrlDocumentation)
                si.Arguments = cp
                p.StartInfo = si

                p.Start()

                ' With an MDI container parent, the process is left running and the method falls
                ' through to End Function, returning 0 without waiting.
                If ParentForm Is Nothing OrElse ParentForm.IsMdiContainer = False Then
                    p.WaitForExit()
                    Return 0
                End If

            Else
                MessageBox.Show(String.Format("No encuentro el archivo: {0}. Verifique que el archvo existe y que tenga acceso.", mnu.FileFullPath))
                Return -1
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("performExe: {0}", ex.Message))

            Return -1

        End Try
    End Function

    ''' <summary>
    ''' Opens the book form. Parameter tokens 2, 3 and 4 (zero-based) give the book id, template id
    ''' and document number, each taken only when numeric. For example, "x y 15 3 100" gives book
    ''' 15, template 3, document 100. A missing book token falls back to LongDescription. Returns 0
    ''' on success and -1 on error.
    ''' </summary>
    Private Function performBook(ByVal mnu As CLS_MenuOptionInfo, sessionId As Integer) As Integer
        Try
            ' Parameters being Nothing makes ToString throw. The Catch then shows the error and
            ' returns -1.
            Dim arr() As String = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim bookId As Integer = 0
            Dim templateId As Integer = 0
            Dim noDocto As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then
                    bookId = arr(2)
                End If

                If arr.Length > 3 AndAlso arr(3) IsNot Nothing AndAlso IsNumeric(arr(3)) Then
                    templateId = arr(3)
                End If
                If arr.Length > 4 AndAlso arr(4) IsNot Nothing AndAlso IsNumeric(arr(4)) Then
                    noDocto = arr(4)
                End If
            End If

            ' Template and document number have no fallback, so they stay 0 unless their tokens
            ' are present.
            If bookId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription.Trim()) Then bookId = mnu.LongDescription

            With New xEBC110014
                .SessionId = sessionId
                .BookId = bookId
                .TemplateId = templateId
                .DocumentNumber = noDocto
                .UrlDocumentation = mnu.UrlDocumentation
                ' An MDI child stays open after this returns. A modal form is disposed once the
                ' user closes it.
                If ParentForm IsNot Nothing AndAlso ParentForm.IsMdiContainer Then
                    .MdiParent = ParentForm
                    .Show()
                Else
                    .ShowDialog()
                    .Dispose()
                End If
            End With
        Catch ex As Exception
            MessageBox.Show(String.Format("performBook: {0}", ex.Message))
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Opens the book form in view mode. The view id comes from token 2 of Parameters or from
    ''' LongDescription. The view record supplies the book id and template id passed to the form. No
    ''' Return is reached on any path, including errors, so the caller always receives 0.
    ''' </summary>
    Private Function performView(ByVal mnu As CLS_MenuOptionInfo, sessionId As Integer) As Integer
        Try
            Dim arr = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim templateId As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then
                    templateId = arr(2)
                End If
            End If

            If templateId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription.Trim()) Then templateId = mnu.LongDescription
            ' A view that is not found is detected by Id staying 0 or below rather than by
            ' Nothing. The user is told, and no form opens.
            Dim v As New CLS_View(templateId)
            If v IsNot Nothing AndAlso v.Id > 0 Then
                With New xEBC110014
                    .isView = True
                    .SessionId = sessionId
                    .BookId = v.BookId
                    .TemplateId = v.Id
                    .UrlDocumentation = mnu.UrlDocumentation
                    If ParentForm IsNot Nothing AndAlso ParentForm.IsMdiContainer Then
                        .MdiParent = ParentForm
                        .Show()
                    Else
                        ' In the modal branch the form is shown without a Dispose call after it
                        ' closes.
                        .ShowDialog()
                    End If
                End With
            Else
                MessageBox.Show("La vista especificada no se encuentra.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("performBook: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Handles any option type not listed in the dispatcher by opening a document. An existing
    ''' FileFullPath is opened through the shell. Otherwise a copy extracted from the database by
    ''' saveFile is launched with the parsed parameters, and the method waits for it to close.
    ''' </summary>
    Public Shared Function performOther(ByVal mnu As CLS_MenuOptionInfo) As Integer
        Dim p As New Process
        Dim PathArchivo As String
        Try
            ' saveFile runs even when FileFullPath exists on disk. So a stored copy, if the record
            ' has one, is written to the temp folder before the disk file is opened.
            PathArchivo = saveFile(mnu.Id)

            ' Fails only when both sources are missing: no stored file data and no file at
            ' FileFullPath.
            If PathArchivo.Length = 0 AndAlso Not File.Exists(mnu.FileFullPath) Then
                MessageBox.Show("Ocurrio un error al tratar de visualizar el archivo")
                Return -1
            End If

            If File.Exists(mnu.FileFullPath) Then
                ' The static Process.Start(path) opens the file with its associated program. That
                ' is how non-executable documents such as spreadsheets open here.
                System.Diagnostics.Process.Start(mnu.FileFullPath)
                Return 0

            Else
                Dim Path_App As String = PathArchivo

                Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                ' PathArchivo is the temp copy written by saveFile, with the timestamp and id
                ' prefix. Its folder becomes the working directory.
                Dim si As New ProcessStartInfo(PathArchivo)
                si.WorkingDirectory = Path_App
                si.Arguments = parseParametros_(mnu.Parameters)

                p.StartInfo = si
                p.Start()
                p.WaitForExit()

                Return 0
            End If

        Catch ex As Exception
            ' On Windows 8 or newer any failure here returns 0 with no message, so the caller
            ' cannot tell it from success.
            If CLS_Windows.IsWindows8OrNewer() Then Return 0
            MessageBox.Show("Error en funcion performOther: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Loads the menu option record with its stored bytes and writes them under
    ''' StartupPath\MINETRATEMP. The name is the current time, then the menu id, then the original
    ''' file name. Returns that path, or "" when the record has no data or any step throws.
    ''' </summary>
    Private Shared Function saveFile(ByVal menuItemId As Integer) As String
        Try
            Dim MenuOptFileBAL As New CLS_MENU_FILE
            Dim MenuOptFileInfo As CLS_MenuOptionInfo

            ' The second argument to GetEntityObject is True here. In this method it must yield a
            ' record whose FileData is populated, because the bytes are read right after.
            MenuOptFileInfo = MenuOptFileBAL.GetEntityObject(menuItemId, True)

            If MenuOptFileInfo.FileData IsNot Nothing AndAlso MenuOptFileInfo.FileData.Length > 0 Then
                Dim strFileName As String = MenuOptFileInfo.FileFullPath
                Dim strOutputFileOnlyName As String = IO.Path.GetFileName(strFileName)
                Dim dThisDate As Date = Now
                Dim strUniqueString As String = Format(dThisDate, "yyyyMMddHHmmss")
                Dim bufMenuFile As Byte() = MenuOptFileInfo.FileData
                ' The temp folder is created on first use. DirectoryInfo.Create does nothing if
                ' the folder already exists.
                Dim outputFileName As String = Application.StartupPath & "\MINETRATEMP\"
                Dim dirInfo1 As New System.IO.DirectoryInfo(outputFileName)
                If Not dirInfo1.Exists Then
                    dirInfo1.Create()
                End If

                ' For item 12 and a stored name "C:\docs\Report.xlsx", the file becomes
                ' MINETRATEMP\<yyyyMMddHHmmss>12Report.xlsx. Only the file-name part of the stored
                ' path is kept.
                outputFileName = outputFileName & strUniqueString & menuItemId & strOutputFileOnlyName
                Dim fileInfo1 As New System.IO.FileInfo(outputFileName)
                Dim longSize As Integer

                If fileInfo1.Exists Then longSize = fileInfo1.Length Else longSize = 0

                ' If a file with the same name already exists (same item in the same second), it
                ' is not rewritten, and its path is returned as is.
                If Not fileInfo1.Exists Then
                    Dim msMenuFile As New System.IO.MemoryStream(bufMenuFile)
                    Dim fs As New FileStream(outputFileName, FileMode.Create)

                    msMenuFile.WriteTo(fs)
                    fs.Close()
                End If

                Return outputFileName
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show("Error al tratar de salvar archivo: " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Opens the URL stored in FileFullPath through the shell, normally the default browser. A
    ''' leading "$" marks a URL whose placeholders must be filled and whose query must be encrypted
    ''' first. Returns -1 with a message on any error, including errors raised by
    ''' GenerateDinamicUrl.
    ''' </summary>
    Public Shared Function performWeb(ByVal mnu As CLS_MenuOptionInfo) As Integer
        Try
            Dim p As Process
            Dim Url As String = mnu.FileFullPath

            ' GenerateDinamicUrl takes Url ByRef and rewrites it in place. Its own return value is
            ' not used.
            If Url.StartsWith("$") Then GenerateDinamicUrl(Url)

            p = Process.Start(Url)

            Return 0
        Catch ex As Exception
            MessageBox.Show("Error en funcion performWeb: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Rewrites a "$"-marked URL in place. [License], [Project], [User] and [Password] are replaced
    ''' with configuration and current-user values, every "$" is removed, and the text after the
    ''' first "?" is replaced by "Data=" plus its encrypted form. Any failure is rethrown as a plain
    ''' Exception carrying the original message.
    ''' </summary>
    Public Shared Function GenerateDinamicUrl(ByRef Url As String)
        Try

            ' The pattern matches only letters inside brackets. So "[User]" is found, "[User1]" is
            ' not, and bracketed names outside the four handled ones stay in the URL unchanged.
            Dim oMatchCollection As MatchCollection = Regex.Matches(Url, "\[([a-zA-Z]+)\]")
            For winx As Integer = 0 To oMatchCollection.Count - 1
                Select Case oMatchCollection(winx).Value
                    Case "[License]"
                        ' String.Replace swaps every occurrence at once. A placeholder that
                        ' appears twice is fully replaced on its first match, and the later match
                        ' finds nothing left to replace.
                        Url = Url.Replace(oMatchCollection(winx).Value, [GLOBAL].CONFIG.LicenseSerial)
                    Case "[Project]"
                        Url = Url.Replace(oMatchCollection(winx).Value, [GLOBAL].CONFIG.ProjectCode)
                    Case "[User]"
                        Url = Url.Replace(oMatchCollection(winx).Value, [GLOBAL].gUsuario.Login)
                    Case "[Password]"
                        Url = Url.Replace(oMatchCollection(winx).Value, [GLOBAL].gUsuario.Password)
                End Select
            Next

            Dim strDataToEncode As String

            strDataToEncode = Url.Substring(Url.IndexOf("?") + 1, Url.Length - (Url.IndexOf("?") + 1))

            Url = Url.Replace("$", "").Replace(strDataToEncode, String.Format("Data={0}", CLS_Encryption.Encrypt(strDataToEncode)))

        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Converts the Boolean result of the panel Excel export into 0 or -1. An exception is also
    ''' reported as -1, with a message.
    ''' </summary>
    Public Shared Function performGenExcelFromPanel(ByVal panelId As Integer) As Integer
        Try
            If CLS_TABLEROCONTROL.generateExcelFile(panelId) Then
                Return 0
            Else
                Return -1
            End If
        Catch ex As Exception
            MessageBox.Show("Error en funcion performGenExcelFromPanel: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Shows the virtual-book update dialog for one book and session. Returns 0 only when the
    ''' dialog closes with OK, so Cancel or closing the window gives -1.
    ''' </summary>
    Public Shared Function performUpdateBookVirtual(ByVal BookId As Integer, SessionId As Integer) As Integer
        Try
            Dim oEP300010 As New EP300010(BookId)
            oEP300010.SessionId = SessionId

            oEP300010.ShowDialog()
            ' DialogResult is read before Dispose so that the result is taken from the form while
            ' it is still valid.
            Dim dr As DialogResult = oEP300010.DialogResult
            oEP300010.Dispose()

            If dr = Windows.Forms.DialogResult.OK Then
                Return 0
            Else
                Return -1
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en funcion performUpdateBookVirtual: {0}", ex.Message))
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Loads the workspace by id and refreshes it. Returns 0 when Refresh completes and -1, with a
    ''' message, when it throws.
    ''' </summary>
    Public Shared Function performRefreshWS(ByVal WsId As Integer) As Integer
        Try
            Dim ws As New CLS_WORKSPACE(WsId)

            eBook.WorkSpace.Refresh(ws)
            Return 0
        Catch ex As Exception
            MessageBox.Show("Error en funcion performRefreshWS: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Loads the workspace by id and rebuilds its tables through ModifyTables. SessionId, arg1 and
    ''' arg2 are not read in this method.
    ''' </summary>
    Public Shared Function performModifyWS(ByVal WsId As Integer, SessionId As String, Optional arg1 As String = "", Optional arg2 As String = "") As Integer
        Try
            Dim ws As New CLS_WORKSPACE(WsId)

            eBook.WorkSpace.ModifyTables(ws)
            Return 0
        Catch ex As Exception
            MessageBox.Show("Error en funcion performModifyWS: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Finds the book id for a table input option. A positive numeric LongDescription wins.
    ''' Otherwise the number right after the first "=" in Parameters is used, up to the next space.
    ''' For example, "BOOK=25 7" gives 25 and "BOOK=25" gives 25. No "=" gives -1, and text that
    ''' does not convert makes the Catch show an error and return -1.
    ''' </summary>
    Public Shared Function getTableInputId(sender As CLS_MenuOptionInfo) As Integer
        'SE ESPERA QUE EL PARAMETRO NO SEA TAN SENCILLO... PUEDEN VENIR PARÁMETROS ADICIONALES A 
        'BOOKID POR LO QUE ES NECESARIO CAPTURAR EL PARÁMETRO BOOK= QUE VIENE DENTRO DEL TEXTO
        Try
            If Not String.IsNullOrEmpty(sender.LongDescription) AndAlso IsNumeric(sender.LongDescription) AndAlso CInt(sender.LongDescription) > 0 Then
                Return CInt(sender.LongDescription)
            Else
                Dim comm As String = sender.Parameters
                ' InStr is 1-based, so res is both the position of "=" and the start index, in
                ' 0-based Substring, of the text right after it.
                Dim res As Integer = InStr(comm, "=")
                If res > 0 Then
                    Dim C1 As Integer
                    Dim strAux As String
                    C1 = res
                    strAux = comm.Substring(res).Trim
                    res = InStr(strAux, " ")
                    If res > 0 Then
                        ' The returned String is converted to Integer implicitly by the function's
                        ' return type. A non-numeric value throws and is handled by the Catch.
                        Return strAux.Substring(0, res - 1).Trim
                    Else
                        ' Without a space after the value, the whole remainder after "=" is
                        ' returned untrimmed. Integer conversion tolerates surrounding blanks.
                        Return comm.Substring(C1)
                    End If
                Else
                    Return -1
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en getTableInputId: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Reads the template id that follows the book id after the "=" in Parameters. For example,
    ''' "BOOK=25 7" gives 7, "BOOK=25" gives 0, and text without "=" gives -1. Everything after the
    ''' first space is converted, so "BOOK=25 7 9" throws and returns -1.
    ''' </summary>
    Public Shared Function getTableInputTempId(sender As CLS_MenuOptionInfo) As Integer
        Try
            Dim comm As String = sender.Parameters
            Dim res As Integer = InStr(comm, "=")
            If res > 0 Then
                Dim strAux As String
                strAux = comm.Substring(res).Trim
                res = InStr(strAux, " ")
                If res > 0 Then
                    Return CInt(strAux.Substring(res).Trim)
                Else
                    Return 0
                End If
            Else
                Return -1
            End If
        Catch ex As Exception
            MessageBox.Show("Error en getTableInputTempId: " & ex.Message)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Runs a calculation program with the same launch sequence as performPanel: the configured
    ''' file, otherwise eBOOK.exe, with the session id appended and a blocking wait. Returns 0 after
    ''' the process exits and -1 when no file is found or an exception occurs.
    ''' </summary>
    Public Shared Function performCalcs(ByVal mnu As CLS_MenuOptionInfo, sessionid As Integer) As Integer
        Dim p As New Process
        Try
            If File.Exists(mnu.FileFullPath) Then

                Dim Path_App As String = mnu.FileFullPath

                Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                Dim si As New ProcessStartInfo(mnu.FileFullPath)

                si.WorkingDirectory = Path_App
                si.Arguments = parseParametros_(mnu.Parameters, sessionid)

                p.StartInfo = si

                p.Start()
                p.WaitForExit()

                Return 0
            Else
                Dim strPath_EBOOK As String = Funciones.mod_path_(Application.StartupPath) & "eBOOK.exe"

                If File.Exists(strPath_EBOOK) Then

                    Dim Path_App As String = strPath_EBOOK

                    Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                    Dim si As New ProcessStartInfo(strPath_EBOOK)

                    si.WorkingDirectory = Path_App
                    si.Arguments = parseParametros_(mnu.Parameters, sessionid)

                    p.StartInfo = si

                    p.Start()
                    p.WaitForExit()

                    Return 0
                Else
                    MessageBox.Show("No encuentro el archivo: " & strPath_EBOOK & ". Verifique que el archivo exista o que tenga acceso, o reconfigure el executable con la opción F10")

                    Return -1
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la funcion performCalcs: " & ex.Message)

            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Opens the task list form modally for the list id in LongDescription. Using disposes it once
    ''' closed. Any failure, including a non-numeric LongDescription, shows one generic message and
    ''' returns -1.
    ''' </summary>
    Private Function performTaskList(ByVal sender As CLS_MenuOptionInfo) As Integer
        Try
            Using frm As New xEBP180010()
                frm.UrlDocumentation = sender.UrlDocumentation
                frm.TaskList_Id = CType(sender.LongDescription, Integer)
                frm.ShowDialog()
            End Using

            Return 0

        Catch ex As Exception
            MessageBox.Show("No fue posible ejecutar la lista de tareas.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Opens an OLAP cube through CLS_OLAPCube. The cube id is the whole Parameters text, which
    ''' must convert to an Integer. MdiParent is assigned from ParentForm without an IsMdiContainer
    ''' check.
    ''' </summary>
    Private Function PerformOLAPCube(ByVal mnu As CLS_MenuOptionInfo, InteractiveMode As Integer, sessionId As Integer) As Integer
        Try
            With New eBOOK.CLS_OLAPCube()
                .MdiParent = ParentForm
                ' CInt on the whole string means Parameters such as "a b 5" throw here, and the
                ' method returns -1.
                .OlapCubeId = CInt(mnu.Parameters)
                .UrlDocumentation = mnu.UrlDocumentation
                .PerformOlapCube()
            End With

            Return 0

        Catch ex As Exception
            MessageBox.Show(String.Format("CLS_EXEC_MENU_OPTIONS.PerformOLAPCube: {0}", ex.Message))
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Entry point for running a menu option. It looks up the option type by ItemType and calls the
    ''' matching handler on its trimmed, upper-cased name. It returns the handler's code, normally 0
    ''' for success and -1 for failure. InteractiveMode 1 enables confirmation messages for some
    ''' types and is passed as a Boolean to others.
    ''' </summary>
    Public Function ExecuteOptionMenu(ByVal mnu As CLS_MenuOptionInfo, ByVal InteractiveMode As Integer, sessionId As Integer) As Integer
        ' R starts at 0. Paths that call no handler therefore return 0: a missing option, an
        ' unknown type record, TABLA without a positive id, and SUBSET.
        Dim R As Integer = 0

        Try
            If mnu IsNot Nothing Then
                Dim ot As New CLS_OptionType
                Dim oti As CLS_OptionTypeInfo

                oti = ot.GetEntityObject(mnu.ItemType)

                If oti IsNot Nothing Then
                    ' Type names are compared after Trim and ToUpper, so stored values such as "
                    ' exe" still match "EXE".
                    Select Case oti.OptionType.Trim.ToUpper
                        Case "EXE" : R = PerformExe(mnu, sessionId)
                        Case "BOOK" : R = performBook(mnu, sessionId)
                        Case "CALCS" : R = performCalcs(mnu, sessionId)
                        Case "REPORTE" : R = performReport(mnu, sessionId)
                        ' ERPT shares the REPORTE handler, so both types read their report id the
                        ' same way.
                        Case "ERPT" : R = performReport(mnu, sessionId)
                        Case "VISTA" : R = performView(mnu, sessionId)
                        Case "TABLERO" : R = PerformDashBoard(mnu, sessionId)
                        Case "WEB" : R = performWeb(mnu)
                        Case "IMPORTAR" : R = PerformImport(mnu, sessionId)
                        Case "TABLA"
                            Dim TableInputId As Integer = getTableInputId(mnu)
                            Dim inpTempId As Integer = 0

                            inpTempId = getTableInputTempId(mnu)

                            ' The template id is computed even when the table id is invalid. The
                            ' form opens only for a positive book id.
                            If TableInputId > 0 Then
                                R = performTableInput(TableInputId, inpTempId, sessionId)
                            End If

                        Case "LISTA"
                            R = performTaskList(mnu)
                        Case "DELREC"
                            R = performDelRec(mnu, sessionId)
                        Case "SUBSET"
                            ' The subset runs through CLS_eBookElement with ParentForm as its MDI
                            ' host. LongDescription holds its identifier, and the outcome is not
                            ' captured in R.
                            Dim wsr As New CLS_eBookElement
                            wsr.MdiParentForm = Me.ParentForm
                            wsr.ExecuteSubSet(mnu.LongDescription, 0, True)

                        Case "OLAPCUBE"
                            R = PerformOLAPCube(mnu, 1, sessionId)

                        Case "REF_WS"
                            ' Parameters is converted implicitly to the Integer workspace id at
                            ' this call. Non-numeric text throws here, and the outer Catch turns
                            ' that into -1. The same applies to MOD_WS, TAB_EX and ACT_BV.
                            R = performRefreshWS(mnu.Parameters)
                            If InteractiveMode = 1 Then
                                If R = 0 Then
                                    MessageBox.Show("Workspace refrescado correctamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("El Workspace no pudo ser refrescado", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If

                        Case "MOD_WS"
                            R = performModifyWS(mnu.Parameters, sessionId)
                            If InteractiveMode = 1 Then
                                If R = 0 Then
                                    MessageBox.Show("Workspace construido correctamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("El Workspace no pudo ser construido", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If

                        Case "TAB_EX"
                            R = performGenExcelFromPanel(mnu.Parameters)
                            If InteractiveMode = 1 Then
                                If R = 0 Then
                                    MessageBox.Show("Archivo generado correctamente", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Else
                                    MessageBox.Show("El Archivo no pudo ser generado", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End If
                            End If

                        Case "ACT_BV"
                            R = performUpdateBookVirtual(mnu.LongDescription, sessionId)
                        Case "CAPTURA"
                            R = PerformPoliciesForm(mnu)

                        Case "INTEGRADOR"
                            R = Perform_IntegradorForm(mnu)

                        Case "INTEGRADOR_V2"
                            R = Perform_IntegradorV2Form(mnu)

                        Case "ARBOL"
                            R = PerformBookTreeForm(mnu)

                        Case "SEMAFORO"
                            R = Perform_SemaphoreForm(mnu)
                        Case "PROC"
                            ' InteractiveMode = 1 is evaluated to a Boolean before the call.
                            ' Perform_StoredProcedures and Perform_MenuVisual rethrow their
                            ' errors, and those errors land in this method's Catch.
                            R = Perform_StoredProcedures(mnu, InteractiveMode = 1, sessionId)

                        Case "MENUVISUAL"
                            R = Perform_MenuVisual(mnu, InteractiveMode = 1)

                        Case "PROCESO"
                            ' PerformProceso returns a Boolean and catches nothing, so exceptions
                            ' from it also reach the Catch below.
                            R = If(PerformProceso(mnu), 0, -1)

                        Case "CICLOFIRMAS"
                            R = Perform_CicloFirma(mnu)

                        Case "DASHBOARD"
                            R = performDashboardReal(mnu, sessionId)

                        Case "CTRLCALENDARIO"
                            R = Perform_ControlCalendario(mnu)

                        Case Else
                            ' Every unlisted type, including unknown names, is treated as a
                            ' document or file to open.
                            R = performOther(mnu)
                    End Select
                Else
                    MessageBox.Show("executeOptionMenu: No fue posible encontrar el tipo de opción especificada.")
                End If
            Else
                MessageBox.Show("executeOptionMenu: No recibí los parámetros completos para ejecutar esta función.")
            End If

            Return R

        Catch ex As Exception
            ' Receives exceptions thrown by this method and by handlers that rethrow. It names the
            ' failing member through TargetSite and returns -1.
            MessageBox.Show(String.Format("CLS_EXCE_MENU_OPTIONS.executeOptionMenu({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1

        End Try
    End Function

    ''' <summary>
    ''' Programa que Borrar Registros en DB
    ''' </summary>
    Public Shared Function performDelRec(ByVal sender As CLS_MenuOptionInfo, sessionId As Integer) As Integer
        ' Launches the record-deletion program with the same sequence as performPanel: the
        ' configured file, otherwise eBOOK.exe, with the session id appended and a blocking wait.
        ' Returns 0 after the process exits and -1 when no file is found or an exception occurs.
        Dim p As New Process
        Try
            If File.Exists(sender.FileFullPath) Then

                Dim Path_App As String = sender.FileFullPath

                Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                Dim si As New ProcessStartInfo(sender.FileFullPath)

                si.WorkingDirectory = Path_App
                si.Arguments = parseParametros_(sender.Parameters, sessionId)

                p.StartInfo = si

                p.Start()
                p.WaitForExit()

                Return 0
            Else
                Dim strPath_EBOOK As String = Funciones.mod_path_(Application.StartupPath) & "eBOOK.exe"

                If File.Exists(strPath_EBOOK) Then

                    Dim Path_App As String = strPath_EBOOK

                    Path_App = Path_App.Substring(0, InStrRev(Path_App, "\"))

                    Dim si As New ProcessStartInfo(strPath_EBOOK)

                    si.WorkingDirectory = Path_App
                    si.Arguments = parseParametros_(sender.Parameters, sessionId)

                    p.StartInfo = si

                    p.Start()
                    p.WaitForExit()

                    Return 0
                Else
                    MessageBox.Show(String.Format("No encuentro el archivo: {0}. Verifique que el archivo exista o que tenga acceso, o reconfigure el executable con la opción F10", strPath_EBOOK))
                    Return -1
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error en funcion performImport: " & ex.Message)

            Return -1

        End Try
    End Function

    ''' <summary>
    ''' Opens the capture form for a configuration id taken from token 2 of Parameters or from
    ''' LongDescription. The form is always modal, even when ParentForm is an MDI container. Returns
    ''' 0 after it closes, or -1 with a generic message.
    ''' </summary>
    Public Function PerformPoliciesForm(mnu As CLS_MenuOptionInfo) As Integer
        Try
            Dim arr = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim configurationId As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then configurationId = arr(2)

            End If

            If configurationId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription) Then configurationId = mnu.LongDescription

            With New xEBC790010
                .ConfigurationId = configurationId
                .UrlDocumentation = mnu.UrlDocumentation
                .ShowDialog()
            End With
            Return 0

        Catch ex As Exception
            MessageBox.Show("No fue posible ejecutar la Captura.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

#Region "Integrador"

    ''' <summary>
    ''' Opens the integrator form for one configuration, keeping a single MDI child per
    ''' configuration id. A second request for the same id reactivates the open form and selects its
    ''' first ribbon page instead of creating another. Returns 0, or -1 with a generic message.
    ''' </summary>
    Public Function Perform_IntegradorForm(mnu As CLS_MenuOptionInfo) As Integer
        Try
            Dim arr = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim ConfigId As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then ConfigId = arr(2)

            End If

            If ConfigId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription) Then ConfigId = mnu.LongDescription


            ' The form Name is the lookup key. For ConfigId 4 the key is "xEBC860010_4", so
            ' different configurations get separate windows.
            Dim key As String = String.Format("{0}_{1}", "xEBC860010", ConfigId)
            ' ExistsChild only searches the MDI children of ParentForm. Without an MDI parent it
            ' returns Nothing, and a new form is created every time.
            Dim frm As xEBC860010 = TryCast(ExistsChild(key), xEBC860010)

            If frm Is Nothing Then

                frm = New xEBC860010
                With frm
                    .Name = key
                    .CtrL_SeguimientoEmpresas1.idConfigIntegrador = ConfigId
                    .UrlDocumentation = mnu.UrlDocumentation
                    If Me.ParentForm IsNot Nothing AndAlso Me.ParentForm.IsMdiContainer Then
                        .MdiParent = Me.ParentForm
                        .Show()
                        .Activate()
                        ' The first ribbon page is selected after Show, once the form is visible,
                        ' so each open starts on the same page.
                        .RibbonControl.SelectPage(.RibbonControl.Pages(0))

                    Else
                        .ShowDialog()
                    End If

                End With
            Else

                With frm
                    .Activate()
                    .RibbonControl.SelectPage(.RibbonControl.Pages(0))
                End With

            End If
            Return 0


        Catch ex As Exception
            MessageBox.Show("No fue posible ejecutar el Integrador.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Returns the first MDI child of ParentForm whose Name equals the key, or Nothing when there
    ''' is no parent or it has no children.
    ''' </summary>
    Private Function ExistsChild(FormName As String) As Form
        If ParentForm IsNot Nothing AndAlso ParentForm.MdiChildren.Length > 0 Then
            Return ParentForm.MdiChildren.FirstOrDefault(Function(x) x.Name = FormName)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same search as the one-argument overload, but the child must also carry the given Tag. This
    ''' lets several forms share a Name and differ by id.
    ''' </summary>
    Private Function ExistsChild(FormName As String, Tag As Object) As Form
        If ParentForm IsNot Nothing AndAlso ParentForm.MdiChildren.Length > 0 Then
            ' Both Tags are Object, so the comparison is late-bound and compares values: a Tag
            ' holding the Integer 5 matches 5. Name is checked first, and AndAlso skips the Tag
            ' test for other names.
            Return ParentForm.MdiChildren.FirstOrDefault(Function(x) x.Name = FormName AndAlso x.Tag = Tag)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Same single-instance pattern as Perform_IntegradorForm, using the xEBC860020 form and a key
    ''' prefix of its own. The integrator control also receives the option's Clave as its OptionKey.
    ''' </summary>
    Public Function Perform_IntegradorV2Form(mnu As CLS_MenuOptionInfo) As Integer
        Try
            Dim arr = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim ConfigId As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then ConfigId = arr(2)

            End If

            If ConfigId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription) Then ConfigId = mnu.LongDescription


            Dim key As String = String.Format("{0}_{1}", "xEBC860020", ConfigId)
            Dim frm As xEBC860020 = TryCast(ExistsChild(key), xEBC860020)

            If frm Is Nothing Then

                frm = New xEBC860020
                With frm
                    .Name = key
                    .CTRL_Integrator1.OptionKey = mnu.Clave
                    .CTRL_Integrator1.idConfigIntegrador = ConfigId
                    .UrlDocumentation = mnu.UrlDocumentation
                    If Me.ParentForm IsNot Nothing AndAlso Me.ParentForm.IsMdiContainer Then
                        .MdiParent = Me.ParentForm
                        .Show()
                        .Activate()
                        .RibbonControl.SelectPage(.RibbonControl.Pages(0))
                    Else
                        .ShowDialog()
                    End If
                End With
            Else

                With frm
                    .Activate()
                    .RibbonControl.SelectPage(.RibbonControl.Pages(0))
                End With

            End If
            Return 0


        Catch ex As Exception
            MessageBox.Show("No fue posible ejecutar el Integrador.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Opens the hierarchical book tree form for a tree configuration id taken from token 2 of
    ''' Parameters or from LongDescription. The configuration record is loaded first, and the form
    ''' receives the record itself rather than the id.
    ''' </summary>
    Public Function PerformBookTreeForm(mnu As CLS_MenuOptionInfo) As Integer
        Try
            Dim arr = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim TreeStructCfgId As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then TreeStructCfgId = arr(2)

            End If

            If TreeStructCfgId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription) Then TreeStructCfgId = mnu.LongDescription


            Dim bs As New CLS_BookTreeStructCfg
            Dim bsInfo As CLS_BookTreeStructCfgInfo = bs.GetEntityObject(TreeStructCfgId)

            ' A missing or zero-id configuration is raised as an exception. The Catch replaces it
            ' with a generic message and returns -1, so the id in the exception text is not shown.
            If bsInfo IsNot Nothing AndAlso bsInfo.Id > 0 Then
                With New xEBC670010
                    .TreeStructCfg = bsInfo
                    .UrlDocumentation = mnu.UrlDocumentation
                    If ParentForm IsNot Nothing AndAlso ParentForm.IsMdiContainer Then
                        .MdiParent = Me.ParentForm
                        .Show()
                    Else
                        .ShowDialog()
                    End If
                End With
            Else
                Throw New Exception(String.Format("No encontré la configuración del árbol especificado [{0}]", TreeStructCfgId))
            End If

            Return 0


        Catch ex As Exception
            MessageBox.Show("No fue posible ejecutar el Árbol jerarquico.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' Opens the semaphore form for a configuration id taken from token 2 of Parameters or from
    ''' LongDescription. It is an MDI child under an MDI container and modal otherwise. Returns 0,
    ''' or -1 with a generic message.
    ''' </summary>
    Public Function Perform_SemaphoreForm(mnu As CLS_MenuOptionInfo) As Integer
        Try
            Dim arr = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim ConfigId As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then ConfigId = arr(2)

            End If

            If ConfigId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription) Then ConfigId = mnu.LongDescription


            With New xEBC920010
                .idConfigSemaforo = ConfigId
                .UrlDocumentation = mnu.UrlDocumentation
                If Me.ParentForm IsNot Nothing AndAlso Me.ParentForm.IsMdiContainer Then
                    .MdiParent = Me.ParentForm
                    .Show()
                Else
                    .ShowDialog()
                End If
            End With
            Return 0

        Catch ex As Exception
            MessageBox.Show("No fue posible ejecutar el Integrador.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Runs the process linked to the button record whose id is in LongDescription, and returns
    ''' CLS_Process.ExecuteProcess's Boolean. There is no Catch, so a non-numeric LongDescription or
    ''' a failure in loading or execution propagates to the caller.
    ''' </summary>
    Public Function PerformProceso(mnu As CLS_MenuOptionInfo) As Boolean
        ' The implicit conversion from LongDescription to Integer throws when the text is not
        ' numeric.
        Dim procId As Integer = mnu.LongDescription
        Dim oProc As New CLS_Process
        Dim oButBal As New CLS_Button
        Dim oBut As CLS_ButtonInfo
        oBut = oButBal.GetEntityObject(procId)
        Return oProc.ExecuteProcess(oBut, Nothing)
    End Function

    ''' <summary>
    ''' Proceso que ejecuta Stored procedures
    ''' </summary>
    Public Function Perform_StoredProcedures(mnu As CLS_MenuOptionInfo, InteractiveMode As Boolean, SessionId As Integer) As Integer
        ' Runs the stored procedure defined by the record whose id is in LongDescription.
        ' Procedures with parameters are handed to the parameter form. Procedures without
        ' parameters run directly with an empty parameter table behind a wait form. Errors are
        ' rethrown as a plain Exception with the original message, and the method returns 0
        ' otherwise.
        Try
            With mnu
                Dim ProcedureId As Integer = .LongDescription
                Dim ProcedureBAL As New CLS_ProceduresDbBAL
                Dim ProcedureInfo As New CLS_ProceduresDbInfo

                ' GetEntityObjects loads the record by id. The new instance created in the
                ' declaration is replaced by what this call returns.
                ProcedureInfo = ProcedureBAL.GetEntityObjects(ProcedureId)

                ' The procedure runs only when the record's StoredProcedure text is not blank. The
                ' name executed below, however, is built from Name.
                If ProcedureInfo IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(ProcedureInfo.StoredProcedure) Then
                    Dim ProgramParametersBAL As New CLS_ProgramParametersBAL
                    Dim ListPrgParameters As New List(Of CLS_ProgramParametersInfo)
                    Dim arrPrmsXSprocs As New Hashtable

                    'Cargar lista de parameros
                    ListPrgParameters = ProgramParametersBAL.GetEntityObjectsList(ProcedureInfo.Id)

                    ' With parameters defined, this method only shows the parameter form modally
                    ' with the procedure, its parameters and the session. It shows no completion
                    ' message of its own.
                    If ListPrgParameters IsNot Nothing AndAlso ListPrgParameters.Count > 0 Then
                        'Pedir Parametros
                        Using frm As New xEBD190010
                            With frm
                                .ProcedureInfo = ProcedureInfo
                                .ProgramParameters = ListPrgParameters
                                .SessionId = SessionId
                                .ShowDialog()
                            End With
                        End Using

                    Else
                        Dim wForm As New xWaitForm
                        ' The wait form is owned by ParentForm, so it stays above the main window
                        ' while the call blocks.
                        wForm.Show(Me.ParentForm)

                        ' DoEvents lets the wait form paint before the synchronous database call
                        ' ties up the UI thread.
                        Application.DoEvents()

                        Try
                            ' The executed procedure is "usp_" plus the record's Name. For
                            ' example, Name "Cierre" runs "usp_Cierre" on the system connection
                            ' with an empty parameter table.
                            SqlHelper.ExecuteStoredProcedure("usp_" & ProcedureInfo.Name, arrPrmsXSprocs, [GLOBAL].CONFIG.SystemConnectionString, 0)
                        Finally
                            ' Finally closes the wait form even when the procedure throws. The
                            ' exception then continues to the outer Catch.
                            wForm.Close()
                        End Try

                        If InteractiveMode Then
                            MessageBox.Show("Proceso terminado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Loads the visual menu record whose id is in LongDescription and opens it in xEBD370010. A
    ''' record that is not found opens nothing. Errors are rethrown with their message, and the
    ''' method otherwise returns 0. InteractiveMode is not read.
    ''' </summary>
    Public Function Perform_MenuVisual(mnu As CLS_MenuOptionInfo, InteractiveMode As Boolean) As Integer
        Try
            With mnu
                Dim menuVisualId As Integer = .LongDescription
                Dim menuVisualBAL As New CLS_MenuVisualBAL
                Dim menuVisualInfo As CLS_MenuVisualInfo

                menuVisualInfo = menuVisualBAL.GetEntityObject(menuVisualId)

                If menuVisualInfo IsNot Nothing Then
                    With New xEBD370010
                        .MenuVisualInfo = menuVisualInfo
                        If ParentForm IsNot Nothing AndAlso ParentForm.IsMdiContainer Then
                            .MdiParent = m_ParentForm
                            .Show()
                        Else
                            .ShowDialog()
                        End If
                    End With
                End If

            End With
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Opens the signature cycle form for the cycle id in LongDescription, using ShortDescription
    ''' as the cycle's display name. An id of 0 is rejected with an exception. Every error is
    ''' rethrown as a plain Exception with its message, and the method otherwise returns 0.
    ''' </summary>
    Public Function Perform_CicloFirma(mnu As CLS_MenuOptionInfo) As Integer
        Try
            With mnu
                Dim ciclo_firmas_id As Integer = .LongDescription
                Dim ciclo_firmas_nombre As String = .ShortDescription

                Dim CicloFirmasInfo As New CLS_CicloDeFirmasInfo
                Dim CicloFirmasBal As New CLS_CicloDeFirmasBAL

                ' Converting LongDescription to Integer throws for non-numeric text before this
                ' check. The check itself only rejects the value 0.
                If ciclo_firmas_id <> 0 Then
                    CicloFirmasInfo = CicloFirmasBal.GetEntityObject(ciclo_firmas_id)
                Else
                    Throw New Exception("Perform_CicloFirma: No se encontró el parámetro necesario para ejecutar la tarea.")
                End If

                ' When the lookup returns Nothing, no form is opened, and the method returns 0
                ' without a message.
                If CicloFirmasInfo IsNot Nothing Then
                    With New xEBD430010
                        If CicloFirmasInfo IsNot Nothing Then
                            .CicloDeFirmasInfo = CicloFirmasInfo
                            .CicloId = ciclo_firmas_id
                            .CicloName = ciclo_firmas_nombre
                        Else
                            Throw New Exception("Perform_CicloFirma: No se encontró el ciclo de firmas.")
                        End If

                        If ParentForm IsNot Nothing AndAlso ParentForm.IsMdiContainer Then
                            .MdiParent = m_ParentForm
                            .Show()
                        Else
                            .ShowDialog()
                        End If
                    End With
                End If

            End With
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Opens a dashboard through CLS_DashboardReal. It reads the id the same way as performReport:
    ''' the third token of a three-token Parameters, or a single token, when positive, and otherwise
    ''' LongDescription. Returns -1 on error and 0 when it completes.
    ''' </summary>
    Public Function performDashboardReal(ByVal sender As CLS_MenuOptionInfo, sessionid As Integer) As Integer
        Dim oMnu As CLS_MenuOptionInfo = DirectCast(sender, CLS_MenuOptionInfo)
        Dim arr As String()
        Dim newid As Integer
        Dim p As New Process

        Try
            arr = Split(oMnu.Parameters, " ")

            If arr.Length = 3 AndAlso arr(2).Trim <> String.Empty AndAlso IsNumeric(arr(2).Trim) AndAlso CInt(arr(2).Trim) > 0 Then
                newid = arr(2).Trim

            ElseIf arr.Length = 1 AndAlso arr(0).Trim <> String.Empty AndAlso IsNumeric(arr(0).Trim) AndAlso CInt(arr(0).Trim) > 0 Then
                newid = arr(0).Trim

            End If

            If newid = 0 Then newid = oMnu.LongDescription

            Dim frm_DashBoardReal As New CLS_DashboardReal()
            With frm_DashBoardReal
                .MdiParent = Me.ParentForm
                .UrlDocumentation = sender.UrlDocumentation
                ' String.IsNullOrEmpty receives the Integer sessionid converted to its digit
                ' string, which is never empty. So the session id is passed through unchanged.
                .PerformDashboard(newid, If(String.IsNullOrEmpty(sessionid), 0, sessionid))
            End With

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la funcion performDashboardReal: {0}", ex.Message))
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Opens the schedule viewer for a schedule id taken from token 2 of Parameters or from
    ''' LongDescription, keeping one MDI child per schedule. Reopening an id that is already open
    ''' reactivates that window and selects its first ribbon page. Returns 0, or -1 with a generic
    ''' message.
    ''' </summary>
    Public Function Perform_ControlCalendario(mnu As CLS_MenuOptionInfo) As Integer
        Try

            Dim arr = Split(mnu.Parameters.ToString().Trim(), " ")
            Dim ScheduleId As Integer = 0

            If arr.Length > 0 Then
                If arr.Length > 2 AndAlso arr(2) IsNot Nothing AndAlso IsNumeric(arr(2)) Then ScheduleId = arr(2)
            End If
            If ScheduleId = 0 AndAlso Not String.IsNullOrEmpty(mnu.LongDescription) AndAlso IsNumeric(mnu.LongDescription) Then ScheduleId = mnu.LongDescription


            ' Unlike the integrator forms, every viewer shares the Name "xEBD610010" and is told
            ' apart by its Tag. So the Name-and-Tag overload of ExistsChild is used.
            Dim svFrm As xEBD610010 = TryCast(ExistsChild("xEBD610010", ScheduleId), xEBD610010)

            If svFrm Is Nothing Then
                svFrm = New xEBD610010
                With svFrm
                    .Name = "xEBD610010"
                    ' Tag is set to the same Integer used in the lookup above. The late-bound
                    ' value comparison in ExistsChild then finds this form on the next request for
                    ' the same schedule.
                    .Tag = ScheduleId
                    .CtrL_ScheduleViewer1.OptionKey = mnu.Clave
                    .CtrL_ScheduleViewer1.ScheduleId = ScheduleId
                    .UrlDocumentation = mnu.UrlDocumentation
                    If Me.ParentForm IsNot Nothing AndAlso Me.ParentForm.IsMdiContainer Then
                        .MdiParent = Me.ParentForm
                        .Show()
                        .Activate()
                        .RibbonControl.SelectPage(.RibbonControl.Pages(0))

                    Else
                        .ShowDialog()
                    End If
                End With

            Else
                With svFrm
                    .Activate()
                    .RibbonControl.SelectPage(.RibbonControl.Pages(0))
                End With
            End If

            Return 0

        Catch ex As Exception
            MessageBox.Show("No fue posible ejecutar el Control de Calendario.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End Try
    End Function

End Class
End Namespace
