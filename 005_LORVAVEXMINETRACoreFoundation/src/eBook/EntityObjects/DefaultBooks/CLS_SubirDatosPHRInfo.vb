' Carries one row of whole-number figures together with anio, tipoinf, cuenta, depto, sucursal and
' cuentadepto, using get/set properties over private fields. FieldNames gives the name strings.
' Apart from ini, tnombremes and ultfha, every stored value is an Integer. The properties do no
' arithmetic: t00, tmes, tacu and tmesant are stored as given and are never recomputed from sal00
' or from ene through dic. The properties are independent and can be filled in any order.
Imports LORVAVEX.MINETRA.CoreFoundation.DBFramework.Attributes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccessLayer

Namespace eBook.EntityObjects.DefaultBooks
    Public Class CLS_SubirDatosPHRInfo

#Region "Atributos"

        ''' <summary>
        ''' All Integer fields start at 0, so an unset figure reads as 0 and cannot be told apart
        ''' from a real zero.
        ''' </summary>
        Dim m_anio As Integer
        Dim m_tipoinf As Integer
        Dim m_cuenta As Integer
        Dim m_depto As Integer
        Dim m_sucursal As Integer
        ''' <summary>
        ''' The thirteen fields from m_sal00 to m_dic are separate Integers, each exposed by its own
        ''' property. There is no array or indexer, so code that walks them must name each one.
        ''' </summary>
        Dim m_sal00 As Integer
        Dim m_ene As Integer
        Dim m_feb As Integer
        Dim m_mar As Integer
        Dim m_abr As Integer
        Dim m_may As Integer
        Dim m_jun As Integer
        Dim m_jul As Integer
        Dim m_ago As Integer
        Dim m_sep As Integer
        Dim m_oct As Integer
        Dim m_nov As Integer
        Dim m_dic As Integer
        ''' <summary>
        ''' m_ini and m_tnombremes have no initialiser and start as Nothing, unlike the seeded ""
        ''' string fields in the other entity classes.
        ''' </summary>
        Dim m_ini As String
        ''' <summary>
        ''' m_ultfha is a Date and starts at Date.MinValue, which is what ultfha returns until it is
        ''' set.
        ''' </summary>
        Dim m_ultfha As Date
        ''' <summary>
        ''' m_cuentadepto is a separate Integer. Nothing here derives it from m_cuenta and m_depto
        ''' or keeps the three in step.
        ''' </summary>
        Dim m_cuentadepto As Integer
        ''' <summary>
        ''' m_t00, m_tmes, m_tacu and m_tmesant are stored as given; no property sums or copies
        ''' other fields into them.
        ''' </summary>
        Dim m_t00 As Integer
        Dim m_tmes As Integer
        Dim m_tacu As Integer
        Dim m_tmesant As Integer
        Dim m_tnombremes As String

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Holds a name string for each property, plus further names that have no property in this
        ''' class: TBalance1 to TBalance3, TResultados1 to TResultados3, SaldoOCTAnt, SaldoNOVAnt
        ''' and SaldoDICAnt. The constants use their own casing, for example Anio for the property
        ''' anio. VB ignores case in identifiers, but ordinary .NET string comparison does not.
        ''' </summary>
        Public Class FieldNames
            Public Const Anio As String = "Anio"
            ''' <summary>
            ''' The value is "TipoInf" with a capital I, although the constant itself is named
            ''' Tipoinf.
            ''' </summary>
            Public Const Tipoinf As String = "TipoInf"
            Public Const Cuenta As String = "Cuenta"
            Public Const Depto As String = "Depto"
            Public Const Sucursal As String = "Sucursal"
            Public Const Sal00 As String = "Sal00"
            Public Const Ene As String = "Ene"
            Public Const Feb As String = "Feb"
            Public Const Mar As String = "Mar"
            Public Const Abr As String = "Abr"
            Public Const May As String = "May"
            Public Const Jun As String = "Jun"
            Public Const Jul As String = "Jul"
            Public Const Ago As String = "Ago"
            Public Const Sep As String = "Sep"
            Public Const Oct As String = "Oct"
            Public Const Nov As String = "Nov"
            Public Const Dic As String = "Dic"
            Public Const Ini As String = "Ini"
            Public Const UltFha As String = "UltFha"
            Public Const CuentaDepto As String = "CuentaDepto"
            Public Const T00 As String = "T00"
            Public Const Tmes As String = "Tmes"
            Public Const Tacu As String = "Tacu"
            Public Const TMesAnt As String = "TMesAnt"
            ''' <summary>
            ''' The value is "TnombreMes" with a lower-case n, while the constant is named
            ''' TNombreMes.
            ''' </summary>
            Public Const TNombreMes As String = "TnombreMes"
            Public Const TBalance1 As String = "TBalance1"
            Public Const TBalance2 As String = "TBalance2"
            Public Const TBalance3 As String = "TBalance3"
            Public Const TResultados1 As String = "TResultados1"
            Public Const TResultados2 As String = "TResultados2"
            Public Const TResultados3 As String = "TResultados3"
            Public Const SaldoOCTAnt As String = "SaldoOCTAnt"
            Public Const SaldoNOVAnt As String = "SaldoNOVAnt"
            Public Const SaldoDICAnt As String = "SaldoDICAnt"
        End Class

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Because anio and the other numeric properties are Integer, they cannot hold fractions.
        ''' Converting a Decimal or Double rounds halves to even, so 2.5 gives 2 and 3.5 gives 4,
        ''' and a value outside the Integer range raises OverflowException.
        ''' </summary>
        Public Property anio() As Integer
            Get
                Return m_anio
            End Get
            Set(ByVal Value As Integer)
                m_anio = Value
            End Set
        End Property

        Public Property tipoinf() As Integer
            Get
                Return m_tipoinf
            End Get
            Set(ByVal Value As Integer)
                m_tipoinf = Value
            End Set
        End Property

        Public Property cuenta() As Integer
            Get
                Return m_cuenta
            End Get
            Set(ByVal Value As Integer)
                m_cuenta = Value
            End Set
        End Property

        Public Property depto() As Integer
            Get
                Return m_depto
            End Get
            Set(ByVal Value As Integer)
                m_depto = Value
            End Set
        End Property

        Public Property sucursal() As Integer
            Get
                Return m_sucursal
            End Get
            Set(ByVal Value As Integer)
                m_sucursal = Value
            End Set
        End Property

        ''' <summary>
        ''' sal00 sits beside the twelve fields ene to dic but is a separate value, and nothing here
        ''' adds it to them.
        ''' </summary>
        Public Property sal00() As Integer
            Get
                Return m_sal00
            End Get
            Set(ByVal Value As Integer)
                m_sal00 = Value
            End Set
        End Property

        Public Property ene() As Integer
            Get
                Return m_ene
            End Get
            Set(ByVal Value As Integer)
                m_ene = Value
            End Set
        End Property

        Public Property feb() As Integer
            Get
                Return m_feb
            End Get
            Set(ByVal Value As Integer)
                m_feb = Value
            End Set
        End Property

        Public Property mar() As Integer
            Get
                Return m_mar
            End Get
            Set(ByVal Value As Integer)
                m_mar = Value
            End Set
        End Property

        Public Property abr() As Integer
            Get
                Return m_abr
            End Get
            Set(ByVal Value As Integer)
                m_abr = Value
            End Set
        End Property

        Public Property may() As Integer
            Get
                Return m_may
            End Get
            Set(ByVal Value As Integer)
                m_may = Value
            End Set
        End Property

        Public Property jun() As Integer
            Get
                Return m_jun
            End Get
            Set(ByVal Value As Integer)
                m_jun = Value
            End Set
        End Property

        Public Property jul() As Integer
            Get
                Return m_jul
            End Get
            Set(ByVal Value As Integer)
                m_jul = Value
            End Set
        End Property

        Public Property ago() As Integer
            Get
                Return m_ago
            End Get
            Set(ByVal Value As Integer)
                m_ago = Value
            End Set
        End Property

        Public Property sep() As Integer
            Get
                Return m_sep
            End Get
            Set(ByVal Value As Integer)
                m_sep = Value
            End Set
        End Property

        Public Property oct() As Integer
            Get
                Return m_oct
            End Get
            Set(ByVal Value As Integer)
                m_oct = Value
            End Set
        End Property

        Public Property nov() As Integer
            Get
                Return m_nov
            End Get
            Set(ByVal Value As Integer)
                m_nov = Value
            End Set
        End Property

        Public Property dic() As Integer
            Get
                Return m_dic
            End Get
            Set(ByVal Value As Integer)
                m_dic = Value
            End Set
        End Property

        ''' <summary>
        ''' ini is free text and returns Nothing on a new instance.
        ''' </summary>
        Public Property ini() As String
            Get
                Return m_ini
            End Get
            Set(ByVal Value As String)
                m_ini = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns Date.MinValue until set. Since Date is a value type, test for an unset value
        ''' with ultfha = Date.MinValue or ultfha = Nothing, not with Is Nothing.
        ''' </summary>
        Public Property ultfha() As Date
            Get
                Return m_ultfha
            End Get
            Set(ByVal Value As Date)
                m_ultfha = Value
            End Set
        End Property

        Public Property cuentadepto() As Integer
            Get
                Return m_cuentadepto
            End Get
            Set(ByVal Value As Integer)
                m_cuentadepto = Value
            End Set
        End Property

        ''' <summary>
        ''' t00 is not computed from sal00 or from any other field; it holds only what a caller
        ''' assigns.
        ''' </summary>
        Public Property t00() As Integer
            Get
                Return m_t00
            End Get
            Set(ByVal Value As Integer)
                m_t00 = Value
            End Set
        End Property

        Public Property tmes() As Integer
            Get
                Return m_tmes
            End Get
            Set(ByVal Value As Integer)
                m_tmes = Value
            End Set
        End Property

        Public Property tacu() As Integer
            Get
                Return m_tacu
            End Get
            Set(ByVal Value As Integer)
                m_tacu = Value
            End Set
        End Property

        ''' <summary>
        ''' tmesant is independent of tmes, so setting one leaves the other unchanged.
        ''' </summary>
        Public Property tmesant() As Integer
            Get
                Return m_tmesant
            End Get
            Set(ByVal Value As Integer)
                m_tmesant = Value
            End Set
        End Property

        ''' <summary>
        ''' tnombremes holds whatever text a caller puts there, and nothing fills it from ultfha or
        ''' from any number.
        ''' </summary>
        Public Property tnombremes() As String
            Get
                Return m_tnombremes
            End Get
            Set(ByVal Value As String)
                m_tnombremes = Value
            End Set
        End Property

#End Region

    End Class
End Namespace
