' Maps the validation name stored with a field to the routine that checks it, and hands back that
' routine's verdict. The routines differ in what they take: General_Prueba1 takes nothing, a few
' receive only sender and read the value being captured, and the rest also receive Book so they
' can reach other fields of the form. Before dispatch, the shared gConfig is refreshed from the
' global configuration, so every routine sees the current one.
Partial Public Class xBook

    ''' <summary>
    ''' Ejecuta la validación especial con nombre determinado, la que el diseño del book asignó al campo
    ''' (SpecialValidation) de entre las del catálogo Get_Validacion_Avanzada_. Book es el formulario de
    ''' captura y sender el control o la celda que se valida. Un nombre sin validación no detiene la captura:
    ''' regresa True, como Funcion_Avanzada_.
    ''' </summary>
    Public Shared Function Validacion_Avanzada_(ByVal Book As Object, ByVal sender As Object, ByVal Validacion As String) As Boolean
        ' Nothing but a matched Case changes this value, so adding a validation means adding its
        ' Case line here as well as writing its routine.
        Dim EstatusEjec As Boolean = True
        ' Reassigned on every call, ahead of the Select, so no routine reads a configuration older
        ' than the call; as a shared field, the value is the same for every open book.
        gConfig = LORVAVEX.EVRERA.GLOBAL.CONFIG
        Select Case Validacion
            ' General_Prueba1 is the one routine here that receives neither Book nor sender.
            Case "General_Prueba1" : EstatusEjec = General_Prueba1()
            ' These three and PersonaFisica_RFCGuion get only sender, so they can check only the
            ' value of the control or cell itself.
            Case "General_Prueba2" : EstatusEjec = General_Prueba2(sender)
            Case "General_Email" : EstatusEjec = General_Email(sender)
            Case "General_RFC" : EstatusEjec = General_RFC(sender)
            ' The label keeps the accent while the routine's name drops it; it is the label, not
            ' the routine name, that must match the name in the book design.
            Case "Banquetes_Ocupación" : EstatusEjec = Banquetes_Ocupacion(Book, sender)
            Case "PersonaFisica_RFC" : EstatusEjec = PersonaFisica_RFC(Book, sender)
            Case "PersonaFisica_RFCGuion" : EstatusEjec = PersonaFisica_RFCGuion(sender)
            Case "Aldevia_RazonSocial" : EstatusEjec = Aldevia_RazonSocial(Book, sender)
            Case "Inventarios_ValidaTotalesDet" : EstatusEjec = Inventarios_ValidaTotalesDet(Book, sender)
            Case "Inventarios_ValidaTotalesEnc" : EstatusEjec = Inventarios_ValidaTotalesEnc(Book, sender)
            Case "Inventarios_ValidaPrecioU" : EstatusEjec = Inventarios_ValidaPrecioU(Book, sender)
            Case "Inventarios_ValidaDocEntrada" : EstatusEjec = Inventarios_ValidaDocEntrada(Book, sender)
            Case "Inventarios_ValidaDocDevolucion" : EstatusEjec = Inventarios_ValidaDocDevolucion(Book, sender)
            Case "Inventarios_ValidaClaveInvFisico" : EstatusEjec = Inventarios_ValidaClaveInvFisico(Book, sender)
            Case "Inventarios_ValidaClaveRequisicion" : EstatusEjec = Inventarios_ValidaClaveRequisicion(Book, sender)
            Case "Inventarios_ValidaProveedor" : EstatusEjec = Inventarios_ValidaProveedor(Book, sender)
            Case "Inventarios_ValidaClaveTraspaso" : EstatusEjec = Inventarios_ValidaClaveTraspaso(Book, sender)
            Case "Inventarios_ValidaUnidadTraspaso" : EstatusEjec = Inventarios_ValidaUnidadTraspaso(Book, sender)
            ' The label and the routine carry different prefixes, so renaming one does not rename
            ' the other.
            Case "Galtero_ValidaProducto" : EstatusEjec = Promovamos_ValidaProducto(Book, sender)
            Case "SINF_Valida_CuentaDepto" : EstatusEjec = SINF_Valida_CuentaDepto(Book, sender)
            Case "SistContablesValidaCuentaDepto" : EstatusEjec = SistContablesValidaCuentaDepto(Book, sender)
            Case "SINF_Valida_PresupuestoCaptura" : EstatusEjec = SINF_Valida_PresupuestoCaptura(Book, sender)
            Case "Inventarios_ValidarFacturaXProveedor" : EstatusEjec = Inventarios_ValidarFacturaXProveedor(Book, sender)
            Case "Inventarios_ValidaEstatusDocumento" : EstatusEjec = Inventarios_ValidaEstatusDocumento(Book, sender)
            Case "eFact_ValidaSerieFacturas" : EstatusEjec = eFact_ValidaSerieFacturas(Book, sender)
            Case "eFact_ValidaIDAlmacen" : EstatusEjec = eFact_ValidaIDAlmacen(Book, sender)
            Case "Inventarios_ValidarNombreArticulo" : EstatusEjec = Inventarios_ValidarNombreArticulo(Book, sender)
            Case "Inventarios_ValidarClaveArticulo" : EstatusEjec = Inventarios_ValidarClaveArticulo(Book, sender)
            Case "Compras_ValidaPrecioU" : EstatusEjec = Compras_ValidaPrecioU(Book, sender)
            Case "Compras_ValidaClave" : EstatusEjec = Compras_ValidaClave(Book, sender)
            Case "Compras_ValidaTotalesDet" : EstatusEjec = Compras_ValidaTotalesDet(Book, sender)
            Case "Compras_ValidaOrdenCompra" : EstatusEjec = Compras_ValidaOrdenCompra(Book, sender)
            Case "Compras_ValidaCantidad" : EstatusEjec = Compras_ValidaCantidad(Book, sender)
            Case "Garberex_BuscaFactura" : EstatusEjec = Garberex_BuscaFactura(Book, sender)
            Case "Garberex_BuscaFactura_Det" : EstatusEjec = Garberex_BuscaFactura_Det(Book, sender)
            Case "Garberex_ValidaEditable_Det" : EstatusEjec = Garberex_ValidaEditable_Det(Book, sender)
            Case "Sinf_FormatoDecimal" : EstatusEjec = Sinf_FormatoDecimal(Book, sender)
            Case "Compras_ValidaCantidadASurtir" : EstatusEjec = Compras_ValidaCantidadASurtir(Book, sender)
            Case "Compras_ValidaCantidadAComprar" : EstatusEjec = Compras_ValidaCantidadAComprar(Book, sender)
            Case "Compras_ValidaCantAutCompra" : EstatusEjec = Compras_ValidaCantAutCompra(Book, sender)
            Case "Compras_ValidaFolioProv" : EstatusEjec = Compras_ValidaFolioProv(Book, sender)
            Case "Compras_ValidaClaveDepartamento" : EstatusEjec = Compras_ValidaClaveDepartamento(Book, sender)
            Case "Clinica_RUC_validaSRI" : EstatusEjec = Clinica_RUC_validaSRI(Book, sender)
            Case "Clinica_cedula_validaSRI" : EstatusEjec = Clinica_cedula_validaSRI(Book, sender)
            Case "Clinica_ValidaFacturaProveedor" : EstatusEjec = Clinica_ValidaFacturaProveedor(Book, sender)
            Case "Clinica_ValidaRetencionProveedor" : EstatusEjec = Clinica_ValidaRetencionProveedor(Book, sender)
            Case "Facturak_ValidaSucursalXUsuario" : EstatusEjec = Facturak_ValidaSucursalXUsuario(Book, sender)
            Case "Clinica_pasaporte_validaSRI" : EstatusEjec = Clinica_pasaporte_validaSRI(Book, sender)
            Case "Clinica_RegistroCivil_ValidaCedula" : EstatusEjec = Clinica_RegistroCivil_ValidaCedula(Book, sender)
            Case "GSM_Contratos_ValidaConceptos" : EstatusEjec = GSM_Contratos_ValidaConceptos(Book, sender)
        End Select
        ' There is no Try here: an exception thrown by a routine reaches the caller instead of
        ' becoming False.
        Return EstatusEjec
    End Function

End Class
