' Form that records an advance ("anticipo") of a signing cycle for one or more documents, from the
' signer group's current step to a later step the user picks, and then signs those documents. The
' caller sets the public properties before showing it. Load builds the description, and LoadData
' fills the origin step and the list of later steps. On accept, the inputs are checked and a
' second dialog supplies the signer's initials. The advance header and one detail row per document
' are then saved, the series folio is advanced, and FirmarDocumento picks a signer group per
' document and hands it to ActualFirmado, which saves the signature and history.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.ABCP.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL

Public Class xEBD550010
    Dim OrdenPasoActual As Integer = 0
    ''' <summary>
    ''' Steps of the cycle from GetSimpleHelpTable, loaded only when the signer group is found; the
    ''' accept handler filters it to steps after OrdenAct to turn the combo's SelectedIndex into a
    ''' destination OrdenDelPaso.
    ''' </summary>
    Private dtWorkFlowSteps As DataTable
    Private nRow As DataRow()

    Public ReportBAL As New CLS_ReportBAL

    Private MatriculaBal As New CLS_MatriculaBAL
    ''' <summary>
    ''' OrdenDelPaso of the step that matches the signer group's OrdenJerarquico, set by LoadData;
    ''' it stays 0 when the group is not found.
    ''' </summary>
    Dim OrdenAct As Integer = 0

    ''' <summary>
    ''' Backing fields for the public properties, which the caller sets before the form loads: Load
    ''' reads m_MatriculaInfo.NextFol, and LoadData and the accept handler read m_CicloDeFirmas and
    ''' m_DocIds.
    ''' </summary>
    Private m_CicloDeFirmas As CLS_CicloDeFirmasInfo
    Private m_GrupoFirmanteId As Integer
    Private m_Usuario As String
    Private m_DocIds As Integer()
    Private m_MatriculaInfo As CLS_MatriculaInfo
    Private m_ClaveGrupoFirmante As String

    Public Property CicloDeFirmas As CLS_CicloDeFirmasInfo
        Get
            Return m_CicloDeFirmas
        End Get
        Set(value As CLS_CicloDeFirmasInfo)
            m_CicloDeFirmas = value
        End Set
    End Property

    Public Property GrupoFirmanteId As Integer
        Get
            Return m_GrupoFirmanteId
        End Get
        Set(value As Integer)
            m_GrupoFirmanteId = value
        End Set
    End Property

    Public Property Usuario As String
        Get
            Return m_Usuario
        End Get
        Set(value As String)
            m_Usuario = value
        End Set
    End Property

    Public Property DocIds As Integer()
        Get
            Return m_DocIds
        End Get
        Set(value As Integer())
            m_DocIds = value
        End Set
    End Property

    Public Property MatriculaInfo As CLS_MatriculaInfo
        Get
            Return m_MatriculaInfo
        End Get
        Set(value As CLS_MatriculaInfo)
            m_MatriculaInfo = value
        End Set
    End Property

    Public Property ClaveGrupoFirmante As String
        Get
            Return m_ClaveGrupoFirmante
        End Get
        Set(value As String)
            m_ClaveGrupoFirmante = value
        End Set
    End Property


    Private Sub LoadData()

        ' Every exception here is swallowed, so a lookup that throws before a field is filled
        ' leaves the origin text or destination list empty, and ValidaCampos then blocks the
        ' accept with its message.
        Try

            Dim dt As DataTable = Nothing
            Dim PasoActual As Boolean = False
            Dim stData = String.Empty

            UsuarioTextEdit.Text = m_Usuario
            Dim grupoFirmante = New CLS_GruposFirmantesInfo
            Dim GrupoFirmanteBal As New CLS_GruposFirmantesBAL
            grupoFirmante = GrupoFirmanteBal.GetEntityObject(m_GrupoFirmanteId)

            If grupoFirmante IsNot Nothing Then
                ' Loaded here so the accept handler has the cycle's full step list to map the
                ' destination index against.
                CargadtWorkFlowSteps()

                Dim PasoBal As New CLS_PasosFlujoDeTrabajoBAL
                'Obtenemos los pasos del flujo de trabajo.
                Dim pasos As DataTable = PasoBal.GetSimpleHelpTable(m_CicloDeFirmas.Id)
                'Seleccionamos el paso del grupo firmante
                Dim pasoFlujo As DataRow() = pasos.Select($"OrdenDelPaso = {grupoFirmante.OrdenJerarquico}")
                ' pasoFlujo(0) expects a step whose OrdenDelPaso equals the group's
                ' OrdenJerarquico; with none, indexing throws, the catch swallows it and the
                ' origin stays empty. The Tag keeps the numeric order for OrdenPasoOrigen while
                ' the text shows the step key.
                OPFirmaOrigenTextEdit.Text = pasoFlujo(0)("ClavePaso")
                OPFirmaOrigenTextEdit.Tag = pasoFlujo(0)("OrdenDelPaso")
                OrdenAct = pasoFlujo(0)("OrdenDelPaso")
            End If

            Dim CicloId = m_CicloDeFirmas.Id
            ' Workflow cycles take every step of the cycle; other cycle types take the rows
            ' GetGruposUsuario returns for the logged-in user's initials in gUsuario, not for
            ' m_Usuario.
            If m_CicloDeFirmas.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                PasoActual = True
                Dim pBall As New CLS_PasosFlujoDeTrabajoBAL
                dt = pBall.GetEntityObject_dt(m_CicloDeFirmas.Id)
            Else
                Dim pBall As New CLS_PasosFlujoDeTrabajoBAL
                dt = pBall.GetGruposUsuario(gUsuario.Iniciales, CicloId)
            End If

            'Si no tiene un total de pasos mayor  a uno, significa que no hay opciones de pasaje
            'en el caso de que existan más de 1 pasajes, se filtran para que no salga disponible en el combo
            'del formulario, quitamos los pasos menores o iguales al actual.
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' Rows are collected with Select first so the Rows collection is not changed while
                ' it is enumerated. With OrdenJerarquico = 3 and steps of order 1 to 5, rows 1, 2
                ' and 3 are deleted and 4 and 5 remain.
                Dim rowsToDelete As DataRow() = dt.Select($"OrdenDelPaso <= {grupoFirmante.OrdenJerarquico}")
                For Each r As DataRow In rowsToDelete
                    r.Delete()
                Next
                ' AcceptChanges removes the deleted rows from the table; without it they would
                ' stay in Rows in the Deleted state and reading r("ClavePaso") below would throw.
                dt.AcceptChanges()

                'Ahora cargamos los pasos Necesarios abajo del que esta
                For Each r As DataRow In dt.Rows
                    ' Item positions matter: the accept handler maps SelectedIndex onto
                    ' dtWorkFlowSteps filtered to steps after OrdenAct in ascending order, so this
                    ' list has to hold those same steps in that order.
                    OPFirmaDestinoComboBoxEdit.Properties.Items.Add(r("ClavePaso"))
                Next
            Else

                ' With no rows there is no later step, so the list stays empty.
                OPFirmaDestinoComboBoxEdit.Properties.Items.Clear()

            End If

        Catch ex As Exception

        End Try

    End Sub

    Public Sub CargadtWorkFlowSteps()
        Dim pasoFlujoBal As New CLS_PasosFlujoDeTrabajoBAL
        'El sort se remueve debido a que el Datasource ya tiene uno aplicado, por consecuencia 
        'esta aplicado aquí. 
        dtWorkFlowSteps = pasoFlujoBal.GetSimpleHelpTable(m_CicloDeFirmas.Id)
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and only the first failure is shown; an exception also yields
    ''' False, so the accept handler does nothing further.
    ''' </summary>
    Public Function ValidaCampos() As Boolean
        Try


            If String.IsNullOrWhiteSpace(UsuarioTextEdit.Text) Then
                MessageBox.Show("No se encontro el usuario.")
                Return False
            End If

            If String.IsNullOrWhiteSpace(OPFirmaOrigenTextEdit.Text) Then
                MessageBox.Show("No se encontro el Orden/Paso de firma origen.")
                Return False
            End If

            ' An empty list means LoadData found no step after the origin, so there is nowhere to
            ' advance to.
            If OPFirmaDestinoComboBoxEdit.Properties.Items.Count = 0 Then
                MessageBox.Show("No se encontraron Orden/Pasos de firma superiores.")
                Return False
            End If

            If OPFirmaDestinoComboBoxEdit.SelectedIndex = -1 Then
                MessageBox.Show("No se selecciono un Orden/Paso de firma de destino.")
                Return False
            End If

            If String.IsNullOrWhiteSpace(MotivoAntiMemoEdit.Text) Then
                MessageBox.Show("No se declaro el motivo del anticipo.")
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' FirmarDocumento passes each group's NUM_DOC value as grupoId.
    ''' </summary>
    Public Function GetUsuariosFirmantes(ByVal grupoId As Integer) As DataTable
        Dim bal As New CLS_UsuariosFirmantesBAL
        Return bal.GetEntityObjects(grupoId)
    End Function

    Public Function GetUsuarioFirmante(ByVal GrupoId As Integer, ByVal Iniciales As String) As CLS_UsuariosFirmantesInfo
        Try
            ' A GrupoId of 0 passes; only negative ids are rejected.
            If GrupoId < 0 Then Throw New Exception("Grupo firmante Inválido")
            If String.IsNullOrEmpty(Iniciales) Then Throw New Exception("No se han pasado los parámetro completos")

            Dim bal As New CLS_UsuariosFirmantesBAL
            Dim dtUsuarios = GetUsuariosFirmantes(GrupoId)

            ' Nothing is returned only when the users table is missing or has no rows; a non-empty
            ' table without these initials throws instead, so callers testing IsNot Nothing see a
            ' missing membership as an exception.
            If dtUsuarios IsNot Nothing Then
                If dtUsuarios.Rows.Count > 0 Then
                    ' Single quotes are doubled so initials containing an apostrophe stay a valid
                    ' DataTable string literal.
                    Dim rows() As DataRow = dtUsuarios.Select($"Iniciales = '{Iniciales.Replace("'", "''")}'")
                    If rows.Length > 0 Then

                        Return bal.GetEntityObject(rows(0))
                    Else
                        Throw New Exception("El usuario no pertenece a este grupo firmante")
                    End If
                End If
            End If
            Return Nothing

        Catch ex As Exception
            ' Every error, including the membership message above, is rethrown as a new Exception
            ' with this prefix, so the inner exception type and stack trace are dropped.
            Throw New Exception($"firmaDeDocumento.GetCilodeFirmas: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Used for workflow cycles; both overloads throw when no group comes back, and that throw is
    ''' caught by their own Catch and rethrown with the prefix.
    ''' </summary>
    Public Function getGruposFirmantes(ByVal CicloId As Integer, ByVal Iniciales As String) As DataTable
        Try
            Dim bal As New CLS_GruposFirmantesBAL
            Dim dtGrupos = bal.GetEntityObjects(CicloId, Iniciales)
            If dtGrupos IsNot Nothing AndAlso dtGrupos.Rows.Count > 0 Then
                Return dtGrupos
            End If
            Throw New Exception("No existen grupos firmantes asociados a este ciclo")
        Catch ex As Exception
            Throw New Exception($"firmaDeDocumento.GetgruposFirmantes: {ex.Message}")

        End Try
    End Function

    Public Function getGruposFirmantes(ByVal CicloId As Integer) As DataTable
        Try
            Dim bal As New CLS_GruposFirmantesBAL
            Dim dtGrupos = bal.GetEntityObjects(CicloId)
            If dtGrupos IsNot Nothing AndAlso dtGrupos.Rows.Count > 0 Then
                Return dtGrupos
            End If
            Throw New Exception("No existen grupos firmantes asociados a este ciclo")
        Catch ex As Exception
            Throw New Exception($"firmaDeDocumento.GetgruposFirmantes: {ex.Message}")

        End Try
    End Function

    Public Function GetFirmas(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable
        Try
            Dim bal As New CLS_FirmaDelDocumentoBAL
            Dim dt As DataTable = bal.GetEntityObjectByCicloGrupo(CicloId, grupoId)
            ' CopyToDataTable throws when Select matches nothing, and the empty Catch turns that
            ' into Nothing, so Nothing means no active (not cancelled, not returned) signature of
            ' this group on the document, or a failed lookup; callers test for Nothing, not for
            ' zero rows.
            Return dt.Select($"IdDocumento = {docId} AND Cancelada = 0 AND Devuelto = 0").CopyToDataTable
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' For each document, picks the signer group that should sign and passes it to ActualFirmado.
    ''' With cancelar = 1 a group that already signed is not skipped, and ActualFirmado saves
    ''' regardless of IsDocFirmado.
    ''' </summary>
    Public Sub FirmarDocumento(ByVal Ciclo As CLS_CicloDeFirmasInfo, ByVal docId() As Integer, ByVal cancelar As Integer, ByVal Iniciales As String)
        Dim gruBal As New CLS_GruposFirmantesBAL
        Dim miFolio As CLS_GruposFirmantesInfo = Nothing
        Dim new_fob As New CLS_FirmaDelDocumentoBAL
        Dim dt As DataTable

        If Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
            dt = getGruposFirmantes(Ciclo.Id, Iniciales)
        Else
            dt = getGruposFirmantes(Ciclo.Id)
        End If

        ' An exception from ActualFirmado leaves this loop, so documents before it keep their
        ' saved signatures and later ones are not processed.
        For Each i As Integer In docId
            Dim bit As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
            bit.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Books, $"Intento de firmado del documento [{i}] por el usuario [{Iniciales}].")
            ' Groups are visited in ascending step order (workflow) or hierarchy order, so the
            ' first eligible group found is the lowest one.
            dt.DefaultView.Sort = If(Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo,
                $"{"PasoFlujoTrabajo"} ASC",
                $"{"OrdenJerarquico"} ASC")

            If Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.Mancomunada Or Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then

                For Each drv As DataRowView In dt.DefaultView
                    Dim fir = GetFirmas(Ciclo.Id, drv("NUM_DOC"), i)
                    Dim ufirs = GetUsuariosFirmantes(drv("NUM_DOC"))

                    ' When the form was opened for a specific group, every other group is skipped;
                    ' a GrupoFirmanteId of 0 or less lets any group qualify.
                    If m_GrupoFirmanteId > 0 Then
                        If m_GrupoFirmanteId <> drv("Num_Doc") Then
                            Continue For
                        End If
                    End If
                    'valida si existen firmas
                    If fir IsNot Nothing AndAlso ufirs IsNot Nothing AndAlso
                       fir.Rows.Count > 0 AndAlso cancelar = 0 Then Continue For

                    'en el caso el usuario puede firmar, realizamos el foreach

                    miFolio = gruBal.GetEntityObject(CInt(drv("NUM_DOC")))
                    ' Stops at the first group not skipped; a group counts as already signed when
                    ' GetFirmas returns rows and its users table exists, unless cancelar is 1.
                    Exit For

                Next

            Else
                For Each drv As DataRowView In dt.DefaultView
                    Dim fir = GetFirmas(Ciclo.Id, drv("NUM_DOC"), i)
                    Dim ufirs = GetUsuariosFirmantes(drv("NUM_DOC"))

                    'valida si pertenece al grupo firmante
                    If ufirs.Rows.Count > 0 AndAlso ufirs(0)("Iniciales") = Iniciales And fir Is Nothing Then
                        ' Only the group's first user row is compared with the initials, and only
                        ' groups with no active signature qualify; GetUsuarioFirmante looks the
                        ' initials up again before the group is taken.
                        If GetUsuarioFirmante(drv("NUM_DOC"), Iniciales) IsNot Nothing Then
                            miFolio = gruBal.GetEntityObject(CInt(drv("NUM_DOC")))

                            Exit For
                        End If
                        Continue For
                    End If

                Next


                'Si no tiene folio significa que No se encontro para firmar
                If miFolio Is Nothing Then Throw New Exception("El usuario no pertenece a ningún grupo firmante del ciclo de firma.")

            End If
            ' When miFolio is Nothing here, ActualFirmado throws its group-not-found error.
            Call ActualFirmado(miFolio, Ciclo, i, Iniciales, cancelar)
        Next


    End Sub

    ''' <summary>
    ''' Saves one signature of a document under grupoFirmante, updates at most one matching history
    ''' row and logs the success.
    ''' </summary>
    Private Sub ActualFirmado(ByVal grupoFirmante As CLS_GruposFirmantesInfo, ByVal Ciclo As CLS_CicloDeFirmasInfo, ByVal docId As Integer, ByVal iniciales As String, ByVal cancelar As Integer)

        ' A document that cannot be signed, or whose signature fails to save, ends FirmarDocumento
        ' with the error, which the caller shows instead of its success message.
        Try
            If grupoFirmante IsNot Nothing Then

                Dim newFirma As New CLS_FirmaDelDocumentoBAL


                Dim id As Integer = 0
                ' And is evaluated before Or and neither short-circuits: the test is (member of
                ' the group And IsDocFirmado False) Or cancelar = 1, and both lookups run even
                ' when cancelar is 1, so a membership error still throws. IsDocFirmado runs before
                ' Save and may set id.
                If GetUsuarioFirmante(grupoFirmante.Id, iniciales) IsNot Nothing And
                    IsDocFirmado(Ciclo.Id, grupoFirmante.Id, docId, iniciales, id) = False Or
                    cancelar = 1 Then

                    ' Workflow cycles build the record with CreateFirmaWF, which also takes the
                    ' group's PasoFlujoTrabajo and the cycle's BookId; other types use
                    ' CreateFirma. Both get the id IsDocFirmado left, 0 when it set none.
                    newFirma.Save(If(Ciclo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo,
                                     newFirma.CreateFirmaWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, id, grupoFirmante.PasoFlujoTrabajo, Ciclo.BookId),
                                     newFirma.CreateFirma(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, id)))


                    Dim historial As New DataTable
                    Dim histBal As New CLS_HistorialDeFirmasBAL


                    historial = histBal.GetEntityObjectByCicloDocumento(Ciclo.Id, docId, iniciales, grupoFirmante.Id)

                    If historial IsNot Nothing Then
                        If historial.Rows.Count > 0 Then
                            For Each row As DataRow In historial.Rows
                                ' Only the first row that is still open (FHA_CAMBIO null), or any
                                ' row when cancelling, or a cancelled row when signing, is updated
                                ' before the loop stops; both cases make the same call with the
                                ' row's NUM_DOC and FechaVisto.
                                If row("FHA_CAMBIO") Is DBNull.Value OrElse cancelar = 1 Then
                                    'Unique Key 
                                    histBal.Save(histBal.UpdateRegistroHistorialFirmasWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, row("NUM_DOC"),
                                                                        grupoFirmante.OrdenJerarquico, Ciclo.BookId, CDate(row("FechaVisto"))))
                                    Exit For
                                End If
                                If CBool(row("Cancelada")) AndAlso cancelar = 0 Then
                                    'Unique Key 
                                    histBal.Save(histBal.UpdateRegistroHistorialFirmasWF(Ciclo.Id, grupoFirmante.Id, docId, iniciales, cancelar, row("NUM_DOC"),
                                                            grupoFirmante.OrdenJerarquico, Ciclo.BookId, CDate(row("FechaVisto"))))
                                    Exit For
                                End If
                            Next

                        End If
                    End If

                    Dim bitacora As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                    bitacora.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Books, $"Se guardó correctamente la firma del documento [{docId}] con iniciales [{iniciales}].")
                Else
                    ' Reached when cancelar is 0 and either GetUsuarioFirmante returned Nothing or
                    ' IsDocFirmado returned True.
                    Throw New Exception("EL usuario no puede firmar el documento o este ya ha sido firmado")
                End If
            Else
                Throw New Exception("No se ha podido encontrar el Grupo Firmante")
            End If


        Catch ex As Exception
            ' Throw without an argument keeps the stack trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Looks only at the first signature row of the document for this group and returns True only
    ''' when it has Devuelto = 1; Cancelada does not change the result. A row with Devuelto = 0 puts
    ''' its NUM_DOC in id, otherwise id keeps the caller's value. Example: first row NUM_DOC 57,
    ''' Devuelto 0 gives id = 57 and False.
    ''' </summary>
    Public Function IsDocFirmado(ByVal CiloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer, ByVal iniciales As String, ByRef id As Integer) As Boolean
        Dim dt As DataTable = GetFirmas2(CiloId, grupoId, docId)
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                If dt.Rows(0)("Devuelto") = 0 Then
                    id = dt.Rows(0)("NUM_DOC")
                End If
                If dt.Rows(0)("Cancelada") = 1 Then
                    If dt.Rows(0)("Devuelto") = 1 Then
                        Return True
                    End If
                    Return False
                Else
                    If dt.Rows(0)("Devuelto") = 1 Then
                        Return True
                    End If
                    Return False
                End If
            Else
                Return False
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Like GetFirmas but keeps cancelled and returned signatures so IsDocFirmado can read
    ''' Devuelto; no match or an error again gives Nothing.
    ''' </summary>
    Public Function GetFirmas2(ByVal CicloId As Integer, ByVal grupoId As Integer, ByVal docId As Integer) As DataTable
        Try
            Dim bal As New CLS_FirmaDelDocumentoBAL
            Dim dt As DataTable = bal.GetEntityObjectByCicloGrupo(CicloId, grupoId)
            Return dt.Select($"IdDocumento = {docId}").CopyToDataTable
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    Private Sub xEBD550010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Text = "Anticipo Firma"
        ' The same date, group key, next folio and user later form DescripcionAnticipo, with the
        ' date taken again on accept; MatriculaInfo must be set before the form is shown.
        DescripcionLabelControl.Text = $"Descripción: {Now.ToShortDateString}-{m_ClaveGrupoFirmante}-{m_MatriculaInfo.NextFol}-{m_Usuario}"
        FormNameBarStaticItem.Caption = Name
        LoadData()
    End Sub

    Private Sub AceparBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AceparBarButtonItem.ItemClick
        Try
            If ValidaCampos() Then

                Dim success As Boolean = False
                Dim Iniciales As String = String.Empty

                Dim detAnticipos As New List(Of CLS_iCicloFirmaAnticipoDETInfo)

                Dim anticipoInfo As New CLS_iCicloFirmaAnticipoInfo
                Dim anticipoBAL As New CLS_iCicloFirmaAnticipoBAL

                ' This dialog identifies who signs; cancelling it leaves without saving, and its
                ' initials, not m_Usuario, go into the advance and into FirmarDocumento.
                Dim frm As New xPWC310010
                Dim result As DialogResult
                result = frm.ShowDialog()

                If result = DialogResult.OK Then
                    Iniciales = frm.Usuario.Iniciales
                Else

                    Exit Sub
                End If

                With anticipoInfo
                    .Iniciales = Iniciales
                    .CicloId = m_CicloDeFirmas.Id
                    .GrupoFirmanteId = m_GrupoFirmanteId
                    .FechaAnticipo = Now
                    .MotivoAnticipo = MotivoAntiMemoEdit.Text
                    ' The destination order is the OrdenDelPaso of the step picked: the combo lists
                    ' the cycle's steps after OrdenAct in ascending order, one item per step. With
                    ' OrdenAct = 3 and steps 4 and 6 after it, the second item (index 1) gives 6.
                    .OrdenPasoDestino = dtWorkFlowSteps.Select($"OrdenDelPaso > {OrdenAct}", "OrdenDelPaso ASC")(Me.OPFirmaDestinoComboBoxEdit.SelectedIndex)("OrdenDelPaso")
                    ' Tag holds the origin OrdenDelPaso set in LoadData.
                    .OrdenPasoOrigen = OPFirmaOrigenTextEdit.Tag
                    .ClaveSerie = m_MatriculaInfo.Serie
                    .FolioSerie = m_MatriculaInfo.NextFol
                    .DescripcionAnticipo = $"{Now.ToShortDateString}-{m_ClaveGrupoFirmante}-{m_MatriculaInfo.NextFol}-{m_Usuario}"
                End With


                'Guardamos el anticipo
                'Recorremos los documentos:
                For Each iDoc As Integer In m_DocIds
                    ' One detail row per document, all sharing the series' next folio; success
                    ' becomes True only if DocIds has at least one id.
                    Dim bit As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                    bit.PushBitacora(gUsuario.ID, CLS_BitacoraInfo.eType.Books, $"Intento de anticipo del documento [{iDoc}] por el usuario [{m_Usuario}].")
                    Dim detAnt As New CLS_iCicloFirmaAnticipoDETInfo
                    With detAnt
                        .IdDocto = iDoc
                        .BookNumId = m_CicloDeFirmas.BookId
                        .Cancelado = 0
                        .FolioSerieAnticipo = m_MatriculaInfo.NextFol
                        .Procesado = 0
                    End With

                    detAnticipos.Add(detAnt)
                    success = True
                Next

                anticipoInfo.Detalle = detAnticipos

                ' The advance is saved and the folio advanced before any signing, so an error
                ' thrown by FirmarDocumento reaches the catch below with both already stored.
                anticipoBAL.Save(anticipoInfo)


                MatriculaBal.UpdateFol(m_MatriculaInfo.Serie)

                If success Then
                    ' Signs each document with cancelar = 0 using the dialog's initials.
                    FirmarDocumento(m_CicloDeFirmas, DocIds, 0, Iniciales)
                    ' The message shows the step key chosen in the combo; with one document it
                    ' names that document's id.
                    Dim msg = If(m_DocIds.Length > 1, $"Los documentos se firmaon hasta el paso [{OPFirmaDestinoComboBoxEdit.Text}].",
                    $"El documento [{m_DocIds(0)}] se firmó hasta el paso [{OPFirmaDestinoComboBoxEdit.Text}].")
                    MessageBox.Show(msg, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Close()
                End If
            End If

        Catch ex As Exception
            ' Errors from saving or signing end here as an information message, and the form stays
            ' open because Close is skipped.
            MessageBox.Show($"AceparBarButtonItem_ItemClick: {ex.Message}", "Información", MessageBoxButtons.OK,
                            MessageBoxIcon.Information)
        End Try
    End Sub
End Class
