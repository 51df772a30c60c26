' Builds a catalog of the advanced functions that can be configured on capture fields, and holds
' several field validators that receive the triggering control as a late-bound object.
' Get_Funcion_Avanzada_ returns a new DataTable with ID, NOMBRE, DESCRIPCION and CODIGO columns
' and one row per function, IDs 1 to 32. For a few rows CODIGO holds Visual Basic source text; for
' most it is empty. The validators read the text through sender.Editor. When input is rejected
' they show a message box and return False, and they return True when it is accepted. The members
' share no fields, so they can be called in any order.
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.FrontEnd

Partial Public Class xBook
   Public Shared Function Get_Funcion_Avanzada_(ByVal Proyecto As String) As DataTable
      ' A new table is built on every call, so a caller that edits the returned rows does not
      ' change what later calls return.
      Dim dt As New DataTable

      ' The columns are added without a DataType, so all four are String columns.
      dt.Columns.Add("ID")
      dt.Columns.Add("NOMBRE")
      dt.Columns.Add("DESCRIPCION")
      dt.Columns.Add("CODIGO")

      Dim dr As DataRow
      ' Every row follows the same steps: NewRow creates a row with this table's columns, the four
      ' fields are set, and Rows.Add appends it. A row is not part of the table until Rows.Add
      ' runs.
      dr = dt.NewRow
      dr("ID") = 1
      dr("NOMBRE") = "General_FuncionPrueba1"
      dr("DESCRIPCION") = "Esta es una funcion de prueba"
      ' CODIGO is built line by line with vbNewLine, so the stored value is multi-line source. Row
      ' 1 holds bare statements with no Function declaration around them.
      dr("CODIGO") = "MsgBox('Esta es una función de prueba1')" & vbNewLine
      dr("CODIGO") &= "Return False" & vbNewLine
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 2
      dr("NOMBRE") = "General_FuncionPrueba2"
      dr("DESCRIPCION") = "Esta es una función que que regresa el tipo de cambio"
      ' Row 2 stores a complete Private Shared Function whose only parameter is sender, the same
      ' signature shape as General_Prueba2 further down.
      dr("CODIGO") = "Private Shared Function General_FuncionPrueba2(ByVal sender As Object) As Boolean" & vbNewLine
      dr("CODIGO") &= "  MsgBox('El tipo de cambio es de 10.55')" & vbNewLine
      dr("CODIGO") &= "  sender.Textbox.Text = '10.55'" & vbNewLine
      dr("CODIGO") &= "  Return True" & vbNewLine
      dr("CODIGO") &= "End Function" & vbNewLine
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 3
      dr("NOMBRE") = "EventoDuracPrecio"
      dr("DESCRIPCION") = "Esta es una función es para Sistema EVENTOS y ejecuta las VALIDACIONES T CALCULOS"
      ' An empty CODIGO registers the function by name and description only. Rows 3 to 6, 8, 9, 12
      ' to 15 and 17 to 32 all use this form.
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 4
      dr("NOMBRE") = "TecmEventoDuracPrecio"
      dr("DESCRIPCION") = "Esta es una función es para Sistema Salones-RenteBex y ejecuta las VALIDACIONES y CALCULOS"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 5
      dr("NOMBRE") = "CamBanqEventoDuracPrecio"
      dr("DESCRIPCION") = "Esta es una función es para Sistema Eventos-Cyverix y ejecuta las VALIDACIONES y CALCULOS"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 6
      dr("NOMBRE") = "VillBanqEventoDuracPrecio"
      dr("DESCRIPCION") = "Esta es una función es para Sistema Eventos-La Villa y ejecuta las VALIDACIONES y CALCULOS"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      ' Row 7's source is built with AppendLine, which ends each line with a newline. The snippet
      ' sets CharacterCasing.Upper on the TextBox reached through sender.txtField.
      Dim strCodigo As New System.Text.StringBuilder
      strCodigo.AppendLine("Private Shared Function ConvierteAMayusculas(ByVal sender As Object) As Boolean")
      strCodigo.AppendLine("   Try")
      strCodigo.AppendLine("       If sender IsNot Nothing Then")
      strCodigo.AppendLine("           Dim txtField As TextBox = sender.txtField")
      strCodigo.AppendLine("           txtField.CharacterCasing = CharacterCasing.Upper")
      strCodigo.AppendLine("       End If")
      strCodigo.AppendLine("   Catch ex As Exception")
      strCodigo.AppendLine("       MessageBox.Show('ConvierteAMayusculas: ' & ex.Message)")
      strCodigo.AppendLine("   End Try")
      strCodigo.AppendLine("End Function")
      dr = dt.NewRow
      dr("ID") = 7
      dr("NOMBRE") = "ConvierteAMayusculas"
      dr("DESCRIPCION") = "Esta función convierte el contenido de un campo a mayúsculas."
      dr("CODIGO") = strCodigo
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 8
      dr("NOMBRE") = "Aldevia_NoFacturar"
      dr("DESCRIPCION") = "Esta función verifica si han seleccionado facturar el servicio o no, en caso de que no quieran facturar el servicio, se bloquea el campo de totales y se inicializa el monto en 1. En caso de que si lo quieran facturar se vuelve a habilitar el campo de monto."
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 9
      dr("NOMBRE") = "ZenreVik"
      dr("DESCRIPCION") = "Para considerar varios costos de producto"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      ' Row 10 stores a public function that takes the capture form (Book) and the triggering
      ' field (sender). It reads TOTALAPAGAR through Book.objDocumentUI and writes the text back
      ' through the same object.
      Dim sb As New System.Text.StringBuilder
      sb.AppendLine("''' <summary>")
      sb.AppendLine("''' Función que convierte el total a pagar a letras y lo escribe en el campo que manda llamar la funcion especial.")
      sb.AppendLine("''' </summary>")
      sb.AppendLine("''' <param name=""Book"">Formulario de captura.</param>")
      sb.AppendLine("''' <param name=""sender"">Caja de texto en la cual se debe dejar el total en letra.</param>")
      sb.AppendLine("''' <returns>Regresa verdadero si la funcion escribió la cantidad en letra de forma satisfactoria.</returns>")
      sb.AppendLine("''' <remarks></remarks>")
      sb.AppendLine("Public Shared Function TotalAPagarALetra(ByVal Book As Object, ByVal sender As Object) As Boolean")
      sb.AppendLine("   Try")
      sb.AppendLine("      ' objDocumentUI es un objeto en el book que contiene funciones que permite trabajar con los controles de la captura...")
      sb.AppendLine("      If Book.objDocumentUI IsNot Nothing Then")
      sb.AppendLine("         ' Obtenemos los valores del campo donde se encuentra el valor numérico (TOTALAPAGAR)...")
      sb.AppendLine("         Dim iTotaPagar As Decimal = Math.Round(CDbl(Book.objDocumentUI.GetFieldValue(""TOTALAPAGAR"")), 2)")
      ' Only totals above zero are converted. For zero or a negative total nothing is written, and
      ' the stored function ends returning the Boolean default, False.
      sb.AppendLine("         If iTotaPagar > 0 Then")
      sb.AppendLine("            ' Obtenemos la parte entera y la parte fraccionaria...")
      ' The stored code splits the amount by formatting. For 1234.56 the format gives "1,234.56"
      ' with length 8, and Mid from position 6 yields ".56". Subtracting that from the total
      ' leaves 1234 for Num2Text, and Mid(".56", 2) supplies the "56/100" suffix.
      sb.AppendLine("            Dim largo As Integer = Len(CStr(Format(iTotaPagar, ""###,###.00"")))")
      sb.AppendLine("            Dim decimales As String = Mid(CStr(Format(iTotaPagar, ""###,###.00"")), largo - 2)")
      sb.AppendLine("            ' Obtemnemos la cantidad con letra...")
      sb.AppendLine("            Dim sTotaPagar As String = LORVAVEX.PROCNASA.BusinessLayer.CLS_Numeric.Num2Text(iTotaPagar - decimales) & ""  "" & Mid(decimales, Len(decimales) - 1) & ""/100""")
      sb.AppendLine("            If sTotaPagar.Trim <> """" Then")
      sb.AppendLine("               ' Lo escribimos en el campo TOTALCONLETRA...")
      ' The words go to sender.Field.FieldName, so the field where this function is configured
      ' receives the text rather than a fixed field.
      sb.AppendLine("               Book.objDocumentUI.WriteinHeaderField(sender.Field.FieldName, sTotaPagar)")
      sb.AppendLine("               Return True")
      sb.AppendLine("            End If")
      sb.AppendLine("         End If")
      sb.AppendLine("      End If")
      sb.AppendLine("   Catch ex As Exception")
      sb.AppendLine("      MessageBox.Show(String.Format(""TotalAPagarALetra: {0}"", ex.Message))")
      sb.AppendLine("   End Try")
      sb.AppendLine("End Function")
      dr = dt.NewRow
      dr("ID") = 10
      dr("NOMBRE") = "TotalAPagarALetra"
      dr("DESCRIPCION") = "Función que convierte el campo TOTALAPAGAR del book a letra y lo escribe en el campo donde ha configurado esta función."
      dr("CODIGO") = sb.ToString
      dt.Rows.Add(dr)

      ' Reassigning sb starts a fresh builder, so row 11's text does not include row 10's code.
      sb = New System.Text.StringBuilder
      sb.AppendLine("'   PEDRO Transportes Ejemplo")
      sb.AppendLine("''' <summary>")
      sb.AppendLine("''' Función para Transportes Ejemplo (Implementa Pedro, programa Ramiro pues ya que) Esta funcion importa el pais y estado de la prefactura a unos campos de la carta porte.")
      sb.AppendLine("''' </summary>")
      sb.AppendLine("''' <param name=""Book"">Formulario que contiene todo la pantalla de captura.</param>")
      sb.AppendLine("''' <param name=""Sender"">Campo que provocó que la función se disparara.</param>")
      sb.AppendLine("''' <returns>Regresa verdadero si la función se ejecuta de forma correcta.</returns>")
      sb.AppendLine("''' <remarks></remarks>")
      sb.AppendLine("Public Shared Function ObtenPaisEstadoDePrefactura(ByVal Book As Object, ByVal Sender As Object) As Boolean")
      sb.AppendLine("   Try")
      sb.AppendLine("      ' Obtenemos el documento de la cotización...")
      ' Row 11 takes the prefacture number from the triggering editor. It continues only when that
      ' number is non-empty and numeric, because it is placed directly into the second query's
      ' NUM_DOC condition.
      sb.AppendLine("      Dim PrefacturaDocument As String = Sender.Editor.EditValue")
      sb.AppendLine("      If Not String.IsNullOrEmpty(PrefacturaDocument) AndAlso IsNumeric(PrefacturaDocument) Then")
      sb.AppendLine("         ' Obtenemos el nombre de la tabla de encabezado de las prefacturas...")
      ' The first query finds the header table name in dbMaestra, joined to dbconf_bloq, for the
      ' active block described as 'eFact_SAAA09'. ExecuteScalar returns the first column of the
      ' first row, and an empty result stops the function there.
      sb.AppendLine("         Dim SQL As String = ""select m.tab_enc from dbMaestra m left outer join dbconf_bloq b on (m.cve_bloq = b.cve_bloq) where b.des_Bloq = 'eFact_SAAA09' and b.estatus = 'A';""")
      sb.AppendLine("         Dim TableName As String = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(SQL, PROCNASA.CONFIG.SystemConnectionString)")
      sb.AppendLine("         If Not String.IsNullOrEmpty(TableName) Then")
      sb.AppendLine("            Sql = String.Format(""select IdCountrySF, CountrySF, IdStateSF, StateSF, IdCountryST, CountryST, IdStateSt, StateST from {0} where NUM_DOC = {1}"", TableName, PrefacturaDocument)")
      sb.AppendLine("            Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(Sql, PROCNASA.CONFIG.SystemConnectionString)")
      sb.AppendLine("            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then")
      ' Only the first returned row is used. Each of its columns is written to the header field of
      ' the same name, so the target form needs fields named like IdCountrySF through StateST for
      ' the values to land.
      sb.AppendLine("                For Each Column As DataColumn In dt.Columns")
      sb.AppendLine("                   Book.objDocumentUI.WriteinHeaderField(Column.ColumnName, dt.Rows(0)(Column.ColumnName).ToString.Trim())")
      sb.AppendLine("                Next")
      sb.AppendLine("            End If")
      sb.AppendLine("         End If")
      sb.AppendLine("      End If")
      sb.AppendLine("   Catch ex As Exception")
      sb.AppendLine("      MessageBox.Show(String.Format(""ObtePaisEstadoDePrefactura: {0}"", ex.Message))")
      sb.AppendLine("   End Try")
      sb.AppendLine("End Function")
      dr = dt.NewRow
      dr("ID") = 11
      dr("NOMBRE") = "NorvoVia_ObtenPaisEstadoDePrefactura"
      dr("DESCRIPCION") = "Función que carga de la prefactura los datos de pais y estado de la prefactura a la carta porte."
      dr("CODIGO") = sb.ToString
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 12
      dr("NOMBRE") = "ObtenerCuentasReferenciadas"
      dr("DESCRIPCION") = "Función para obtener Cuentas Referenciadas de Dinero Electronico."
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 13
      dr("NOMBRE") = "GetProjectOrderDescription"
      dr("DESCRIPCION") = "Función que permite obtener los datos de detalle de una orden de proyecto."
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 14
      dr("NOMBRE") = "cxcObtenerFacturasDelCliente"
      dr("DESCRIPCION") = "Función para obtener en CXC las Facturas Del Cliente."
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 15
      dr("NOMBRE") = "MinetraMatricula"
      dr("DESCRIPCION") = "Función para generar un número único de Matrícula (función de Minetra interna)."
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 16
      dr("NOMBRE") = "NumeroALetra"
      dr("DESCRIPCION") = "Esta funcion convierte el valor de un campo numérico y escribe el valor en letra en un campo Texto. Para su correcto funcionamiento esta función se debe configurar en el campo numérico. En PARAMETROS DE ENTRADA debe configurar el campo texto donde desea que se escriba el valor en letra."
      ' Unlike rows 10 and 11, row 16 stores only a function body with no declaration. It refers
      ' to InParameters, Book and Sender, which must therefore exist wherever this text is run.
      sb = New System.Text.StringBuilder
      sb.AppendLine("' Validación del parametros de Entrada...")
      ' InParameters is split on spaces and only the first token is used. For "[CantidadEnLetra]
      ' extra", the brackets are removed and the target field becomes CantidadEnLetra.
      sb.AppendLine("Dim aInParameters() As String = InParameters.Split("" "")")
      sb.AppendLine("If aInParameters Is Nothing OrElse aInParameters.Count <= 0 Then")
      sb.AppendLine("MessageBox.Show(""Debe especificar el nombre del campo donde se escribirá el texto. Ejemplo [CantidadEnLetra]"")")
      sb.AppendLine("Return False")
      sb.AppendLine("End If")
      sb.AppendLine("Dim CampoTexto As String = aInParameters(0)")
      sb.AppendLine("CampoTexto = CampoTexto.Replace(""["", """").Replace(""]"", """")")
      sb.AppendLine("' objDocumentUI es un objeto en el book que contiene funciones que permite trabajar con los controles de la captura...")
      sb.AppendLine("If Book.objDocumentUI IsNot Nothing Then")
      ' The conversion is handed to CalculateNumber2Letter. The sender's own field is the numeric
      ' source and CampoTexto is the destination, which is why the description says to configure
      ' this on the numeric field.
      sb.AppendLine("Book.objDocumentUI.CalculateNumber2Letter(Sender.Field.FieldName, CampoTexto)")
      sb.AppendLine("Return True")
      sb.AppendLine("End If")
      dr("CODIGO") = sb.ToString
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 17
      dr("NOMBRE") = "Inventarios_ValidaEntradaTraspaso"
      dr("DESCRIPCION") = "Función que valida documento de entrada para traspaso de almacenes "
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 18
      dr("NOMBRE") = "SINF_CategoriaCuenta"
      dr("DESCRIPCION") = "Función establece el Comportamiento de la Cuenta en la pantalla de Pólizas"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 19
      dr("NOMBRE") = "SINF_CveBusqueda2"
      dr("DESCRIPCION") = "Función que llena campo CveBusqueda2 en automático en la pantalla de Pólizas"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 20
      dr("NOMBRE") = "SINF_MuestraPagosAfacturas"
      dr("DESCRIPCION") = "Función que muestra los movimientos de una CveCtaContable-NumReferencia"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 21
      dr("NOMBRE") = "Clinica_ListaDePrecio"
      dr("DESCRIPCION") = "Función elegir Precio A o Precio B de catalogo de Precios"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 22
      dr("NOMBRE") = "Clinica_DependienteBeneficiario"
      dr("DESCRIPCION") = "Función si es Dependiente No, se llenan en automatico los datos del beneficiario con los del afiliado"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)


      dr = dt.NewRow
      dr("ID") = 23
      dr("NOMBRE") = "Clinica_CalcularEdad"
      dr("DESCRIPCION") = "Función para calcular edad en base a fecha de nacimiento"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 24
      dr("NOMBRE") = "Clinica_SINF_ExtraerNumAutorizacionXML"
      dr("DESCRIPCION") = "Función para ExtraerNumAutorizacionXML en CXP registro de facturas"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 25
      dr("NOMBRE") = "Clinica_ListaDePrecio_Polizas"
      dr("DESCRIPCION") = "Función elegir Precio A o Precio B de catalogo de Precios"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 26
      dr("NOMBRE") = "Clinica_PolizasPacientes_CampoEncabezado_ListaDePrecio"
      dr("DESCRIPCION") = "Función para traer la lista de precios a la pantalla de polizas pacientes, capturada desde el book de Admisiones"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 27
      dr("NOMBRE") = "Clinica_AccesoDirectoPoliza"
      dr("DESCRIPCION") = "Clinica_AccesoDirectoPoliza"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 28
      dr("NOMBRE") = "Clinica_cxcRetencion_DatosFactura"
      dr("DESCRIPCION") = "Clinica_cxcRetencion_DatosFactura"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 29
      dr("NOMBRE") = "Ecuador_DatosFacturaManual"
      dr("DESCRIPCION") = "Ecuador_DatosFacturaManual"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 30
      dr("NOMBRE") = "GSM_ContratosRentas_CalculaImporte"
      dr("DESCRIPCION") = "GSM_ContratosRentas_CalculaImporte"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 31
      dr("NOMBRE") = "GSM_Contratos_TipoDeRenta"
      dr("DESCRIPCION") = "GSM_Contratos_TipoDeRenta"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)

      dr = dt.NewRow
      dr("ID") = 32
      dr("NOMBRE") = "GSM_VentasRentaVariable_PeriodoMoneda"
      dr("DESCRIPCION") = "GSM_VentasRentaVariable_PeriodoMoneda"
      dr("CODIGO") = ""
      dt.Rows.Add(dr)


      ' Rows come back in the order they were added, ID 1 through 32, with no sorting applied.
      Return dt
   End Function
   ''' <summary>
   ''' Shows a fixed message and always accepts. It takes no sender, so it never inspects a field.
   ''' </summary>
   Private Shared Function General_Prueba1() As Boolean
      MsgBox("Esta es una función de validación de prueba1")
      Return True
   End Function

   Private Shared Function General_Prueba2(ByVal sender As Object) As Boolean
      Try
         ' Accepts text of at most four characters: "abcd" passes, while "abcde" shows the warning
         ' and returns False. Text is read through late binding, so a sender without Editor.Text
         ' raises an exception and is handled by the Catch below.
         If sender.Editor.Text.Length < 5 Then
            Return True
         Else
            MsgBox("Debe ser de menos de 5 caracteres")
            Return False
         End If
      Catch ex As Exception
         ' After the error message the function reaches End Function with no Return, so it yields
         ' the Boolean default, False.
         MessageBox.Show("Error en la función General_Prueba2: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Function

   Private Shared Function General_Email(ByVal sender As Object) As Boolean
      Try
         Dim rcorreo As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
         Dim emailok As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(sender.Editor.text.trim, rcorreo)
         ' Blank input is accepted, which leaves the field optional. The match is computed before
         ' this test but is only consulted for non-blank text.
         If sender.Editor.text.trim <> String.Empty Then
            If emailok.Success = False Then
               MsgBox("Debe escribir un correo electrónico válido.")
               ' Focus goes back to the sender so the user can correct the address in place.
               sender.focus()
               Return False
            End If
         End If
         Return True
      Catch ex As Exception
         ' After reporting the error the function falls through to the Boolean default, False.
         MessageBox.Show(String.Format("xBook.General_Email: {0}", ex.Message))
      End Try
   End Function

   Public Shared Function PersonaFisica_RFC(ByVal ClientForm As Object, ByVal sender As Object) As Boolean
      Try
         ' Length is checked on the trimmed text before the pattern. Text of 12 or 13 characters
         ' goes on to CLS_RegEx.IsRFCValidPersonaFisica. Any other length, such as 11 characters
         ' or blank text, gets the same message and returns False.
         If Len(sender.Editor.Text.Trim) = 13 OrElse Len(sender.Editor.Text.Trim) = 12 Then
            If sender.Editor.text.trim <> String.Empty Then
               If CLS_RegEx.IsRFCValidPersonaFisica(sender.Editor.text.trim) = False Then
                  MsgBox("Debe escribir un RFC válido. Ejemplo: XAXX010101000")
                  Return False
               End If
            End If
            ' This point is reached only when the length is 12 or 13 and the validator did not
            ' reject the text.
            Return True
         Else
            MsgBox("Debe escribir un RFC válido. Ejemplo: XAXX010101000")
            Return False
         End If
      Catch ex As Exception
         ' The message names the function so the source of the error is visible. The function then
         ' returns the Boolean default, False.
         MessageBox.Show("Error en la función PersonaFisica_RFC: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Function
End Class
