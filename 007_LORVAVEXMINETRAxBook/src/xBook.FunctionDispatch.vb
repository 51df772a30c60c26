Imports System.ServiceModel
Imports LORVAVEX.MINETRA.Mensajes
Imports LORVAVEX.MINETRA.LibPublico
Imports LORVAVEX.EVRERA

Partial Public Class xBook

    ''' <summary>
    ''' Ejecuta Funcion con nombre determinado. Es invocado desde el sistema contable, previa asignación de nombre de función en Catálogo de cuentas. Es necesaria la presencia de los parámetros 1er. Libro del sistema, 2o. el formulario origen de la invocación.
    ''' </summary>
    Public Shared Function Funcion_Avanzada_(ByVal Book As Object, ByVal sender As Object, ByVal Funcion As String) As Boolean
        '   Ejecuta Funcion con nombre determinado. Es invocado desde el sistema contable, previa asignación de nombre de función en el Catálogo de Cuentas
        '   Es necesaria la presencia de los parámetros 1er. libro del sistema, 2o. el formulario origen de la invocación
        '   En el parámetro sender (2o.), el sistema contable pasa el formulario desde donde son invocadas estas funciones especiales
        Dim EstatusEjec As Boolean = True
        ' Global configuration is reloaded on every call, before any routine runs, so each routine
        ' reads the current settings.
        gConfig = LORVAVEX.EVRERA.GLOBAL.CONFIG
        ' The catalog name must match a Case label exactly. A name that matches no label runs
        ' nothing and leaves EstatusEjec at True, so the caller sees success.
        Select Case Funcion
            ' This routine receives neither the ledger nor the form. ConvierteAMayusculas and
            ' General_FuncionPrueba2 receive only the form.
            Case "General_FuncionPrueba1" : EstatusEjec = General_FuncionPrueba1()
            Case "General_FuncionPrueba2" : EstatusEjec = General_FuncionPrueba2(sender)
            ' From here on, each routine's own Boolean result becomes the return value, so a
            ' routine that returns False reports failure to the accounting system.
            Case "DuracionEvento" : EstatusEjec = DuracionEvento(Book, sender)
            Case "RentaSalon" : EstatusEjec = RentaSalon(Book, sender)
            Case "EventoDuracPrecio" : EstatusEjec = EventoDuracPrecio(Book, sender)
            Case "TecmEventoDuracPrecio" : EstatusEjec = EventoDuracPrecio(Book, sender)
            Case "CamBanqEventoDuracPrecio" : EstatusEjec = EventoDuracPrecio(Book, sender)
            Case "VillBanqEventoDuracPrecio" : EstatusEjec = VillBanqEventoDuracPrecio(Book, sender)
            Case "ConvierteAMayusculas" : EstatusEjec = ConvierteAMayusculas(sender)
            Case "Totales" : EstatusEjec = Totales(Book, sender)
            Case "Aldevia_NoFacturar" : EstatusEjec = Aldevia_NoFacturar(Book, sender)
            Case "ZenreVik" : EstatusEjec = ZenreVik(Book, sender)
            Case "TotalAPagarALetra" : EstatusEjec = TotalAPagarALetra(Book, sender)
            Case "NumeroALetra" : EstatusEjec = NumeroALetra(Book, sender)
            ' The catalog name (Get_Funcion_Avanzada_) keeps the NorvoVia_ prefix, although the
            ' routine it calls does not have it. Renaming either side breaks the link.
            Case "NorvoVia_ObtenPaisEstadoDePrefactura" : EstatusEjec = ObtenPaisEstadoDePrefactura(Book, sender)
            Case "ObtenerCuentasReferenciadas" : EstatusEjec = ObtenerCuentasReferenciadas(Book, sender)
            Case "GetProjectOrderDescription" : EstatusEjec = GetProjectOrderDescription(Book, sender)
            Case "cxcObtenerFacturasDelCliente" : EstatusEjec = cxcObtenerFacturasDelCliente(Book, sender)
            Case "MinetraMatricula" : EstatusEjec = MinetraMatricula(Book, sender)
            Case "Inventarios_ValidaEntradaTraspaso" : EstatusEjec = Inventarios_ValidaEntradaTraspaso(Book, sender)
            Case "SINF_CategoriaCuenta" : EstatusEjec = SINF_CategoriaCuenta(Book, sender)
            Case "SINF_CveBusqueda2" : EstatusEjec = SINF_CveBusqueda2(Book, sender)
            Case "SINF_MuestraPagosAfacturas" : EstatusEjec = SINF_MuestraPagosAfacturas(Book, sender)
            Case "Clinica_ListaDePrecio" : EstatusEjec = Clinica_ListaDePrecio(Book, sender)
            Case "Clinica_ListaDePrecio_Polizas" : EstatusEjec = Clinica_ListaDePrecio_Polizas(Book, sender)
            Case "Clinica_DependienteBeneficiario" : EstatusEjec = Clinica_DependienteBeneficiario(Book, sender)
            Case "Clinica_CalcularEdad" : EstatusEjec = Clinica_CalcularEdad(Book, sender)
            Case "Clinica_SINF_ExtraerNumAutorizacionXML" : EstatusEjec = Clinica_SINF_ExtraerNumAutorizacionXML(Book, sender)
            Case "Clinica_PolizasPacientes_CampoEncabezado_ListaDePrecio" : EstatusEjec = Clinica_PolizasPacientes_CampoEncabezado_ListaDePrecio(Book, sender)
            Case "Clinica_AccesoDirectoPoliza" : EstatusEjec = Clinica_AccesoDirectoPoliza(Book, sender)
            Case "Clinica_cxcRetencion_DatosFactura" : EstatusEjec = Clinica_cxcRetencion_DatosFactura(Book, sender)
            Case "Ecuador_DatosFacturaManual" : EstatusEjec = Ecuador_DatosFacturaManual(Book, sender)
            Case "GSM_Contratos_TipoDeRenta" : EstatusEjec = GSM_Contratos_TipoDeRenta(Book, sender)
            Case "GSM_ContratosRentas_CalculaImporte" : EstatusEjec = GSM_ContratosRentas_CalculaImporte(Book, sender)
            Case "GSM_VentasRentaVariable_PeriodoMoneda" : EstatusEjec = GSM_VentasRentaVariable_PeriodoMoneda(Book, sender)
        End Select
        ' The result is True unless the routine that ran returned False.
        Return EstatusEjec
    End Function

End Class
