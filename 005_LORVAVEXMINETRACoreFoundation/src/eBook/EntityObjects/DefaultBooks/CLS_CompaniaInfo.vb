' Holds one company record in backing fields exposed by get/set properties. FieldNames and its
' nested DireccionInfo give the name strings for the company and address fields. Rfc is the only
' property that changes data: its getter runs ParseRfcString over the stored text on every read,
' while the setter keeps the raw value. The text fields start as "", so their properties return ""
' rather than Nothing until set.
Imports LORVAVEX.MINETRA.CoreFoundation.DBFramework.Attributes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccessLayer

Namespace eBook.EntityObjects.DefaultBooks

 Public Class CLS_CompaniaInfo

#Region "Atributos"

    Private m_ID As Integer = 0
    Private m_RFC As String = ""
    Private m_NombreComercial As String = ""
    Private m_RazonSocial As String = ""
    ''' <summary>
    ''' Starts as a new CLS_DomicilioInfo, so DomicilioFical is not Nothing on a new instance unless
    ''' a caller assigns Nothing.
    ''' </summary>
    Private m_DOMICILIO As New CLS_DomicilioInfo
    Private m_Telefono As String = ""

#Region "Propiedades"

    Public Class FieldNames
        Public Const IdCompania As String = "NUM_DOC"
        Public Const RFC As String = "RFC"
        Public Const NombreComercial As String = "NombreComercial"
        Public Const RazonSocial As String = "RazonSocial"

        Public Class DireccionInfo
            Public Const Calle As String = "Calle"
            Public Const NumeroExt As String = "NoExterior"
            Public Const NumeroInt As String = "NoInterior"
            Public Const Colonia As String = "Colonia"
            Public Const Localidad As String = "Localidad"
            Public Const Referencia As String = "Referencia"
            Public Const NumeroCodigoPostal As String = "CodigoPostal"
            Public Const Municipio As String = "Municipio"
            Public Const Estado As String = "Estado"
            Public Const IdEstado As String = "IdEstado"
            Public Const Pais As String = "Pais"

        End Class
    End Class

#End Region

    Public Property Id() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Integer)
            m_ID = Value
        End Set
    End Property

    Public Property Rfc() As String
        Get
            ' Cleaning happens on read, so m_RFC keeps the input untouched, and each read of the
            ' same stored value gives the same cleaned result.
            Return ParseRfcString(m_RFC)
        End Get
        Set(ByVal Value As String)
            m_RFC = Value
        End Set
    End Property

    Public Property NombreComercial() As String
        Get
            Return m_NombreComercial
        End Get
        Set(ByVal Value As String)
            m_NombreComercial = Value
        End Set
    End Property

    Public Property RazonSocial() As String
        Get
            Return m_RazonSocial
        End Get
        Set(ByVal Value As String)
            m_RazonSocial = Value
        End Set
    End Property
    Public Property DomicilioFical() As CLS_DomicilioInfo
        Get
            Return m_DOMICILIO
        End Get
        Set(ByVal Value As CLS_DomicilioInfo)
            m_DOMICILIO = Value
        End Set
    End Property

    Public Property Telefono() As String
        Get
            Return m_Telefono
        End Get
        Set(ByVal Value As String)
            m_Telefono = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Trims both ends, then removes every "-" and every " ". For example, " AB-12 34 " becomes
    ''' "AB1234". Nothing and "" are returned unchanged.
    ''' </summary>
    Function ParseRfcString(ByVal Rfc As String) As String
        Dim CleanRfc As String = Rfc
        If Not String.IsNullOrEmpty(Rfc) Then
            CleanRfc = Rfc.Trim()
            ' Trim removes any whitespace at the ends, but inside the text only plain spaces are
            ' removed, so a tab between characters survives.
            CleanRfc = Replace(CleanRfc, "-", "")
            CleanRfc = Replace(CleanRfc, " ", "")
        End If
        Return CleanRfc
    End Function

End Class
End Namespace
