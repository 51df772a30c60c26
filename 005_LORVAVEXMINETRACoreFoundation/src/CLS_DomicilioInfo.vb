''' <summary>
''' Stores ten address parts as strings, and once a part has been assigned it is never left empty.
''' Every field starts as an empty string. Each setter swaps empty input for a placeholder before
''' storing it: "0" for noExterior, noInterior and CodigoPostal, "MEXICO" for Pais, and "." for all
''' the rest. Visual Basic's = treats Nothing as equal to an empty string, so assigning Nothing also
''' stores the placeholder. Only exact emptiness is replaced: a value such as "  " is stored as
''' given. A part that was never assigned still returns "", so callers can tell unset from
''' assigned-empty; the constructor does nothing.
''' </summary>
Public Class CLS_DomicilioInfo

	Private m_calle As String = ""
	Private m_noExterior As String = ""
	Private m_noInterior As String = ""
	Private m_colonia As String = ""
	Private m_localidad As String = ""
	Private m_referencia As String = ""
	Private m_municipio As String = ""
	Private m_estado As String = ""
	Private m_pais As String = ""
    Private m_codigoPostal As String = ""

    Public Property Calle() As String
        Get
            Return m_calle
        End Get
        Set(ByVal value As String)
            value = CStr(IIf(value = String.Empty, ".", value))
            m_calle = value
        End Set
    End Property

    Public Property noExterior() As String
        Get
            Return m_noExterior
        End Get
        Set(ByVal value As String)
            value = CStr(IIf(value = String.Empty, "0", value))
            m_noExterior = value
        End Set
    End Property

   Public Property noInterior() As String
        Get
            Return m_noInterior
        End Get
        Set(ByVal value As String)
            value = CStr(IIf(value = String.Empty, "0", value))
            m_noInterior = value
        End Set
    End Property

    Public Property Colonia() As String
        Get
            Return m_colonia
        End Get
        Set(ByVal value As String)
            value = CStr(IIf(value = String.Empty, ".", value))
            m_colonia = value
        End Set
	End Property

	Public Property Localidad() As String
		Get
			Return m_localidad
		End Get
		Set(ByVal value As String)
			value = CStr(IIf(value = String.Empty, ".", value))
			m_localidad = value
		End Set
	End Property

	Public Property Referencia() As String
		Get
			Return m_referencia
		End Get
		Set(ByVal value As String)
			value = CStr(IIf(value = String.Empty, ".", value))
			m_referencia = value
		End Set
	End Property

	Public Property Municipio() As String
		Get
			Return m_municipio
		End Get
		Set(ByVal value As String)
			value = CStr(IIf(value = String.Empty, ".", value))
			m_municipio = value
		End Set
	End Property

	Public Property Estado() As String
		Get
			Return m_estado
		End Get
		Set(ByVal value As String)
			value = CStr(IIf(value = String.Empty, ".", value))
			m_estado = value
		End Set
	End Property

	Public Property Pais() As String
		Get
			Return m_pais
		End Get
		Set(ByVal value As String)
			value = CStr(IIf(value = String.Empty, "MEXICO", value))
			m_pais = value
		End Set
	End Property

	Public Property CodigoPostal() As String
		Get
			Return m_codigoPostal
		End Get
		Set(ByVal value As String)
			value = CStr(IIf(value = String.Empty, "0", value))
			m_codigoPostal = value
		End Set
	End Property


#Region " Metodos Contructores "
	Public Sub New()

	End Sub

#End Region

End Class
