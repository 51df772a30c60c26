' Enables, disables, hides or shows controls on late-bound eBook forms according to document field
' values, and validates event data before saving. Each routine takes the form as Object, reads
' header values through its objDocumentUI, and changes toolbar buttons, field read-only states or
' control visibility. The two Integrador routines share one pattern: parse a parameter string into
' field and criteria lists, compare one header field against a value, then act only when the
' comparison holds. Every routine catches its own exceptions and reports them in a message box
' instead of rethrowing.
Imports System.Data.SqlClient
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.CommonHelper

Partial Public Class BookEventHandlers


    ''' <summary>
    ''' Chooses one of three states for a purchase document: processed (ProcesadaOC = "S") locks the
    ''' whole document, authorized (Autorizada = "S") locks it except the docProveedor detail
    ''' column, and otherwise authorized quantities may be pre-filled from requested quantities.
    ''' ProcesadaOC is checked first, so a document that is both processed and authorized gets the
    ''' full lock.
    ''' </summary>
    Public Shared Sub comprasDeshabilitaControles(ByVal eBookForm As Object)
        Try
            Dim vlProcesadaOC As String = eBookForm.objDocumentUI.GetFieldValue("ProcesadaOC").ToString.Trim
            If eBookForm IsNot Nothing AndAlso vlProcesadaOC = "S" Then
                With eBookForm
                    ' Processed state: every edit control becomes read-only and both delete and
                    ' save are disabled, so nothing on the document can be changed or stored.
                    .objDocumentUI.SetEditControlsAsReadonly()
                    .DeleteDocumentBarButtonItem.Enabled = False
                    .SaveBarButtonItem.Enabled = False
                End With
            Else

                Dim vlAutorizada As String = eBookForm.objDocumentUI.GetFieldValue("Autorizada").ToString.Trim
                If eBookForm IsNot Nothing AndAlso vlAutorizada = "S" Then
                    With eBookForm
                        .objDocumentUI.ChangeHeaderFieldsReadOnlyProperty(True)

                        .DeleteDocumentBarButtonItem.Enabled = False
                        ' Save stays enabled here because docProveedor is still editable and its
                        ' changes must be storable.
                        .SaveBarButtonItem.Enabled = True

                        .objDocumentUI.ChangeDetailFieldsdReadOnlyProperty(True)
                        ' Detail fields are all made read-only first and then docProveedor alone
                        ' is reopened; reversing these two calls would leave docProveedor locked
                        ' as well.
                        .objDocumentUI.ChangeDetailFieldReadOnlyProperty("docProveedor", False)

                    End With
                Else

                    ' Neither processed nor authorized: the detail grid's DataSource is used as a
                    ' DataTable, so the grid is expected to be bound directly to one.
                    Dim vldgvdetail As DataGridView = eBookForm.dgvdetail
                    Dim vldt As DataTable = vldgvdetail.DataSource
                    ' An empty filter and sort return all rows in their current state, so deleted
                    ' rows are skipped.
                    Dim vlRows As DataRow() = vldt.Select("", "", DataViewRowState.CurrentRows)
                    Dim pmCantAutorizada As Integer = 0
                    If vlRows IsNot Nothing AndAlso vlRows.Length > 0 Then
                        For Each row In vlRows
                            Try
                                ' A value that cannot convert, such as DBNull, throws and counts
                                ' as 0. Example: rows holding 0, DBNull and 0 sum to 0, so every
                                ' row gets filled; one row holding 5 makes the sum 5 and no row is
                                ' touched.
                                pmCantAutorizada += CInt(row("CantAutorizada"))
                            Catch ex As Exception
                                pmCantAutorizada += 0
                            End Try
                        Next

                        ' Defaults are applied only when no row has an authorized quantity yet,
                        ' which keeps quantities the user has already entered from being
                        ' overwritten.
                        If pmCantAutorizada = 0 Then
                            Dim vlCantidad As Integer = 0
                            For Each row In vlRows
                                ' Cantidad is converted to Integer; a DBNull here throws into the
                                ' outer handler, and rows already copied before that keep their
                                ' new values.
                                vlCantidad = row("Cantidad")
                                row("CantAutorizada") = vlCantidad
                            Next
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("comprasDeshabilitaControles: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Disables Save when the header field lGrabarContrato is exactly "NO". It only ever disables
    ''' and never re-enables, so a later change of the field needs another path to turn Save back
    ''' on.
    ''' </summary>
    Public Shared Sub deshabilitaGrabarIntegrador(ByVal eBookForm As Object)
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then
                    Dim vlS As String = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("lGrabarContrato").ToString.Trim
                    ' An empty value is treated as "SI", so Save stays as it is.
                    If String.IsNullOrEmpty(vlS) Then vlS = "SI"
                    If vlS = "NO" Then
                        With eBookForm
                            .SaveBarButtonItem.Enabled = False
                        End With
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("deshabilitaGrabarIntegrador: {0}", ex.Message))
        End Try
    End Sub


