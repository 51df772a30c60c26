' Validates a document's header fields before the document is accepted. One check queries the
' database so that a supplier's retention folio is recorded on only one document. The other looks
' up the ID number through the citizen-lookup web service and copies the person's data into header
' fields. Both take an untyped Book and reach its fields through objDocumentUI, so the members are
' resolved at run time. A True result lets processing continue and a False result blocks it. If
' objDocumentUI is Nothing, both checks are skipped and return True.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL

Partial Public Class xBook

#Region "Validaciones Clinica"
    ''' <summary>
    ''' Returns False only when another document already holds the same supplier and retention
    ''' folio. Both values must be non-empty before the query runs.
    ''' </summary>
    Private Shared Function Clinica_ValidaRetencionProveedor(ByVal Book, ByVal Sender) As Boolean
        Try
            If Book.objDocumentUI IsNot Nothing Then
                'se obtiene el documento esta tratando de abrirse
                Dim vpNumDoc As String = Book.txtnumdoc.text.trim
                'se obtiene el ID de proveedor de la factura abierta
                Dim pIdProveedor As String = Book.objDocumentUI.GetFieldValue("IdProveedor").ToString.Trim
                Dim pFolioRetencion As String = Book.objDocumentUI.GetFieldValue("FolioRetencion").ToString.Trim
                Dim vpNumDoc_Exist As String
                'validar la exitencia de alguna retencion con mismo Folio y mismo proveedor
                If pIdProveedor <> "" And pFolioRetencion <> "" Then
                    'buscar en la base de datos
                    Dim SqlIban As String = ""
                    Dim iDt As DataTable = Nothing
                    ' Single quotes are doubled so the values stay inside the SQL literals. The
                    ' condition num_doc>0 leaves out rows without a positive document number.
                    SqlIban = "SELECT num_Doc FROM dbEnc334 WHERE IdProveedor= '" & pIdProveedor.Replace("'", "''") & "' AND FolioRetencion='" & pFolioRetencion.Replace("'", "''") & "' AND num_doc>0"
                    iDt = SqlHelper.ExecuteDatatable(SqlIban, CONFIG.SystemConnectionString)
                    If iDt IsNot Nothing Then
                        For Each iRow As DataRow In iDt.Rows
                            ' Each row returned is compared with the open document.
                            vpNumDoc_Exist = iRow("num_Doc").ToString.Trim
                            ' The open document's own row is ignored, so reopening a saved
                            ' document passes. For example, if the open document is 120 and the
                            ' rows are 120 and 87, the check stops at 87 and returns False.
                            If vpNumDoc = vpNumDoc_Exist Then
                                'no se hace nada
                            Else
                                MessageBox.Show("El FolioRetención [#" & pFolioRetencion & "], del proveedor IdProveedor[#" & pIdProveedor & "]; ya ha sido capturado en el Documento " & vpNumDoc_Exist, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return False
                            End If
                        Next
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            ' After the message the function ends without Return, so it yields False, the Boolean
            ' default, and the document is blocked.
            MsgBox("Clinica_ValidaRetencionProveedor: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' A not-found result only shows a message and still returns True, so it never blocks.
    ''' </summary>
    Public Shared Function Clinica_RegistroCivil_ValidaCedula(ByVal Book, ByVal Sender) As Boolean
        Try
            If Book.objDocumentUI IsNot Nothing Then
                Dim pCedula As String = Book.objDocumentUI.GetFieldValue("Cedula").ToString.Trim
                Dim iwsConsultaCiudadano As New WSConsultaCiudadano.ConsultaCiudadanoClient
                Dim ogetPerson As New WSConsultaCiudadano.ciudadano
                ogetPerson = iwsConsultaCiudadano.BusquedaPorNui("<CODIGO_INSTITUCION>", "<CODIGO_AGENCIA>", "<USUARIO>", "<CLAVE>", pCedula)
                ' The client serves a single call and is closed right after it.
                iwsConsultaCiudadano.Close()
                ' Header fields are written only when CodigoError reports the ID was found.
                If ogetPerson.CodigoError = "000" Then
                    Book.objDocumentUI.WriteinHeaderField("nomCompleto", ogetPerson.Nombre)
                    Book.objDocumentUI.WriteinHeaderField("fhaNacimiento", ogetPerson.FechaNacimiento)
                    ' Any value other than "HOMBRE", an empty one included, is written as "F".
                    Book.objDocumentUI.WriteinHeaderField("sexo", IIf(ogetPerson.Sexo = "HOMBRE", "M", "F"))
                    Book.objDocumentUI.WriteinHeaderField("domicilio ", ogetPerson.Calle & " " & ogetPerson.NumeroCasa & " " & ogetPerson.Domicilio)
                    Book.objDocumentUI.WriteinHeaderField("instruccion", ogetPerson.Instruccion)
                    Book.objDocumentUI.WriteinHeaderField("lugarNacimiento", ogetPerson.LugarNacimiento)
                    Book.objDocumentUI.WriteinHeaderField("estadoCivil", ogetPerson.EstadoCivil)
                    Book.objDocumentUI.WriteinHeaderField("profesion", ogetPerson.Profesion)
                Else
                    MessageBox.Show("No existe cédula en Registro Civil; o no hay conexión a webService.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
            Return True
        Catch ex As Exception
            ' An exception, such as a failed service call, falls through to the default result
            ' False.
            MsgBox("Clinica_RegistroCivil_ValidaCedula: " & ex.Message)
        End Try
    End Function
#End Region
End Class
