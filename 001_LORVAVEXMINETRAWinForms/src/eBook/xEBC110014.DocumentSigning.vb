' Signs the current document for the logged-in user within one signature cycle of the open book.
' SignDocumment picks the cycle: either the book's only cycle or one the user chooses in a dialog.
' It then finds the signer group the user may sign for and saves one signature record built by
' CreateFirma. Both methods read the document number from txtNumDoc and the user from gUsuario, so
' the saved record matches the number used in the duplicate checks. Hierarchical cycles are signed
' group by group in order, while other cycles accept the first group that lists the user.
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.Components.DevExpress
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Engine
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.SharedApplicationServices.Engine
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.MINETRA.WinForms.SUE
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook
Partial Public Class xEBC110014
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Members"
    'El objeto de negocios

#End Region

#Region "Procedimientos"
    ''' <summary>
    ''' The attempt is logged before any check, so refused and failed signatures also leave an audit
    ''' entry. Every refusal is thrown on to the caller, which shows it as an information message
    ''' instead of the success message, and no signature is saved once one is thrown.
    ''' </summary>
    Private Sub SignDocumment()
        Try
            ' The entry carries the book name and the raw text of the number box, before that text
            ' is parsed.
            BitacoraBAL.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.eBookTraces, String.Format("eBookCaptura: Book [{0}] Intenta firmar el documento [{1}].", m_objBook.Name, txtNumDoc.Text))
            Dim objUsuariosFirmantes As New CLS_UsuariosFirmantesBAL
            Dim objCicloFirmasBAL As New CLS_CicloDeFirmasBAL
            Dim dt As DataTable = Nothing
            Dim objCiclo As CLS_CicloDeFirmasInfo = Nothing
            Dim objFirma As CLS_FirmaDelDocumentoBAL
            Dim lngCicloId As Integer
            ' The document's number as CreateFirma stores it.
            Dim NumDoc As Integer = CInt(Val(txtNumDoc.Text.Trim))
            ' The number of the book's cycles decides the path: more than one opens the chooser,
            ' exactly one is taken directly, and none refuses signing.
            dt = objCicloFirmasBAL.GetCiclosByBookId(Me.m_BookId)
            objCiclo = objCicloFirmasBAL.GetCicloByBookId(Me.m_BookId)

            If dt IsNot Nothing AndAlso dt.Rows.Count > 1 Then
                ' Using disposes the chooser once it closes. Only OK yields a cycle, looked up by
                ' the id the dialog returns, and any other result refuses with an exception.
                Using frm As xEBD320010 = New xEBD320010
                    frm.CicloDAtaTable = dt
                    If frm.ShowDialog() = DialogResult.OK Then
                        objCiclo = objCicloFirmasBAL.GetEntityObject(frm.CicloId)
                    Else
                        Throw New Exception("Ciclo de Firmas inválido.")
                    End If
                End Using
            ElseIf dt.Rows.Count = 1 Then
                ' This overload builds the cycle from the single row itself rather than from an
                ' id.
                objCiclo = objCicloFirmasBAL.GetEntityObject(dt.Rows(0))
            Else
                Throw New Exception("No se puede firmar este documento.")
            End If

            objFirma = New CLS_FirmaDelDocumentoBAL
            ' Either lookup may yield Nothing, which falls through to the refusal at the end.
            If objCiclo IsNot Nothing Then
                'Nos desplazamos por los diferentes grupos de firmas
                Dim ObjGruposFirmantesBAL As New CLS_GruposFirmantesBAL
                Dim dtGroup As DataTable = ObjGruposFirmantesBAL.GetEntityObjects(objCiclo.Id)
                ' Type 1 orders signing by the groups' OrdenJerarquico. Any other value lets the
                ' user sign in any group that lists them.
                If objCiclo.TipodeCiclo = 1 Then 'OrdenJerarquico
                    dtGroup.DefaultView.Sort = String.Format("{0} ASC", "OrdenJerarquico")
                    Dim GroupKey As Integer
                    ' The sorted DefaultView is walked instead of dtGroup.Rows, so the first open
                    ' group in hierarchy order becomes GroupKey. Each group's key is read from its
                    ' NUM_DOC column.
                    For Each row As DataRowView In dtGroup.DefaultView
                        Dim dtSigners As DataTable = objUsuariosFirmantes.GetEntityObjects(CInt(row("NUM_DOC")))
                        Dim dtFirmantes As DataTable = objFirma.GetEntityObjectByGroup(CInt(row("NUM_DOC")))
                        ' Only signatures whose IdDocumento equals NumDoc are counted, so
                        ' signatures on other documents in the same group don't close it. A
                        ' missing table counts as 0.
                        Dim FirmasDelDocumento As Integer = If(dtFirmantes Is Nothing, 0, dtFirmantes.Select(String.Format("{0} = {1}", "IdDocumento", NumDoc)).Length)
                        If dtSigners IsNot Nothing AndAlso dtSigners.Rows.Count > 0 _
                            AndAlso FirmasDelDocumento > 0 Then
                            ' A group stays open while it has fewer signatures on this document than
                            ' signers. For example, 3 signers and 2 signatures stops here, while 3 and
                            ' 3 moves on to the next group.
                            If dtSigners.Rows.Count > FirmasDelDocumento Then
                                GroupKey = CInt(row("NUM_DOC"))
                                Exit For
                            End If
                        Else
                            ' A group with no listed signers or with no signatures on this document
                            ' yet also stops the walk here.
                            GroupKey = CInt(row("NUM_DOC"))
                            Exit For
                        End If
                    Next

                    ' GroupKey is the first open group found. When the walk finds none, it keeps
                    ' its default of 0.
                    Dim dtUsuariosFirmantes As DataTable = objUsuariosFirmantes.GetEntityObjects(GroupKey)
                    If dtUsuariosFirmantes IsNot Nothing And dtUsuariosFirmantes.Rows.Count > 0 Then
                        ' The user may sign only if their initials appear among this group's
                        ' signers. The initials are quoted as a string literal in the filter
                        ' expression.
                        Dim rows As DataRow() = dtUsuariosFirmantes.Select(String.Format("{0} = '{1}'", "Iniciales", gUsuario.Iniciales))
                        If rows.Length > 0 Then
                            Dim dtFirmas As DataTable = objFirma.GetEntityObjectByGroup(GroupKey)
                            If dtFirmas IsNot Nothing AndAlso dtFirmas.Rows.Count > 0 Then
                                ' A prior signature with the same initials on the same document
                                ' number in this group refuses a second one, so each user signs a
                                ' document at most once per group.
                                Dim rowsFirma As DataRow() = dtFirmas.Select(String.Format("{0} = '{1}' and {2} = {3}", _
                                                                                            "Iniciales", gUsuario.Iniciales, _
                                                                                            "IdDocumento", NumDoc))
                                If rowsFirma.Length > 0 Then
                                    Throw New Exception("El usuario ya ha firmado este documento")
                                Else
                                    objFirma.Save(CreateFirma(GroupKey, objCiclo.Id))
                                End If
                            Else
                                ' An empty or missing signature table means nobody has signed for
                                ' this group yet, so the signature is saved without the duplicate
                                ' check.
                                objFirma.Save(CreateFirma(GroupKey, objCiclo.Id))
                            End If
                        Else
                            Throw New Exception("No puede firmar este documento.")
                        End If
                    Else
                        Throw New Exception("El usuario no esta autorizado para firmar este documento")
                    End If
                Else
                    'Recorremos los diferentes ciclos obtenidos a ver si el usuario actual tiene permisos para firmar
                    For Each rowGroup As DataRow In dtGroup.Rows
                        Dim dtUsuariosFirmantes As DataTable = objUsuariosFirmantes.GetEntityObjects(CInt(rowGroup("NUM_DOC")))
                        If dtUsuariosFirmantes IsNot Nothing AndAlso dtUsuariosFirmantes.Rows.Count > 0 Then
                            Dim rows As DataRow() = dtUsuariosFirmantes.Select(String.Format("{0} = '{1}'", "Iniciales", gUsuario.Iniciales))
                            If rows.Length > 0 Then
                                lngCicloId = CInt(rowGroup("NUM_DOC"))
                                Exit For
                            End If
                        End If
                    Next
                    ' lngCicloId holds the chosen group's key, taken from NUM_DOC. It converts to
                    ' True only when nonzero, so 0 means the user was found in no group.
                    If lngCicloId Then
                        Dim dtFirmas As DataTable = objFirma.GetEntityObjectByGroup(lngCicloId)
                        If dtFirmas IsNot Nothing AndAlso dtFirmas.Rows.Count > 0 Then
                            Dim rowsFirma As DataRow() = dtFirmas.Select(String.Format("{0} = '{1}' and {2} = {3}", _
                                                                        "Iniciales", gUsuario.Iniciales, _
                                                                        "IdDocumento", NumDoc))
                            ' As in the hierarchical branch, a matching signature refuses, and
                            ' otherwise the signature is saved under the found group and the
                            ' chosen cycle.
                            If rowsFirma IsNot Nothing AndAlso rowsFirma.Length > 0 Then
                                Throw New Exception("El usuario ya ha firmado este documento")
                            Else
                                objFirma.Save(CreateFirma(lngCicloId, objCiclo.Id))
                            End If
                        Else
                            objFirma.Save(CreateFirma(lngCicloId, objCiclo.Id))
                        End If
                    Else
                        Throw New Exception("El usuario no puede firmar el documento.")
                    End If

                End If

            Else
                Throw New Exception("No existe un ciclo de firmas ara este documento.")
            End If
        Catch ex As Exception
            ' Rethrows the same exception with its stack trace kept, leaving the message handling
            ' to the caller.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds the record saved for one signature: the document number parsed the same way as
    ''' NumDoc, the current local time, the group key and cycle id passed in, and the user's
    ''' initials.
    ''' </summary>
    Private Function CreateFirma(ByVal ClaveGrupo As Integer, ByVal CicloId As Integer) As CLS_FirmaDelDocumentoInfo
        Dim objFirma As New CLS_FirmaDelDocumentoInfo
        With objFirma
            ' Val reads the leading number of the trimmed text, so "42" gives 42 and an empty box
            ' gives 0.
            .DocId = CInt(Val(txtNumDoc.Text.Trim))
            .FechaFirmado = Date.Now
            .GrupoFirmante = ClaveGrupo
            .Iniciales = gUsuario.Iniciales
            .Ciclo = CicloId
        End With

        Return objFirma
    End Function
#End Region

End Class
End Namespace
