' A modal form that returns one or more documents in a signature cycle to an earlier signing step.
' The caller sets CicloDeFirmas, GrupoFirmanteId, Usuario, DocIds, MatriculaInfo and
' ClaveGrupoFirmante before showing it, because Load reads them at once. LoadData shows the
' group's current step as the origin and fills the destination combo with only the earlier steps,
' keeping their step orders in a list that runs parallel to the combo items. On accept, the fields
' are validated and the signer confirms in a password dialog. A header record with one detail per
' document is then saved, the series folio is advanced, and a return report can be shown.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.WinForms.ABCP.Forms
Imports LORVAVEX.MINETRA.WinForms.eBook

Public Class xEBD530010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' Fetches the return report and its variable list once the return has been saved.
    ''' </summary>
    Public ReportBAL As New BusinessLayer.CLS_ReportBAL

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Dim OrdenPasoActual As Integer = 0
    ''' <summary>
    ''' Holds one OrdenDelPaso per destination combo item, in the same order, so the selected index
    ''' maps straight to a step order.
    ''' </summary>
    Private OrdenesPasoDestino As New List(Of Integer)

    Dim m_CicloDeFirmas As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
    ''' <summary>
    ''' Must be set before Load: Load, LoadData and the accept handler all read its Id, and the
    ''' accept handler also reads its TipodeCiclo, BookId and ReporteDevolucion.
    ''' </summary>
    Public Property CicloDeFirmas() As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo
        Get
            Return m_CicloDeFirmas
        End Get
        Set(ByVal value As EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo)
            m_CicloDeFirmas = value
        End Set
    End Property

    Dim m_GrupoFirmanteId As Integer
    Public Property GrupoFirmanteId() As Integer
        Get
            Return m_GrupoFirmanteId
        End Get
        Set(ByVal value As Integer)
            m_GrupoFirmanteId = value
        End Set
    End Property

    Dim m_Usuario As String
    Public Property Usuario() As String
        Get
            Return m_Usuario
        End Get
        Set(ByVal value As String)
            m_Usuario = value
        End Set
    End Property

    Dim m_DocIds() As Integer
    ''' <summary>
    ''' The ids of the documents being returned; each one gets a detail row and a log entry. The
    ''' success message uses the first element when there is only one.
    ''' </summary>
    Public Property DocIds() As Integer()
        Get
            Return m_DocIds
        End Get
        Set(ByVal value As Integer())
            m_DocIds = value
        End Set
    End Property

    Dim m_MatriculaInfo As EntityObjects.InternalBooks.CLS_MatriculaInfo
    ''' <summary>
    ''' Must be set before Load, because its NextFol is read for the description label; Serie and
    ''' NextFol also feed the saved record.
    ''' </summary>
    Public Property MatriculaInfo() As EntityObjects.InternalBooks.CLS_MatriculaInfo
        Get
            Return m_MatriculaInfo
        End Get
        Set(ByVal value As EntityObjects.InternalBooks.CLS_MatriculaInfo)
            m_MatriculaInfo = value
        End Set
    End Property

    Dim m_ClaveGrupoFirmante As String
    Public Property ClaveGrupoFirmante() As String
        Get
            Return m_ClaveGrupoFirmante
        End Get
        Set(ByVal value As String)
            m_ClaveGrupoFirmante = value
        End Set
    End Property

    ''' <summary>
    ''' Any exception is caught and dropped, so the controls keep whatever had been filled before
    ''' the failing step.
    ''' </summary>
    Private Sub LoadData()
        Try
            Dim workFlowStepsTable As DataTable = Nothing
            Dim bMultiPaso As Boolean = False
            Dim bUnPaso As Boolean = False
            Dim strParse As String = String.Empty

            'Usuario
            UsuarioTextEdit.Text = m_Usuario

            'Orden Paso Origen
            Dim GruposFirmantes As New EntityObjects.InternalBooks.CLS_GruposFirmantesInfo
            Dim GrupoFirmNeg As New BusinessLayer.InternalBooks.CLS_GruposFirmantesBAL
            ' The group's OrdenJerarquico is the step it stands on now, and both the origin lookup
            ' and the destination filter use it.
            GruposFirmantes = GrupoFirmNeg.GetEntityObject(m_GrupoFirmanteId)
            If Not GruposFirmantes Is Nothing Then
                ' Fills dtWorkFlowSteps with the same help table that is fetched just below.
                CargadtWorkFlowSteps()

                Dim pasosFlujoBAL As New BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                Dim dt2 As DataTable = pasosFlujoBAL.GetSimpleHelpTable(m_CicloDeFirmas.Id) 'Este es para poner descripcion.

                'Buscar el renglon del grupo firmante en la coleccion, y sacar el # de orden jerarquico, para poder buscar en la coleccion siguiente
                Dim dtPaso As DataRow() = dt2.Select(String.Format("OrdenDelPaso = {0}", GruposFirmantes.OrdenJerarquico))
                ' Shows the step key as text and keeps the numeric OrdenDelPaso in Tag, which the
                ' accept handler saves as OrdenPasoOrigen.
                OrdenPasoTextEdit.Text = dtPaso(0).Item("ClavePaso")
                OrdenPasoTextEdit.Tag = dtPaso(0).Item("OrdenDelPaso")
            End If

            'Carga el control con el Orden/Paso de firma, y los indica que solo deben ser anteriores al mismo.
            Dim CicloDeFirmaId As Integer = Me.m_CicloDeFirmas.Id
            ' Workflow cycles offer every step of the cycle; other cycles offer only the groups of
            ' the logged-in user (gUsuario), not the Usuario property.
            If Me.m_CicloDeFirmas.TipodeCiclo = EntityObjects.InternalBooks.CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                bMultiPaso = True
                Dim pasosFlujoBAL As New BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                workFlowStepsTable = pasosFlujoBAL.GetEntityObject_dt(Me.m_CicloDeFirmas.Id)
            Else
                Dim pasosFlujoBAL As New BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
                workFlowStepsTable = pasosFlujoBAL.GetGruposUsuario(gUsuario.Iniciales, CicloDeFirmaId)
            End If

            'Cargar Combo
            If workFlowStepsTable IsNot Nothing AndAlso workFlowStepsTable.Rows.Count > 0 Then
                'Solo quiero los renglones obsoletos.
                Dim oldRows = workFlowStepsTable.Select(String.Format("OrdenDelPaso >= {0}", GruposFirmantes.OrdenJerarquico))
                For Each oldrow As DataRow In oldRows
                    oldrow.Delete()
                Next
                ' Delete only marks rows. AcceptChanges removes them from Rows, so the loop below
                ' never reads items from a deleted row.
                workFlowStepsTable.AcceptChanges()

                'Cargar los que vienen en el xml
                For Each dr As DataRow In workFlowStepsTable.Rows
                    OrdenPasoDestinoComboBoxEdit.Properties.Items.Add(dr.Item("ClavePaso"))
                    ' Added together with the combo item so that the two lists stay index-aligned;
                    ' the accept handler depends on this.
                    OrdenesPasoDestino.Add(CInt(dr.Item("OrdenDelPaso")))
                Next

            Else
                ' With no rows there is no earlier step, so the list stays empty.
                OrdenPasoDestinoComboBoxEdit.Properties.Items.Clear()
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The checks run in this order, and only the first failing check shows its message. An empty
    ''' combo means no earlier step exists, so nothing can be returned.
    ''' </summary>
    Public Function ValidaCampos() As Boolean
        Try

            If String.IsNullOrWhiteSpace(UsuarioTextEdit.Text) Then
                MessageBox.Show("No se encontro el usuario.")
                Return False
            End If

            If String.IsNullOrWhiteSpace(OrdenPasoTextEdit.Text) Then
                MessageBox.Show("No se encontro el Orden/Paso de firma origen.")
                Return False
            End If

            If OrdenPasoDestinoComboBoxEdit.Properties.Items.Count = 0 Then
                MessageBox.Show("No se encontraron Orden/Pasos de firma anteriores.")
                Return False
            End If

            If OrdenPasoDestinoComboBoxEdit.SelectedIndex = -1 Then
                MessageBox.Show("No se selecciono un Orden/Paso de firma de destino.")
                Return False
            End If

            If String.IsNullOrWhiteSpace(MotivoDevolucionMemoEdit.Text) Then
                MessageBox.Show("No se declaro el motivo de la devolución.")
                Return False
            End If


        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Dim dtWorkFlowSteps As DataTable
    ''' <summary>
    ''' Reloads the cycle's step help table into dtWorkFlowSteps and replaces any earlier contents.
    ''' </summary>
    Public Sub CargadtWorkFlowSteps()
        Dim bal As New BusinessLayer.InternalBooks.CLS_PasosFlujoDeTrabajoBAL
        Me.dtWorkFlowSteps = bal.GetSimpleHelpTable(Me.m_CicloDeFirmas.Id)
    End Sub

    Dim nRow As DataRow()

    Private Sub xEBD530010_Load(sender As Object, e As EventArgs) Handles Me.Load
        Text = "Devuelve Documento"
        ' Uses the same date-group-folio-user pattern that is later saved as DescripcionDevuelto,
        ' so the label previews that value.
        DescripcionLabelControl.Text = String.Format("Descripción: {0}-{1}-{2}-{3}", Now.ToShortDateString, m_ClaveGrupoFirmante, m_MatriculaInfo.NextFol, m_Usuario)
        FormNameBarStaticItem.Caption = Me.Name
        LoadData()
    End Sub

    ''' <summary>
    ''' Advances the series folio after the return has been saved.
    ''' </summary>
    Dim MatriculaBal As BusinessLayer.InternalBooks.CLS_MatriculaBAL = New BusinessLayer.InternalBooks.CLS_MatriculaBAL
    Private Sub AceptarBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AceptarBarButtonItem.ItemClick
        ' If validation fails, the form stays open so the user can correct the fields.
        If ValidaCampos() Then
            Dim bTrack As Boolean = False
            Dim strIniciales As String = String.Empty
            Dim CicloDocDevueltoDETColl As New List(Of EntityObjects.InternalBooks.CLS_CicloDocDevueltoDETInfo)
            Dim CicloDocDevueltoInfo As New EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo
            Dim CicloDocDevueltoBAL As New BusinessLayer.InternalBooks.CLS_CicloDocDevueltoBAL
            'Confirmar usuario firmante
            Dim frmpwd As New xPWC310010
            ' Cancelling the password dialog aborts without saving and leaves the form open. The
            ' confirmed user's initials, not Usuario, are recorded as Iniciales.
            If frmpwd.ShowDialog = DialogResult.OK Then
                strIniciales = frmpwd.Usuario.Iniciales
            Else
                Return
            End If

            With CicloDocDevueltoInfo
                .Iniciales = strIniciales
                .CicloId = m_CicloDeFirmas.Id
                .GrupoFirmanteId = m_GrupoFirmanteId
                .FechaDevolucion = Now()
                .MotivoDevolucion = MotivoDevolucionMemoEdit.Text
                ' The destination order is the OrdenDelPaso of the row behind the selected item.
                .OrdenPasoDestino = OrdenesPasoDestino(OrdenPasoDestinoComboBoxEdit.SelectedIndex)
                .OrdenPasoOrigen = OrdenPasoTextEdit.Tag
                .ClaveSerie = m_MatriculaInfo.Serie
                ' Every detail row also gets this folio, so all the documents returned together
                ' share one folio from the series.
                .FolioSerie = m_MatriculaInfo.NextFol
                .DescripcionDevuelto = String.Format("{0}-{1}-{2}-{3}", Now.ToShortDateString, m_ClaveGrupoFirmante, m_MatriculaInfo.NextFol, m_Usuario)
            End With

            'Recorrer los documentos para devolver y armar la colección de detalles del ciclo firmado.
            For Each docId As Integer In m_DocIds
                Dim BitacoraBAL As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora
                BitacoraBAL.PushBitacora(gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.Warning, String.Format("Intento de devolución del documento [{0}] por el usuario [{1}]{2}.", docId, m_Usuario, If(m_GrupoFirmanteId > 0, String.Format(", grupofirmanteId [{0}]", m_GrupoFirmanteId), "")))

                Dim CicloDocDevueltoDetInfo As New EntityObjects.InternalBooks.CLS_CicloDocDevueltoDETInfo
                With CicloDocDevueltoDetInfo
                    .IdDocto = docId
                    .BookNumId = m_CicloDeFirmas.BookId
                    .Cancelado = 0
                    .FolioSerieDevuelto = m_MatriculaInfo.NextFol
                End With

                CicloDocDevueltoDETColl.Add(CicloDocDevueltoDetInfo)
                ' bTrack stays False only when DocIds is empty. In that case nothing is saved and
                ' the failure message is shown.
                bTrack = True
            Next

            CicloDocDevueltoInfo.Detalle = CicloDocDevueltoDETColl
            If bTrack Then
                ' The save comes first and the folio is advanced only after it, so the saved
                ' record carries the NextFol value that was read when the record was built.
                CicloDocDevueltoBAL.Save(CicloDocDevueltoInfo)

                'Actualizar
                MatriculaBal.UpdateFol(m_MatriculaInfo.Serie)

                ' A single document is named by its id, and several are reported together. Both
                ' messages show the destination step key taken from the combo text.
                MessageBox.Show(If(m_DocIds.Length > 1, String.Format("Los documentos se devolvieron. al paso [{0}].", OrdenPasoDestinoComboBoxEdit.Text), String.Format("El documento [{0}] se devolvió al paso [{1}].", m_DocIds(0), OrdenPasoDestinoComboBoxEdit.Text)), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)

                'Si el ciclo de firmas tiene un reporte asignado, sacar
                If Not IsDBNull(m_CicloDeFirmas.ReporteDevolucion) AndAlso m_CicloDeFirmas.ReporteDevolucion > 0 Then
                    If MessageBox.Show("¿Desea visualizar el reporte de la devolución?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                        Dim report = ReportBAL.GetReport(m_CicloDeFirmas.ReporteDevolucion)
                        Dim reportQuestions = ReportBAL.GetReportVariables(m_CicloDeFirmas.ReporteDevolucion)
                        Dim ReportForm As New CLS_Report

                        Dim values As New ArrayList
                        If Not String.IsNullOrWhiteSpace(CicloDocDevueltoInfo.DescripcionDevuelto) Then
                            ' The report runs only when it expects exactly one variable, and the
                            ' return description is passed as that variable. Any other count, a
                            ' blank description or a failed run shows the same notice.
                            If reportQuestions IsNot Nothing AndAlso reportQuestions.Count = 1 Then
                                values.Add(CicloDocDevueltoInfo.DescripcionDevuelto)
                                Try
                                    ReportForm.PerformReport(report.Id, values, 0)  ' no session: the third argument is the session id (the sources passed enumReportSourceType.ReportDesign, which no code defines)
                                Catch ex As Exception
                                    MessageBox.Show("El reporte debe esperar el valor de la descripcuón del lote.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End Try

                            Else
                                MessageBox.Show("El reporte debe esperar el valor de la descripcuón del lote.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Else
                            MessageBox.Show("El reporte debe esperar el valor de la descripcuón del lote.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            Else
                MessageBox.Show("El proceso de devolución no termino correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Reached only after validation and password confirmation succeed, so the form closes
            ' whether or not the save branch ran.
            Me.Close()
        End If
    End Sub
End Class
