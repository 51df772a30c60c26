' The project's accounting settings. Most of them are account keys kept as strings that start
' empty, alongside a few folio, flag and bank-link values. Several yes-or-no settings are kept as
' strings rather than Booleans, so the code that reads them decides what each text means. The only
' non-zero default is CMResponseWaitTime.
Namespace eBook.EntityObjects.Sinf

    ''' <summary>
    ''' The accounting settings of the project (book eConfigGral): the accounts the automatic policies use.
    ''' </summary>
    Public Class CLS_GeneralConfigInfo

        Public Property Id As Integer
        ''' <summary>
        ''' The account keys are free strings; nothing in this class checks them against the chart
        ''' of accounts.
        ''' </summary>
        Public Property CveCtaIva16 As String = ""
        Public Property CveCtaIva11 As String = ""
        Public Property CveCtaIva0 As String = ""
        Public Property CveCtaIvaExento As String = ""
        Public Property CveCtaIvaTrasladado16 As String = ""
        Public Property CveCtaIvaXacreeditar As String = ""
        Public Property CveCtaIvaAcreeditable As String = ""
        Public Property CveCtaIvaRetenido As String = ""
        Public Property CveCtaISR As String = ""
        Public Property CveCtaISH As String = ""
        Public Property CveCtaImpDerecho As String = ""
        Public Property CveCtaMayorClientes As String = ""
        Public Property CveCtaMayorProdcts As String = ""
        Public Property CveCtaMayorProveedores As String = ""
        Public Property CveCtaDescuento As String = ""
        Public Property CveCtaGastoGeneral As String = ""
        Public Property CveCtaPropinaFront As String = ""
        Public Property CveCtaAjuste As String = ""
        Public Property CveCtaIngresoPolizaApertura As String = ""
        Public Property CveCtaPagoPolizaApertura As String = ""
        ''' <summary>
        ''' An Integer folio, 0 when unset.
        ''' </summary>
        Public Property FolioPolizaApertura As Integer
        Public Property CveCtaDolaresComplementariaClientes As String = ""
        Public Property CveCtaUtilidadPerdidaDolares As String = ""
        Public Property CveCtaUtilidadUSD As String = ""
        Public Property CveCtaPerdidaUSD As String = ""
        Public Property FacturasAPolizasDolaresAsientoComplementaria As String = ""
        ''' <summary>
        ''' Although it reads like a switch, this is a string, like the other flags that follow, and
        ''' starts as "".
        ''' </summary>
        Public Property AfectaIVAenPagosCxC As String = ""
        Public Property AfectaIVAenChequesCxP As String = ""
        Public Property FiltraFacturasAPolizas As String = ""
        Public Property CveFiltroFacturasAPolizas As String = ""
        ''' <summary>
        ''' The only Boolean setting here, and it defaults to False.
        ''' </summary>
        Public Property IsCuentaEquivalencia As Boolean
        Public Property ctaEquivContpaqCLIENTES As String = ""
        Public Property ctaEquivContpaqPROVEED As String = ""
        ''' <summary>
        ''' A single string, so any list of accounts to omit is packed into it.
        ''' </summary>
        Public Property CuentasOmitir As String = ""
        Public Property idProyectoZalrevik As String = ""
        Public Property idProyectoFacturak As String = ""
        Public Property idProyectoCompras As String = ""
        Public Property ResponsableCXC As String = ""
        ''' <summary>
        ''' The l-prefixed settings are strings, not Booleans, and start empty.
        ''' </summary>
        Public Property lFuncionamientoPantallaDOS As String = ""
        Public Property lValidarUsuariosConectados As String = ""
        Public Property lValidaConsolidado_CierreApertura As String = ""

        ''' <summary>
        ''' The same two flow keys appear on each CLS_ClientInfo.
        ''' </summary>
        Public Property CveFlujoPagosClientes As String = ""
        Public Property CveFlujoPagosProv As String = ""
        Public Property CMBanco As String = ""
        Public Property CMRefBancaria As String = ""
        Public Property CMDirectorio As String = ""
        ''' <summary>
        ''' Starts at 1, unlike every other numeric setting, which starts at 0.
        ''' </summary>
        Public Property CMResponseWaitTime As Integer = 1
        Public Property CxCContabilizaCtasOrden As String = ""
        Public Property CtaClienteOrden As String = ""
        Public Property CtaDevengarOrden As String = ""
        Public Property CtaBancoOrden As String = ""
        ''' <summary>
        ''' An Integer, while the other Cta settings are string keys.
        ''' </summary>
        Public Property CtaChequeraDefault As Integer
    End Class
End Namespace
