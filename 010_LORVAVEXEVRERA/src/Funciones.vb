' Shared helper routines for a WinForms application. They cover small string and path utilities, a
' date-range splitter, enum description lookups, audit and error logging into the dbBITACORA
' table, and thin wrappers that open modal dialog forms and return what the user picked. The
' logging and query helpers build SQL text by concatenation, pass user text through sqlEscape, and
' run it through the SqlHelper functions with connection strings from CONFIG. The dialog wrappers
' share one pattern: build the form, set its properties, call ShowDialog, read the result
' property, then Dispose; most of them catch exceptions by showing a MessageBox and returning the
' type's default. Teclas_ and Teclas1_ route Alt key combinations to the calculator, agenda,
' calendar, message, password and question dialogs.
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports [GLOBAL]

''' <summary>
''' A grouping of unrelated Shared helpers that callers reach as Funciones.Member; no instance is
''' ever created.
''' </summary>
Public NotInheritable Class Funciones

#Region " Enum "

    ''' <summary>
    ''' Chooses which part of a too-long string StringLimit keeps: the start (CutAtEnd), the end
    ''' (CutAtStart), or both ends with the middle dropped (CutInHalf).
    ''' </summary>
    Public Enum eStringLimitMethod
        CutAtEnd
        CutAtStart
        CutInHalf
    End Enum

    ''' <summary>
    ''' The unit SplitDate uses for segment boundaries. Auto lets SplitDate pick the largest unit
    ''' that still yields the requested number of segments, and None produces a single row covering
    ''' the whole range.
    ''' </summary>
    Public Enum eSplitDateMode
        None
        Auto
        Seconds
        Minutes
        Hours
        Days
        Weeks
        Months
        Years
    End Enum

#End Region


#Region "Declaraciones Forms"
    ''' <summary>
    ''' The WM_SETREDRAW message id. Sent through SendMessage with wParam 0, it suspends a window's
    ''' repainting; with wParam 1, it resumes it.
    ''' </summary>
    Public Const WM_SetRedraw As Integer = &HB
    ''' <summary>
    ''' The user32 SendMessage declaration; it returns the value the target window's message handler
    ''' gives back.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.DLL" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
#End Region

