' Holds one product record with identity, pricing, tax, stock, packaging and supplier data, mostly
' as simple get/set pairs. The older members keep explicit private or protected backing fields,
' while the rest are auto-implemented properties. No property validates or derives anything: each
' setter stores the value as given and each getter returns it. The nested FieldName class pairs
' each property with a field name string, and the empty constructor leaves every member at its
' initializer or type default.
#Region "Imports"
Imports System
#End Region

Namespace eBook.EntityObjects.DefaultBooks
	Public Class CLS_ProductInfo
#Region "Class_Fields"
		''' <summary>
		''' These have no initializer, so they start as Nothing, unlike Code, Name and Description,
		''' which start as empty strings.
		''' </summary>
		Private m_RFCProveedor As String
		Private m_RazonSocialProveedor As String
		''' <summary>
		''' These are Protected rather than Private, so a derived class can read and write them
		''' directly and bypass the property setters.
		''' </summary>
		Protected m_Id As Long
		Protected m_Code As String = ""
		Protected m_Name As String = ""
		Protected m_Description As String = ""
		''' <summary>
		''' Starts at -1 until a category is assigned; the setter takes any integer.
		''' </summary>
		Protected m_CategoryId As Integer = -1
		Protected m_Price As Decimal = 0
		Protected m_Tax As Decimal
		''' <summary>
		''' Starts at 1, while the other numeric fields start at 0 or -1.
		''' </summary>
		Private m_CurrencyId As Integer = 1
		''' <summary>
		''' Auto-implemented properties: Strings start as Nothing, numbers as 0 and the two DateTime
		''' properties as DateTime.MinValue until set.
		''' </summary>
		Public Property BarCode As String
		Public Property MeasureUnit As String
		Public Property AccountNumber As String
		Public Property PackingUnit As String
		Public Property Group1 As String
		Public Property Group2 As String
		Public Property PackingQuantity As Double
		Public Property MeasureUnitQuantity As Double
		Public Property MinimumQuantity As Double
		Public Property MaximumQuantity As Double
		''' <summary>
		''' Price2 to Price4 are Decimal like Price, while PrecioMinimo and PrecioMaximo further
		''' down are Double, so comparing them needs a conversion.
		''' </summary>
		Public Property Price2 As Decimal
		Public Property Price3 As Decimal
		Public Property Price4 As Decimal
		Public Property Weight As Double
		Public Property ApplicableTaxes As String
		Public Property ApplicableTaxesMultId As Integer
		Public Property MonetaryStock As Decimal
		Public Property QuantityStock As Double
		Public Property LastEntryPrice As Decimal
		Public Property LastEntryDate As DateTime
		Public Property LastOutputPrice As Decimal
		Public Property LastOutputDate As DateTime
		Public Property FactorConversion As String
		Public Property ClaveIngrediente As String

		Private m_ClaveProdServ As String
		Private m_ClaveUnidad As String
        ''' <summary>
        ''' The discount is kept as a String, so no numeric check happens when it is set.
        ''' </summary>
        Private m_Descuento As String
        Private m_AgrupadorSAT As String
#End Region
#Region "Class_Properties"
		Public Property RFCProveedor As String
			Get
				Return m_RFCProveedor
			End Get
			Set(ByVal Value As String)
				m_RFCProveedor = Value
			End Set
		End Property
		Public Property RazonSocialProveedor As String
			Get
				Return m_RazonSocialProveedor
			End Get
			Set(ByVal Value As String)
				m_RazonSocialProveedor = Value
			End Set
		End Property
		Public Property Id As Long
			Get
				Return m_Id
			End Get
			Set(ByVal Value As Long)
				m_Id = Value
			End Set
		End Property
		Public Property Code As String
			Get
				Return m_Code
			End Get
			Set(ByVal Value As String)
				m_Code = Value
			End Set
		End Property
		Public Property Name As String
			Get
				Return m_Name
			End Get
			Set(ByVal Value As String)
				m_Name = Value
			End Set
		End Property
		Public Property Description As String
			Get
				Return m_Description
			End Get
			Set(ByVal Value As String)
				m_Description = Value
			End Set
		End Property
		Public Property CategoryId As Integer
			Get
				Return m_CategoryId
			End Get
			Set(ByVal Value As Integer)
				m_CategoryId = Value
			End Set
		End Property
		Public Property Price As Decimal
			Get
				Return m_Price
			End Get
			Set(ByVal Value As Decimal)
				m_Price = Value
			End Set
		End Property
		Public Property Tax As Decimal
			Get
				Return m_Tax
			End Get
			Set(ByVal Value As Decimal)
				m_Tax = Value
			End Set
		End Property
		Public Property CurrencyId As Integer
			Get
				Return m_CurrencyId
			End Get
			Set(ByVal Value As Integer)
				m_CurrencyId = Value
			End Set
		End Property

		Public Property PrecioMinimo As Double
		Public Property PrecioMaximo As Double
		Public Property IEPS As Double
		''' <summary>
		''' AfectaExistencia is a String rather than a Boolean, so whatever text is assigned is
		''' stored as given.
		''' </summary>
		Public Property AfectaExistencia As String

		Public Property ClaveProdServ As String
			Get
				Return m_ClaveProdServ
			End Get
			Set(ByVal value As String)
				m_ClaveProdServ = value
			End Set
		End Property

		Public Property ClaveUnidad As String
			Get
				Return m_ClaveUnidad
			End Get
			Set(ByVal value As String)
				m_ClaveUnidad = value
			End Set
		End Property

        Public Property Descuento As String
            Get
                Return m_Descuento
            End Get
            Set(ByVal value As String)
                m_Descuento = value
            End Set
        End Property

        Public Property AgrupadorSAT As String
            Get
                Return m_AgrupadorSAT
            End Get
            Set(ByVal value As String)
                m_AgrupadorSAT = value
            End Set
        End Property
        Public Property ValidaCtaContable As Integer

#End Region

#Region "Class_FieldNames"
		''' <summary>
		''' Each constant is named after a property and holds its field name. Tax's constant is
		''' called Taxes and holds Impuesto, while ApplicableTaxes holds Impuestos; the two names
		''' differ by one letter, so pick the right one.
		''' </summary>
		Public Class FieldName
			Public Const Id As String = "NUM_DOC"
			Public Const Code As String = "Clave"
			Public Const Name As String = "Descripcion"
			Public Const Description As String = "DescripcionLarga"
			Public Const CategoryId As String = "IdCategoria"
			Public Const Price As String = "ValorUnitario"
			Public Const Taxes As String = "Impuesto"
			Public Const CurrencyId As String = "IdMoneda"

			Public Const BarCode As String = "CodigoProducto"
			Public Const MeasureUnit As String = "Medida"
			Public Const AccountNumber As String = "CveCtaContable"
			Public Const PackingUnit As String = "Empaque"
			Public Const Group1 As String = "Agrupacion1"
			Public Const Group2 As String = "Agrupacion2"
			Public Const PackingQuantity As String = "CanEmp"
			Public Const MeasureUnitQuantity As String = "CanUM"
			Public Const MinimumQuantity As String = "CantidadMinima"
			Public Const MaximumQuantity As String = "CantidadMaxima"
			Public Const Price2 As String = "PrecioDeVenta2"
			Public Const Price3 As String = "PrecioDeVenta3"
			Public Const Price4 As String = "PrecioDeVenta4"
			Public Const Weight As String = "Peso"
			Public Const ApplicableTaxes As String = "Impuestos"
			Public Const ApplicableTaxesMultId As String = "Impuestos_multid"

			''' <summary>
			''' These pair with plain settable stock and last-movement properties, so nothing in
			''' this class updates those values when prices or quantities change.
			''' </summary>
			Public Const MonetaryStock As String = "Exis_TeorC"
			Public Const QuantityStock As String = "Exis_TeorU"
			Public Const LastEntryPrice As String = "Ult_Prec"
			Public Const LastEntryDate As String = "fha_ent"
			Public Const LastOutputPrice As String = "Ult_Prsa"
			Public Const LastOutputDate As String = "fhaSal"

			Public Const FactorConversion As String = "factor_con"
			Public Const ClaveIngrediente As String = "Cve_Ingred"
			Public Const RazonSocialProveedor As String = "RazonSocialProveedor"
			Public Const RFCProveedor As String = "RFCProveedor"

			Public Const PrecioMinimo As String = "PrecioMinimo"
			Public Const PrecioMaximo As String = "PrecioMaximo"
			Public Const IEPS As String = "IEPS"
			Public Const AfectaExistencia As String = "AfectaExistencia"

            Public Const AgrupadorSAT As String = "AgrupadorSAT"

            Public Const ClaveProdServ As String = "ClaveProdServ"
			Public Const ClaveUnidad As String = "ClaveUnidad"

            Public Const Descuento As String = "Descuento"

            Public Const ValidaCtaContable As String = "ValidaCtaContable"


		End Class
#End Region

#Region "Class_Constructors"

		''' <summary>
		''' Does nothing beyond running the field initializers, so a new product has empty Code,
		''' Name and Description, CategoryId -1, Price 0 and CurrencyId 1.
		''' </summary>
		Public Sub New()

		End Sub

#End Region
	End Class
End Namespace
