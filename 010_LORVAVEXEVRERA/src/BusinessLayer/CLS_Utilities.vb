Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace BusinessLayer

''' <summary>
''' Consecutive codes in base 36 (0-9, then A-Z).
''' </summary>
Public Class CLS_AlphaNumericCodes
    Private Const Digits As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ"

    ''' <summary>
    ''' The code after the given one, same length unless it overflows: "0009" gives "000A", "00ZZ"
    ''' gives "0100", "ZZ" gives "100". An empty code gives "1".
    ''' </summary>
    Public Shared Function GetNextCode36(ByVal Code As String) As String
        Dim chars As Char() = If(Code, "").Trim.ToUpper.ToCharArray
        For i As Integer = chars.Length - 1 To 0 Step -1
            Dim pos As Integer = Digits.IndexOf(chars(i))
            If pos < 0 Then Throw New ArgumentException(String.Format("El código [{0}] no es base 36.", Code))
            If pos < Digits.Length - 1 Then
                chars(i) = Digits(pos + 1)
                Return New String(chars)
            End If
            chars(i) = "0"c
        Next
        Return "1" & New String(chars)
    End Function
End Class

Public Class CLS_DateTime
    ''' <summary>
    ''' Spanish (Mexico) name of the month, capitalized: 3 gives "Marzo".
    ''' </summary>
    Public Shared Function GetMonthName_ESMX(ByVal Month As Integer) As String
        Dim name As String = Globalization.CultureInfo.GetCultureInfo("es-MX").DateTimeFormat.GetMonthName(Month)
        Return Char.ToUpper(name(0)) & name.Substring(1)
    End Function
End Class

Public Class CLS_EventLog
    ''' <summary>
    ''' Writes an entry to the system's event log. Where the log cannot be written the entry goes
    ''' to the console.
    ''' </summary>
    Public Shared Sub WriteToEventLog(ByVal Message As String, ByVal Source As String, ByVal EntryType As EventLogEntryType, ByVal LogName As String)
        Try
            If Not EventLog.SourceExists(Source) Then EventLog.CreateEventSource(Source, LogName)
            EventLog.WriteEntry(Source, Message, EntryType)
        Catch ex As Exception
            Console.WriteLine("{0} [{1}] {2}", Source, EntryType, Message)
        End Try
    End Sub
End Class

Public Class CLS_FileAccess
    Public Shared Function GetFileAsByteArray(ByVal FileName As String) As Byte()
        Return File.ReadAllBytes(FileName)
    End Function
    Public Shared Sub WriteFile(ByVal FileName As String, ByVal Content As Byte())
        File.WriteAllBytes(FileName, Content)
    End Sub
    ''' <summary>
    ''' Replaces the file with the text.
    ''' </summary>
    Public Shared Sub WriteTextFile(ByVal FileName As String, ByVal Text As String)
        File.WriteAllText(FileName, Text)
    End Sub
    ''' <summary>
    ''' The text of the file; "" when it does not exist.
    ''' </summary>
    Public Shared Function ReadTextFile(ByVal FileName As String) As String
        If Not File.Exists(FileName) Then Return ""
        Return File.ReadAllText(FileName)
    End Function
End Class

Public Class CLS_Image
    Public Shared Function ConvertImageToByteArray(ByVal Picture As Image, ByVal Format As Imaging.ImageFormat) As Byte()
        If Picture Is Nothing Then Return Nothing
        Using mem As New MemoryStream
            Picture.Save(mem, Format)
            Return mem.ToArray()
        End Using
    End Function
    Public Shared Function GetImageFromByteArray(ByVal Bytes As Byte()) As Image
        If Bytes Is Nothing OrElse Bytes.Length = 0 Then Return Nothing
        Using mem As New MemoryStream(Bytes)
            Return New Bitmap(Image.FromStream(mem))
        End Using
    End Function
End Class

Public Class CLS_Json
    Public Shared Function SerializeObject(ByVal Value As Object) As String
        Return New Web.Script.Serialization.JavaScriptSerializer().Serialize(Value)
    End Function
    Public Shared Function DeserializeObject(ByVal Json As String, ByVal TargetType As Type) As Object
        Return New Web.Script.Serialization.JavaScriptSerializer().Deserialize(Json, TargetType)
    End Function
End Class

Public Class CLS_Reflection
    ''' <summary>
    ''' A new object of the same class with the values of every readable and writable property.
    ''' </summary>
    Public Shared Function CopyPropertyValues(Of T)(ByVal Source As T) As T
        If Source Is Nothing Then Return Nothing
        Dim copy As T = CType(Activator.CreateInstance(Source.GetType()), T)
        For Each prop In Source.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
            If prop.CanRead AndAlso prop.CanWrite AndAlso prop.GetIndexParameters().Length = 0 Then prop.SetValue(copy, prop.GetValue(Source, Nothing), Nothing)
        Next
        Return copy
    End Function
End Class

''' <summary>
''' Checks of Mexican tax ids (RFC): three letters for a company or four for a person, the date
''' YYMMDD and a three-character check code.
''' </summary>
Public Class CLS_RegEx
    Public Shared Function IsRFCValid(ByVal RFC As String) As Boolean
        Return Regex.IsMatch(If(RFC, "").Trim.ToUpper, "^[A-ZÑ&]{3,4}[0-9]{6}[A-Z0-9]{3}$")
    End Function
    Public Shared Function IsRFCValidPersonaFisica(ByVal RFC As String) As Boolean
        Return Regex.IsMatch(If(RFC, "").Trim.ToUpper, "^[A-ZÑ&]{4}[0-9]{6}[A-Z0-9]{3}$")
    End Function
    ''' <summary>
    ''' A person's RFC written with hyphens: AAAA-YYMMDD-XXX.
    ''' </summary>
    Public Shared Function IsRFCValidPersonaFisica_Guion(ByVal RFC As String) As Boolean
        Return Regex.IsMatch(If(RFC, "").Trim.ToUpper, "^[A-ZÑ&]{4}-[0-9]{6}-[A-Z0-9]{3}$")
    End Function
End Class

Public Class CLS_ServerZeroClient
    ''' <summary>
    ''' Result of a process run by the server: OK, or the reason in Description.
    ''' </summary>
    Public Class Response
        Public Property OK As Boolean
        Public Property Description As String
    End Class
End Class

''' <summary>
''' Single text values kept in small XML files.
''' </summary>
Public Class CLS_Xml
    Public Shared Sub WriteXMLString(ByVal FileName As String, ByVal Value As String)
        Call New XElement("Value", Value).Save(FileName)
    End Sub
    ''' <summary>
    ''' The value written by WriteXMLString, or DefaultValue when the file does not exist.
    ''' </summary>
    Public Shared Function GetXMLString(ByVal FileName As String, ByVal DefaultValue As String) As String
        If Not File.Exists(FileName) Then Return DefaultValue
        Return XElement.Load(FileName).Value
    End Function
End Class

Public Class CLS_ActiveDirectory
    ''' <summary>
    ''' The directory account of the person running the program; Nothing when there is no directory.
    ''' </summary>
    Public Shared Function GetCurrentUser() As EntityObjects.CLS_ADUser_Info
        Try
            Return CurrentDirectoryUser()
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Private Shared Function CurrentDirectoryUser() As EntityObjects.CLS_ADUser_Info
        Dim user = DirectoryServices.AccountManagement.UserPrincipal.Current
        If user Is Nothing OrElse Not user.Guid.HasValue Then Return Nothing
        Return New EntityObjects.CLS_ADUser_Info With {.Guid = user.Guid.Value.ToString, .Name = user.DisplayName}
    End Function
End Class

End Namespace
