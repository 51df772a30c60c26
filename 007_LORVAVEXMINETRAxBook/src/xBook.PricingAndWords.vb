Imports LORVAVEX.EVRERA.Bases
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.xEventos.Bus
Imports System.Math
Imports LORVAVEX.ConfiguracionNBS.xConfiguracionNBS
Imports LORVAVEX.MINETRA.MenReportes
Imports LORVAVEX.EVRERA.Events.EventsArgs
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.LAYERS
Imports LORVAVEX.EVRERA.Utility
Imports LORVAVEX.EVRERA.Security.Security

Partial Public Class xBook



    ''' <summary>
    ''' Conceptos en campaña Aldevia.
    ''' Bloquea el campo total y da mensaje si el documento se va a facturar. Debe bloquear 
    ''' </summary> 
    Public Shared Function Aldevia_NoFacturar(ByVal Book As Object, ByVal sender As Object) As Boolean

        Try

            'Si se trata del campo total, queremos si se va a facturar.
            If Book.objDocumentUI IsNot Nothing Then
                If Not String.IsNullOrEmpty(Book.objDocumentUI.GetFieldValue("Facturado").ToString.Trim) Then
                    ' The match ignores case and surrounding spaces. An empty Facturado leaves the
                    ' Total control as it is.
                    If Book.objDocumentUI.GetFieldValue("Facturado").ToString.Trim.ToUpper = "SI" Then
                        Book.objDocumentUI.ChangeHeaderControlReadOnlyProperty("Total", False)
                    Else
                        ' Any value other than SI locks Total and sets it to 1.
                        Book.objDocumentUI.ChangeHeaderControlReadOnlyProperty("Total", True)
                        Book.objDocumentUI.WriteinHeaderField("Total", 1)

                    End If

                End If
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Aldevia_NoFacturar: {0}", ex.Message))
        End Try
    End Function


    ''' <summary>
    ''' Modificacion del costo para ZenreVik.
    ''' Re calcula el costo unitario de un producto cuando se cambia el tipo.
    ''' </summary> 
    ''' <remarks>Esta funcion es distinta a la que no es para ZenreVik porque aquí no busca en el catalogo de Productos el costo si no que va a buscar el costo de la facturación anterior de ese producto.</remarks>
    Private Shared Function ZenreVik(ByVal Book As Object, ByVal sender As Object) As Boolean

        Try

            If Book.objDocumentUI IsNot Nothing Then
                Dim objDataGrid As DataGridView = CType(sender, DataGridView)
                Dim strCLaveProducto As String = CStr(objDataGrid.CurrentRow.Cells("ClaveProducto").Value)
                ' The current cell's value is taken as the event type, so this handler expects the
                ' edited cell to be the type column.
                Dim strTipoDeEvento As String = CStr(objDataGrid.CurrentCell.Value)
                Dim strSQL As New Text.StringBuilder("")

                If strCLaveProducto IsNot Nothing Then
                    strSQL.Append("Select d.costo From dbEnc35 e ")
                    strSQL.Append("Left Outer Join dbDet35 d ")
                    strSQL.Append("On e.Num_Doc = d.Num_Doc ")
                    ' Single quotes are doubled before both values are placed inside SQL string
                    ' literals.
                    strSQL.AppendFormat("where e.CodigoProducto = '{0}' and d.Tipo = '{1}'", strCLaveProducto.Replace("'", "''"), strTipoDeEvento.Replace("'", "''"))
                    strSQL.Append(" Order By e.Num_Doc Desc")

                    Dim strCostoUnitario As String = Convert.ToString(SqlHelper.ExecuteScalar(strSQL.ToString, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString))
                    objDataGrid.CurrentRow.Cells("ValorUnitario").Value = If(strCostoUnitario = "", CObj(DBNull.Value), strCostoUnitario)
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ZenreVik: {0}", ex.Message))
        End Try
    End Function


    ''' <summary>
    ''' Manda llamar la funcon de convercion de valor numerico monetario con centavos a valor 
    ''' con letra y pone el resultado en el campo que se manda como parametro en Sender.FieldName
    ''' </summary>
    ''' <param name="Book">Factura, Pedido, Cotizacion..., que se esta utilizando</param>
    ''' <param name="Sender">Evento donde se utiliza</param>
    ''' <seealso><a href="xbook.vb"></a></seealso>
    Public Shared Function TotalAPagarALetra(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try
            If Book.objDocumentUI IsNot Nothing Then

                Dim cantidadConAvoga_cent As Decimal = Round(CDbl(Book.objDocumentUI.GetFieldValue("TOTALAPAGAR")), 2)

                ' Zero and negative totals write nothing, and the function then returns False.
                If cantidadConAvoga_cent > 0 Then
                    Dim TotalPagar As Integer = Len(Format(cantidadConAvoga_cent, "###,###.00"))
                    ' Example: 1234.5 formats as "1,234.50" (length 8), so Mid from position 6
                    ' gives ".50". Values under 1, such as 0.75, format as ".75" and Mid from
                    ' position 1 keeps all of it.
                    Dim _LosCentavos As String = Mid(Format(cantidadConAvoga_cent, "###,###.00"), TotalPagar - 2)
                    ' The cents string converts implicitly to a number, so 1234.50 - .50 leaves
                    ' 1234 for the words. Mid(".50", 2) then adds "50/100".
                    Dim TotalApagarLetra As String = CLS_Numeric.Num2Text(cantidadConAvoga_cent - _LosCentavos) + "  " + Mid(_LosCentavos, Len(_LosCentavos) - 1) + "/100"

                    If TotalApagarLetra.Trim <> "" Then
                        ' The text goes to the field this event is attached to.
                        Book.objDocumentUI.WriteinHeaderField(sender.Field.FieldName, TotalApagarLetra)
                        Return True
                    End If

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("TotalAPagarALetra: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Convierte un valor numerico a letra la cantidad que se manda como parametro 
    ''' y la coloca en la caja de texto que se manda como parametro en el Sender.Field.FieldName 
    ''' </summary>
    ''' <param name="Book">Factura, Pedido, Cotizacion..., que se esta utilizando</param>
    ''' <param name="Sender">Evento donde se utiliza</param>
    ''' <seealso><a href="xbook.vb"></a></seealso>
    ''' <remarks>
    ''' 1) Se valida que exista el valor numerico, que se va a transformar. Esto se manda con el Sender.Field.FunctionInParameters
    ''' 2) Se manda llamar la funcion WriteInHeaderField  que se usa para escribir el valor numerico a letra que se calcula en la instruccion anterior.
    ''' </remarks>

    Public Shared Function NumeroALetra(ByVal Book As Object, ByVal Sender As Object) As Boolean

        Try

            Dim ArrParams As String() = Sender.Field.FunctionInParameters.Split(" ")

            ' Split never returns Nothing. An empty parameter string, or one starting with a
            ' space, yields an empty first token that stops here.
            If ArrParams Is Nothing OrElse Not ArrParams.Count > 0 OrElse String.IsNullOrEmpty(ArrParams(0)) Then
                MessageBox.Show("Debe especificar el nombre del campo donde se escribirá el texto como parámetro de entrada. Ejemplo [CantidadEnLetra]")
                Return False
            End If

            Dim strFieldName As String = ArrParams(0)
            ' The brackets are removed, so "[CantidadEnLetra]" names the field CantidadEnLetra.
            strFieldName = strFieldName.Replace("[", "").Replace("]", "")

            'Se manda llamar la funcion en el documento 
            '(calculateNumber2Letter en GenericBook)
            'y que manda como parametro tambien el fieldName donde se va a guardar el resultado.

            ' el parametro del nombre del campo debe ser entre corchetes.

            If Book.objDocumentUI IsNot Nothing Then
                ' The source is the sender's own field, and the result goes to the field named in
                ' the parameter.
                Book.objDocumentUI.CalculateNumber2Letter(Sender.Field.FieldName, strFieldName)
                Return True
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("NumeroALetra: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Calcula precio unitario de Eventos (Antes Zenrazo)
    ''' Considerando el tipo de evento y la duracion del evento
    ''' </summary>
    Public Shared Function EventoDuracPrecio(ByVal Book As Object, ByVal sender As Object) As Boolean
        ' The return values of these calls are not checked, and this function returns False by
        ' default.
        DuracionEvento(Book, sender)
        RentaSalon(Book, sender)
        Totales(Book, sender)
    End Function

    ''' <summary>
    ''' Calcula la duración
    ''' </summary>
    Public Shared Function DuracionEvento(ByVal Book As Object, ByVal sender As Object) As Boolean
        Try
            Dim ini As Date, fin As Date
            Dim duracion As Integer
            Dim objCtl_Duracion = Nothing

            'Busco hora inicio y final
            If Book IsNot Nothing Then
                For Each objTabPage In Book.tbcencabezado.tabpages
                    For Each objCTRL As Object In objTabPage.Controls
                        ' Only controls whose direct base type is named CTRL_BASE are checked. A
                        ' control that derives from it through another class is skipped.
                        If objCTRL.GetType.BaseType.Name.ToString.Trim = "CTRL_BASE" Then
                            Select Case objCTRL.field.fieldname.trim.toupper
                                Case "HRAINICIO"
                                    ' A failed cast shows a message and the scan goes on, leaving
                                    ' that time at its default.
                                    Try
                                        ini = CType(objCTRL.dtpfield, DateTimePicker).Value
                                    Catch ex As Exception
                                        MessageBox.Show("HRAINI: Error al dar CType: " + ex.Message)
                                    End Try
                                Case "HRAFINAL"
                                    Try
                                        fin = CType(objCTRL.dtpfield, DateTimePicker).Value
                                    Catch ex As Exception
                                        MessageBox.Show("HRAFIN: Error al dar CType: " + ex.Message)
                                    End Try
                                Case "DURACION"
                                    Try
                                        objCtl_Duracion = objCTRL
                                    Catch ex As Exception
                                        MessageBox.Show("DURACION: Error al hacer asignacion: " + ex.Message)
                                    End Try
                            End Select
                        End If
                    Next
                Next
            End If

            'Si se paso a la media noche
            If ini > fin Then
                fin = DateAdd(DateInterval.Day, 1, fin)
            End If

            'Calculo de la duracion
            duracion = DateDiff("h", ini, fin)
            ' The whole-hour count is converted implicitly to the editor's text, and only when a
            ' DURACION control was found.
            If Not IsNothing(objCtl_Duracion) Then objCtl_Duracion.Editor.Text = duracion

            Return True
        Catch ex As Exception
            MessageBox.Show("Error en funcion TecmDuracionEvento: " + ex.Message + "<<<" & ControlChars.NewLine & ex.StackTrace)
            Return False
        End Try
    End Function

End Class