#Region "IntegradorDeshabilitarGuardar"
    ''' <summary>
    ''' Disables Save on forms whose runtime type name is xEBC850010 when a condition on a header
    ''' field holds. Forms of any other type are ignored without a message.
    ''' </summary>
    Public Shared Sub IntegradorDeshabilitarGuardar(ByVal eBookForm As Object, ByVal InParameters As String)
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.GetType().Name = "xEBC850010" Then
                    If eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then

                        ' GetParametersLists must return a Hashtable whose "F" entry is the list
                        ' of field names and whose "C" entry is the list of criteria.
                        Dim vlparameters As Hashtable = GetParametersLists(InParameters)
                        Dim vlFields As New List(Of String)
                        Dim vlCriterios As New List(Of String)
                        Dim vlCampo As String
                        Dim vlOperator As String
                        Dim vlValor As String
                        If vlparameters IsNot Nothing Then
                            vlFields = vlparameters.Item("F")
                            vlCriterios = vlparameters.Item("C")
                            ' At least one field and two criteria are required: the first
                            ' criterion is the operator and the second is the value. Example: F =
                            ' [Estatus] and C = ["=", "Cerrado"] disables Save while Estatus reads
                            ' "Cerrado".
                            If vlFields.Count > 0 AndAlso vlCriterios.Count > 1 Then
                                vlCampo = vlFields(0)
                                vlOperator = vlCriterios(0)
                                vlValor = vlCriterios(1)
                            Else
                                MessageBox.Show("No se recibieron los parámetros correctos (Eventos del book). ([Campo] Valor)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("No se recibieron parámetros (Eventos del book).", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        ' An empty field, operator or value makes the routine end without any
                        ' message.
                        If Not String.IsNullOrEmpty(vlCampo) AndAlso Not String.IsNullOrEmpty(vlOperator) AndAlso Not String.IsNullOrEmpty(vlValor) Then

                            ' The field value is trimmed before comparing, but the configured
                            ' value is not, so a value with surrounding spaces never matches under
                            ' "=".
                            Dim vlvlCampoEvaluado As String = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue(vlCampo).ToString.Trim
                            Dim vlResult As Boolean = False
                            Select Case vlOperator
                                Case "="
                                    vlResult = (vlvlCampoEvaluado = vlValor)
                                Case "<>"
                                    vlResult = (vlvlCampoEvaluado <> vlValor)
                                Case ">"
                                    ' The ordering operators compare strings, not numbers, so "10"
                                    ' ranks below "9" just as it would in a text sort.
                                    vlResult = (vlvlCampoEvaluado > vlValor)
                                Case "<"
                                    vlResult = (vlvlCampoEvaluado < vlValor)
                                Case ">="
                                    vlResult = (vlvlCampoEvaluado >= vlValor)
                                Case "<="
                                    vlResult = (vlvlCampoEvaluado <= vlValor)
                                Case Else
                                    ' After this message vlResult stays False, so an unknown
                                    ' operator leaves Save untouched.
                                    MessageBox.Show("No se recibió un operador válido (=, <>, >, <, >=, <=)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End Select

                            ' A False result does not re-enable Save, so once disabled it stays
                            ' disabled for the life of the form unless other code enables it.
                            If vlResult Then
                                With eBookForm
                                    .SaveBarButtonItem.Enabled = False
                                End With
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception, including a missing "F" or "C" entry or a failed field read, ends
            ' here with an information box.
            MessageBox.Show(String.Format("NotificarCancelacionEvento: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

#Region "IntegradorOcultarMostrarCamposConCondicion"
    ''' <summary>
    ''' Sets the Visible property of the listed header controls to the Visible argument when a
    ''' condition on the first listed field holds. Because Visible defaults to False, a call that
    ''' omits it hides the fields.
    ''' </summary>
    Public Shared Sub IntegradorOcultarMostrarCamposConCondicion(ByVal eBookForm As Object, ByVal InParameters As String, Optional ByVal Visible As Boolean = False)
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.GetType().Name = "xEBC850010" Then
                    If eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then

                        Dim vlparameters As Hashtable = GetParametersLists(InParameters)
                        Dim vlFields As New List(Of String)
                        Dim vlCriterios As New List(Of String)
                        Dim vlCampo As String
                        Dim vlOperator As String
                        Dim vlValor As String
                        If vlparameters IsNot Nothing Then
                            vlFields = vlparameters.Item("F")
                            vlCriterios = vlparameters.Item("C")
                            ' Same parameter layout as IntegradorDeshabilitarGuardar: F holds the
                            ' condition field followed by the target fields, and C holds the
                            ' operator and the value. Example: F = [Estatus, Monto, Notas] and C =
                            ' ["=", "X"] set the visibility of Monto and Notas whenever Estatus
                            ' reads "X".
                            If vlFields.Count > 0 AndAlso vlCriterios.Count > 1 Then
                                vlCampo = vlFields(0)
                                vlOperator = vlCriterios(0)
                                vlValor = vlCriterios(1)
                            Else
                                MessageBox.Show("No se recibieron los parámetros correctos (Eventos del book). ejemplo: [Campo] = Valor", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Exit Sub
                            End If
                        Else
                            MessageBox.Show("No se recibieron parámetros (Eventos del book).", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If

                        ' The operator is not checked for emptiness here, so an empty operator
                        ' reaches Case Else and shows the invalid-operator message.
                        If Not String.IsNullOrEmpty(vlCampo) AndAlso Not String.IsNullOrEmpty(vlValor) Then

                            Dim vlvlCampoEvaluado As String = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue(vlCampo).ToString.Trim
                            Dim vlResult As Boolean = False
                            Select Case vlOperator
                                Case "="
                                    vlResult = (vlvlCampoEvaluado = vlValor)
                                Case "<>"
                                    vlResult = (vlvlCampoEvaluado <> vlValor)
                                Case ">"
                                    vlResult = (vlvlCampoEvaluado > vlValor)
                                Case "<"
                                    vlResult = (vlvlCampoEvaluado < vlValor)
                                Case ">="
                                    vlResult = (vlvlCampoEvaluado >= vlValor)
                                Case "<="
                                    vlResult = (vlvlCampoEvaluado <= vlValor)
                                Case Else
                                    MessageBox.Show("No se recibió un operador válido (=, <>, >, <, >=, <=)", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End Select

                            If vlResult Then
                                Dim vlPrimerRegistro As Boolean = True
                                For Each vlCampoOcultar In vlFields
                                    ' el primer campo es el que se evalúa en la condición; no se oculta ni se muestra

                                    If vlPrimerRegistro Then
                                        vlPrimerRegistro = False
                                    Else
                                        Dim vlControl As Control
                                        With eBookForm
                                            ' Controls are looked up by name only among the direct
                                            ' children of the header control's first child, so a
                                            ' field nested deeper is not found and is skipped
                                            ' silently.
                                            vlControl = .BookHeaderXtraUserControlPrincipal.Controls.Item(0)
                                            If vlControl IsNot Nothing Then
                                                ' A name with no matching control returns Nothing
                                                ' and is skipped, so a misspelled field name changes
                                                ' nothing and shows no message.
                                                Dim vcControl As Control = vlControl.Controls.Item(vlCampoOcultar)
                                                If vcControl IsNot Nothing Then
                                                    vcControl.Visible = Visible

                                                End If
                                            End If
                                        End With
                                    End If
                                Next

                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("IntegradorOcultarMostrarCamposConCondicion: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region


#Region "xEBC850010"

    ''' <summary>
    ''' Validates an event on xEBC850010 forms and, when its status is "Cancelado", records the
    ''' cancellation reason and time. A return of False means the dates are invalid, no reason was
    ''' given, or an error occurred; the caller can use it to stop the operation.
    ''' </summary>
    Public Shared Function EventosNetCancelarEvento(ByVal eBookForm As Object) As Boolean
        ' The default is True. An exception caught below is reported and the function returns
        ' False.
        EventosNetCancelarEvento = True
        Try
            If eBookForm IsNot Nothing Then
                If eBookForm.GetType().Name = "xEBC850010" Then
                    If eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI IsNot Nothing Then

                        ' Field values convert implicitly to DateTime; an empty or non-date value
                        ' throws and the function returns False through the handler.
                        Dim pmFechaInicial As DateTime = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("FHAEVENTO")
                        Dim pmFechaFinal As DateTime = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("FHAFIN")
                        Dim pmHoraInicial As DateTime = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("HRAINICIO")
                        Dim pmHoraFinal As DateTime = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("HRAFINAL")

                        ' Start and end are each built from the date part of one field and the
                        ' time part of another, and milliseconds are dropped. Example: on the same
                        ' day, a start at 10:00 and an end at 09:30 fail the next check, and so
                        ' does an end equal to the start.
                        Dim vlFechaHoraInicio As DateTime = New DateTime(pmFechaInicial.Year, pmFechaInicial.Month, pmFechaInicial.Day, pmHoraInicial.Hour, pmHoraInicial.Minute, pmHoraInicial.Second)
                        Dim vlFechaHoraFin As DateTime = New DateTime(pmFechaFinal.Year, pmFechaFinal.Month, pmFechaFinal.Day, pmHoraFinal.Hour, pmHoraFinal.Minute, pmHoraFinal.Second)

                        If Not vlFechaHoraFin > vlFechaHoraInicio Then
                            MessageBox.Show("La fecha y hora final del evento no puede ser menor o igual a la fecha y hora inicial.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            EventosNetCancelarEvento = False
                            Exit Function
                        End If

                        'Solicitar motivo de cancelación

                        Dim vlEstatus As String = eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.GetFieldValue("ESTATUS").ToString.Trim
                        ' The comparison is against the trimmed value, so only the exact text
                        ' "Cancelado" asks for a reason; any other status returns True once the
                        ' dates are valid.
                        If vlEstatus = "Cancelado" Then

                            Dim vglHeader As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA

                            Dim vlNameTable As String = String.Empty
                            Dim vlselect As String = String.Empty
                            ' The physical table name is resolved at run time rather than written
                            ' into the query, so the SELECT uses whatever name GetHeaderTableName
                            ' returns.
                            vlNameTable = vglHeader.GetHeaderTableName("BANQ_Catalogos")
                            ' Reads the cancellation reasons of catalog type CNL, which are then
                            ' offered to the user.
                            vlselect += String.Format("select Descripcion from {0} where Tipo = 'CNL'", vlNameTable)
                            Dim vlDataTableSelect As DataTable = LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteDatatable(vlselect, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                            Dim vlMotivoCancelacion As String = String.Empty
                            Dim vlRowSelect As DataRow
                            If vlDataTableSelect IsNot Nothing AndAlso vlDataTableSelect.Rows.Count > 0 Then

                                ' Shows the catalog rows in a selection dialog; when the user
                                ' chooses nothing the reason stays empty and the function returns
                                ' False.
                                vlRowSelect = LORVAVEX.EVRERA.Funciones.ayudaF4x_(vlDataTableSelect, "", "Motivo de cancelación",
                                     "Descripcion", "Descripción", "", "", "", "", "", "")
                                If vlRowSelect IsNot Nothing Then
                                    vlMotivoCancelacion = vlRowSelect("Descripcion").ToString.Trim
                                End If

                            Else
                                ' With no catalog rows the user types a free-text reason instead;
                                ' cancelling the InputBox returns an empty string, which also
                                ' leads to False.
                                vlMotivoCancelacion = InputBox("Debe definir un motivo por el cual se está cancelando este evento.", "Motivo de cancelación")
                            End If

                            If String.IsNullOrEmpty(vlMotivoCancelacion) Then
                                EventosNetCancelarEvento = False
                                Exit Function
                            End If

                            ' The reason and the current time are written only after a non-empty
                            ' reason has been obtained, so a refused or abandoned cancellation
                            ' leaves both header fields untouched.
                            eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("MotivoCancelacion", vlMotivoCancelacion)

                            eBookForm.BookHeaderXtraUserControlPrincipal.objDocumentUI.WriteinHeaderField("FechaCancelacion", Date.Now)
                        End If
                    End If

                End If
            End If
        Catch ex As Exception
            ' The error is reported and False is returned, so a failure anywhere in this function
            ' blocks the operation instead of letting it go ahead.
            MessageBox.Show(String.Format("EventosNetCancelarEvento: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            EventosNetCancelarEvento = False
        End Try
    End Function

#End Region

End Class