#Region "Funciones Generales"
    ''' <summary>
    ''' Blocks instantiation, so every member must stay Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Trims spaces and makes sure the path ends with a separator, so callers can append a file
    ''' name directly. "C:\data " becomes "C:\data\", and an already terminated path comes back
    ''' trimmed. An empty string becomes a lone separator, because Right returns empty and fails
    ''' both checks.
    ''' </summary>
    Public Shared Function mod_path_(ByVal path As String) As String
        path = Trim(path)
        Dim lastR As String = Microsoft.VisualBasic.Right(path, 1)
        If lastR <> "\" AndAlso lastR <> IO.Path.DirectorySeparatorChar Then
            Return Trim(path) & IO.Path.DirectorySeparatorChar
        Else
            Return Trim(path)
        End If
    End Function


    ''' <summary>
    ''' Reversible text scrambling paired with Decodifica_. The characters are reversed first, then
    ''' character i is shifted up by 121 + i through Asc/Chr, so each position gets a different
    ''' offset. An empty string returns empty; a null txt throws on Length.
    ''' </summary>
    Public Shared Function Codifica_(ByVal txt As String) As String
        Dim i As Integer
        Dim clave() As Char = ""
        Dim CLAVE_ As Integer
        CLAVE_ = 121
        If txt.Length > 0 Then
            clave = txt.ToCharArray
            Array.Reverse(clave)
            For i = 0 To clave.Length - 1
                clave(i) = Chr(Asc(clave(i)) + CLAVE_)
                CLAVE_ = CLAVE_ + 1
            Next
        End If
        Return New String(clave)
    End Function

    ''' <summary>
    ''' Inverse of Codifica_, applying its steps in mirrored order: it subtracts 121 + i at each
    ''' position and only then reverses. This matches Codifica_ having added 121 + i after its
    ''' reversal. Empty input returns an empty string.
    ''' </summary>
    Public Shared Function Decodifica_(ByVal txt As String) As String
        Dim i As Integer
        Dim clave() As Char = Nothing
        Dim CLAVE_ As Integer
        CLAVE_ = 121
        If txt.Length > 0 Then
            clave = txt.ToCharArray
            For i = 0 To clave.Length - 1
                clave(i) = Chr(Asc(clave(i)) - CLAVE_)
                CLAVE_ = CLAVE_ + 1
            Next
            ' Reversing last rather than first is what lines the offsets up with those Codifica_
            ' used.
            Array.Reverse(clave)
        End If
        Return New String(clave)
    End Function
    ''' <summary>
    ''' Writes one audit row for mUser with the client's short time, the server's getdate() as the
    ''' date, the caller's type code, the message prefixed by "Entra opción: ", and the machine
    ''' name. Returns the affected row count from ExecuteNonQuery, or 0 when the insert fails. It
    ''' also returns 0 when mUser is Nothing, because that path reaches End Function without a
    ''' Return.
    ''' </summary>
    Public Shared Function push_bitacora_(ByVal mUser As CLS_USUARIO, ByVal Mensaje As String, ByVal Tipo As Integer) As Integer
        Try
            If Not (mUser Is Nothing) Then
                ' A null message is logged as empty text, so the concatenation still works.
                If Mensaje Is Nothing Then Mensaje = ""
                ' Only Mensaje goes through sqlEscape; the other values are a numeric id, a
                ' formatted time, a type number and the computer name.
                Dim strQuery As String = "INSERT INTO dbBITACORA (USERBITA,HORABITA,FHABITA,TIPOBITA,DESCBITA,NETBITA) VALUES(" & mUser.ID.ToString & ",'" & DateTime.Now.ToShortTimeString & "',getdate()," & Tipo.ToString & ",'Entra opción: " & sqlEscape(Mensaje) & "','" & SystemInformation.ComputerName & "')"
                Dim iResult As Integer
                Try
                    iResult = ExecuteNonQuery(strQuery, CONFIG.CONN_STRING_SIST)
                Catch ex As Exception
                    ' Database errors show up only as the 0 result. The outer handler shows a
                    ' MessageBox for other failures, such as an exception thrown while reading
                    ' mUser.ID.
                    Return 0
                End Try
                Return iResult
            End If
        Catch ex As Exception
            MessageBox.Show("PushBitacoraWelravia_: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Logs an exception as an audit row with type 999 and the client's date (formatted MM/dd/yyyy)
    ''' and time. The text combines the failing method name, the stack-trace tail and the escaped
    ''' message. Returns the affected row count. If anything fails, it shows a MessageBox and
    ''' returns 0; this includes a null mUser and an exception whose StackTrace or TargetSite is
    ''' Nothing because it was never thrown.
    ''' </summary>
    Public Shared Function push_error_(ByVal mUser As CLS_USUARIO, ByVal eEx As Exception) As Integer
        Try
            ' Keeps only the trimmed text after the last space of the stack trace; it appears in
            ' parentheses in the logged description.
            Dim lin As String = eEx.StackTrace.Substring(eEx.StackTrace.LastIndexOf(" ")).Trim()
            Dim strQuery As String
            Dim iResult As Integer
            strQuery = "INSERT INTO dbBITACORA (USERBITA,HORABITA,FHABITA,TIPOBITA,DESCBITA,NETBITA) VALUES(" & mUser.ID.ToString & ",'" & DateTime.Now.ToShortTimeString & "','" & Format(DateTime.Now, "MM/dd/yyyy") & "',999,'" & eEx.TargetSite.Name & " (" & lin & "): " & sqlEscape(eEx.Message) & "','" & SystemInformation.ComputerName & "')"
            iResult = ExecuteNonQuery(strQuery, CONFIG.CONN_STRING_SIST)
            Return iResult
        Catch ex As Exception
            MessageBox.Show("push_error_: " & ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Returns every dbBITACORA row of type 11 from the system database. Returns Nothing after
    ''' showing a MessageBox when the query fails.
    ''' </summary>
    Public Shared Function getRespaldosBitacoraInfo_() As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim strQuery As String
            strQuery = "SELECT * FROM dbBITACORA WHERE (TIPOBITA = 11)"
            dt = ExecuteDatatable(strQuery, CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show("getRespaldosBitacoraInfo_: " & ex.Message)
        End Try
        Return dt
    End Function
    ''' <summary>
    ''' Returns a table with at most one row: the type-11 entry with the latest FHABITA. An empty
    ''' table means there is no such entry; Nothing means the query failed.
    ''' </summary>
    Public Shared Function getLastBackupBitacoraInfo_() As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim strQuery As String
            strQuery = "SELECT TOP (1) * FROM dbBITACORA WHERE (TIPOBITA = 11) ORDER BY FHABITA DESC"
            dt = ExecuteDatatable(strQuery, CONFIG.CONN_STRING_SIST)
        Catch ex As Exception
            MessageBox.Show("getBitacoraInfo_: " & ex.Message)
        End Try
        Return dt
    End Function
#End Region

#Region "Funciones Personalizadas"

    ''' <summary>
    ''' Convenience overload that trims from the end (CutAtEnd).
    ''' </summary>
    Public Shared Function StringLimit(ByVal String_ As String, ByVal MaxLength_ As Integer, ByVal ExtraString_ As String) As String

        Return StringLimit(String_, MaxLength_, ExtraString_, eStringLimitMethod.CutAtEnd)

    End Function

    ''' <summary>
    ''' Shortens String_ to at most MaxLength_ characters. Only when something was actually removed
    ''' does it overwrite part of the kept text with ExtraString_, itself cut to MaxLength_, so the
    ''' marker never makes the result longer. Nothing returns Nothing, an empty string comes back
    ''' unchanged, a non-positive limit returns String.Empty, and a null ExtraString_ simply
    ''' truncates.
    ''' </summary>
    Public Shared Function StringLimit(ByVal String_ As String, ByVal MaxLength_ As Integer, ByVal ExtraString_ As String, ByVal Method As eStringLimitMethod) As String

        Try

            If String_ Is Nothing Then Return Nothing
            If String_.ToString.Length <= 0 Then Return String_
            If MaxLength_ <= 0 Then Return String.Empty

            'Se obtiene el número de caracter inicial
            Dim StartIndex As Integer = 0

            'Se obtienen los caracteres del inicio ó fin del string dependiendo del parámetro Method
            Dim tmpResultString As String = String_.ToString.Substring(StartIndex, Math.Min(String_.ToString.Length, MaxLength_))

            'Si el string resultante es menor al texto original, se procede a validar
            Select Case Method

                ' Keeps the last MaxLength_ characters and lets the marker replace the first ones.
                ' With "Hello World", 8 and "...", it keeps "lo World", then joins "..." with the
                ' kept text from index 3 to give "...World".
                Case eStringLimitMethod.CutAtStart

                    'Se obtienen los caracteres que caben en el tamaño máximo
                    tmpResultString = String_.ToString.Substring(String_.ToString.Length - Math.Min(String_.ToString.Length, MaxLength_), Math.Min(String_.ToString.Length, MaxLength_))

                    'Se obtiene la cadena extra
                    If Not ExtraString_ Is Nothing AndAlso tmpResultString.Length < String_.ToString.Length Then
                        Dim tmpExtraString As String = ExtraString_.ToString.Substring(0, Math.Min(ExtraString_.ToString.Length, MaxLength_))
                        tmpResultString = tmpExtraString + tmpResultString.Substring(tmpExtraString.Length, tmpResultString.Length - tmpExtraString.Length)
                    End If

                ' Keeps the first half rounded up plus the second half rounded down, then centres
                ' the marker over the join.
                Case eStringLimitMethod.CutInHalf

                    'Se obtiene el número de caracteres máimo por la mitad
                    Dim NumCharsStart As Integer = Math.Ceiling(Math.Min(String_.ToString.Length, MaxLength_) / 2)
                    ' NumCharsEnd is the remainder, so start plus end always equals
                    ' Math.Min(length, MaxLength_).
                    Dim NumCharsEnd As Integer = Math.Min(String_.ToString.Length, MaxLength_) - NumCharsStart

                    'Se obtienen los caracteres iniciales y finales
                    tmpResultString = String_.ToString.Substring(0, NumCharsStart) & String_.ToString.Substring(String_.ToString.Length - NumCharsEnd, NumCharsEnd)

                    'Se obtiene la cadena extra
                    If Not ExtraString_ Is Nothing AndAlso tmpResultString.Length < String_.ToString.Length Then
                        Dim tmpExtraString As String = ExtraString_.ToString.Substring(0, Math.Min(ExtraString_.ToString.Length, MaxLength_))
                        ' Example with "Hello World", 8 and "...": 4 start and 4 end characters
                        ' give "Hellorld". The insert index is Ceiling((8 - 3) / 2) = 3, giving
                        ' "Hel...lorld", and the next line removes "lor" to leave "Hel...ld".
                        Dim tmpStartIndexExtra As Integer = Math.Ceiling((tmpResultString.Length - tmpExtraString.Length) / 2)
                        tmpResultString = tmpResultString.Insert(tmpStartIndexExtra, tmpExtraString)
                        ' Removing as many characters as were inserted, right after the marker,
                        ' keeps the result at the limit.
                        tmpResultString = tmpResultString.Remove(tmpStartIndexExtra + tmpExtraString.Length, tmpExtraString.Length)
                    End If

                ' CutAtEnd and any other value keep the first characters and let the marker
                ' replace the last ones, so "Hello World", 8 and "..." give "Hello...". Because
                ' the marker is cut to MaxLength_, the Substring length is never negative.
                Case Else

                    'Se obtienen los caracteres que caben en el tamaño máximo
                    tmpResultString = String_.ToString.Substring(0, Math.Min(String_.ToString.Length, MaxLength_))

                    'Se obtiene la cadena extra
                    If Not ExtraString_ Is Nothing AndAlso tmpResultString.Length < String_.ToString.Length Then

                        Dim tmpExtraString As String = ExtraString_.ToString.Substring(0, Math.Min(ExtraString_.ToString.Length, MaxLength_))
                        tmpResultString = tmpResultString.Substring(0, tmpResultString.Length - tmpExtraString.Length) & tmpExtraString

                    End If

            End Select

            Return tmpResultString

        Catch ex As Exception
            ' Only the message is passed on, prefixed with the function name; the original
            ' exception is not attached as an inner exception.
            Throw New Exception(String.Format("StringLimit: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Reduces Str to ASCII letters, digits and underscores. The text is encoded with the
    ''' ISO-8859-8 code page, the bytes are read back as UTF-8, and the regex strips anything left
    ''' outside [a-zA-Z0-9_]. For example, "my file-1.txt" becomes "myfile1txt". Null, empty or
    ''' whitespace-only input returns String.Empty.
    ''' </summary>
    Public Shared Function RemoveSpecialCharacters(ByVal Str As String) As String

        'Esta función es muy útil cuando se programan validaciones para recibir archivos, 
        ' y se requiera que los nombres de varios archivos sean uniformes.

        RemoveSpecialCharacters = String.Empty
        Try

            If Not IsDBNull(Str) AndAlso Not String.IsNullOrWhiteSpace(Str) Then

                Dim bytes = System.Text.Encoding.GetEncoding("ISO-8859-8").GetBytes(Str)
                Dim finalString = System.Text.Encoding.UTF8.GetString(bytes)

                'Se remueven los últimos caracteres de especiales quedados
                Dim rgx As New System.Text.RegularExpressions.Regex("[^a-zA-Z0-9_]")

                ' The regex fixes the final character set, whatever the byte round trip produced.
                Return rgx.Replace(finalString, String.Empty)

            End If

        Catch ex As Exception
            Throw New Exception(String.Format("RemoveSpecialCharacters: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Splits the range StartDate..EndDate into up to Segments consecutive periods aligned to
    ''' calendar units. The result is a table named "&lt;unit&gt;_&lt;units per segment&gt;" with
    ''' StartDate and EndDate text columns. It normalizes both ends, counts the seconds, minutes,
    ''' hours, days, Sunday-based weeks, months and calendar years the range touches, then picks a
    ''' fixed or automatic unit. It caps the segment count at that unit's count and walks boundary
    ''' by boundary. Errors are rethrown with a "SplitDate:" prefix.
    ''' </summary>
    Public Shared Function SplitDate(ByVal StartDate As Date,
                                  ByVal EndDate As Date,
                                  ByVal Segments As Integer,
                                  ByVal SplitMode As eSplitDateMode) As DataTable

        Try

            'Se obtienen las fechas exactas
            Dim tmpStartDate As New Date(StartDate.Year, StartDate.Month, StartDate.Day, StartDate.Hour, StartDate.Minute, StartDate.Second)
            ' Rebuilding both dates from their parts drops milliseconds, so the differences below
            ' are whole seconds.
            Dim tmpEndDate As New Date(EndDate.Year, EndDate.Month, EndDate.Day, EndDate.Hour, EndDate.Minute, EndDate.Second)

            'Si se manejan horas, minutos o segundos no se ajusta la fecha
            Dim tmpClockDateTime As Boolean = tmpStartDate.TimeOfDay.TotalSeconds > 1 OrElse tmpEndDate.TimeOfDay.TotalSeconds > 1

            'Se ajusta la fecha inicial
            If Not tmpClockDateTime Then tmpStartDate = tmpStartDate.Date

            'Se ajusta la fecha final
            '   si las dos fechas son iguales y el tiempo final es casi 0 horas, mantiene la primer fecha hasta las 23:59:59, en caso 
            '   de que falten los componentes de tiempo
            Dim tmpSameDates As Boolean = tmpStartDate.Date = tmpEndDate.Date AndAlso tmpEndDate.TimeOfDay.TotalSeconds < 1

            'Se obtiene el último día del mes
            Dim tmpIsLastMonthDay As Boolean = False
            ' The end moves to 23:59:59 of its own day unless both ends carry real clock times and
            ' the end is not at midnight. A date-only range therefore includes its whole last day,
            ' while 08:00 to 20:00 is left as is. tmpIsLastMonthDay records that this widening
            ' happened, so the last row keeps its final second.
            If Not (tmpClockDateTime AndAlso Not tmpSameDates) OrElse tmpEndDate.TimeOfDay.TotalSeconds < 1 Then
                tmpIsLastMonthDay = True
                tmpEndDate = tmpEndDate.Date.AddDays(1).AddSeconds(-1)
            End If

            'Se valida si la fecha inicial es mayor a la fecha final
            If tmpStartDate > tmpEndDate Then Throw New Exception("La fecha inicial debe ser menor o igual a la fecha final.")

            'Se obtienen las diferencias entre lde segundos en las fechas
            Dim NumSeconds As Long = DateDiff(DateInterval.Second, tmpStartDate, tmpEndDate) + 1

            'Se obtienen las diferencias entre los minutos en las fechas
            Dim NumMinutes As Long = DateDiff(DateInterval.Minute, tmpStartDate.AddSeconds(-tmpStartDate.Second), tmpEndDate.AddSeconds(-tmpEndDate.Second)) + (If(tmpStartDate.TimeOfDay.TotalSeconds > 0 OrElse tmpEndDate.TimeOfDay.TotalSeconds > 0, 1, 0))

            'Se obtienen las diferencias entre las horas en las fechas
            Dim NumHours As Long = DateDiff(DateInterval.Hour, tmpStartDate.AddMinutes(-tmpStartDate.Minute).AddSeconds(-tmpStartDate.Second), tmpEndDate.AddMinutes(-tmpEndDate.Minute).AddSeconds(-tmpEndDate.Second)) + (If(tmpStartDate.TimeOfDay.TotalMinutes > 0 OrElse tmpEndDate.TimeOfDay.TotalMinutes > 0, 1, 0))

            'Se obtienen las diferencias entre los días en las fechas
            Dim NumDays As Long = DateDiff(DateInterval.Day, tmpStartDate.Date, tmpEndDate.Date) + (If(tmpStartDate.TimeOfDay.TotalHours > 0 OrElse tmpEndDate.TimeOfDay.TotalHours > 0, 1, 0))

            'Se obtienen las diferencias entre las semanas en las fechas
            Dim NumWeeks As Long = Math.Ceiling(DateDiff(DateInterval.Day, tmpStartDate.Date.AddDays(-tmpStartDate.DayOfWeek), tmpEndDate.Date.AddDays(7 - (tmpEndDate.DayOfWeek + 1))) / 7)

            'Se obtienen las diferencias entre los meses en las fechas
            Dim NumMonths As Long = 0
            ' Months are counted by stepping over first-of-month dates while they precede the end:
            ' a range inside one month counts 1, and one reaching into the next month counts 2.
            ' The counts above are inclusive. Seconds add 1 to the difference; minutes, hours and
            ' days add 1 when either end has a time of day. Weeks count the Sunday-to-Saturday
            ' weeks the range touches.
            Dim tmpMonthDate As New Date(tmpStartDate.Year, tmpStartDate.Month, 1)
            While tmpMonthDate < tmpEndDate

                'Se accede al primer día del mes siguiente
                tmpMonthDate = tmpMonthDate.AddMonths(1)

                'Se incremente el conteo de meses
                NumMonths += 1

            End While

            'Se obtienen las diferencias entre los años en las fechas
            Dim NumYears As Long = 0
            ' Counts the calendar years touched, so any range within one year gives 1.
            For i As Integer = tmpStartDate.Year To tmpEndDate.Year

                'Se incrementa el conteo de años
                NumYears += 1

            Next

            'Se valida si se debe cambiar la unidad de segmentación si el número de segmentos solicitado es mayor al encontrado
            Dim tmpSplitMode As eSplitDateMode = eSplitDateMode.None
            ' These defaults apply when Segments is 1 or less, or when Auto finds no fitting unit:
            ' mode None and one unit, which later forces a single row.
            Dim tmpNumSegmentsByUnit As Integer = 1
            Dim tmpNumSegments As Integer = Segments

            If tmpNumSegments > 1 Then
                Select Case SplitMode

                    ' None with more than one segment sets the unit count to 0. That caps the
                    ' segments at 0 and makes the row loop run once, returning the whole range as
                    ' one row.
                    Case eSplitDateMode.None

                        tmpSplitMode = eSplitDateMode.None
                        tmpNumSegmentsByUnit = 0

                    ' Auto takes the largest unit whose count covers the requested segments. Every
                    ' unit from years down to hours also needs more than 24 hours, 60 minutes and
                    ' 60 seconds in the range, plus counts above 1 for itself and each smaller
                    ' calendar unit. Minutes need more than 60 minutes and 60 seconds. Seconds are
                    ' the last resort; if even they are too few, the defaults remain.
                    Case eSplitDateMode.Auto

                        'Se valida si en Años
                        If tmpNumSegments <= NumYears AndAlso NumYears > 1 AndAlso NumMonths > 1 AndAlso NumWeeks > 1 AndAlso NumDays > 1 AndAlso NumHours > 24 AndAlso NumMinutes > 60 AndAlso NumSeconds > 60 Then

                            tmpSplitMode = eSplitDateMode.Years
                            tmpNumSegmentsByUnit = NumYears

                            'Se valida si en Meses
                        ElseIf tmpNumSegments <= NumMonths AndAlso NumMonths > 1 AndAlso NumWeeks > 1 AndAlso NumDays > 1 AndAlso NumHours > 24 AndAlso NumMinutes > 60 AndAlso NumSeconds > 60 Then

                            tmpSplitMode = eSplitDateMode.Months
                            tmpNumSegmentsByUnit = NumMonths

                            'Se valida si en Semanas
                        ElseIf tmpNumSegments <= NumWeeks AndAlso NumWeeks > 1 AndAlso NumDays > 1 AndAlso NumHours > 24 AndAlso NumMinutes > 60 AndAlso NumSeconds > 60 Then

                            tmpSplitMode = eSplitDateMode.Weeks
                            tmpNumSegmentsByUnit = NumWeeks

                            'Se valida si en Días
                        ElseIf tmpNumSegments <= NumDays AndAlso NumDays > 1 AndAlso NumHours > 24 AndAlso NumMinutes > 60 AndAlso NumSeconds > 60 Then

                            tmpSplitMode = eSplitDateMode.Days
                            tmpNumSegmentsByUnit = NumDays

                            'Se valida si en Horas
                        ElseIf tmpNumSegments <= NumHours AndAlso NumHours > 24 AndAlso NumMinutes > 60 AndAlso NumSeconds > 60 Then

                            tmpSplitMode = eSplitDateMode.Hours
                            tmpNumSegmentsByUnit = NumHours

                            'Se valida si en Minutos
                        ElseIf tmpNumSegments <= NumMinutes AndAlso NumMinutes > 60 AndAlso NumSeconds > 60 Then

                            ' Example: 08:00:00 to 20:00:00 on one day with 3 segments counts 13
                            ' hours, 721 minutes and 43201 seconds. Hours fail because 13 is not
                            ' above 24, so minutes win with 721 units.
                            tmpSplitMode = eSplitDateMode.Minutes
                            tmpNumSegmentsByUnit = NumMinutes

                            'Se valida si en Segundos
                        ElseIf tmpNumSegments <= NumSeconds Then

                            tmpSplitMode = eSplitDateMode.Seconds
                            tmpNumSegmentsByUnit = NumSeconds

                        End If

                    ' An explicit unit is used even when its count is smaller than Segments; the
                    ' cap that follows then lowers the segment count.
                    Case eSplitDateMode.Seconds

                        tmpSplitMode = eSplitDateMode.Seconds
                        tmpNumSegmentsByUnit = NumSeconds

                    Case eSplitDateMode.Minutes

                        tmpSplitMode = eSplitDateMode.Minutes
                        tmpNumSegmentsByUnit = NumMinutes

                    Case eSplitDateMode.Hours

                        tmpSplitMode = eSplitDateMode.Hours
                        tmpNumSegmentsByUnit = NumHours

                    Case eSplitDateMode.Days

                        tmpSplitMode = eSplitDateMode.Days
                        tmpNumSegmentsByUnit = NumDays

                    Case eSplitDateMode.Weeks

                        tmpSplitMode = eSplitDateMode.Weeks
                        tmpNumSegmentsByUnit = NumWeeks

                    Case eSplitDateMode.Months

                        tmpSplitMode = eSplitDateMode.Months
                        tmpNumSegmentsByUnit = NumMonths

                    Case eSplitDateMode.Years

                        tmpSplitMode = eSplitDateMode.Years
                        tmpNumSegmentsByUnit = NumYears

                End Select
            Else
                ' A single segment never picks a unit, so the table comes back named None_1 with
                ' one row.
                tmpNumSegments = 1
            End If

            'Se ajusta el número de segmentos
            If tmpNumSegments > tmpNumSegmentsByUnit Then tmpNumSegments = tmpNumSegmentsByUnit

            'Se obtiene el número de unidades por segmento
            If tmpNumSegments > 0 Then tmpNumSegmentsByUnit = tmpNumSegmentsByUnit / tmpNumSegments

            'Se agregan las fechas al datatable resultante
            SplitDate = New DataTable(String.Format("{0}_{1}", tmpSplitMode.ToString, tmpNumSegmentsByUnit))
            SplitDate.Columns.Add("StartDate", GetType(String))
            SplitDate.Columns.Add("EndDate", GetType(String))
            ' The first row starts at the caller's StartDate exactly as passed, not at the
            ' normalized tmpStartDate.
            Dim tmpStartSerie As Date = StartDate
            Dim tmpEndSerie As Date
            ' Continuing the example, 721 / 3 is stored as 240 minutes per segment, so the table
            ' is named Minutes_240. When the unit count is 0 (mode None), the loop still runs
            ' once.
            For i As Integer = 1 To If(tmpNumSegmentsByUnit > 0, tmpNumSegments, 1)

                'Se obtinee la última unidad
                Dim tmpIsLastUnit As Boolean = i >= tmpNumSegments

                'Se valida si se remueven los segundos de la última fila
                Dim tmpNoWholeCalendarMonth As Boolean = True

                'Se crea el registro de segmentación
                Dim tmpDataRow As DataRow = SplitDate.NewRow
                ' The previous row's boundary becomes this row's start, and earlier rows end one
                ' second before their boundary, so rows neither overlap nor leave gaps at
                ' whole-second resolution.
                tmpDataRow("StartDate") = tmpStartSerie

                'Se añade la unidad adicional
                If Not tmpIsLastUnit Then

                    ' Each boundary snaps to the start of a unit: the first day of a year, the 1st
                    ' of a month, a Sunday, midnight, or a whole hour or minute. Only None and
                    ' Auto-without-a-unit reach Else, which jumps straight to the end. In the
                    ' example, rows end at 11:59:59 and 15:59:59.
                    Select Case tmpSplitMode
                        Case eSplitDateMode.Years : tmpEndSerie = New Date(tmpStartSerie.Year + tmpNumSegmentsByUnit, 1, 1)
                        Case eSplitDateMode.Months : tmpEndSerie = tmpStartSerie.Date.AddMonths(tmpNumSegmentsByUnit).AddDays(1 - tmpStartSerie.Day)
                        Case eSplitDateMode.Weeks : tmpEndSerie = tmpStartSerie.Date.AddDays(7 * tmpNumSegmentsByUnit - tmpStartSerie.DayOfWeek)
                        Case eSplitDateMode.Days : tmpEndSerie = tmpStartSerie.Date.AddDays(tmpNumSegmentsByUnit)
                        Case eSplitDateMode.Hours : tmpEndSerie = tmpStartSerie.AddMinutes((tmpNumSegmentsByUnit * 60) - tmpStartSerie.TimeOfDay.Minutes).AddSeconds(-tmpStartSerie.TimeOfDay.Seconds)
                        Case eSplitDateMode.Minutes : tmpEndSerie = tmpStartSerie.AddSeconds((tmpNumSegmentsByUnit * 60) - tmpStartSerie.TimeOfDay.Seconds)
                        Case eSplitDateMode.Seconds : tmpEndSerie = tmpStartSerie.AddSeconds(tmpNumSegmentsByUnit)
                        Case Else : tmpEndSerie = tmpEndDate
                    End Select

                Else
                    ' The last row always ends at the normalized end, absorbing units left over
                    ' when the per-segment count was rounded.
                    tmpEndSerie = tmpEndDate
                    ' The last row loses one second only when its end was not widened, differs
                    ' from its start and sits on a whole minute. So 20:00:00 is shown as 19:59:59,
                    ' while a widened 23:59:59 is kept.
                    tmpNoWholeCalendarMonth = CType(tmpDataRow("StartDate"), Date) <> tmpEndSerie AndAlso Not tmpIsLastMonthDay AndAlso tmpEndDate.TimeOfDay.Seconds <= 0
                End If

                'Se ajusta el final de la fecha para los siguientes grupos de fechas
                tmpDataRow("EndDate") = tmpEndSerie.AddSeconds(If(tmpNoWholeCalendarMonth, -1, 0))

                'Se añade el registro al datatable generado
                SplitDate.Rows.Add(tmpDataRow)

                'El siguiente segmento inicia donde termina el actual
                tmpStartSerie = tmpEndSerie

            Next

        Catch ex As Exception
            Throw New Exception(String.Format("SplitDate: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Overload that lets SplitDate choose the unit automatically.
    ''' </summary>
    Public Shared Function SplitDate(ByVal StartDate As Date,
                                  ByVal EndDate As Date,
                                  ByVal Segments As Integer) As DataTable

        'Se obtiene el resultado de la función SplitDate por defecto
        Return SplitDate(StartDate, EndDate, Segments, eSplitDateMode.Auto)

    End Function

    ''' <summary>
    ''' Builds uppercase initials by taking characters from the words round-robin: first letters of
    ''' every word, then second letters, and so on, until the target length is reached. Words are
    ''' split on spaces and cleaned by RemoveSpecialCharacters. NumChars of 0 or less gives one
    ''' letter per word, a value below the total letter count gives that many letters, and a larger
    ''' value gives every letter. "Alpha Beta Gamma" yields "ABG" with 0 and "ALBEG" with 5.
    ''' </summary>
    Public Shared Function GetNameInitials(ByVal FullName As String, ByVal NumChars As Integer) As String

        Try

            'Se obtienen los nombres que estan separados por espacios
            Dim Names() As String = If(String.IsNullOrWhiteSpace(FullName), String.Empty, FullName).Split(New String() {" "}, StringSplitOptions.RemoveEmptyEntries)

            'Se inicializan variables
            Dim NamesInitials(Names.Length - 1) As String
            Dim TotalLength As Integer = 0

            'Se obtienen las longitudes de todos los nombres
            '   y se limpia de caracteres especiales y acentos
            For i As Integer = 0 To Names.Length - 1

                'Se remueven caracteres especiales y acentos
                Names(i) = RemoveSpecialCharacters(Names(i))

                'Se obtiene la longitud de nombres para iniciales
                TotalLength += Names(i).Length

                'Se inicializa el nombre de iniciales
                NamesInitials(i) = String.Empty

            Next

            'Se obtiene el número de carateres de nombres a iniciales
            If NumChars <= 0 Then
                ' Capped by TotalLength, so words that clean down to nothing never demand letters
                ' that don't exist; an empty or blank FullName returns an empty string.
                TotalLength = Math.Min(Names.Length, TotalLength)
            ElseIf NumChars < TotalLength Then
                TotalLength = NumChars
            End If

            'Se obtienen los nombres a iniciales
            GetNameInitials = String.Empty

            'Se inicializa el contador de espacios
            Dim NameCharIndex As Integer = 0

            'Se validan los caracteres iniciales sin usar LIKE
            If Names.Length > 0 Then

                'Se validan los caracteres iniciales de todos los nombres sin usar LIKE
                Do

                    'Se obtiene el carácter desde la primera palabra y se agrega a 
                    '   Si hay un nombre en el espacios actual

                    If Not String.IsNullOrWhiteSpace(Names(NameCharIndex)) AndAlso NamesInitials(NameCharIndex).Length < Names(NameCharIndex).Length Then

                        'Se agrega el carácter inicial
                        NamesInitials(NameCharIndex) &= Names(NameCharIndex)(NamesInitials(NameCharIndex).Length)

                    End If

                    'Si llega al final de las palabras reincia a la primera
                    NameCharIndex += 1
                    ' Wrapping back to the first word lets later passes add second and third
                    ' letters, and exhausted words are skipped. The target never exceeds the total
                    ' cleaned letters, so the loop always ends.
                    If NameCharIndex >= Names.Length Then NameCharIndex = 0

                    'Se obtiene el nombre de iniciales resultante
                    Dim sbName As New Text.StringBuilder
                    ' The result is rebuilt from every word's collected letters after each step.
                    ' Letters therefore stay grouped by word ("Al" + "Be" + "G"), not in the order
                    ' they were taken.
                    For i As Integer = 0 To NamesInitials.Length - 1
                        sbName.Append(NamesInitials(i))
                    Next
                    GetNameInitials = sbName.ToString

                Loop While GetNameInitials.Length < TotalLength

            End If

            'Se convierten las iniciales a Mayúsculas
            Return GetNameInitials.ToUpper

        Catch ex As Exception
            Throw New Exception(String.Format("GetNameInitials: {0}", ex.Message))
        End Try

    End Function

    Public Shared Function GetNameInitials(ByVal FullName As String) As String

        'Se retorna el resultado por defecto de GetNameInitials
        Return GetNameInitials(FullName, 0)

    End Function

    ''' <summary>
    ''' Returns the DescriptionAttribute text of an enum value. It falls back to the value's name
    ''' when the attribute is absent, or when ToString names no single field, as with an undefined
    ''' number or a flags combination. Nothing returns Nothing.
    ''' </summary>
    Public Shared Function GetEnumDescription(ByVal EnumConstant As [Enum]) As String

        If EnumConstant Is Nothing Then Return Nothing

        Dim fi As System.Reflection.FieldInfo = EnumConstant.GetType().GetField(EnumConstant.ToString())

        If fi Is Nothing Then Return EnumConstant.ToString()

        ' Only the first Description attribute is used, and inherited attributes are not searched.
        Dim attributes() As System.ComponentModel.DescriptionAttribute = fi.GetCustomAttributes(GetType(System.ComponentModel.DescriptionAttribute), False)

        If attributes.Length > 0 Then
            Return attributes(0).Description
        Else
            Return EnumConstant.ToString()
        End If

    End Function

    ''' <summary>
    ''' Lists the description of each value returned by Enum.GetValues, in that order. A null or
    ''' non-enum type returns Nothing.
    ''' </summary>
    Public Shared Function GetEnumDescriptions(ByVal EnumType As Type) As Generic.List(Of String)
        Try
            If EnumType Is Nothing OrElse Not EnumType.IsEnum Then Return Nothing

            'Se obtienen los valores de la enumeración
            Dim EnumValues = [Enum].GetValues(EnumType)

            'Se inicializa el resultado
            GetEnumDescriptions = New Generic.List(Of String)

            'Se obtinen las descripciones de la enumeración
            For Each EnumValue In EnumValues
                GetEnumDescriptions.Add(GetEnumDescription(EnumValue))
            Next


        Catch ex As Exception
            Throw New Exception(String.Format("GetEnumDescriptions: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Opens the AyudaF1 help dialog for xcontrol with CONFIG.PATH_STRING and disposes it once
    ''' closed. The overloads differ only in the constructor they call.
    ''' </summary>
    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control)
        Dim Myform As New Forms.AyudaF1(CONFIG.PATH_STRING, xcontrol)
        Myform.ShowDialog()
        Myform.Dispose()
    End Sub
    ''' <summary>
    ''' Forwards with an empty index.
    ''' </summary>
    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO)
        Call ayudaF1_(xcontrol, xuser, "")
    End Sub
    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO, ByVal xindex As String)
        Dim Myform As New Forms.AyudaF1(CONFIG.PATH_STRING, xcontrol, xindex, xuser)
        Myform.ShowDialog()
        Myform.Dispose()
    End Sub
    ''' <summary>
    ''' Uses the message-based constructor, which takes no path from CONFIG.
    ''' </summary>
    Public Shared Sub ayudaF1_(ByVal xcontrol As System.Windows.Forms.Control, ByVal cmsg As String)
        Dim Myform As New Forms.AyudaF1(xcontrol, cmsg)
        Myform.ShowDialog()
        Myform.Dispose()
    End Sub

    ''' <summary>
    ''' Same modal show-then-dispose pattern as ayudaF1_, for the Nota form.
    ''' </summary>
    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control)
        Dim Myform As New Forms.Nota(xcontrol)
        Myform.ShowDialog()
        Myform.Dispose()
    End Sub
    ''' <summary>
    ''' Forwards with an empty index.
    ''' </summary>
    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO)
        Call Nota_(xcontrol, xuser, "")
    End Sub
    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control, ByVal xuser As CLS_USUARIO, ByVal xindex As String)
        Dim Myform As New Forms.Nota(xcontrol, xuser, xindex)
        Myform.ShowDialog()
        Myform.Dispose()
    End Sub
    Public Shared Sub Nota_(ByVal xcontrol As System.Windows.Forms.Control, ByVal cmsg As String)
        Dim Myform As New Forms.Nota(xcontrol, cmsg)
        Myform.ShowDialog()
        Myform.Dispose()
    End Sub

    ''' <summary>
    ''' Shows the Forms.ayuda lookup over dt with a filter, a caption and up to three column/title
    ''' pairs. After the form closes, it returns the form's SelectedRow. A null or empty table only
    ''' shows a warning and returns Nothing; an exception shows a MessageBox and also yields
    ''' Nothing.
    ''' </summary>
    Public Shared Function ayudaF4_(ByVal dt As DataTable, ByVal Filtro As String, ByVal Titulo As String, ByVal Campo1 As String, ByVal Titulo1 As String, Optional ByVal Campo2 As String = "", Optional ByVal Titulo2 As String = "", Optional ByVal Campo3 As String = "", Optional ByVal Titulo3 As String = "") As DataRow
        Dim Myform As Forms.ayuda
        Dim slRow As DataRow = Nothing

        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    Myform = New Forms.ayuda()
                    Myform.DataSource = dt
                    Myform.Filtro = Filtro
                    Myform.Caption = Titulo
                    Myform.Campo1 = Campo1
                    Myform.Campo2 = Campo2
                    Myform.Campo3 = Campo3
                    Myform.Titulo1 = Titulo1
                    Myform.Titulo2 = Titulo2
                    Myform.Titulo3 = Titulo3
                    Myform.ShowDialog()
                    slRow = Myform.SelectedRow
                    Myform.Dispose()
                Else
                    MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return slRow
        Catch ex As Exception
            MessageBox.Show("ayudaF4_: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same lookup flow through Forms.AyudaF4, which takes the table and column settings in its
    ''' constructor and exposes the choice as RowSelected. Descripcion becomes the window title.
    ''' </summary>
    Public Shared Function ayuda_F4(ByVal Descripcion As String, ByVal TablaAyuda As DataTable, ByVal PalabraFiltro As String, ByVal Columna1 As String, ByVal TituloColumna1 As String, Optional ByVal Columna2 As String = "", Optional ByVal TituloColumna2 As String = "", Optional ByVal Columna3 As String = "", Optional ByVal TituloColumna3 As String = "") As DataRow
        Dim ayuda As Forms.AyudaF4
        Dim slRow As DataRow = Nothing
        Try

            If Not TablaAyuda Is Nothing Then
                If TablaAyuda.Rows.Count > 0 Then
                    ayuda = New Forms.AyudaF4(TablaAyuda, PalabraFiltro, Columna1, TituloColumna1, Columna2, TituloColumna2, Columna3, TituloColumna3)
                    ayuda.Text = Descripcion
                    ayuda.ShowDialog()
                    slRow = ayuda.RowSelected
                    ayuda.Dispose()
                Else
                    MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return slRow
        Catch ex As Exception
            MessageBox.Show("Ayuda_F4: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Four-column lookup with the same null/empty handling as ayudaF4_, but the form gets a copy
    ''' of dt whose columns are all String. The returned row therefore comes from that copy and
    ''' holds text values.
    ''' </summary>
    Public Shared Function ayudaF4x_(ByVal dt As DataTable, ByVal Filtro As String, ByVal Titulo As String, ByVal Campo1 As String, ByVal Titulo1 As String, Optional ByVal Campo2 As String = "", Optional ByVal Titulo2 As String = "", Optional ByVal Campo3 As String = "", Optional ByVal Titulo3 As String = "", Optional ByVal Campo4 As String = "", Optional ByVal Titulo4 As String = "") As DataRow
        Dim MyTable As DataTable = Nothing
        Dim Myform As Forms.ayudaF4x
        Dim slRow As DataRow = Nothing

        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then

                    ' Clone copies only the schema. Column types can be changed only while the
                    ' table is empty, which is why the conversion runs before ImportRow.
                    MyTable = dt.Clone

                    'Se habilitan todas las columnas como cadena para evitar errores de conversion
                    For Each xCol As DataColumn In MyTable.Columns
                        If Not xCol.DataType.Equals(Type.GetType("System.String")) Then xCol.DataType = Type.GetType("System.String")
                    Next

                    'ya teniendo la estructura correcta la llenamos
                    For Each Row As DataRow In dt.Rows
                        ' ImportRow converts each value into the now-String columns.
                        MyTable.ImportRow(Row)
                    Next

                    'ahora si pasamos la informacion
                    'Situamos el formulario con los valores correspondiente
                    Myform = New Forms.ayudaF4x()
                    Myform.DataSource = MyTable
                    Myform.Filtro = Filtro
                    Myform.Caption = Titulo
                    Myform.Campo1 = Campo1
                    Myform.Campo2 = Campo2
                    Myform.Campo3 = Campo3
                    Myform.Campo4 = Campo4
                    Myform.Titulo1 = Titulo1
                    Myform.Titulo2 = Titulo2
                    Myform.Titulo3 = Titulo3
                    Myform.Titulo4 = Titulo4
                    Myform.ShowDialog()
                    slRow = Myform.SelectedRow
                    Myform.Dispose()
                Else
                    MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return slRow
        Catch ex As Exception
            MessageBox.Show("ayudaF4_: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Six-column variant of ayudaF4x_ for Forms.ayudaF4x__CxC. It uses the same text-only copy and
    ''' also passes btnFactura to the form.
    ''' </summary>
    Public Shared Function ayudaF4x__CxC(ByVal dt As DataTable, ByVal Filtro As String, ByVal Titulo As String, ByVal btnFactura As Boolean, ByVal Campo1 As String, ByVal Titulo1 As String, Optional ByVal Campo2 As String = "", Optional ByVal Titulo2 As String = "", Optional ByVal Campo3 As String = "", Optional ByVal Titulo3 As String = "", Optional ByVal Campo4 As String = "", Optional ByVal Titulo4 As String = "", Optional ByVal Campo5 As String = "", Optional ByVal Titulo5 As String = "", Optional ByVal Campo6 As String = "", Optional ByVal Titulo6 As String = "") As DataRow
        Dim MyTable As DataTable = Nothing
        Dim Myform As Forms.ayudaF4x__CxC
        Dim slRow As DataRow = Nothing

        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then

                    ' Same clone, retype, then import sequence as ayudaF4x_.
                    MyTable = dt.Clone

                    'Se habilitan todas las columnas como cadena para evitar errores de conversion
                    For Each xCol As DataColumn In MyTable.Columns
                        If Not xCol.DataType.Equals(Type.GetType("System.String")) Then xCol.DataType = Type.GetType("System.String")
                    Next

                    'ya teniendo la estructura correcta la llenamos
                    For Each Row As DataRow In dt.Rows
                        MyTable.ImportRow(Row)
                    Next

                    'ahora si pasamos la informacion
                    'Situamos el formulario con los valores correspondiente
                    Myform = New Forms.ayudaF4x__CxC()
                    Myform.DataSource = MyTable
                    Myform.Filtro = Filtro
                    Myform.Caption = Titulo
                    Myform.Campo1 = Campo1
                    Myform.Campo2 = Campo2
                    Myform.Campo3 = Campo3
                    Myform.Campo4 = Campo4
                    Myform.Campo5 = Campo5
                    Myform.Campo6 = Campo6
                    Myform.Titulo1 = Titulo1
                    Myform.Titulo2 = Titulo2
                    Myform.Titulo3 = Titulo3
                    Myform.Titulo4 = Titulo4
                    Myform.Titulo5 = Titulo5
                    Myform.Titulo6 = Titulo6
                    Myform.btnFactura = btnFactura 'Indico si quiero el botn al formulario para desplegar las facturas
                    Myform.ShowDialog()
                    slRow = Myform.SelectedRow
                    Myform.Dispose()
                Else
                    MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            Return slRow
        Catch ex As Exception
            MessageBox.Show("ayudaF4x__CxC: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Copies the five parameters into the same-named properties of frmPagosAfactura before showing
    ''' it modally. Returns True once the dialog closes, and False after showing a MessageBox on
    ''' failure.
    ''' </summary>
    Public Shared Function frmPagosAfacturas(ByVal CveCtaContable As String, ByVal Referencia As String, ByVal Saldo As String, ByVal FhaCorte As Date, ByVal lEsconderVentanaVacia As Boolean) As Boolean
        Try
            'Métodos y propiedades de la ayuda Multiple
            Dim Myform As New Forms.frmPagosAfactura()
            Myform.CveCtaContable() = CveCtaContable
            Myform.Referencia() = Referencia
            Myform.Saldo() = Saldo
            Myform.FhaCorte() = FhaCorte
            Myform.lEsconderVentanaVacia() = lEsconderVentanaVacia

            Myform.ShowDialog()
            Myform.Dispose()
            Return True

        Catch ex As Exception
            MessageBox.Show("frmPagosAfacturas: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Shows Forms.ayudaMultiple over dt with Display and Value in its Display and Valor
    ''' properties. Returns the form's Valores after it closes, or Nothing after an exception.
    ''' </summary>
    Public Shared Function ayudaMultiple_(ByVal dt As DataTable, ByVal Display As String, ByVal Value As String) As Array
        Try
            Dim MyArray() As Array = Nothing
            'Métodos y propiedades de la ayuda Multiple
            Dim Myform As New Forms.ayudaMultiple()
            Myform.DataSource = dt
            Myform.Display = Display
            Myform.Valor = Value
            Myform.ShowDialog()
            MyArray = Myform.Valores
            Myform.Dispose()
            Return MyArray

        Catch ex As Exception
            MessageBox.Show("ayudaMultiple_: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Multi-select lookup through Forms.ayudaMultiplex. Filtro goes in as the initial Seleccion,
    ''' and the form's Seleccion comes back trimmed. When dt is null or has no rows, only a warning
    ''' appears and an empty string is returned.
    ''' </summary>
    Public Shared Function ayudaMultiplex_(ByVal dt As DataTable, ByVal Filtro As String, ByVal Titulo As String, ByVal Campo1 As String, ByVal Titulo1 As String, Optional ByVal Campo2 As String = "", Optional ByVal Titulo2 As String = "", Optional ByVal Campo3 As String = "", Optional ByVal Titulo3 As String = "", Optional ByVal Campo4 As String = "", Optional ByVal Titulo4 As String = "") As String
        Dim xformMultiple As Forms.ayudaMultiplex = Nothing
        Dim seleccion As String = ""

        Try
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    xformMultiple = New Forms.ayudaMultiplex()
                    xformMultiple.DataSource = dt
                    xformMultiple.Seleccion = Filtro
                    xformMultiple.Caption = Titulo
                    xformMultiple.Campo1 = Campo1
                    xformMultiple.Campo2 = Campo2
                    xformMultiple.Campo3 = Campo3
                    xformMultiple.Campo4 = Campo4
                    xformMultiple.Titulo1 = Titulo1
                    xformMultiple.Titulo2 = Titulo2
                    xformMultiple.Titulo3 = Titulo3
                    xformMultiple.Titulo4 = Titulo4
                    ' TopMost keeps the picker above other windows while it is open.
                    xformMultiple.TopMost = True
                    xformMultiple.ShowDialog()
                Else
                    MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            Else
                MessageBox.Show("No hay datos para ser desplegados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

            If xformMultiple IsNot Nothing Then seleccion = xformMultiple.Seleccion.Trim
            If xformMultiple IsNot Nothing Then xformMultiple.Dispose()

        Catch ex As Exception
            MessageBox.Show("ayudaMultiplex_: " & ex.Message)
        End Try

        Return seleccion
    End Function

    ''' <summary>
    ''' Shows the xLogin dialog for xUsr. Returns False when the form reports bSalir and True
    ''' otherwise; after an exception, which is shown in a MessageBox, it returns False. Finally
    ''' disposes the form in every case.
    ''' </summary>
    Public Shared Function login_(ByVal xUsr As CLS_USUARIO) As Boolean

        Dim Nothing_U As CLS_USUARIO = Nothing
        Dim myform As New Forms.xLogin(xUsr)
        Try
            myform.ShowDialog()
            If myform.bSalir = True Then
                Return False
            Else
                xUsr = Nothing_U
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show("_Login: " & ex.Message)
        Finally
            myform.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Shows Forms.frmLlenaTabla modally with Query and ConnString and returns its Tabla. Returns
    ''' Nothing when creating or showing the form fails.
    ''' </summary>
    Public Shared Function llenaTabla_(ByVal Query As String, ByVal ConnString As String) As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim frm As New Forms.frmLlenaTabla(Query, ConnString)
            frm.ShowDialog()
            dt = frm.Tabla

        Catch ex As Exception
            MessageBox.Show("Error en la función llenaTabla_(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Shows the Teclas dialog listing keys() beside their desc() entries; errors are ignored.
    ''' </summary>
    Public Shared Sub Shortcuts_(ByVal keys() As String, ByVal desc() As String)
        Dim form As Forms.Teclas = Nothing

        Try
            form = New Forms.Teclas(keys, desc)
            form.ShowDialog()
        Catch ex As Exception

        Finally
            form.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Shows the Mensajes dialog for USUARIO; errors are ignored.
    ''' </summary>
    Public Shared Sub Mensajes_(ByVal USUARIO As CLS_USUARIO)
        Dim form As Forms.Mensajes = Nothing

        Try
            form = New Forms.Mensajes(USUARIO)
            form.ShowDialog()
        Catch ex As Exception

        Finally
            form.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Counts dbMENSAJES rows for the user with MSTATUS77 'N' and MTIPO__77 'M' on
    ''' CONFIG.PassConnectionString. nUsrId is inserted without quotes, so it must be numeric text.
    ''' </summary>
    Public Shared Function CheckNewMessage_(ByVal nUsrId As String) As Integer
        'Recoge los mensajes nuevos del usuario.
        Dim strQuery As String
        strQuery = String.Format("SELECT COUNT(MCVEDES77) FROM dbMENSAJES WHERE MCVEDES77={0} AND MSTATUS77='N' AND MTIPO__77='M';", nUsrId)
        Return CInt(ExecuteScalar(strQuery, CONFIG.PassConnectionString))
    End Function
    ''' <summary>
    ''' Returns the IDs of the user's type 'A' rows whose MFHAINI77 is before today, or equal to
    ''' today with MHRACAP77 at or before now. Today is formatted MM/dd/yyyy, and the time is a
    ''' zero-padded HH:mm:ss string from the client clock.
    ''' </summary>
    Public Shared Function CheckNewBanderas_(ByVal nUsrId As String) As DataTable
        'Recoge los mensajes nuevos de las banderas activas
        Dim tmpAl76Horas As String = $"{Format(DateTime.Now.TimeOfDay.Hours, "0#")}:{Format(DateTime.Now.TimeOfDay.Minutes, "0#")}:{Format(DateTime.Now.TimeOfDay.Seconds, "0#")}"
        Dim strQuery As String = String.Format("SELECT ID FROM dbMENSAJES WHERE (MCVEDES77={0} AND MTIPO__77='A') AND ((MFHAINI77 < '{1}') OR (MFHAINI77 = '{1}' AND MHRACAP77<='{2}'));",
                                               nUsrId, Format(DateTime.Now, "MM/dd/yyyy"), tmpAl76Horas)
        Return ExecuteDatatable(strQuery, CONFIG.PassConnectionString)
    End Function
    ''' <summary>
    ''' Creates the calculator form and calls its Calcula_ with sender. Returns 0 on success and -1
    ''' if anything throws, and disposes the form afterwards.
    ''' </summary>
    Public Shared Function Calculadora_(ByVal sender As Object) As Integer
        Dim form As Forms.Calculadora = Nothing
        Try
            form = New Forms.Calculadora
            form.Calcula_(sender)
            Return 0
        Catch ex As Exception
            Return -1
        Finally
            form.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Opens the calculator as a standalone modal dialog; errors are ignored.
    ''' </summary>
    Public Shared Sub Calculadora_()
        Dim form As Forms.Calculadora = Nothing

        Try
            form = New Forms.Calculadora
            form.ShowDialog()
        Catch ex As Exception

        Finally
            form.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Calendar counterpart of Calculadora_(sender): it calls Fecha_ with sender and returns 0, or
    ''' -1 on an exception.
    ''' </summary>
    Public Shared Function Calendario_(ByVal sender As Object) As Integer
        Dim form As Forms.Calendario = Nothing
        Try
            form = New Forms.Calendario
            form.Fecha_(sender)
            Return 0
        Catch ex As Exception
            Return -1
        Finally
            form.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Opens the calendar as a standalone modal dialog; errors are ignored.
    ''' </summary>
    Public Shared Sub Calendario_()
        Dim form As Forms.Calendario = Nothing

        Try
            form = New Forms.Calendario
            form.ShowDialog()
        Catch ex As Exception

        Finally
            form.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Opens the agenda modally; errors are ignored.
    ''' </summary>
    Public Shared Sub Agenda_()
        Dim form As Forms.Agenda = Nothing

        Try
            form = New Forms.Agenda
            form.ShowDialog()
        Catch ex As Exception

        Finally
            form.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Shows ChPass for xUsr and returns True only when the dialog closes with OK. Returns False
    ''' after an exception, which is shown in a MessageBox.
    ''' </summary>
    Public Shared Function ChPass_(ByRef xUsr As CLS_USUARIO) As Boolean
        Dim MyForm As New Forms.ChPass(xUsr)
        Try
            Return MyForm.ShowDialog() = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show("ChPass_: " & ex.Message)
        Finally
            MyForm.Dispose()

        End Try
    End Function
    ''' <summary>
    ''' Same as the overload above, but also passes formPermisivos to the form's constructor.
    ''' </summary>
    Public Shared Function ChPass_(ByRef xUsr As CLS_USUARIO, ByVal formPermisivos As Object) As Boolean
        Dim MyForm As New Forms.ChPass(xUsr, formPermisivos)
        Try
            Return MyForm.ShowDialog() = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show("ChPass_: " & ex.Message)
        Finally
            MyForm.Dispose()

        End Try
    End Function

    ''' <summary>
    ''' Keyboard dispatcher for KeyDown handlers. Alt+S runs the calculator on sender, Alt+D opens
    ''' the agenda and Alt+C runs the calendar on sender. When USUARIO is given, Alt+M opens
    ''' messages, Alt+L changes the password and Alt+P opens Preguntas filled with the user's
    ''' initials, name and level. Exceptions are swallowed, so a failing dialog never reaches the
    ''' caller's key handler.
    ''' </summary>
    Public Shared Sub Teclas_(ByVal sender As Object, ByVal e As KeyEventArgs, Optional ByVal USUARIO As CLS_USUARIO = Nothing)
        Dim xEstado As Integer = 0

        Try
            If e.KeyCode = Keys.S And e.Alt Then
                Call Calculadora_(sender)
            ElseIf e.KeyCode = Keys.D And e.Alt Then
                Call Agenda_()
            ElseIf e.KeyCode = Keys.C And e.Alt Then
                Call Calendario_(sender)
            ElseIf e.KeyCode = Keys.M And e.Alt Then
                If USUARIO IsNot Nothing Then
                    Call Mensajes_(USUARIO)
                    xEstado = 1
                End If
            ElseIf e.KeyCode = Keys.L And e.Alt Then
                If USUARIO IsNot Nothing Then Call ChPass_(USUARIO)
            ElseIf e.KeyCode = Keys.P And e.Alt AndAlso USUARIO IsNot Nothing Then
                Dim qform = New Forms.Preguntas
                qform.userInitials = USUARIO.Iniciales
                qform.userName = USUARIO.Nombre
                qform.userLevel = USUARIO.Nivel
                qform.ShowDialog()
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same dispatch as Teclas_, but returns 1 when Alt+M opened the message dialog for a user, and
    ''' 0 for every other key or failure.
    ''' </summary>
    Public Shared Function Teclas1_(ByVal sender As Object, ByVal e As KeyEventArgs, Optional ByVal USUARIO As CLS_USUARIO = Nothing) As Integer
        Dim xEstado As Integer = 0
        Try
            If e.KeyCode = Keys.S And e.Alt Then
                Call Calculadora_(sender)
            ElseIf e.KeyCode = Keys.D And e.Alt Then
                Call Agenda_()
            ElseIf e.KeyCode = Keys.C And e.Alt Then
                Call Calendario_(sender)
            ElseIf e.KeyCode = Keys.M And e.Alt Then
                If USUARIO IsNot Nothing Then
                    Call Mensajes_(USUARIO)
                    xEstado = 1
                End If
            ElseIf e.KeyCode = Keys.L And e.Alt Then
                If USUARIO IsNot Nothing Then Call ChPass_(USUARIO)
            ElseIf e.KeyCode = Keys.P And e.Alt AndAlso USUARIO IsNot Nothing Then
                Dim qform = New Forms.Preguntas
                qform.userInitials = USUARIO.Iniciales
                qform.userName = USUARIO.Nombre
                qform.userLevel = USUARIO.Nivel
                qform.ShowDialog()
            End If

        Catch ex As Exception
        End Try

        Return xEstado
    End Function


    ''' <summary>
    ''' Copies a DataGrid's DataTable into a new Excel workbook through late-bound COM automation.
    ''' Headers and field mappings come from the grid's first TableStyle; headers go in row 1 and
    ''' data starts in row 2, then Excel is made visible. Without a table style, no columns are
    ''' exported, and the header arrays hold at most 300 column styles.
    ''' </summary>
    Public Shared Sub ExportaDataGrid2Excel(ByVal Datos As DataGrid)
        Dim slRow As DataRow
        Dim xpos As Integer
        Dim xcolstm00 As DataGridTableStyle
        Dim xcolstm11 As DataGridColumnStyle
        Dim sw As Integer
        Dim numcol As Integer
        Dim encabezado(299) As String
        Dim mapeo(299) As String
        Dim oApp As Object = Nothing

        Try


            If Datos.DataSource Is Nothing Then
                MessageBox.Show("No hay datos para ser exportados", "Presione el botón para continuar", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            xpos = 1
            sw = 0
            numcol = 0

            'Obtiene los nombres de las columnas
            If Datos.TableStyles.Count > 0 Then
                xcolstm00 = Datos.TableStyles(0)
                For Each xcolstm11 In xcolstm00.GridColumnStyles
                    encabezado(numcol) = xcolstm11.HeaderText
                    mapeo(numcol) = xcolstm11.MappingName
                    numcol = numcol + 1
                Next
            End If

            Try
                ' CreateObject binds late, so the build needs no Excel reference. If Excel cannot
                ' be created, the user is told and nothing is exported.
                oApp = CreateObject("Excel.Application") 'Abre una instancia de Excel
            Catch ex As Exception
                MessageBox.Show("Es recomendable que instale Excel en esta maquina", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End Try

            'Obtiene la referencia a la hoja de Excel
            With oApp
                .SheetsInNewWorkbook = 1 'Crear sólo una hoja de Excel
                .Workbooks.Add() 'Siempre que se cree una instancia se debe añadir un libro para crear las hojas
                .Worksheets(1).Select()

                MessageBox.Show("Presione el boton para continuar y espere unos minutos por favor", "Cargando información a Excel", MessageBoxButtons.OK, MessageBoxIcon.Information)

                'Exporta los nombres de las columnas
                For sw = 0 To numcol - 1
                    .Cells(xpos, (sw + 1)).Value = encabezado(sw)
                Next sw

                xpos = xpos + 1 'avanza la primer fila
                ' DataSource must be a DataTable; any other type makes the cast throw and ends the
                ' export with a MessageBox.
                For Each slRow In CType(Datos.DataSource, DataTable).Rows
                    For sw = 0 To numcol - 1
                        Try
                            ' A cell that fails, such as one whose mapping name is not a table
                            ' column, is left blank and the export continues.
                            .Cells(xpos, (sw + 1)).Value = slRow.Item(mapeo(sw))
                        Catch ex As Exception

                        End Try
                    Next sw
                    xpos = xpos + 1
                Next slRow

                oApp.Visible = True
            End With

        Catch ex As Exception
            MessageBox.Show("ExportaDataGridToExcel : " & ex.Message)
        Finally
            If oApp IsNot Nothing Then
                ' Releases only this process's COM reference; the Excel instance keeps running
                ' with its workbook.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(oApp)
            End If

        End Try
    End Sub

    ''' <summary>
    ''' Sends mail by running a sendmail command through xp_cmdshell on the server named by
    ''' CONFIG.MailServer, with subject, target and body as quoted arguments. Double quotes are
    ''' stripped from each argument so they can't end the quoting, and single quotes are doubled so
    ''' the SQL literal stays intact. Returns ExecuteNonQuery's result, or -1 after showing a
    ''' MessageBox.
    ''' </summary>
    Public Shared Function SendMail(ByVal subject As String, ByVal target As String, ByVal body As String) As Integer
        Try
            Dim strQuery As String
            Dim iResult As Integer
            Dim connString As String = "server=" & CONFIG.MailServer & ";uid=mailuser;pwd=YOUR_PASSWORD"
            Dim mbody As String

            mbody = body
            strQuery = "EXEC master..xp_cmdshell 'sendmail """ & sqlEscape(Replace(subject, """", "")) & """ "

            strQuery = strQuery & """" & sqlEscape(Replace(target, """", "")) & """"
            strQuery = strQuery & " """ & sqlEscape(Replace(mbody, """", "")) & """'"

            iResult = ExecuteNonQuery(strQuery, connString)
            Return iResult
        Catch ex As Exception
            MessageBox.Show("SendMail: " & ex.Message)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Doubles every single quote so s can sit inside a SQL string literal: "it's" becomes "it''s".
    ''' After each insertion the search resumes two characters on, past the new pair, so the added
    ''' quote is not found again. Null or empty input returns an empty string.
    ''' </summary>
    Public Shared Function sqlEscape(ByVal s As String) As String
        Dim result As String = ""
        Dim p As Integer = 0

        If Not String.IsNullOrEmpty(s) Then
            result = s
            Do
                p = result.IndexOf("'", p)
                If p < 0 Then Exit Do
                result = result.Insert(p, "'")
                p = p + 2
            Loop
        End If

        Return result
    End Function


#End Region


End Class
