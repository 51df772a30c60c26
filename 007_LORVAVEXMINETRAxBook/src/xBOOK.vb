' Builds the catalogue of advanced validation routines available to captured fields and returns it
' as an in-memory DataTable with ID, NOMBRE, DESCRIPCION and CODIGO columns. Nothing here executes
' a routine. The CODIGO column holds Visual Basic statements as plain text, written against an
' object named sender, and in one entry also a Book. Whoever runs that text must supply those
' objects. The Proyecto argument only decides whether two test rows are added first; every other
' row is added for any value, and each snippet signals its outcome by returning True to continue
' or False to stop.
Imports LORVAVEX.procnasa
Imports LORVAVEX.procnasa.CDireccion
Imports LORVAVEX.procnasa.Web.Widget
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class xBook

    ''' <summary>
    ''' A new table is built on every call, so a caller can add, remove or edit rows without
    ''' affecting later calls. Rows are appended in the fixed order written below, and that
    ''' insertion order is the row order the caller receives. Any exception raised while building is
    ''' caught and shown in a message box.
    ''' </summary>
    Public Shared Function Get_Validacion_Avanzada_(ByVal Proyecto As String) As DataTable
        ' The single dr variable is reused for every entry, so each block must call NewRow before
        ' filling columns, or it would overwrite the row just added. S is only created later, to
        ' assemble the text for ID 7.
        Dim dt As New DataTable, dr As DataRow, S As Text.StringBuilder = Nothing
        Try
            ' The columns are added without a data type, so all four are String columns. The
            ' numeric IDs assigned below are stored as text: 10 becomes "10". A sort on ID
            ' therefore orders textually, placing "10" before "2".
            dt.Columns.Add("ID")
            dt.Columns.Add("NOMBRE")
            dt.Columns.Add("DESCRIPCION")
            dt.Columns.Add("CODIGO")

            ' Only a Proyecto equal to the literal in the single Case adds rows 1 and 2. Any other
            ' value, including an empty string or Nothing, matches no Case and falls through to
            ' row 3.
            Select Case Proyecto
                Case "Jalmeria"

                    ' Row 1 is a test snippet with no condition. It shows a message and returns
                    ' False, so a field using it is refused every time it is validated.
                    dr = dt.NewRow : dr("ID") = 1
                    dr("NOMBRE") = "General_Prueba1"
                    dr("DESCRIPCION") = "Esta es una validación que unicamente despliega un mensaje de información y permite continuar"
                    dr("CODIGO") = "MsgBox('Esta es una función de validación de prueba1')" & vbCrLf
                    dr("CODIGO") &= "Return False" & vbCrLf : dt.Rows.Add(dr)   ' No permite continuar

                    dr = dt.NewRow : dr("ID") = 2
                    dr("NOMBRE") = "General_Prueba2"
                    dr("DESCRIPCION") = "Esta es una función que cuenta y despliega en un mensaje el numero de caracteres y valida que la longitud del texto sea menor a 5 caracteres"
                    ' Row 2 accepts text shorter than five characters. "abcd" (length 4) returns
                    ' True, while "abcde" (length 5) shows the message and returns False. The
                    ' length is taken from sender.Text without trimming, so spaces count.
                    dr("CODIGO") = "If sender.Text.Length < 5 Then" & vbCrLf
                    dr("CODIGO") &= "   Return True" & vbCrLf ' Permite Continuar
                    dr("CODIGO") &= "Else" & vbCrLf
                    dr("CODIGO") &= "   MsgBox('Debe ser de menos de 5 caracteres')" & vbCrLf
                    dr("CODIGO") &= "   Return False" & vbCrLf ' No permite continuar
                    dr("CODIGO") &= "End If" & vbCrLf : dt.Rows.Add(dr)

            End Select

            ' From here on, rows are added whatever Proyecto holds. For the one listed project the
            ' table starts with IDs 1 and 2; for any other project it starts with ID 3.
            dr = dt.NewRow : dr("ID") = 3 : dr("NOMBRE") = "General_Email"
            dr("DESCRIPCION") = "Función que permite validar si se escribió un correo electrónico válido." & vbCrLf & vbCrLf & "Valida que se haya escrito una @ y por lo menos un punto"
            dr("CODIGO") = "Dim pattern As String = '^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$'" & vbCrLf
            dr("CODIGO") &= "Dim emailAddressMatch As Match = Regex.Match(sender.text.trim, pattern)" & vbCrLf
            ' The match is computed before the emptiness test but only consulted when the trimmed
            ' text is non-empty. A blank field therefore returns True and is accepted. Rows 4, 6
            ' and 7 follow the same shape.
            dr("CODIGO") &= " If sender.text.trim <> String.Empty Then" & vbCrLf
            dr("CODIGO") &= "     If Not emailAddressMatch.Success Then" & vbCrLf
            dr("CODIGO") &= "         MsgBox('Debe escribir un correo electrónico válido.')" & vbCrLf
            dr("CODIGO") &= "         Return False" & vbCrLf
            dr("CODIGO") &= "     End If" & vbCrLf
            dr("CODIGO") &= " End If" & vbCrLf
            dr("CODIGO") &= "Return True" & vbCrLf
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 4 : dr("NOMBRE") = "General_RFC"
            dr("DESCRIPCION") = "Función que permite validar que el texto excrito sea un RFC válido. Ejemplo: ABC 0101015A1"
            ' Trace of the example "ABC 0101015A1": the first group takes "ABC " (four characters,
            ' with the space allowed by \s), \d{6} takes "010101", and the last group takes "5A1".
            ' Trimming only removes outer spaces, so the inner space survives. Lowercase letters
            ' in the first four positions are rejected.
            dr("CODIGO") = "Dim pattern As String = '^([A-Z&Ñ\s]{4})\d{6}([A-Z\w]{3})$'" & vbCrLf
            dr("CODIGO") &= "Dim RFCMatch As Match = Regex.Match(sender.text.trim, pattern)" & vbCrLf
            dr("CODIGO") &= " If sender.text.trim <> String.Empty Then" & vbCrLf
            dr("CODIGO") &= "     If Not RFCMatch.Success Then" & vbCrLf
            dr("CODIGO") &= "         MsgBox('Debe escribir un RFC válido. Ejemplo: ABC 0101015A1')" & vbCrLf
            dr("CODIGO") &= "         Return False" & vbCrLf
            dr("CODIGO") &= "     End If" & vbCrLf
            dr("CODIGO") &= " End If" & vbCrLf
            dr("CODIGO") &= "Return True" & vbCrLf
            dt.Rows.Add(dr)

            ' Unlike rows 1 to 4, row 5 stores a complete function declaration taking Book and
            ' sender, not a bare block of statements. It returns False only when another event for
            ' the same salon overlaps the captured date and time range.
            dr = dt.NewRow : dr("ID") = 5 : dr("NOMBRE") = "Banquetes_Ocupación"
            dr("DESCRIPCION") = "Función que valida que el evento no se empalme con algún otro evento."
            dr("CODIGO") = "Private Shared Function Banquetes_Ocupacion(ByVal Book As Object, ByVal sender As Object) As Boolean" & vbCrLf
            dr("CODIGO") &= "' XYZ01 30-07-08 Función Shared" & vbCrLf
            dr("CODIGO") &= "' Función que regresa valida la ocupación del book de eventos de Hotel Demo version Luis" & vbCrLf
            dr("CODIGO") &= "' Recibe: el book " & vbCrLf
            dr("CODIGO") &= "' Regresa: verdadero si la validación está correcta, falso si existe un evento en la fecha seleccionada." & vbCrLf
            dr("CODIGO") &= vbCrLf
            dr("CODIGO") &= "Dim cveSalon As String = '', fhaevento As String = '', horaini As String = '', horafin As String = ''" & vbCrLf
            dr("CODIGO") &= "Dim sql As String = '', dt As DataTable, dtMaestra As DataTable, dtConfigGral As DataTable" & vbCrLf
            dr("CODIGO") &= "Dim rowConfig As DataRow, dtM2 As DataTable, dtEvento As DataTable" & vbCrLf
            dr("CODIGO") &= vbCrLf
            dr("CODIGO") &= "Try" & vbCrLf
            ' Everything depends on a global gConfig and a non-empty system connection string. If
            ' either is missing, the snippet shows a warning and then reaches the final Return
            ' True, so the event is allowed.
            dr("CODIGO") &= " If Not gConfig Is Nothing AndAlso procnasa.CONFIG.SystemConnectionString <> String.Empty Then" & vbCrLf
            ' First lookup: it finds the header table name (tab_enc) of the active internal block
            ' described as BANQ_CONFIGGRAL. Only the first returned row is used, and an empty
            ' table name ends the check without a conflict.
            dr("CODIGO") &= "     sql = 'select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.des_bloq = 'BANQ_CONFIGGRAL' and bloq.estatus = 'A' and bloq.fol_init > 0 and bloq.interno = 1;'" & vbCrLf
            dr("CODIGO") &= "     dtMaestra = LORVAVEX.PROCNASA.DataAccess.DataHelper.ExecuteDatatable(sql, procnasa.CONFIG.SystemConnectionString)" & vbCrLf
            dr("CODIGO") &= "     If Not dtMaestra Is Nothing AndAlso dtMaestra.Rows.Count > 0 AndAlso dtMaestra.Rows(0)('TAB_ENC').ToString.Trim <> String.Empty Then" & vbCrLf
            ' The general banquet configuration is read from that table. Its first row supplies
            ' the column names for the event date, salon key, start time and end time, plus the
            ' block key of the events book. These names drive both the field matching and the
            ' final query.
            dr("CODIGO") &= "         sql = 'select * from ' & dtMaestra.Rows(0)('TAB_ENC').ToString.Trim & ' where num_doc > 0;'" & vbCrLf
            dr("CODIGO") &= "         dtConfigGral = LORVAVEX.PROCNASA.DataAccess.DataHelper.ExecuteDatatable(sql, procnasa.CONFIG.SystemConnectionString)" & vbCrLf
            dr("CODIGO") &= "         If Not dtConfigGral Is Nothing AndAlso dtConfigGral.Rows.Count > 0 Then" & vbCrLf
            dr("CODIGO") &= "             rowConfig = dtConfigGral.Rows(0)" & vbCrLf
            dr("CODIGO") &= "             If Not Book Is Nothing Then" & vbCrLf
            dr("CODIGO") &= "                 For Each Ctrl As Object In Book.pnlencabezado.controls" & vbCrLf
            ' Only header controls whose Tag is a String equal to TEXTO, FECHA, CLAVE or NUMERO
            ' are examined. The GetType test stops a non-string Tag from reaching the comparisons.
            dr("CODIGO") &= "                     If Not CType(Ctrl, Control).Tag Is Nothing AndAlso GetType(String).Equals(CType(Ctrl, Control).Tag.GetType) AndAlso (CType(Ctrl, Control).Tag = 'TEXTO' OrElse CType(Ctrl, Control).Tag = 'FECHA' OrElse CType(Ctrl, Control).Tag = 'CLAVE' OrElse CType(Ctrl, Control).Tag = 'NUMERO') Then" & vbCrLf
            ' The Case values come from the configuration row at run time. Select Case takes the
            ' first one equal to the control's upper-cased nombre_campo, so each control fills at
            ' most one of the four values. If two configured names coincide, the later Case is
            ' never reached.
            dr("CODIGO") &= "                         Select Case Ctrl.nombre_campo.trim.toupper" & vbCrLf
            dr("CODIGO") &= "                             Case rowConfig('FHAEVENTFIELD').ToString.Trim.ToUpper       ' Campo fecha del evento" & vbCrLf
            dr("CODIGO") &= "                                 Try" & vbCrLf
            ' Each read sits in its own Try with an empty Catch. A control without the expected
            ' DateTimePicker or TextBox leaves that value empty instead of stopping the loop, and
            ' the check further down then skips the overlap query.
            dr("CODIGO") &= "                                     fhaevento = CType(Ctrl.DateTimePicker, DateTimePicker).Value.ToString('MM/dd/yyyy')" & vbCrLf
            dr("CODIGO") &= "                                 Catch ex As Exception" & vbCrLf
            dr("CODIGO") &= vbCrLf
            dr("CODIGO") &= "                                 End Try" & vbCrLf
            dr("CODIGO") &= "                             Case rowConfig('cvesalonfield02').ToString.Trim.ToUpper       ' Campo fecha del evento" & vbCrLf
            dr("CODIGO") &= "                                 Try" & vbCrLf
            dr("CODIGO") &= "                                     cveSalon = CType(Ctrl.textbox, TextBox).Text.Trim" & vbCrLf
            dr("CODIGO") &= "                                 Catch ex As Exception" & vbCrLf
            dr("CODIGO") &= vbCrLf
            dr("CODIGO") &= "                                 End Try" & vbCrLf
            dr("CODIGO") &= "                             Case rowConfig('hrainicialfield').ToString.Trim.ToUpper       ' Campo fecha del evento" & vbCrLf
            dr("CODIGO") &= "                                 Try" & vbCrLf
            ' The start time is moved one second later so that back-to-back events do not collide.
            ' A new event starting at 14:00:00 is compared as "14:00:01". An existing event ending
            ' at 14:00:00 converts with style 114 to "14:00:00:000", which compares as text below
            ' "14:00:01", so it is not counted.
            dr("CODIGO") &= "                                     horaini = DateAdd(DateInterval.Second, 1, CType(Ctrl.datetimepicker, DateTimePicker).Value).ToString('HH:mm:ss')" & vbCrLf
            dr("CODIGO") &= "                                 Catch ex As Exception" & vbCrLf
            dr("CODIGO") &= vbCrLf
            dr("CODIGO") &= "                                 End Try" & vbCrLf
            dr("CODIGO") &= "                             Case rowConfig('hrafinalfield').ToString.Trim.ToUpper       ' Campo fecha del evento" & vbCrLf
            dr("CODIGO") &= "                                 Try" & vbCrLf
            dr("CODIGO") &= "                                     horafin = CType(Ctrl.datetimepicker, DateTimePicker).Value.ToString('HH:mm:ss')" & vbCrLf
            dr("CODIGO") &= "                                 Catch ex As Exception" & vbCrLf
            dr("CODIGO") &= vbCrLf
            dr("CODIGO") &= "                                 End Try" & vbCrLf
            dr("CODIGO") &= "                         End Select" & vbCrLf
            dr("CODIGO") &= "                     End If" & vbCrLf
            dr("CODIGO") &= "                 Next" & vbCrLf
            dr("CODIGO") &= vbCrLf
            ' The events query runs only when all four values were found. If any is blank, the
            ' snippet skips the check and returns True.
            dr("CODIGO") &= "                 If fhaevento.Trim <> String.Empty AndAlso cveSalon.Trim <> String.Empty AndAlso horaini.Trim <> String.Empty AndAlso horafin.Trim <> String.Empty Then" & vbCrLf
            ' Second lookup: it finds the header table of the events book. The BOOKEVENTOS value
            ' is concatenated without quotes as the cve_bloq being matched.
            dr("CODIGO") &= "                     sql = 'select m.tab_enc from dbmaestra m inner join dbconf_bloq bloq on m.cve_bloq = bloq.cve_bloq where bloq.cve_bloq = ' & rowConfig('BOOKEVENTOS') & ' and bloq.estatus = 'A' and bloq.fol_init > 0;'" & vbCrLf
            dr("CODIGO") &= "                     dtM2 = LORVAVEX.PROCNASA.DataAccess.DataHelper.ExecuteDatatable(sql, procnasa.CONFIG.SystemConnectionString)" & vbCrLf
            dr("CODIGO") &= "                     If Not dtM2 Is Nothing AndAlso dtM2.Rows.Count > 0 AndAlso dtM2.Rows(0)('TAB_ENC').ToString.Trim <> String.Empty Then" & vbCrLf
            ' Conflict query. It selects documents for the same salon on the same calendar day;
            ' casting the date to float and flooring it drops the time part before comparing with
            ' the MM/dd/yyyy value. It also requires the time ranges to overlap: existing start <=
            ' new end, and existing end >= adjusted new start. When the book's txtnumdoc holds a
            ' positive number, that document is excluded, so an event being edited is not matched
            ' against itself.
            dr("CODIGO") &= "                         sql = 'select * from ' & dtM2.Rows(0)('TAB_ENC').ToString.Trim & ' where num_doc > 0 and ' & rowConfig('CVESALONFIELD02').ToString.Trim & ' = '' & cveSalon & '' and CAST(FLOOR(CAST(' & rowConfig('FHAEVENTFIELD').ToString.Trim & ' AS float)) AS datetime) = '' & fhaevento & ''' & ' and (CONVERT(varchar(30), ' & rowConfig('HRAINICIALFIELD').ToString.Trim & ', 114) <= '' & horafin & '' AND CONVERT(varchar(30), ' & rowConfig('HRAFINALFIELD').ToString.Trim & ', 114) >= '' & horaini & '')' & IIf(Book.txtnumdoc.text.trim <> String.Empty AndAlso IsNumeric(Book.txtnumdoc.text.trim) AndAlso CInt(Book.txtnumdoc.text.trim) > 0, ' and num_doc <> ' & Book.txtnumdoc.text.trim, '') & ';'" & vbCrLf
            dr("CODIGO") &= "                         dtEvento = LORVAVEX.PROCNASA.DataAccess.DataHelper.ExecuteDatatable(sql, procnasa.CONFIG.SystemConnectionString)" & vbCrLf
            ' Any returned row counts as a clash. This is the only path in the snippet that
            ' returns False.
            dr("CODIGO") &= "                         If Not dtEvento Is Nothing AndAlso dtEvento.Rows.Count > 0 Then" & vbCrLf
            dr("CODIGO") &= "                             MessageBox.Show('Existe un evento programado para esas fechas, favor de revisar los datos capturados.', 'Información', MessageBoxButtons.OK, MessageBoxIcon.Information)" & vbCrLf
            dr("CODIGO") &= "                             Return False" & vbCrLf
            dr("CODIGO") &= "                         End If" & vbCrLf
            dr("CODIGO") &= "                     End If" & vbCrLf
            dr("CODIGO") &= "                 End If" & vbCrLf
            dr("CODIGO") &= "             End If" & vbCrLf
            dr("CODIGO") &= "         Else" & vbCrLf
            dr("CODIGO") &= "             ' No encuentro el book de configuración general de banquetes" & vbCrLf
            dr("CODIGO") &= "         End If" & vbCrLf
            dr("CODIGO") &= " Else" & vbCrLf
            dr("CODIGO") &= "     MessageBox.Show('No recibí el objeto de conexión gConfig, favor de revisar', 'Importante', MessageBoxButtons.OK, MessageBoxIcon.Exclamation)" & vbCrLf
            dr("CODIGO") &= " End If" & vbCrLf
            dr("CODIGO") &= vbCrLf
            ' Reaching this line means either no clash was found or the check could not run for
            ' lack of configuration, table names or field values.
            dr("CODIGO") &= " Return True" & vbCrLf
            dr("CODIGO") &= " Catch ex As Exception" & vbCrLf
            dr("CODIGO") &= "     MessageBox.Show('Error en la función Banquetes_Ocupacion(' & ex.TargetSite.Name & '): ' & ex.Message, 'Error', MessageBoxButtons.OK, MessageBoxIcon.Error)" & vbCrLf
            ' An exception also ends in True after the error message, so a failure in the lookup
            ' never blocks the capture.
            dr("CODIGO") &= "     Return True" & vbCrLf
            dr("CODIGO") &= " End Try" & vbCrLf
            dr("CODIGO") &= "End Function" & vbCrLf
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 6 : dr("NOMBRE") = "PersonaFisica_RFC"
            dr("DESCRIPCION") = "Función que permite validar que el texto excrito sea un RFC de persona fisica válido. Ejemplo: XAXX0101015A1"
            ' The first group takes three or four letters, then exactly six digits, with an
            ' optional three-character group at the end. Trace: "XAXX0101015A1" splits into
            ' "XAXX", "010101" and "5A1". "XAXX010101" also passes because the final group is
            ' optional, while "XAXX01010" fails with only five digits.
            dr("CODIGO") = "Dim pattern As String = '^[A-Z&Ñ]{3,4}(\d{6})((\D|\d){3})?$'" & vbCrLf
            dr("CODIGO") &= "Dim RFCMatch As Match = Regex.Match(sender.text.trim, pattern)" & vbCrLf
            dr("CODIGO") &= " If sender.text.trim <> String.Empty Then" & vbCrLf
            dr("CODIGO") &= "     If Not RFCMatch.Success Then" & vbCrLf
            dr("CODIGO") &= "         MsgBox('Debe escribir un RFC válido. Ejemplo: XAXX0101015A1')" & vbCrLf
            dr("CODIGO") &= "         Return False" & vbCrLf
            dr("CODIGO") &= "     End If" & vbCrLf
            dr("CODIGO") &= " End If" & vbCrLf
            dr("CODIGO") &= "Return True" & vbCrLf
            dt.Rows.Add(dr)

            ' Row 7's text is assembled line by line with a StringBuilder. AppendLine ends each
            ' line with Environment.NewLine, instead of the explicit vbCrLf the other rows
            ' concatenate.
            S = New Text.StringBuilder
            S.AppendLine("Private Shared Function PersonaFisica_RFCGuion(ByVal sender As Object) As Boolean  'ABC-010101-5A1")
            S.AppendLine("   Try")
            ' Here the hyphens are literal, so "ABC-010101-5A1" matches: "ABC", a hyphen,
            ' "010101", a hyphen, "5A1". The unhyphenated "ABC0101015A1" fails. This snippet reads
            ' sender.txtField rather than sender.text, so the object passed as sender must expose
            ' that member.
            S.AppendLine("       Dim pattern As String = '^[A-Z&Ñ]{3,4}-(\d{6})-((\D|\d){3})?$'")
            S.AppendLine("       Dim RFCMatch As Match = Regex.Match(sender.txtfield.text.trim, pattern)")
            S.AppendLine("       If sender.txtField.text.trim <> String.Empty Then")
            S.AppendLine("           If Not RFCMatch.Success Then")
            S.AppendLine("               MsgBox('Debe escribir un RFC válido. Ejemplo: ABC-010101-5A1')")
            S.AppendLine("               Return False")
            S.AppendLine("           End If")
            S.AppendLine("       End If")
            S.AppendLine("       Return True")
            S.AppendLine("   Catch ex As Exception")
            S.AppendLine("       MessageBox.Show('Error en la función PersonaFisica_RFCGuion: ' & ex.Message, 'Error', MessageBoxButtons.OK, MessageBoxIcon.Error)")
            S.AppendLine("   End Try")
            S.AppendLine("End Function")
            ' The builder's content is copied into CODIGO only after every line has been appended.
            dr = dt.NewRow : dr("ID") = 7 : dr("NOMBRE") = "PersonaFisica_RFCGuion"
            dr("DESCRIPCION") = "Función que permite validar que el texto excrito sea un RFC de persona fisica válido. Ejemplo: XAXX0101015A1"
            dr("CODIGO") = S.ToString
            dt.Rows.Add(dr)

            ' From ID 8 to the end, every row sets CODIGO to an empty string. These rows carry
            ' only a name and a description.
            dr = dt.NewRow : dr("ID") = 8 : dr("NOMBRE") = "Aldevia_RazonSocial"
            dr("DESCRIPCION") = "Función que valida que una razón social no sea duplicada."
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            'Inventarios
            dr = dt.NewRow : dr("ID") = 9 : dr("NOMBRE") = "Inventarios_ValidaClave"
            ' This block of rows groups the inventory validations, following the same NewRow,
            ' fill, Rows.Add sequence as every other entry.
            dr("DESCRIPCION") = "Función que valida la existencia de un articulo para el modulo de Inventarios"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 10 : dr("NOMBRE") = "Inventarios_ValidaTotalesDet"
            dr("DESCRIPCION") = "Función que valida los totales de la captura de un documento"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 10 : dr("NOMBRE") = "Inventarios_ValidaTotalesEnc"
            dr("DESCRIPCION") = "Función que valida los calculos segun el tio de iva"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 11 : dr("NOMBRE") = "Inventarios_ValidaPrecioU"
            dr("DESCRIPCION") = "Función que valida el precio unitario capturado"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 12 : dr("NOMBRE") = "Inventarios_ValidaDocEntrada"
            dr("DESCRIPCION") = "Función que valida que exista documento de entrada para devolución a proveedores"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 12 : dr("NOMBRE") = "Inventarios_ValidaDocDevolucion"
            dr("DESCRIPCION") = "Función que valida que exista documento de salida para devolución de departamento"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 13 : dr("NOMBRE") = "Inventarios_ValidaClaveInvFisico"
            dr("DESCRIPCION") = "Función que valida clave de articulo en la captura de inventario fisico"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 14 : dr("NOMBRE") = "Inventarios_ValidaClaveRequisicion"
            dr("DESCRIPCION") = "Función que valida la existencia de un articulo para el modulo de Inventarios"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 15 : dr("NOMBRE") = "Inventarios_ValidaProveedor"
            dr("DESCRIPCION") = "Función que valida clave del proveedor para inicializar variables de configuracion "
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 16 : dr("NOMBRE") = "Inventarios_ValidaClaveTraspaso"
            dr("DESCRIPCION") = "Función que valida clave del proveedor para inicializar variables de configuracion "
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 17 : dr("NOMBRE") = "Inventarios_ValidaUnidadTraspaso"
            dr("DESCRIPCION") = "Función que valida clave del proveedor para inicializar variables de configuracion "
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 18 : dr("NOMBRE") = "Galtero_ValidaProducto"
            dr("DESCRIPCION") = "Función que valida clave del producto y busca el precion en las listas"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)
            'Fin de inventarios

            dr = dt.NewRow : dr("ID") = 19 : dr("NOMBRE") = "SINF_Valida_CuentaDepto"
            ' The accounting entries that follow reuse the same description text for two different
            ' NOMBRE values, so a caller telling them apart must use NOMBRE, not DESCRIPCION.
            dr("DESCRIPCION") = "SINF: Valida relación Cuentas - Departamentos en Captura de Pólizas"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 20 : dr("NOMBRE") = "SistContablesValidaCuentaDepto"
            dr("DESCRIPCION") = "SINF: Valida relación Cuentas - Departamentos en Captura de Pólizas"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 21 : dr("NOMBRE") = "SINF_Valida_PresupuestoCaptura"
            dr("DESCRIPCION") = "SINF: Valida captura de Presupuesto (no repetir llave Cuenta - Depto)"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 22 : dr("NOMBRE") = "Inventarios_ValidarFacturaXProveedor"
            dr("DESCRIPCION") = "Función que valida si ya existe el numero de factura para el proveedor "
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 23 : dr("NOMBRE") = "Inventarios_ValidaEstatusDocumento"
            dr("DESCRIPCION") = "Función que valida si el usuario ha cambiado el Estatus de Documento"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 24 : dr("NOMBRE") = "eFact_ValidaSerieFacturas"
            dr("DESCRIPCION") = "Función que valida si la serie de facturas ya ha sido configurado antes"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 25 : dr("NOMBRE") = "eFact_ValidaIDAlmacen"
            dr("DESCRIPCION") = "Función que valida IDAlmacen"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 26 : dr("NOMBRE") = "Inventarios_ValidarNombreArticulo"
            dr("DESCRIPCION") = "Función que valida no repetir nombre de artículos"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 27 : dr("NOMBRE") = "Inventarios_ValidarClaveArticulo"
            dr("DESCRIPCION") = "Función que valida la clave, si ya existe, deshabilita el campo para no editar el valor."
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 28 : dr("NOMBRE") = "PRUEBA_ObtenerFecha"
            dr("DESCRIPCION") = "Obtener el valor de la fecha"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            'Compras
            dr = dt.NewRow : dr("ID") = 29 : dr("NOMBRE") = "Compras_ValidaTotalesEnc"
            ' The purchasing group runs from ID 29 to ID 44, and each entry is added
            ' unconditionally like the rest.
            dr("DESCRIPCION") = "Función que valida los calculos segun el tio de iva en compras"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 30 : dr("NOMBRE") = "Compras_ValidaPrecioU"
            dr("DESCRIPCION") = "Función que valida el precio unitario capturado en Compras"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 31 : dr("NOMBRE") = "Compras_ValidaClave"
            dr("DESCRIPCION") = "Función que valida clave de articulo"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 32 : dr("NOMBRE") = "Compras_ValidaTotalesDet"
            dr("DESCRIPCION") = "Función que valida los calculos de detalles en compras"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 33 : dr("NOMBRE") = "Compras_ValidaProveedor"
            dr("DESCRIPCION") = "Función que trae el porcentaje de IVA configurado al proveedor"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 34 : dr("NOMBRE") = "Compras_ValidaOrdenCompra"
            dr("DESCRIPCION") = "Función que obtiene los datos de la orden de compra"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 35 : dr("NOMBRE") = "Compras_ValidaCantidad"
            dr("DESCRIPCION") = "Función que evita comprar con negativos"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 36 : dr("NOMBRE") = "Garberex_BuscaFactura"
            dr("DESCRIPCION") = "Función que Busca si ya esxiste el folio en alguna factura generada"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 37 : dr("NOMBRE") = "Garberex_BuscaFactura_Det"
            dr("DESCRIPCION") = "Función que Busca del detalle  si ya esxiste el folio en alguna factura generada"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 38 : dr("NOMBRE") = "Garberex_ValidaEditable_Det"
            dr("DESCRIPCION") = "Función que Valida si el pruducto esta configurado para editar la dscripcion en el detalle"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 39 : dr("NOMBRE") = "Sinf_FormatoDecimal"
            dr("DESCRIPCION") = "Convierte a decimal"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 40 : dr("NOMBRE") = "Compras_ValidaCantidadASurtir"
            dr("DESCRIPCION") = "Valida el máximo a surtir"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 41 : dr("NOMBRE") = "Compras_ValidaCantidadAComprar"
            dr("DESCRIPCION") = "Valida el campo Cant. a Comprar"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 42 : dr("NOMBRE") = "Compras_ValidaCantAutCompra"
            dr("DESCRIPCION") = "Valida el campo Cant. Autorizada a Comprar"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 43 : dr("NOMBRE") = "Compras_ValidaFolioProv"
            dr("DESCRIPCION") = "Obtiene el Ultimo precio del proveedor"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 44 : dr("NOMBRE") = "Compras_ValidaClaveDepartamento"
            dr("DESCRIPCION") = "Valida el valor de la clave departamento"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            'Clínica - RUC
            dr = dt.NewRow : dr("ID") = 45 : dr("NOMBRE") = "Clinica_RUC_validaSRI"
            ' For the clinic entries the description simply repeats the name, so DESCRIPCION adds
            ' no further text for these rows.
            dr("DESCRIPCION") = "Clinica_RUC_validaSRI"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 46 : dr("NOMBRE") = "Clinica_cedula_validaSRI"
            dr("DESCRIPCION") = "Clinica_cedula_validaSRI"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 47 : dr("NOMBRE") = "Clinica_ValidaFacturaProveedor"
            dr("DESCRIPCION") = "Clinica_ValidaFacturaProveedor"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 48 : dr("NOMBRE") = "Clinica_ValidaRetencionProveedor"
            dr("DESCRIPCION") = "Clinica_ValidaRetencionProveedor"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 49 : dr("NOMBRE") = "Facturak_ValidaSucursalXUsuario"
            dr("DESCRIPCION") = "Facturak_ValidaSucursalXUsuario"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 50 : dr("NOMBRE") = "Clinica_pasaporte_validaSRI"
            dr("DESCRIPCION") = "Clinica_pasaporte_validaSRI"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            dr = dt.NewRow : dr("ID") = 51 : dr("NOMBRE") = "Clinica_RegistroCivil_ValidaCedula"
            dr("DESCRIPCION") = "Clinica_RegistroCivil_ValidaCedula"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            'Contratos
            dr = dt.NewRow : dr("ID") = 52 : dr("NOMBRE") = "GSM_Contratos_ValidaConceptos"
            ' This is the final entry added, closing the list at ID 52.
            dr("DESCRIPCION") = "GSM_Contratos_ValidaConceptos"
            dr("CODIGO") = ""
            dt.Rows.Add(dr)

            ' The table is returned with no primary key defined, so Rows.Find cannot be used on
            ' it. Callers locate an entry with Select or by scanning the rows.
            Return dt
        Catch ex As Exception
            ' The message includes ex.TargetSite.Name, naming the method in which the exception
            ' arose. The message box is the only signal of failure shown here.
            MessageBox.Show("Error en la función Get_Validacion_Avanzada(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

End Class
