' Holds one document record in memory: cancellation flag, currency, year and month, grouping id,
' document type, stamping date, origin, UUID, series and folio, RFCEmisor and RFCReceptor with
' their names, amounts, the XML text, and ids for a PDF and an XML group. The properties only
' store and return their backing fields, with no validation or derived values. Nested OrigenDatos
' lists the accepted origin labels and checks a string against them. Nested DataBaseFieldName
' gives the database column name for most properties.
Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_gMaestraInfo
        ''' <summary>
        ''' Backing fields start at the type defaults, so a new instance has Nothing strings, zero
        ''' numbers and Cancelado False until each property is set.
        ''' </summary>
        Private m_ID As Integer

        Private m_Cancelado As Boolean
        Private m_Moneda As String
        Private m_Año As Integer
        ''' <summary>
        ''' Mes is kept as text while Año is an Integer, so month values are stored exactly as
        ''' given, with no range check.
        ''' </summary>
        Private m_Mes As String
        Private m_AgrupacionId As Integer
        Private m_TipoComprobante As String
        ''' <summary>
        ''' FechaTimbrado is a String, so this class does no date parsing or format check.
        ''' </summary>
        Private m_FechaTimbrado As String
        Private m_Origen As String
        Private m_uuid As String

        Private m_Serie As String
        Private m_Folio As String
        Private m_RFCEmisor As String
        Private m_RFCReceptor As String
        Private m_RazonSocialEmisor As String
        Private m_RazonSocialReceptor As String
        ''' <summary>
        ''' Subtotal, Iva and Total are independent Doubles. Total is not computed from the other
        ''' two, so a caller that needs them consistent must set all three.
        ''' </summary>
        Private m_Subtotal As Double
        Private m_Iva As Double
        Private m_Total As Double
        ''' <summary>
        ''' Holds the XML content as a String, not as a parsed document.
        ''' </summary>
        Private m_XML As String
        Private m_IdPDF As Integer
        Private m_IdGrupoXMLs As Integer
        ''' <summary>
        ''' ID corresponds to the "Num_Doc" column in DataBaseFieldName, not to a column named ID.
        ''' </summary>
        Public Property ID() As Integer
            Get
                Return m_ID
            End Get
            Set(ByVal value As Integer)
                m_ID = value
            End Set
        End Property
        Public Property Cancelado() As Boolean
            Get
                Return m_Cancelado
            End Get
            Set(ByVal value As Boolean)
                m_Cancelado = value
            End Set
        End Property
        Public Property Moneda() As String
            Get
                Return m_Moneda
            End Get
            Set(ByVal value As String)
                m_Moneda = value
            End Set
        End Property
        ''' <summary>
        ''' Maps to the column "Anio" in DataBaseFieldName.
        ''' </summary>
        Public Property Año() As Integer
            Get
                Return m_Año
            End Get
            Set(ByVal value As Integer)
                m_Año = value
            End Set
        End Property
        Public Property Mes() As String
            Get
                Return m_Mes
            End Get
            Set(ByVal value As String)
                m_Mes = value
            End Set
        End Property
        Public Property AgrupacionId() As Integer
            Get
                Return m_AgrupacionId
            End Get
            Set(ByVal value As Integer)
                m_AgrupacionId = value
            End Set
        End Property
        Public Property TipoComprobante() As String
            Get
                Return m_TipoComprobante
            End Get
            Set(ByVal value As String)
                m_TipoComprobante = value
            End Set
        End Property
        Public Property FechaTimbrado() As String
            Get
                Return m_FechaTimbrado
            End Get
            Set(ByVal value As String)
                m_FechaTimbrado = value
            End Set
        End Property
        ''' <summary>
        ''' The setter accepts any string; call OrigenDatos.Exist to test a value against the three
        ''' accepted labels.
        ''' </summary>
        Public Property Origen() As String
            Get
                Return m_Origen
            End Get
            Set(ByVal value As String)
                m_Origen = value
            End Set
        End Property

        Public Property uuid() As String
            Get
                Return m_uuid
            End Get
            Set(ByVal value As String)
                m_uuid = value
            End Set
        End Property
        Public Property Serie() As String
            Get
                Return m_Serie
            End Get
            Set(ByVal value As String)
                m_Serie = value
            End Set
        End Property
        Public Property Folio() As String
            Get
                Return m_Folio
            End Get
            Set(ByVal value As String)
                m_Folio = value
            End Set
        End Property
        Public Property RFCEmisor() As String
            Get
                Return m_RFCEmisor
            End Get
            Set(ByVal value As String)
                m_RFCEmisor = value
            End Set
        End Property
        Public Property RFCReceptor() As String
            Get
                Return m_RFCReceptor
            End Get
            Set(ByVal value As String)
                m_RFCReceptor = value
            End Set
        End Property
        Public Property RazonSocialEmisor() As String
            Get
                Return m_RazonSocialEmisor
            End Get
            Set(ByVal value As String)
                m_RazonSocialEmisor = value
            End Set
        End Property
        Public Property RazonSocialReceptor() As String
            Get
                Return m_RazonSocialReceptor
            End Get
            Set(ByVal value As String)
                m_RazonSocialReceptor = value
            End Set
        End Property
        Public Property Subtotal() As Double
            Get
                Return m_Subtotal
            End Get
            Set(ByVal value As Double)
                m_Subtotal = value
            End Set
        End Property
        Public Property Iva() As Double
            Get
                Return m_Iva
            End Get
            Set(ByVal value As Double)
                m_Iva = value
            End Set
        End Property
        Public Property Total() As Double
            Get
                Return m_Total
            End Get
            Set(ByVal value As Double)
                m_Total = value
            End Set
        End Property
        Public Property XML() As String
            Get
                Return m_XML
            End Get
            Set(ByVal value As String)
                m_XML = value
            End Set
        End Property
        Public Property IdPDF() As Integer
            Get
                Return m_IdPDF
            End Get
            Set(ByVal value As Integer)
                m_IdPDF = value
            End Set
        End Property
        Public Property IdGrupoXMLs() As Integer
            Get
                Return m_IdGrupoXMLs
            End Get
            Set(ByVal value As Integer)
                m_IdGrupoXMLs = value
            End Set
        End Property
        ''' <summary>
        ''' Exist compares the constant values, not their names; for example, Facturak holds
        ''' "Clientes".
        ''' </summary>
        Public Class OrigenDatos

            Public Const Facturak As String = "Clientes"
            Public Const ValidaNET As String = "Proveedores"
            Public Const ReciboNET As String = "Recibos de Nómina"

            ''' <summary>
            ''' Compares case-insensitively by upper-casing both sides with the current culture. For
            ''' example, "proveedores" becomes "PROVEEDORES" and matches ValidaNET, while
            ''' "Proveedor" matches none and returns False. A Nothing argument throws
            ''' NullReferenceException at ToUpper. The Case values are not constants, so each is
            ''' upper-cased at run time and tried in order.
            ''' </summary>
            Public Shared Function Exist(ByVal Origen As String) As Boolean
                Select Case Origen.ToUpper
                    Case CLS_gMaestraInfo.OrigenDatos.Facturak.ToUpper : Return True
                    Case ReciboNET.ToUpper : Return True
                    Case ValidaNET.ToUpper : Return True
                End Select

                Return False
            End Function
        End Class
        ''' <summary>
        ''' Column names to use when building SQL or reading DataRow values. They differ from the
        ''' property names in places: ID maps to "Num_Doc", Año to "Anio" and XML to "Xml".
        ''' </summary>
        Public Class DataBaseFieldName
            ''' <summary>
            ''' "Num_Doc"
            ''' </summary>
            ''' <remarks></remarks>
            Public Const Id As String = "Num_Doc"
            Public Const IdPDF As String = "IdPDF"
            Public Const AgrupacionId As String = "AgrupacionId"
            ''' <summary>
            ''' Spelled without the ñ, unlike the property name Año.
            ''' </summary>
            Public Const Año As String = "Anio"
            Public Const Mes As String = "Mes"
            Public Const Cancelado As String = "Cancelado"
            Public Const FechaTimbrado As String = "FechaTimbrado"
            Public Const Origen As String = "Origen"
            Public Const uuid As String = "UUID"

            Public Const Serie As String = "Serie"
            Public Const Folio As String = "Folio"
            Public Const RFCEmisor As String = "RFCEmisor"
            Public Const RFCReceptor As String = "RFCReceptor"
            Public Const RazonSocialEmisor As String = "RazonSocialEmisor"
            Public Const RazonSocialReceptor As String = "RazonSocialReceptor"
            Public Const Subtotal As String = "Subtotal"
            Public Const Iva As String = "Iva"
            Public Const Total As String = "Total"
            Public Const XML As String = "Xml"
            Public Const TipoComprobante As String = "TipoComprobante"
            Public Const Moneda As String = "Moneda"
        End Class
    End Class
End Namespace
