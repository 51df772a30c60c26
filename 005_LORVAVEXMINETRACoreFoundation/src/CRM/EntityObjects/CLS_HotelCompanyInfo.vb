' Holds one company's contact and tax data as strings, with setters that normalise input before
' storing it. Two setters are strict: CveCia and NomCia throw on Nothing, empty or too-long input.
' Every other string setter follows one pattern: Nothing or "" is ignored and the old value is
' kept; any other input is trimmed, uppercased and cut to a fixed length with Mid$. No field
' depends on another, so they can be set in any order. TypTab and OriEmp are stored without
' checks.
Namespace CRM.EntityObjects
Public Class CLS_HotelCompanyInfo

    Private m_CveCia As String = ""
    Private m_NomCia As String = ""
    ''' <summary>
    ''' Starts as the character F; the setter accepts any Char.
    ''' </summary>
    Private m_TypTab As Char = "F"c
    Private m_Direcc As String = ""
    Private m_Coloni As String = ""
    Private m_Ciudad As String = ""
    Private m_Estado As String = ""
    Private m_Pais As String = ""
    Private m_CodPos As String = ""
    Private m_Telefo As String = ""
    Private m_Fax As String = ""
    Private m_Email As String = ""
    Private m_RFC As String = ""
    Private m_RazonS As String = ""
    Private m_Conta1 As String = ""
    Private m_Conta2 As String = ""
    Private m_Conta3 As String = ""
    Private m_PuesC1 As String = ""
    Private m_PuesC2 As String = ""
    Private m_PuesC3 As String = ""
    Private m_Email1 As String = ""
    Private m_Email2 As String = ""
    Private m_Email3 As String = ""
    Private m_TelC1 As String = ""
    Private m_TelC2 As String = ""
    Private m_TelC3 As String = ""
    Private m_ExtC1 As String = ""
    Private m_ExtC2 As String = ""
    Private m_ExtC3 As String = ""
    Private m_CvSeme As String = ""
    ''' <summary>
    ''' Unlike the other string fields it has no initializer, so FolCed returns Nothing until a
    ''' non-empty value is set.
    ''' </summary>
    Private m_FolCed As String
    ''' <summary>
    ''' Starts at 1 rather than at the Integer default of 0.
    ''' </summary>
    Private m_OriEmp As Int32 = 1
    Private m_Otro19 As String = ""
    Private m_Otro20 As String = ""


    ''' <summary>
    ''' Stores any Int32, including 0 or negatives; only the starting value of 1 is set here.
    ''' </summary>
    Public Property OriEmp As Int32
        Get
            Return m_OriEmp
        End Get
        Set(value As Int32)
            m_OriEmp = value
        End Set
    End Property

    Public Property Otro19 As String
        Get
            Return m_Otro19
        End Get
        Set(value As String)
            ' Nothing or "" leaves the previous value, so empty input cannot clear this field. A
            ' value made only of spaces does clear it, because it trims to "".
            If Not String.IsNullOrEmpty(value) Then
                ' Trim runs before the cut, so leading spaces do not use up the four places: "  ab
                ' cde" becomes "AB CDE" and then "AB C". Mid$ returns the whole string when it is
                ' shorter than 4.
                m_Otro19 = Mid$(value.Trim().ToUpper(), 1, 4)
            End If
        End Set
    End Property

    Public Property Otro20 As String
        Get
            Return m_Otro20
        End Get
        Set(value As String)
            ' Same rule as Otro19: at most four uppercase characters.
            If Not String.IsNullOrEmpty(value) Then
                m_Otro20 = Mid$(value.Trim().ToUpper(), 1, 4)
            End If
        End Set
    End Property

    Public Property CveCia() As String
        Get
            Return m_CveCia
        End Get
        Set(ByVal value As String)
            ' Length is checked before trimming. So "ab  " (length 4) passes and stores "AB",
            ' while " abcd" (length 5) is rejected even though it trims to 4. "   " passes and
            ' stores "".
            If Not String.IsNullOrEmpty(value) AndAlso value.Length > 0 AndAlso value.Length < 5 Then
                m_CveCia = value.Trim().ToUpper()
            Else
                ' Throws a plain System.Exception, so a handler that catches only
                ' ArgumentException misses it; the field keeps its old value.
                Throw New Exception("La clave de la compañia proporcionada es inválida.")
            End If
        End Set
    End Property

    Public Property NomCia() As String
        Get
            Return m_NomCia
        End Get
        Set(ByVal value As String)
            ' Same check-then-trim order as CveCia, with a limit of 100 on the untrimmed input.
            ' Nothing is truncated, so 101 characters throw instead of being cut.
            If Not String.IsNullOrEmpty(value) AndAlso value.Length > 0 AndAlso value.Length <= 100 Then
                m_NomCia = value.Trim().ToUpper()
            Else
                Throw New Exception("El nombre de la compañia proporcionada es inválida.")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Char cannot be Nothing, so this always holds some character, either the F from the
    ''' initializer or whatever a caller assigned.
    ''' </summary>
    Public Property TypTab() As Char
        Get
            Return m_TypTab
        End Get
        Set(ByVal value As Char)
            m_TypTab = value
        End Set
    End Property
    Public Property Direcc() As String
        Get
            Return m_Direcc
        End Get
        Set(ByVal value As String)
            ' From here on each setter uses the Otro19 pattern with its own limit: empty input
            ' keeps the old value, and other input is trimmed, uppercased and cut. For example, a
            ' 120-character address keeps its first 100 characters.
            If Not String.IsNullOrEmpty(value) Then
                m_Direcc = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property Coloni() As String
        Get
            Return m_Coloni
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                ' Coloni, Ciudad, Estado and Pais keep at most 50 characters; a 60-character name
                ' loses its last 10.
                m_Coloni = Mid$(value.Trim().ToUpper(), 1, 50)
            End If
        End Set
    End Property
    Public Property Ciudad() As String
        Get
            Return m_Ciudad
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Ciudad = Mid$(value.Trim().ToUpper(), 1, 50)
            End If
        End Set
    End Property
    Public Property Estado() As String
        Get
            Return m_Estado
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Estado = Mid$(value.Trim().ToUpper(), 1, 50)
            End If
        End Set
    End Property
    Public Property Pais() As String
        Get
            Return m_Pais
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Pais = Mid$(value.Trim().ToUpper(), 1, 50)
            End If
        End Set
    End Property
    Public Property CodPos() As String
        Get
            Return m_CodPos
        End Get
        Set(ByVal value As String)
            ' Postal codes are kept to 10 characters, and any letters in them are uppercased too.
            If Not String.IsNullOrEmpty(value) Then
                m_CodPos = Mid$(value.Trim().ToUpper(), 1, 10)
            End If
        End Set
    End Property
    Public Property Telefo() As String
        Get
            Return m_Telefo
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                ' Phone and fax values stay text of up to 20 characters, so separators and leading
                ' zeros survive.
                m_Telefo = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property Fax() As String
        Get
            Return m_Fax
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Fax = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property Email() As String
        Get
            Return m_Email
        End Get
        Set(ByVal value As String)
            ' Email addresses are uppercased like every other field, so an ordinal comparison
            ' against the caller's mixed-case text will not match a stored value.
            If Not String.IsNullOrEmpty(value) Then
                m_Email = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property RFC() As String
        Get
            Return m_RFC
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_RFC = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property RazonS() As String
        Get
            Return m_RazonS
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                ' RazonS has the widest limit here, 200, twice what NomCia accepts.
                m_RazonS = Mid$(value.Trim().ToUpper(), 1, 200)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Conta, PuesC and Email 1 to 3 share the 100 limit; TelC and ExtC 1 to 3 share the 20 limit.
    ''' </summary>
    Public Property Conta1() As String
        Get
            Return m_Conta1
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Conta1 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property Conta2() As String
        Get
            Return m_Conta2
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Conta2 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property Conta3() As String
        Get
            Return m_Conta3
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Conta3 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property PuesC1() As String
        Get
            Return m_PuesC1
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_PuesC1 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property PuesC2() As String
        Get
            Return m_PuesC2
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_PuesC2 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property PuesC3() As String
        Get
            Return m_PuesC3
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_PuesC3 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property Email1() As String
        Get
            Return m_Email1
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Email1 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property Email2() As String
        Get
            Return m_Email2
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Email2 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property Email3() As String
        Get
            Return m_Email3
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_Email3 = Mid$(value.Trim().ToUpper(), 1, 100)
            End If
        End Set
    End Property
    Public Property TelC1() As String
        Get
            Return m_TelC1
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_TelC1 = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property TelC2() As String
        Get
            Return m_TelC2
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_TelC2 = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property TelC3() As String
        Get
            Return m_TelC3
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_TelC3 = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property ExtC1() As String
        Get
            Return m_ExtC1
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_ExtC1 = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property ExtC2() As String
        Get
            Return m_ExtC2
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_ExtC2 = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property ExtC3() As String
        Get
            Return m_ExtC3
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                m_ExtC3 = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
    Public Property CvSeme() As String
        Get
            Return m_CvSeme
        End Get
        Set(ByVal value As String)
            If Not String.IsNullOrEmpty(value) Then
                ' CvSeme keeps four characters, like Otro19 and Otro20.
                m_CvSeme = Mid$(value.Trim().ToUpper(), 1, 4)
            End If
        End Set
    End Property
    Public Property FolCed() As String
        Get
            Return m_FolCed
        End Get
        Set(ByVal value As String)
            ' Empty input here leaves FolCed as Nothing if it was never set before.
            If Not String.IsNullOrEmpty(value) Then
                m_FolCed = Mid$(value.Trim().ToUpper(), 1, 20)
            End If
        End Set
    End Property
End Class
End Namespace
