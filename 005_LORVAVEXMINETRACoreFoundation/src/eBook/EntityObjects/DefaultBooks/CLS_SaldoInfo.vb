' Carries one record of Saldo and MovMes amounts as a flat set of auto-properties, with a nested
' FieldName class giving the stored field name for the values. Each record carries CveAnioEjer,
' CveEmpresa, CveCtaContable and CveDepartamento alongside fourteen SaldoNN values, thirteen
' MovMesNN values and three SaldoXXXAnt values, all Double. Like CLS_PolizaInfo, it holds no
' logic, and its constants and property names do not line up one for one.
Namespace eBook.EntityObjects.DefaultBooks

    Public Class CLS_SaldoInfo

#Region "Minetra.Info"
        'Los nombres de campo sin comentarios, estan CORRECTOS mantener Isname = False
        Public Class FieldName
            ''' <summary>
            ''' Id is stored under "NUM_DOC", the same key CLS_PolizaInfo uses.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            ''' <summary>
            ''' Constants marked ISNAME = TRUE, from here through CONT_ENC, have no property on this
            ''' class.
            ''' </summary>
            Public Const CVE_BLOQ As String = "CVE_BLOQ"    'ISNAME = TRUE
            Public Const FHA_ALTA As String = "FHA_ALTA"   'ISNAME = TRUE
            Public Const FHA_CAMBIO As String = "FHA_CAMBIO"   'ISNAME = TRUE
            Public Const USUARIO As String = "USUARIO"    'ISNAME = TRUE
            Public Const ULTIMOUSR As String = "ULTIMOUSR"    'ISNAME = TRUE
            Public Const ACTUALIZADO As String = "ACTUALIZADO"    'ISNAME = TRUE
            Public Const NUMDOCPADRE As String = "NUMDOCPADRE"    'ISNAME = TRUE
            Public Const BLQPADRE As String = "BLQPADRE"      'ISNAME = TRUE
            Public Const CONT_ENC As String = "CONT_ENC"      'ISNAME = TRUE
            Public Const CveAnioEjer As String = "CveAnioEjer"
            ''' <summary>
            ''' The property holding this value is named CveTipoInf, not TipoInfo, so a name-based
            ''' match between property and field fails here.
            ''' </summary>
            Public Const TipoInfo As String = "TipoInfo"
            Public Const CveCtaContable As String = "CveCtaContable"
            Public Const CveDepartamento As String = "CveDepartamento"
            Public Const DescripCuenta As String = "DescripCuenta"
            Public Const DescripDepto As String = "DescripDepto"
            Public Const CveEmpresa As String = "CveEmpresa"
            ''' <summary>
            ''' Saldo runs from 00 to 13, fourteen slots, one more than MovMes, which runs from 00
            ''' to 12; a loop building these names by index needs a different upper bound for each
            ''' group.
            ''' </summary>
            Public Const Saldo00 As String = "Saldo00"
            Public Const Saldo01 As String = "Saldo01"
            Public Const Saldo02 As String = "Saldo02"
            Public Const Saldo03 As String = "Saldo03"
            Public Const Saldo04 As String = "Saldo04"
            Public Const Saldo05 As String = "Saldo05"
            Public Const Saldo06 As String = "Saldo06"
            Public Const Saldo07 As String = "Saldo07"
            Public Const Saldo08 As String = "Saldo08"
            Public Const Saldo09 As String = "Saldo09"
            Public Const Saldo10 As String = "Saldo10"
            Public Const Saldo11 As String = "Saldo11"
            Public Const Saldo12 As String = "Saldo12"
            Public Const Saldo13 As String = "Saldo13"
            Public Const MovMes00 As String = "MovMes00"
            Public Const MovMes01 As String = "MovMes01"
            Public Const MovMes02 As String = "MovMes02"
            Public Const MovMes03 As String = "MovMes03"
            Public Const MovMes04 As String = "MovMes04"
            Public Const MovMes05 As String = "MovMes05"
            Public Const MovMes06 As String = "MovMes06"
            Public Const MovMes07 As String = "MovMes07"
            Public Const MovMes08 As String = "MovMes08"
            Public Const MovMes09 As String = "MovMes09"
            Public Const MovMes10 As String = "MovMes10"
            Public Const MovMes11 As String = "MovMes11"
            Public Const MovMes12 As String = "MovMes12"
            ''' <summary>
            ''' These three have both a constant and a property and sit outside the numbered series.
            ''' </summary>
            Public Const SaldoOCTAnt As String = "SaldoOCTAnt"
            Public Const SaldoNOVAnt As String = "SaldoNOVAnt"
            Public Const SaldoDICAnt As String = "SaldoDICAnt"
        End Class

        Public Property Id As Integer
        Public Property CveAnioEjer As String
        Public Property CveTipoInf As String
        Public Property CveCtaContable As String
        Public Property CveDepartamento As String
        Public Property DescripCuenta As String
        Public Property CveEmpresa As String
        Public Property DescripDepto As String
        ''' <summary>
        ''' Unset Double amounts read as 0, so a zero balance and a value never loaded look the
        ''' same.
        ''' </summary>
        Public Property Saldo00 As Double
        Public Property Saldo01 As Double
        Public Property Saldo02 As Double
        Public Property Saldo03 As Double
        Public Property Saldo04 As Double
        Public Property Saldo05 As Double
        Public Property Saldo06 As Double
        Public Property Saldo07 As Double
        Public Property Saldo08 As Double
        Public Property Saldo09 As Double
        Public Property Saldo10 As Double
        Public Property Saldo11 As Double
        Public Property Saldo12 As Double
        Public Property Saldo13 As Double
        Public Property MovMes00 As Double
        Public Property MovMes01 As Double
        Public Property MovMes02 As Double
        Public Property MovMes03 As Double
        Public Property MovMes04 As Double
        Public Property MovMes05 As Double
        Public Property MovMes06 As Double
        Public Property MovMes07 As Double
        Public Property MovMes08 As Double
        Public Property MovMes09 As Double
        Public Property MovMes10 As Double
        Public Property MovMes11 As Double
        Public Property MovMes12 As Double
        Public Property SaldoOCTAnt As Double
        Public Property SaldoNOVAnt As Double
        Public Property SaldoDICAnt As Double
#End Region


    End Class

End Namespace
