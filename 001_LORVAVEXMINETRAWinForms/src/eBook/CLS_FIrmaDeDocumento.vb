' Signs or cancels the signatures on book documents within a signature cycle, using business-layer
' objects for cycles, signing groups, signing users, document signatures and signature history.
' FirmarDocumentoDelBook resolves the cycle with GetCiclodeFirmas and hands it to FirmarDocumento.
' FirmarDocumento asks for a login, loads the cycle's signing groups once, picks one group per
' document and passes it to ActualFirmado, which writes the signature and history rows.
' FirmarDocumentoFAKE follows the same path for a user object it is given, with no dialogs.
' ActualFirmado records each document's outcome, success or error text, in MensajesDataTable
' instead of throwing. For Mancomunada cycles set to finish automatically, TerminaCiclo may run a
' stored procedure after each document.
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Namespace eBook
Public Class CLS_FIrmaDeDocumento
    ''' <summary>
    ''' Shared cycle business object, used only by GetCiclodeFirmas for the lookup and for building
    ''' the entity from the chosen row.
    ''' </summary>
    Dim m_CiclodeFirmasBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDeFirmasBAL

    ''' <summary>
    ''' Outcome log keyed by document id, filled only through MessageAdd. Nothing in this class
    ''' clears it, so rows from every call on the same instance pile up until the caller reads or
    ''' clears them.
    ''' </summary>
    Dim m_MensajesDataTable As DataTable = New DataTable
    ReadOnly Property MensajesDataTable As DataTable
        Get
            Return m_MensajesDataTable
        End Get
    End Property


    ''' <summary>
    ''' Creates the Id and Mensaje columns that MessageAdd writes to by name. They must exist before
    ''' any signing call, or adding a message row fails. Columns added without a type hold String
    ''' values.
    ''' </summary>
    Sub New()
        MensajesDataTable.Columns.Add("Id")
        MensajesDataTable.Columns.Add("Mensaje")
    End Sub

    ''' <summary>
    ''' Finds the signature cycle for a book. An id of zero or less, or a book with no cycles,
    ''' raises an exception. One cycle is returned directly. With several, the xEBD320010 dialog
    ''' gets the table and the entity is built from the CicloId it returns, and closing it without
    ''' OK raises an exception. Every failure reaches the caller as a plain Exception whose text
    ''' starts with "firmaDeDocumento.GetCiclodeFirmas: ".
    ''' </summary>
    Public Function GetCiclodeFirmas(ByVal BookId As Integer) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Try
            If BookId > 0 Then
                Dim Table As DataTable = m_CiclodeFirmasBAL.GetCiclosByBookId(BookId)
                If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                    If Table.Rows.Count > 1 Then
                        ' The Using block disposes the dialog once a choice is read or the
                        ' exception is thrown.
                        Using Ciclos As xEBD320010 = New xEBD320010
                            With Ciclos
                                .CicloDAtaTable = Table
                                If .ShowDialog = DialogResult.OK Then
                                    Return m_CiclodeFirmasBAL.GetEntityObject(.CicloId)
                                Else
                                    Throw New Exception("Ciclo de Firmas inválido.")
                                End If
                            End With
                        End Using
                    Else
                        ' A single cycle row needs no user choice and is turned into the entity
                        ' straight from the DataRow.
                        Return m_CiclodeFirmasBAL.GetEntityObject(Table.Rows(0))
                    End If
                Else
                    Throw New Exception("No existe ciclos de firmas asociados a este book")
                End If
            Else
                Throw New Exception("Id de book inválido")
            End If
        Catch ex As Exception
            ' The catch also wraps the messages thrown above, so for example an id of 0 surfaces
            ' as "firmaDeDocumento.GetCiclodeFirmas: Id de book inválido".
            Throw New Exception($"firmaDeDocumento.GetCiclodeFirmas: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Pass-through with no validation or error handling: the group id goes to the business layer
    ''' unchanged and its table, possibly Nothing, is returned as is.
    ''' </summary>
    Public Function GetUsuariosFirmantes(ByVal grupoId As Integer) As DataTable
        Dim m_grupoFirmanteBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_UsuariosFirmantesBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_UsuariosFirmantesBAL
        Return m_grupoFirmanteBAL.GetEntityObjects(grupoId)
    End Function

    ''' <summary>
    ''' Returns the signing user with these initials in the group. A negative group id or empty
    ''' initials is rejected, but 0 is accepted. A group with no users gives Nothing. A group that
    ''' has users but not these initials throws, so callers see Nothing and an exception as two
    ''' separate outcomes.
    ''' </summary>
    Public Function GetUsuarioFirmante(ByVal GrupoId As Integer, ByVal Iniciales As String) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo
        Try
            If GrupoId < 0 Then
                Throw New Exception("Grupo firmante Inválido")
            ElseIf String.IsNullOrEmpty(Iniciales) Then
                Throw New Exception("No se han pasado los parámetro completos")
            End If

            Dim m_UsuariosFirmantesBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_UsuariosFirmantesBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_UsuariosFirmantesBAL
            Dim Table As DataTable = Me.GetUsuariosFirmantes(GrupoId)
            If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                ' Single quotes in the initials are doubled so the DataTable filter stays a valid
                ' string literal. For example, O'R becomes 'O''R'.
                Dim rows() As DataRow = Table.Select($"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo.Iniciales)} = '{Iniciales.Replace("'", "''")}'")
                If rows.Length > 0 Then
                    ' Only the first matching row is used if several users share the initials.
                    Return m_UsuariosFirmantesBAL.GetEntityObject(rows(0))
                Else
                    Throw New Exception("El usuario no pertenece a este grupo firmante")
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New Exception($"firmaDeDocumento.GetCilodeFirmas: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Either returns a table with at least one group row or throws, so callers never get an empty
    ''' table back.
    ''' </summary>
    Public Function getGruposFirmantes(ByVal CicloId As Integer) As DataTable
        Try
            Dim m_GruposFirmantesBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
            Dim Table As DataTable = m_GruposFirmantesBAL.GetEntityObjects(CicloId)
            If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                Return Table
            Else
                Throw New Exception("No existen grupos firmantes asociados a este ciclo")
            End If
        Catch ex As Exception
            Throw New Exception($"firmaDeDocumento.GetgruposFirmantes: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Same contract as the single-argument overload, but the initials are also passed to the
    ''' business layer. FirmarDocumento uses this version for FlujoDeTrabajo cycles.
    ''' </summary>
    Public Function getGruposFirmantes(ByVal CicloId As Integer, ByVal Iniciales As String) As DataTable
        Try
            Dim m_GruposFirmantesBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
            Dim Table As DataTable = m_GruposFirmantesBAL.GetEntityObjects(CicloId, Iniciales)
            If Table IsNot Nothing AndAlso Table.Rows.Count > 0 Then
                Return Table
            Else
                Throw New Exception("No existen grupos firmantes asociados a este ciclo")
            End If
        Catch ex As Exception
            Throw New Exception($"firmaDeDocumento.GetgruposFirmantes: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Returns the active signatures of one group on one document: the row for this document id,
    ''' not cancelled, and not returned, with a null Devuelto counted as 0. CopyToDataTable throws
    ''' when no row matches, and the Catch turns that into Nothing. So Nothing means "no active
    ''' signature" as well as any failure, and the selection code relies on that Nothing check.
    ''' </summary>
    Public Function GetFirmas(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable
        Try
            Dim m_FirmasDelDocBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL
            Dim Table As DataTable = m_FirmasDelDocBAL.GetEntityObjectByCicloGrupo(CicloId, grupoId)
            Return Table.Select($"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.IdDocumento)} = {docId} AND Cancelada = 0 AND ISNULL(Devuelto, 0) = 0").CopyToDataTable
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same as GetFirmas, but it keeps cancelled and returned rows. IsDocFirmado reads the Devuelto
    ''' and Cancelada flags from the result.
    ''' </summary>
    Public Function GetFirmas2(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable
        Try
            Dim m_FirmasDelDocBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL
            Dim Table As DataTable = m_FirmasDelDocBAL.GetEntityObjectByCicloGrupo(CicloId, grupoId)
            Return Table.Select($"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.IdDocumento)} = {docId}").CopyToDataTable
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Fetches by cycle and document across all groups and applies the same active-signature filter
    ''' as GetFirmas. Nothing again covers both no match and failure.
    ''' </summary>
    Public Function GetFirmas3(ByVal CicloId As Integer, ByVal docId As Integer) As DataTable
        Try
            Dim m_FirmasDelDocBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL
            Dim Table As DataTable = m_FirmasDelDocBAL.GetEntityObjectByCicloDocumento(CicloId, docId)
            Return Table.Select($"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.IdDocumento)} = {docId} AND Cancelada = 0 AND ISNULL(Devuelto, 0) = 0").CopyToDataTable
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Pass-through to the business layer that returns Nothing on any error. Callers scan the rows
    ''' from index 0 for the first one that is not cancelled and treat it as the latest active
    ''' signature.
    ''' </summary>
    Public Function GetUltimaFirmaDelDoc(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal Cancelado As Integer) As DataTable
        Try
            Dim FirmaDelDocumentoBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL
            Return FirmaDelDocumentoBAL.GetEntityObjectByIdDoc(CicloId, DocId, Cancelado)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Only the first row from GetFirmas2 is examined. The result depends only on that row's
    ''' Devuelto: 1 gives True, anything else gives False, whatever Cancelada holds. With no rows
    ''' the result is False. The ByRef id is only written when Devuelto is 0, and ActualFirmado
    ''' passes it on to the signature it creates.
    ''' </summary>
    Public Function IsDocFirmado(ByVal CiloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer, ByVal iniciales As String, ByRef id As Integer) As Boolean
        Dim SelectTable As DataTable = GetFirmas2(CiloId, grupoId, docId)
        If SelectTable IsNot Nothing AndAlso SelectTable.Rows.Count > 0 Then
            ' The id is captured before the flag checks, so a row that is not returned yields its
            ' NUM_DOC even when the method then returns False.
            If SelectTable.Rows(0)("Devuelto") = 0 Then id = SelectTable.Rows(0)("NUM_DOC")
            If SelectTable.Rows(0)("Cancelada") = 1 Then
                If SelectTable.Rows(0)("Devuelto") = 1 Then Return True Else Return False
            Else
                If SelectTable.Rows(0)("Devuelto") = 1 Then Return True Else Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Convenience entry point. Exceptions from GetCiclodeFirmas, such as no cycle or a cancelled
    ''' choice, reach the caller before any login dialog appears.
    ''' </summary>
    Public Sub FirmarDocumentoDelBook(ByVal BookId As Integer, ByVal docId As Integer(), ByVal cancelar As Integer)
        Dim Ciclo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo = GetCiclodeFirmas(BookId)
        FirmarDocumento(Ciclo, docId, cancelar)
    End Sub


    ''' <summary>
    ''' cancelar is 0 to sign and 1 to cancel. TipoFirma 1 makes each document ask for a step or
    ''' group through GetPaso_Orden_FirmaCancelaDoc_FirmaGeneral. A GrupoId above 0 limits the
    ''' choice to that group. Exceptions thrown while choosing a group stop the remaining documents,
    ''' whereas ActualFirmado failures are only recorded as messages.
    ''' </summary>
    Public Sub FirmarDocumento(ByVal Ciclo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, ByVal docId As Integer(), ByVal cancelar As Integer, Optional TipoFirma As Integer = 0, Optional GrupoId As Integer = 0)
        Dim Orden As Integer = 0
        Dim m_GruposFirmantesBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
        Dim GrupoFirmante As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo = Nothing
        Dim m_FirmasDelDocBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL

        Dim iniciales As String = ""

        ' If the login dialog is not confirmed, the method returns before logging or writing
        ' anything, and no message rows are added.
        Dim loginFirmas As New ABCP.Forms.xPWC310010
        If loginFirmas.ShowDialog = DialogResult.OK Then
            iniciales = loginFirmas.Usuario.Iniciales
        Else
            Exit Sub
        End If

        ' Loaded once for the whole batch. getGruposFirmantes throws when the cycle has no groups,
        ' which aborts the call before the first document.
        Dim GruposFirmantes As DataTable = If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, getGruposFirmantes(Ciclo.Id, iniciales), getGruposFirmantes(Ciclo.Id))

        For Each i As Integer In docId
            ' Each document finds its own group; none found is refused below.
            GrupoFirmante = Nothing
            Dim m_Bitacora As CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora = New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora

            ' The attempt is logged before any rule is checked. This log uses the globally
            ' logged-in user's id and initials, which can differ from the initials taken from the
            ' login dialog.
            m_Bitacora.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.libro, $"Intento de {If(cancelar = 0, "firmado", "cancelado")} del documento [{i}] por el usuario [{PROCNASA.GLOBAL.gUsuario.Iniciales}].")

            ' The sort decides which group is tried first. FlujoDeTrabajo cycles sort by
            ' PasoFlujoTrabajo and others by OrdenJerarquico, both ascending, and the scan below
            ' stops at the first group that reaches a decision.
            GruposFirmantes.DefaultView.Sort = If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, $"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.PasoFlujoTrabajo)} ASC", $"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)} ASC")

            ' Orden receives the group id picked in the dialog, or 0 when no dialog was shown. It
            ' is recomputed on every pass, so the dialog can appear once per document.
            If TipoFirma = 1 Then Orden = GetPaso_Orden_FirmaCancelaDoc_FirmaGeneral(Ciclo, iniciales, loginFirmas.Usuario.Nombre)

            ' Hierarchical selection for Mancomunada and FlujoDeTrabajo cycles; every other cycle
            ' type matches by user membership in the Else branch.
            If Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Mancomunada Or Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                For Each row As DataRowView In GruposFirmantes.DefaultView
                    ' Within this loop, the row's NUM_DOC holds the group id and serves as the key
                    ' for its signatures, users and entity.
                    Dim Table As DataTable = GetFirmas(Ciclo.Id, row.Item("NUM_DOC"), i)
                    Dim UsTable As DataTable = GetUsuariosFirmantes(row.Item("NUM_DOC"))
                    ' An explicit GrupoId skips every other group before any history is read for
                    ' it.
                    If GrupoId > 0 AndAlso GrupoId <> row.Item("Num_Doc") Then
                        Continue For
                    ElseIf Table IsNot Nothing AndAlso UsTable IsNot Nothing AndAlso Table.Rows.Count > 0 AndAlso cancelar = 0 Then
                        Continue For
                    ElseIf Orden > 0 AndAlso Orden = row.Item("NUM_DOC") Then
                        Dim lastind As Integer = 0
                        Dim Table2 As DataTable = GetUltimaFirmaDelDoc(Ciclo.Id, i, cancelar)
                        ' lastind becomes the first non-cancelled history row, and stays 0 when
                        ' every row is cancelled.
                        If Table2 IsNot Nothing AndAlso Table2.Rows.Count > 0 Then
                            For k As Integer = 0 To Table2.Rows.Count - 1
                                If Not Table2(k).Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Cancelada)) Then
                                    lastind = k
                                    Exit For
                                End If
                            Next
                            ' The chosen group is accepted when it is the next order after the
                            ' latest active signature. For example, a last Orden of 2 with this
                            ' group at OrdenJerarquico 3 gives 2 + 1 = 3, so it is accepted.
                            If Table2(lastind).Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Orden)) + 1 = row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) Then
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            Else
                                ' Cancelling accepts the chosen group whatever order was last
                                ' signed.
                                If cancelar = 1 Then
                                    GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                Else
                                    ' When signing out of sequence, the group is accepted only if
                                    ' a cancelled history row belongs to the chosen group, letting
                                    ' that group sign again after a cancellation.
                                    For j As Integer = 0 To Table2.Rows.Count - 1
                                        If Table2(j).Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Cancelada)) Then
                                            If Table2(j).Item("GrupoFirmante") = Orden Then
                                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        Else
                            ' With no history at all, only the group at OrdenJerarquico 1 may
                            ' start the cycle. Any other group throws, which ends the whole batch.
                            If row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) = 1 Then
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            Else
                                Throw New Exception($"Imposible firmar el documento [{i}] por el usuario [{loginFirmas.Usuario.Nombre}]")
                            End If
                        End If
                    ElseIf Orden = 0 Then
                        ' Without a chosen group, the first group left after the skips above is
                        ' judged against the latest non-cancelled signature. BanderSeted records
                        ' whether one was found.
                        Dim FirmListInd As Integer = 0
                        Dim BanderSeted As Boolean = False
                        Dim Table2 As DataTable = GetUltimaFirmaDelDoc(Ciclo.Id, i, cancelar)
                        If Table2 IsNot Nothing AndAlso Table2.Rows.Count > 0 Then
                            For k As Integer = 0 To Table2.Rows.Count - 1
                                If Not Table2(k)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Cancelada)) Then
                                    FirmListInd = k
                                    BanderSeted = True
                                    Exit For
                                Else
                                    BanderSeted = False
                                End If
                            Next

                            If BanderSeted Then
                                ' The group is accepted when it is the next order or the same
                                ' order as the latest active signature. For example, with a last
                                ' Orden of 1, groups at order 1 or 2 qualify and a group at order
                                ' 3 does not.
                                If Table2(FirmListInd)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Orden)) + 1 = row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) Then
                                    GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                Else
                                    If Table2(FirmListInd)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Orden)) = row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) Then
                                        GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                    End If
                                End If
                            Else
                                ' When every history row is cancelled, the first group reaching
                                ' this point is accepted.
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            End If
                        Else
                            ' With no history rows, only OrdenJerarquico 1 may sign, as in the
                            ' chosen-group branch.
                            If row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) = 1 Then
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            Else
                                Throw New Exception($"Imposible firmar el documento [{i}] por el usuario [{loginFirmas.Usuario.Nombre}]")
                            End If
                        End If
                    Else
                        Continue For
                    End If
                    ' Any row that reaches one of the decision branches ends the scan, whether or
                    ' not it set GrupoFirmante. If it did not, the check below throws for this
                    ' document.
                    Exit For
                Next

                If GrupoFirmante Is Nothing Then
                    ' The text depends on the operation and cycle type: a refused signature, or a
                    ' cancel refused because a higher workflow step or hierarchical order has
                    ' already signed. The exception is not caught here, so later documents are not
                    ' processed.
                    Throw New Exception($"{If(cancelar = 0, $"Imposible firmar el documento [{i}] por el usuario [{loginFirmas.Usuario.Nombre}]", If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, $"Imposible cancelar, el documento [{i}] ya ha sido firmado por un paso de flujo de trabajo superior al paso de flujo de trabajo del usuario [{loginFirmas.Usuario.Nombre}]", If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Mancomunada, $"Imposible cancelar, el documento [{i}] ya ha sido firmado por un orden jerárquico superior al paso del usuario [{loginFirmas.Usuario.Nombre}]", $"Imposible firmar el documento [{i}] por el usuario [{loginFirmas.Usuario.Nombre}]")))}")
                End If
            Else
                ' For other cycle types, the first group in sort order whose first user row
                ' carries these initials and which has no active signature on the document is
                ' used.
                For Each row As DataRowView In GruposFirmantes.DefaultView
                    Dim Table As DataTable = GetFirmas(Ciclo.Id, row.Item("NUM_DOC"), i)
                    Dim UsTable As DataTable = GetUsuariosFirmantes(row.Item("NUM_DOC"))
                    ' Only the group's first user row is compared here. GetUsuarioFirmante then
                    ' checks the initials against the whole group before the group is accepted.
                    If UsTable.Rows.Count > 0 AndAlso UsTable(0)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo.Iniciales)) = iniciales And Table Is Nothing Then
                        Dim UsuarioFirmante As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo = GetUsuarioFirmante(row.Item("NUM_DOC"), iniciales)
                        ' The colon puts both statements under the single-line If, so the scan
                        ' stops only when a signing user was found.
                        If UsuarioFirmante IsNot Nothing Then GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC"))) : Exit For
                    Else
                        Continue For
                    End If
                Next

                If GrupoFirmante Is Nothing Then
                    Throw New Exception("El usuario no pertenece a ningún grupo firmante del ciclo de firma.")
                End If
            End If

            ' Writes the signature or cancellation. Failures inside ActualFirmado become message
            ' rows, and the loop continues with the next document.
            ActualFirmado(GrupoFirmante, Ciclo, i, iniciales, cancelar)


            ' Runs after each document for Mancomunada cycles with AutoFinalizaProceso set,
            ' passing the group's Clave. TerminaCiclo then decides whether the closing procedure
            ' runs.
            If Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Mancomunada Then If Ciclo.AutoFinalizaProceso Then TerminaCiclo(Ciclo, iniciales, i, GrupoFirmante.Clave)
        Next

    End Sub

    ''' <summary>
    ''' Same selection and writing as FirmarDocumento, but the user comes from the Login argument
    ''' instead of a login dialog, and no step or group dialog is shown. ActualFirmado is called
    ''' with IsFake set, so a document with no history lookup result gets a history record created
    ''' and closed at once.
    ''' </summary>
    Public Sub FirmarDocumentoFAKE(ByVal Ciclo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, ByVal docId As Integer(), ByVal cancelar As Integer, ByVal Login As PROCNASA.Classes.CLS_USUARIO, Optional GrupoId As Integer = 0)
        Dim Orden As Integer = 0
        Dim m_GruposFirmantesBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
        Dim GrupoFirmante As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo = Nothing
        Dim m_FirmasDelDocBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL

        Dim iniciales As String = ""

        ' The initials from the supplied user drive group lookup, membership checks and the rows
        ' written.
        iniciales = Login.Iniciales

        ' Loaded once per batch, as in FirmarDocumento. A cycle with no groups throws before any
        ' document is touched.
        Dim GruposFirmantes As DataTable = If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, getGruposFirmantes(Ciclo.Id, iniciales), getGruposFirmantes(Ciclo.Id))

        For Each i As Integer In docId
            ' Each document finds its own group; none found is refused below.
            GrupoFirmante = Nothing
            Dim m_Bitacora As CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora = New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora

            ' The attempt text always says "firmado", even when cancelar is 1.
            m_Bitacora.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.libro, $"Intento de firmado del documento [{i}] por el usuario [{Login.Iniciales}].")

            ' The same ordering as FirmarDocumento applies, so the lowest step or order is tried
            ' first.
            GruposFirmantes.DefaultView.Sort = If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, $"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.PasoFlujoTrabajo)} ASC", $"{NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)} ASC")

            If Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Mancomunada Or Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                For Each row As DataRowView In GruposFirmantes.DefaultView
                    Dim Table As DataTable = GetFirmas(Ciclo.Id, row.Item("NUM_DOC"), i)
                    Dim UsTable As DataTable = GetUsuariosFirmantes(row.Item("NUM_DOC"))
                    ' An explicit GrupoId skips every other group.
                    If GrupoId > 0 AndAlso GrupoId <> row.Item("Num_Doc") Then
                        Continue For
                    ElseIf Table IsNot Nothing AndAlso UsTable IsNot Nothing AndAlso Table.Rows.Count > 0 AndAlso cancelar = 0 Then
                        Continue For
                    ElseIf Orden > 0 AndAlso Orden = row.Item("NUM_DOC") Then
                        Dim lastind As Integer = 0
                        Dim Table2 As DataTable = GetUltimaFirmaDelDoc(Ciclo.Id, i, cancelar)
                        If Table2 IsNot Nothing AndAlso Table2.Rows.Count > 0 Then
                            For k As Integer = 0 To Table2.Rows.Count - 1
                                If Not Table2(k).Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Cancelada)) Then
                                    lastind = k
                                    Exit For
                                End If
                            Next
                            If Table2(lastind).Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Orden)) + 1 = row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) Then
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            Else
                                If cancelar = 1 Then
                                    GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                Else
                                    For j As Integer = 0 To Table2.Rows.Count - 1
                                        If Table2(j).Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Cancelada)) Then
                                            If Table2(j).Item("GrupoFirmante") = Orden Then
                                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        Else
                            If row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) = 1 Then
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            Else
                                Throw New Exception($"Imposible firmar el documento [{i}] por el usuario [{Login.Nombre}]")
                            End If
                        End If
                    ElseIf Orden = 0 Then
                        Dim FirmListInd As Integer = 0
                        Dim BanderSeted As Boolean = False
                        ' Same next-or-same-order rule as in FirmarDocumento, judged against the
                        ' latest non-cancelled history row.
                        Dim Table2 As DataTable = GetUltimaFirmaDelDoc(Ciclo.Id, i, cancelar)
                        If Table2 IsNot Nothing AndAlso Table2.Rows.Count > 0 Then
                            For k As Integer = 0 To Table2.Rows.Count - 1
                                If Not Table2(k)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Cancelada)) Then
                                    FirmListInd = k
                                    BanderSeted = True
                                    Exit For
                                Else
                                    BanderSeted = False
                                End If
                            Next

                            If BanderSeted Then
                                If Table2(FirmListInd)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Orden)) + 1 = row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) Then
                                    GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                Else
                                    If Table2(FirmListInd)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_FirmaDelDocumentoInfo.Orden)) = row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) Then
                                        GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                                    End If
                                End If
                            Else
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            End If
                        Else
                            ' With no history, only OrdenJerarquico 1 may start.
                            If row.Item(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo.OrdenJerarquico)) = 1 Then
                                GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC")))
                            Else
                                Throw New Exception($"Imposible firmar el documento [{i}] por el usuario [{Login.Nombre}]")
                            End If
                        End If
                    Else
                        Continue For
                    End If
                    ' The first group that reaches a decision ends the scan, whether or not it
                    ' matched.
                    Exit For
                Next

                If GrupoFirmante Is Nothing Then
                    ' Uncaught here, so a refused document stops the rest of the batch.
                    Throw New Exception($"{If(cancelar = 0, $"Imposible firmar el documento [{i}] por el usuario [{Login.Nombre}]", If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, $"Imposible cancelar, el documento [{i}] ya ha sido firmado por un paso de flujo de trabajo superior al paso de flujo de trabajo del usuario [{Login.Nombre}]", If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Mancomunada, $"Imposible cancelar, el documento [{i}] ya ha sido firmado por un orden jerárquico superior al paso del usuario [{Login.Nombre}]", $"Imposible firmar el documento [{i}] por el usuario [{Login.Nombre}]")))}")
                End If
            Else
                ' For other cycle types, the group is found through the user's membership, as in
                ' FirmarDocumento.
                For Each row As DataRowView In GruposFirmantes.DefaultView
                    Dim Table As DataTable = GetFirmas(Ciclo.Id, row.Item("NUM_DOC"), i)
                    Dim UsTable As DataTable = GetUsuariosFirmantes(row.Item("NUM_DOC"))
                    If UsTable.Rows.Count > 0 AndAlso UsTable(0)(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo.Iniciales)) = iniciales And Table Is Nothing Then
                        Dim UsuarioFirmante As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo = GetUsuarioFirmante(row.Item("NUM_DOC"), iniciales)
                        If UsuarioFirmante IsNot Nothing Then GrupoFirmante = m_GruposFirmantesBAL.GetEntityObject(CInt(row.Item("NUM_DOC"))) : Exit For
                    Else
                        Continue For
                    End If
                Next

                If GrupoFirmante Is Nothing Then
                    Throw New Exception("El usuario no pertenece a ningún grupo firmante del ciclo de firma.")
                End If
            End If

            ' IsFake True enables the create-then-close history step in ActualFirmado.
            ActualFirmado(GrupoFirmante, Ciclo, i, iniciales, cancelar, True)


            ' Auto-finish after each document for Mancomunada cycles, as in FirmarDocumento.
            If Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.Mancomunada Then If Ciclo.AutoFinalizaProceso Then TerminaCiclo(Ciclo, iniciales, i, GrupoFirmante.Clave)
        Next

    End Sub

    ''' <summary>
    ''' Writes one signature or cancellation for one document and never throws. Every outcome,
    ''' including a missing group, becomes a MensajesDataTable row for docId. IsFake only affects
    ''' the case where the history lookup returns Nothing.
    ''' </summary>
    Private Sub ActualFirmado(ByVal grupoFirmante As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_GruposFirmantesInfo, ByVal Ciclo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, ByVal docId As Integer, iniciales As String, cancelar As Integer, Optional IsFake As Boolean = False)
        Try
            If grupoFirmante IsNot Nothing Then
                Dim m_FirmasDelDocBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmaDelDocumentoBAL
                Dim m_FirmasLoteBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmasPorLoteBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_FirmasPorLoteBAL
                Dim id As Integer = 0
                ' VB evaluates And before Or, so this reads as (member And Not IsDocFirmado) Or
                ' cancelar = 1. Because And and Or evaluate every operand, GetUsuarioFirmante and
                ' IsDocFirmado always run, even when cancelling. If the group has users but not
                ' these initials, GetUsuarioFirmante throws, and the Catch records that text.
                If GetUsuarioFirmante(grupoFirmante.Id, iniciales) IsNot Nothing And Not IsDocFirmado(Ciclo.Id, grupoFirmante.Id, docId, iniciales, id) Or cancelar = 1 Then
                    ' FlujoDeTrabajo cycles save through CreateFirmaWF, which also takes the
                    ' group's step and the book id; other types use CreateFirma. The id filled in
                    ' by IsDocFirmado goes into both, and stays 0 when no matching row had
                    ' Devuelto 0.
                    m_FirmasDelDocBAL.Save(If(Ciclo.TipodeCiclo = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, m_FirmasDelDocBAL.CreateFirmaWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, id, grupoFirmante.PasoFlujoTrabajo, Ciclo.BookId), m_FirmasDelDocBAL.CreateFirma(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, id)))

                    Dim Table As DataTable = New DataTable
                    Dim m_HistorialDeFirmasBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_HistorialDeFirmasBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_HistorialDeFirmasBAL

                    ' History rows for this cycle, document, initials and group. The first row
                    ' that matches one of the cases below is handled, and the loop stops there.
                    Table = m_HistorialDeFirmasBAL.GetEntityObjectByCicloDocumento(Ciclo.Id, docId, iniciales, grupoFirmante.Id)

                    If Table IsNot Nothing Then
                        If Table.Rows.Count > 0 Then
                            For Each row As DataRow In Table.Rows

                                ' An open row (FHA_CAMBIO null), or any row when cancelling, is
                                ' updated in place using its own NUM_DOC and FechaVisto.
                                If row("FHA_CAMBIO") Is System.DBNull.Value OrElse cancelar = 1 Then
                                    m_HistorialDeFirmasBAL.Save(m_HistorialDeFirmasBAL.UpdateRegistroHistorialFirmasWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, row(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_HistorialDeFirmasInfo.NUM_DOC)), grupoFirmante.OrdenJerarquico, Ciclo.BookId, row(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_HistorialDeFirmasInfo.FechaVisto))))
                                    ' The Integer cancelar converts to a Boolean here, so 1 is
                                    ' True. A cancellation also deletes the batch-signature detail
                                    ' for this document, cycle and hierarchical order.
                                    If cancelar Then m_FirmasLoteBAL.DeleteDET(docId, Ciclo.Id, grupoFirmante.OrdenJerarquico)
                                    Exit For
                                ElseIf row(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_HistorialDeFirmasInfo.Devuelto)) AndAlso cancelar = 0 Then
                                    m_HistorialDeFirmasBAL.Save(m_HistorialDeFirmasBAL.CreateRegistroHistorialFirmasWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, 0, grupoFirmante.OrdenJerarquico, Ciclo.BookId, 0))
                                    Exit For
                                ElseIf row(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_HistorialDeFirmasInfo.Cancelada)) AndAlso cancelar = 0 Then
                                    m_HistorialDeFirmasBAL.Save(m_HistorialDeFirmasBAL.UpdateRegistroHistorialFirmasWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, row(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_HistorialDeFirmasInfo.NUM_DOC)), grupoFirmante.OrdenJerarquico, Ciclo.BookId, row(NameOf(CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_HistorialDeFirmasInfo.FechaVisto))))
                                    Exit For
                                End If

                            Next
                        End If
                    Else
                        ' With no history result, only the IsFake path writes history. Save
                        ' returns the new record's id, which the update then closes with the
                        ' current time. The normal path writes no history here.
                        If IsFake Then
                            Dim pendiente As Integer = m_HistorialDeFirmasBAL.Save(m_HistorialDeFirmasBAL.CreateRegistroHistorialFirmasWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, 0, grupoFirmante.OrdenJerarquico, Ciclo.BookId, 0))
                            m_HistorialDeFirmasBAL.Save(m_HistorialDeFirmasBAL.UpdateRegistroHistorialFirmasWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, pendiente, grupoFirmante.OrdenJerarquico, Ciclo.BookId, Now))
                        End If
                    End If

                    Dim m_Bitacora As CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora = New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                    ' Success log. The group id is appended only when it is above 0.
                    m_Bitacora.PushBitacora(PROCNASA.GLOBAL.gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.libro, $"Se guardó correctamente {If(cancelar = 0, "la firma", "el cancelado")} del documento [{docId}] con iniciales [{iniciales}]{If(grupoFirmante.Id > 0, $", grupofirmanteId [{grupoFirmante.Id}]", "")}.")
                Else
                    ' Caught just below. Because it is thrown, the success message after this
                    ' block is skipped and only this text is recorded.
                    Throw New Exception("EL usuario no puede firmar el documento o este ya ha sido firmado")
                End If
                ' Reached only after a successful write. IIf picks "Cancelación" for cancelar = 1
                ' and "Firma" otherwise.
                MessageAdd(docId, IIf(cancelar = 1, $"Cancelación", $"Firma") + $" del documento realizada corectamente.")
            Else
                Throw New Exception("No se ha podido encontrar el Grupo Firmante")
            End If
        Catch ex As Exception
            ' Any failure in this method, including ones thrown by GetUsuarioFirmante or the
            ' business layer, is stored against docId instead of propagating.
            MessageAdd(docId, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the cycle's closing procedure for one document. This happens only when
    ''' ProcesoTerminalCiclo is above 0 and GetLastUserOfSignJerarquico, given the cycle, initials
    ''' and level Clave, returns a user with the same initials as the signer. Errors are shown in a
    ''' message box instead of MensajesDataTable and do not stop the calling loop.
    ''' </summary>
    Private Sub TerminaCiclo(ByVal Ciclo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, ByVal iniciales As String, ByVal docId As Integer, ByVal ClaveNivel As String)
        Try
            If Ciclo.ProcesoTerminalCiclo > 0 Then
                Dim m_ProgramaDbInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
                Dim m_ProgramParamInfo As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo) = New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)
                Dim m_ProgramadbBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
                Dim m_ProgramParamBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
                Dim m_UsuariosFirmantes As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_UsuariosFirmantesBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_UsuariosFirmantesBAL
                Dim UserinFirm As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo = New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_UsuariosFirmantesInfo
                ' The same id selects both the procedure record and its parameter list.
                Dim PSTerminal As Integer = Ciclo.ProcesoTerminalCiclo
                UserinFirm = m_UsuariosFirmantes.GetLastUserOfSignJerarquico(Ciclo.Id, iniciales, ClaveNivel)
                If Not IsNothing(UserinFirm) AndAlso iniciales = UserinFirm.Iniciales Then
                    m_ProgramaDbInfo = m_ProgramadbBAL.GetEntityObjects(PSTerminal)
                    m_ProgramParamInfo = m_ProgramParamBAL.GetEntityObjectsList(PSTerminal)
                    Dim Parameters As Hashtable = New Hashtable
                    For Each param As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo In m_ProgramParamInfo
                        ' Every parameter of the procedure receives the document id. Two
                        ' parameters with the same name make Hashtable.Add throw, which ends in
                        ' the message box.
                        Parameters.Add(param.Name, docId)
                    Next
                    ' The stored procedure name is the record's Name with "usp_" in front; for
                    ' example, Name X runs usp_X on the system connection string.
                    LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteStoredProcedure($"usp_{m_ProgramaDbInfo.Name}", Parameters, PROCNASA.GLOBAL.CONFIG.SystemConnectionString, 0)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"EjecutaProcesoTerminal: {ex.Message}")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Saves one discard record per document id for the book, with no checks and no message rows.
    ''' An exception from Save propagates and leaves the remaining ids unsaved.
    ''' </summary>
    Public Sub DescartarDocumento(ByVal idDocumento As Integer(), ByVal Bookid As Integer)
        Dim m_CicloDocDescartadoBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocDescartadoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_CicloDocDescartadoBAL
        For Each i As Integer In idDocumento
            m_CicloDocDescartadoBAL.Save(m_CicloDocDescartadoBAL.CreateDescartado(i, Bookid))
        Next
    End Sub

    ''' <summary>
    ''' Appends one outcome row. It relies on the Id and Mensaje columns created in the constructor.
    ''' </summary>
    Private Sub MessageAdd(docId As Integer, Mensaje As String)
        Dim newRow As DataRow = MensajesDataTable.NewRow
        newRow("Id") = docId
        newRow("Mensaje") = Mensaje
        MensajesDataTable.Rows.Add(newRow)
    End Sub

    ''' <summary>
    ''' Returns the group id the user picks in the xEBD420010 dialog, or 0. The dialog is shown only
    ''' when the user belongs to more than one step or group. With exactly one, the result is 0, and
    ''' FirmarDocumento then uses its ordinary rule that considers every group. Errors are shown in
    ''' a message box and also give 0.
    ''' </summary>
    Public Function GetPaso_Orden_FirmaCancelaDoc_FirmaGeneral(Ciclo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo, Iniciales As String, Nombre As String) As Integer
        Dim result As Integer = 0
        Try
            Dim dtWFS As DataTable = Nothing
            Dim SelectionShow As Boolean = False
            Dim Mensaje As String = String.Empty
            Dim PSBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
            Dim IsWorkFL As Boolean
            ' Cycle type 2 is handled as a workflow: the user's rows come from GetWorkFlowStep,
            ' and the dialog is titled for choosing a step. Other types use the user's signing
            ' groups.
            If Ciclo.TipodeCiclo = 2 Then
                IsWorkFL = True
                dtWFS = PSBAL.GetWorkFlowStep(Iniciales, Ciclo.Id)
                If dtWFS IsNot Nothing Then
                    If dtWFS.Rows.Count > 1 Then SelectionShow = True
                Else
                    Mensaje = $"Se ha detectado que el usuario [{Nombre}] no pertenece a ningún paso del flujo de trabajo del ciclo de firmas seleccionado!!"
                End If
            Else
                dtWFS = PSBAL.GetGruposUsuario(Iniciales, Ciclo.Id)
                If dtWFS IsNot Nothing Then
                    If dtWFS.Rows.Count > 1 Then SelectionShow = True
                Else
                    Mensaje = $"Se ha detectado que el usuario [{Nombre}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!"
                End If
            End If


            If dtWFS IsNot Nothing AndAlso dtWFS.Rows.Count > 1 AndAlso SelectionShow Then
                If Not String.IsNullOrWhiteSpace(Mensaje) Then MessageBox.Show(Mensaje, "Información", MessageBoxButtons.OK, MessageBoxIcon.Question)
                ' The dialog gets the cycle, the initials and the candidate rows, with TipoFirma
                ' set to 1.
                With New xEBD420010
                    .Text = If(IsWorkFL, "Selección de Paso", "Selección de Grupo")
                    .CicloDeFirmas = Ciclo
                    .Iniciales = Iniciales
                    .CicloId = Ciclo.Id
                    .dtWFS = dtWFS
                    .TipoFirma = 1
                    .TipoCiclo = Ciclo.TipodeCiclo

                    ' The dialog's return value is not checked. GrupoId is read however the dialog
                    ' was closed.
                    .ShowDialog()
                    result = .GrupoId
                End With
            End If
        Catch ex As Exception
            MessageBox.Show($"GetPaso_Orden_FirmaCancelaDoc_FirmaGeneral: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
        ' 0 means no selection was made, which FirmarDocumento treats as "no chosen group".
        Return result
    End Function
End Class
End Namespace
