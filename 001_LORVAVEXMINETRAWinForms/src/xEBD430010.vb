' Lets the current user open reports on one signature cycle: general signatures, signatures still
' to make, signatures already made and signature history. The caller sets CicloDeFirmasInfo,
' CicloId and CicloName before the form loads. Load then reads the user's permissions from
' CLS_CicloDeFirmasBAL, hides the buttons the user may not use and shrinks the form to match.
' Apart from the general report, each button handler looks up the user's workflow steps or signing
' groups for the cycle. With one match it goes straight to the report, and with several it lets
' the user pick in xEBD420010, whose choice ejecutaSubset turns into a subset and a report. Every
' handler does nothing while bEnableEvents is False, clears the flag while it works and sets it
' back in Finally.
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Public Class xEBD430010

#Region " Miembros "

	''' <summary>
	''' Size captured at Load. FormHeight then holds the running height as permission checks remove
	''' buttons one by one.
	''' </summary>
	Private FormWidth As Integer
	Private FormHeight As Integer

    ''' <summary>
    ''' Cycle the reports are built for. Every button handler skips all work while this is Nothing.
    ''' </summary>
    Private m_CicloDeFirmasInfo As CLS_CicloDeFirmasInfo
    ''' <summary>
    ''' Cycle key used by the general, pending and done handlers and by ejecutaSubset. The history
    ''' handler reads m_CicloDeFirmasInfo.Id instead, so both values need to name the same cycle for
    ''' its selected-group path to match its lookup.
    ''' </summary>
    Private m_CicloId As Integer
    ''' <summary>
    ''' Used only in the group caption at Load, so it has to be assigned before the form is shown.
    ''' </summary>
    Private m_CicloName As String

#End Region

#Region " Propiedades "

    Public Property CicloDeFirmasInfo() As CLS_CicloDeFirmasInfo
        Get
            Return m_CicloDeFirmasInfo
        End Get
        Set(ByVal value As CLS_CicloDeFirmasInfo)
            m_CicloDeFirmasInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Has to be above zero for the general, pending and done reports to run at all. A value of
    ''' zero or less makes those buttons silently do nothing.
    ''' </summary>
    Public Property CicloId() As Integer
        Get
            Return m_CicloId
        End Get
        Set(ByVal value As Integer)
            m_CicloId = value
        End Set
    End Property

    Public Property CicloName() As String
        Get
            Return m_CicloName
        End Get
        Set(ByVal value As String)
            m_CicloName = value
        End Set
    End Property

#End Region

#Region " Metodos Privados "

    ''' <summary>
    ''' Reads the designer size first, so that each hidden button can be subtracted from it.
    ''' Permissions come back as indexed flags: index 0 maps to LayoutControlItem3, 1 to
    ''' LayoutControlItem2, 2 to LayoutControlItem1 and 3 to LayoutControlItem4. A Nothing result
    ''' leaves every button visible. Any exception is caught with nothing shown, and the form keeps
    ''' whatever setup was done before it.
    ''' </summary>
    Private Sub xEBD430010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            FormWidth = Me.Size.Width
            FormHeight = Me.Size.Height

            Me.Text = "Ciclo de Firmas"
            FormNameBarStaticItem.Caption = Me.Name
            UserNameBarStaticItem.Caption = PROCNASA.GLOBAL.gUsuario.Nombre
            GroupControl1.Text = String.Format("Ciclo Firma: {0}", m_CicloName)

            Dim objCiclo As New CLS_CicloDeFirmasBAL
            Dim arrPermisos As CLS_PERMISOS

            ' Takes no cycle argument here. The result is read by index 0 to 3, and only when it
            ' is not Nothing.
            arrPermisos = objCiclo.GetUserPermissionsOverCicloFirma
            ' The four checks are independent, so any mix works. For example, flags False, True,
            ' False, True hide two items and lower FormHeight by 90.
            If Not arrPermisos Is Nothing Then
                If arrPermisos(0) = False Then
                    'No puede ver las firmas de los documentos del ciclo de firmas
                    Me.LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    ' Each hidden button shrinks the height by 45, and the reductions add up. From
                    ' a client height of 498, hiding two buttons leaves a client height of 408,
                    ' and hiding all four leaves 318.
                    FormHeight -= 45
                    Me.Size = New Size(FormWidth, FormHeight)
                End If
                If arrPermisos(1) = False Then
                    'No puede llenar las firmas del ciclo de firmas
                    Me.LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    FormHeight -= 45
                    Me.Size = New Size(FormWidth, FormHeight)
                End If
                If arrPermisos(2) = False Then
                    'No puede ver los documentos firmados
                    Me.LayoutControlItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    FormHeight -= 45
                    Me.Size = New Size(FormWidth, FormHeight)
                End If
                If arrPermisos(3) = False Then
                    'No puede tener el historial de Firmas del ciclo 
                    Me.LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    FormHeight -= 45
                    Me.Size = New Size(FormWidth, FormHeight)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' General report. It needs a cycle object and a positive m_CicloId, builds a subset with
    ''' CicloSubSetGen and opens it through PerformSubSetFirma with type 1 and group 0. There is no
    ''' group lookup or selection on this path. A click that arrives while bEnableEvents is False is
    ''' ignored.
    ''' </summary>
    Private Sub FirmasGeneralesWF_Click(sender As Object, e As EventArgs) Handles FirmasGeneralesWF.Click
        If bEnableEvents Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte de firmas generales...")

            Try

                Dim objCiclo As New CLS_CicloDeFirmasBAL
                Dim SubSetId As Integer

                If Not m_CicloDeFirmasInfo Is Nothing Then
                    If m_CicloId > 0 Then
                        ' The subset id returned here is the only link between building the subset
                        ' and showing it.
                        SubSetId = objCiclo.CicloSubSetGen(m_CicloDeFirmasInfo)
                        Dim objSubSetBAL As New eBOOK.CLS_Subset()
                        objSubSetBAL.PerformSubSetFirma(SubSetId, 0, False, 1, m_CicloDeFirmasInfo, 0, False)
                    End If
                End If

            Catch ex As Exception
                ' Errors from building or opening the report are shown to the user. Finally still
                ' clears the status text and restores bEnableEvents, so the buttons keep working
                ' after a failure.
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Report of signatures still to make (type 3). The cycle type picks the query: workflow cycles
    ''' list the user's steps, and other cycles list the user's signing groups, both looked up by
    ''' the user's initials and m_CicloId. The row count then decides the path. Nothing or 0 rows
    ''' shows a message and stops, 1 row runs the report for that row's GrupoId, and 2 or more rows
    ''' open the selection form.
    ''' </summary>
    Private Sub FirmasPorRealizarWF_Click(sender As Object, e As EventArgs) Handles FirmasPorRealizarWF.Click
        If bEnableEvents Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte de firmas por realizar...")

            Try

                Dim dtWorkFlowSteps As DataTable = Nothing
                Dim esPasoFlujoDeTrabajo As Boolean = False
                Dim manyGrupos As Boolean = False
                Dim strMessage As String = String.Empty
                Dim objCiclo As New CLS_CicloDeFirmasBAL
                Dim SubSetId As Integer

                If Not m_CicloDeFirmasInfo Is Nothing Then
                    If m_CicloId > 0 Then

                        ' esPasoFlujoDeTrabajo only changes the selection form's caption. The
                        ' report that follows is chosen the same way for both cycle types.
                        If m_CicloDeFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                            esPasoFlujoDeTrabajo = True

                            'Query for paso de flujo de trabajo del ciclo de firmas
                            Dim WFSBAL As New CLS_PasosFlujoDeTrabajoBAL
                            dtWorkFlowSteps = WFSBAL.GetWorkFlowStep(PROCNASA.GLOBAL.gUsuario.Iniciales, m_CicloId)
                            If Not dtWorkFlowSteps Is Nothing Then
                                ' manyGrupos becomes True exactly when there are at least two
                                ' rows. For example, 3 rows give True and 1 row gives False.
                                If Not dtWorkFlowSteps.Rows.Count <= 1 Then
                                    'Hay mas de un resultado
                                    manyGrupos = True
                                End If
                            End If

                            ' A table that is Nothing or empty is treated as not belonging to any
                            ' step, and sets the message.
                            If dtWorkFlowSteps Is Nothing OrElse dtWorkFlowSteps.Rows.Count = 0 Then
                                'No puede llenar las firmas del ciclo de firmas
                                strMessage = String.Format("Se ha detectado que el usuario [{0}] no pertenece a ningún paso del flujo de trabajo del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        Else
                            'Query for grupos de firma del ciclo de firmas
                            Dim WFSBAL As New CLS_PasosFlujoDeTrabajoBAL
                            dtWorkFlowSteps = WFSBAL.GetGruposUsuario(PROCNASA.GLOBAL.gUsuario.Iniciales, m_CicloId)
                            If Not dtWorkFlowSteps Is Nothing Then
                                If Not dtWorkFlowSteps.Rows.Count <= 1 Then
                                    'Hay mas de un resultado
                                    manyGrupos = True
                                End If
                            End If

                            If dtWorkFlowSteps Is Nothing OrElse dtWorkFlowSteps.Rows.Count = 0 Then
                                'No puede llenar las firmas del ciclo de firmas
                                strMessage = String.Format("Se ha detectado que el usuario [{0}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        End If

                        ' A user in three groups gets 3 rows and reaches the selection form. A
                        ' user in one group gets 1 row and falls to the else branch below.
                        If dtWorkFlowSteps IsNot Nothing AndAlso dtWorkFlowSteps.Rows.Count > 1 AndAlso manyGrupos Then
                            'Mostrar un menu para permitir el usuario que seleccione la firma del grupo que desea visualizar.
                            If Not String.IsNullOrWhiteSpace(strMessage) Then
                                MessageBox.Show(strMessage, "Información", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            End If

                            ' The form is shown modally and read only after ShowDialog returns. It
                            ' receives the cycle, the user's initials, the rows found and the
                            ' report type, and its selection decides which group's report runs. A
                            ' selection of 0 or less, for example closing without choosing, runs
                            ' no report.
                            With New xEBD420010()
                                .Text = If(esPasoFlujoDeTrabajo, "Selección de Paso", "Selección de Grupo")
                                .CicloDeFirmas = m_CicloDeFirmasInfo
                                .Iniciales = PROCNASA.GLOBAL.gUsuario.Iniciales
                                .CicloId = m_CicloId
                                .dtWFS = dtWorkFlowSteps

                                'Tipo de firmas
                                'Firmas Realizadas --> 2
                                'Firmas Por Realizar --> 3
                                'Historial de Firmas --> 4
                                .TipoFirma = 3

                                'Tipo de ciclo
                                'CicloFlujoDeTrabajo --> 2
                                .TipoCiclo = m_CicloDeFirmasInfo.TipodeCiclo

                                .ShowDialog()
                                If .m_IdGrupoSelect > 0 Then
                                    ' Runs while bEnableEvents is still False. ejecutaSubset shows
                                    ' its own errors in a message box, so they never reach this
                                    ' handler's Catch.
                                    ejecutaSubset(.TipoFirma, .m_IdGrupoSelect)
                                End If
                                .Dispose()
                            End With
                        Else
                            ' A non-empty message means no table or an empty table was returned, so the report is
                            ' skipped. Otherwise the GrupoId of the first row chooses the group.
                            If strMessage IsNot Nothing AndAlso strMessage.Length > 0 Then
                                MessageBox.Show(strMessage, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                ' On this path the cycle object itself goes to CicloSubSetxR,
                                ' while ejecutaSubset passes the entity reloaded through
                                ' GetEntityObject(m_CicloId).
                                SubSetId = objCiclo.CicloSubSetxR(m_CicloDeFirmasInfo, dtWorkFlowSteps(0).Item("GrupoId"))
                                Dim objSubSetBAL As New eBOOK.CLS_Subset()
                                ' The GrupoId used to build the subset is passed to the report as
                                ' well, together with type 3.
                                objSubSetBAL.PerformSubSetFirma(SubSetId, 0, True, 3, m_CicloDeFirmasInfo, dtWorkFlowSteps(0).Item("GrupoId"), True)
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Report of signatures already made (type 2). It uses the same lookup and row-count rules as
    ''' the pending report; only the subset builder and report type differ.
    ''' </summary>
    Private Sub FirmasRealizadasWF_Click(sender As Object, e As EventArgs) Handles FirmasRealizadasWF.Click
        If bEnableEvents Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte de firmas realizadas...")

            Try

                Dim dtWorkFlowSteps As DataTable = Nothing
                Dim esPasoFlujoDeTrabajo As Boolean = False
                Dim manyGrupos As Boolean = False
                Dim strMessage As String = String.Empty
                Dim objCiclo As New CLS_CicloDeFirmasBAL
                Dim SubSetId As Integer

                If Not m_CicloDeFirmasInfo Is Nothing Then
                    If m_CicloId > 0 Then

                        If m_CicloDeFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                            esPasoFlujoDeTrabajo = True

                            'Query for paso de flujo de trabajo del ciclo de firmas
                            Dim WFSBAL As New CLS_PasosFlujoDeTrabajoBAL
                            dtWorkFlowSteps = WFSBAL.GetWorkFlowStep(PROCNASA.GLOBAL.gUsuario.Iniciales, m_CicloId)
                            If Not dtWorkFlowSteps Is Nothing Then
                                If Not dtWorkFlowSteps.Rows.Count <= 1 Then
                                    'Hay mas de un resultado
                                    manyGrupos = True
                                End If
                            End If

                            If dtWorkFlowSteps Is Nothing OrElse dtWorkFlowSteps.Rows.Count = 0 Then
                                'No puede llenar las firmas del ciclo de firmas
                                strMessage = String.Format("Se ha detectado que el usuario [{0}] no pertenece a ningún paso del flujo de trabajo del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        Else
                            'Query for grupos de firma del ciclo de firmas
                            Dim WFSBAL As New CLS_PasosFlujoDeTrabajoBAL
                            dtWorkFlowSteps = WFSBAL.GetGruposUsuario(PROCNASA.GLOBAL.gUsuario.Iniciales, m_CicloId)
                            If Not dtWorkFlowSteps Is Nothing Then
                                If Not dtWorkFlowSteps.Rows.Count <= 1 Then
                                    'Hay mas de un resultado
                                    manyGrupos = True
                                End If
                            End If

                            If dtWorkFlowSteps Is Nothing OrElse dtWorkFlowSteps.Rows.Count = 0 Then
                                'No puede llenar las firmas del ciclo de firmas
                                strMessage = String.Format("Se ha detectado que el usuario [{0}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        End If

                        If dtWorkFlowSteps IsNot Nothing AndAlso dtWorkFlowSteps.Rows.Count > 1 AndAlso manyGrupos Then
                            'Mostrar un menu para permitir el usuario que seleccione la firma del grupo que desea visualizar.
                            If Not String.IsNullOrWhiteSpace(strMessage) Then
                                MessageBox.Show(strMessage, "Información", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            End If

                            With New xEBD420010()
                                .Text = If(esPasoFlujoDeTrabajo, "Selección de Paso", "Selección de Grupo")
                                .CicloDeFirmas = m_CicloDeFirmasInfo
                                .Iniciales = PROCNASA.GLOBAL.gUsuario.Iniciales
                                .CicloId = m_CicloId
                                .dtWFS = dtWorkFlowSteps

                                'Tipo de firmas
                                'Firmas Realizadas --> 2
                                'Firmas Por Realizar --> 3
                                'Historial de Firmas --> 4
                                .TipoFirma = 2

                                'Tipo de ciclo
                                'CicloFlujoDeTrabajo --> 2
                                .TipoCiclo = m_CicloDeFirmasInfo.TipodeCiclo

                                .ShowDialog()
                                If .m_IdGrupoSelect > 0 Then
                                    ejecutaSubset(.TipoFirma, .m_IdGrupoSelect)
                                End If
                                .Dispose()
                            End With
                        Else
                            If strMessage IsNot Nothing AndAlso strMessage.Length > 0 Then
                                MessageBox.Show(strMessage, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                ' For a single row, the subset is built with group 0 from the
                                ' reloaded entity, yet the row's GrupoId is still passed to
                                ' PerformSubSetFirma.
                                SubSetId = objCiclo.CicloSubSetR(objCiclo.GetEntityObject(m_CicloId), 0)
                                Dim objSubSetBAL As New eBOOK.CLS_Subset()
                                objSubSetBAL.PerformSubSetFirma(SubSetId, 0, True, 2, m_CicloDeFirmasInfo, dtWorkFlowSteps(0).Item("GrupoId"), True)
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' History report (type 4). Unlike the other handlers, it checks and queries with
    ''' m_CicloDeFirmasInfo.Id rather than m_CicloId, and hands that Id to the selection form. The
    ''' group chosen there is then run by ejecutaSubset, which reloads the cycle by m_CicloId.
    ''' </summary>
    Private Sub HistorialFirmasWF_Click(sender As Object, e As EventArgs) Handles HistorialFirmasWF.Click
        If bEnableEvents Then
            bEnableEvents = False
            SetProgramMessage("Creando reporte Historial de firmas...")

            Try

                Dim dtWorkFlowSteps As DataTable = Nothing
                Dim esPasoFlujoDeTrabajo As Boolean = False
                Dim manyGrupos As Boolean = False
                Dim strMessage As String = String.Empty
                Dim objCiclo As New CLS_CicloDeFirmasBAL
                Dim SubSetId As Integer

                If Not m_CicloDeFirmasInfo Is Nothing Then
                    If m_CicloDeFirmasInfo.Id > 0 Then

                        If m_CicloDeFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                            esPasoFlujoDeTrabajo = True

                            'Query for paso de flujo de trabajo del ciclo de firmas
                            Dim WFSBAL As New CLS_PasosFlujoDeTrabajoBAL
                            dtWorkFlowSteps = WFSBAL.GetWorkFlowStep(PROCNASA.GLOBAL.gUsuario.Iniciales, m_CicloDeFirmasInfo.Id)
                            If Not dtWorkFlowSteps Is Nothing Then
                                If Not dtWorkFlowSteps.Rows.Count <= 1 Then
                                    'Hay mas de un resultado
                                    manyGrupos = True
                                End If
                            End If

                            If dtWorkFlowSteps Is Nothing OrElse dtWorkFlowSteps.Rows.Count = 0 Then
                                'No puede llenar las firmas del ciclo de firmas
                                strMessage = String.Format("Se ha detectado que el usuario [{0}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        Else
                            'Query for grupos de firma del ciclo de firmas
                            Dim WFSBAL As New CLS_PasosFlujoDeTrabajoBAL
                            dtWorkFlowSteps = WFSBAL.GetGruposUsuario(PROCNASA.GLOBAL.gUsuario.Iniciales, m_CicloDeFirmasInfo.Id)
                            If Not dtWorkFlowSteps Is Nothing Then
                                If Not dtWorkFlowSteps.Rows.Count <= 1 Then
                                    'Hay mas de un resultado
                                    manyGrupos = True
                                End If
                            End If

                            If dtWorkFlowSteps Is Nothing OrElse dtWorkFlowSteps.Rows.Count = 0 Then
                                'No puede llenar las firmas del ciclo de firmas
                                strMessage = String.Format("Se ha detectado que el usuario [{0}] no pertenece a nungún grupo firmante del ciclo de firmas seleccionado!!", PROCNASA.GLOBAL.gUsuario.Nombre)
                            End If
                        End If

                        If dtWorkFlowSteps IsNot Nothing AndAlso dtWorkFlowSteps.Rows.Count > 1 AndAlso manyGrupos Then
                            'Mostrar un menu para permitir el usuario que seleccione la firma del grupo que desea visualizar.
                            If Not String.IsNullOrWhiteSpace(strMessage) Then
                                MessageBox.Show(strMessage, "Información", MessageBoxButtons.OK, MessageBoxIcon.Question)
                            End If

                            With New xEBD420010()
                                .Text = If(esPasoFlujoDeTrabajo, "Selección de Paso", "Selección de Grupo")
                                .CicloDeFirmas = m_CicloDeFirmasInfo
                                .Iniciales = PROCNASA.GLOBAL.gUsuario.Iniciales
                                .CicloId = m_CicloDeFirmasInfo.Id
                                .dtWFS = dtWorkFlowSteps

                                'Tipo de firmas
                                'Firmas Realizadas --> 2
                                'Firmas Por Realizar --> 3
                                'Historial de Firmas --> 4
                                .TipoFirma = 4

                                'Tipo de ciclo
                                'CicloFlujoDeTrabajo --> 2
                                .TipoCiclo = m_CicloDeFirmasInfo.TipodeCiclo

                                .ShowDialog()
                                If .m_IdGrupoSelect > 0 Then
                                    ejecutaSubset(.TipoFirma, .m_IdGrupoSelect)
                                End If
                                .Dispose()
                            End With
                        Else
                            If strMessage IsNot Nothing AndAlso strMessage.Length > 0 Then
                                MessageBox.Show(strMessage, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                ' The single-row path builds the history subset with group 0 from
                                ' the cycle object. It calls PerformSubSetFirma with the third
                                ' argument False, while the selected-group path in ejecutaSubset
                                ' passes True.
                                SubSetId = objCiclo.HistorialFirmasSubSet(m_CicloDeFirmasInfo, 0)
                                Dim objSubSetBAL As New eBOOK.CLS_Subset()
                                objSubSetBAL.PerformSubSetFirma(SubSetId, 0, False, 4, m_CicloDeFirmasInfo, dtWorkFlowSteps(0).Item("GrupoId"), True)
                            End If
                        End If
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Builds and opens the report for a group chosen in xEBD420010, using the same TipoFirma codes
    ''' as the handlers. Code 2 uses CicloSubSetR, 3 uses CicloSubSetxR and 4 uses
    ''' HistorialFirmasSubSet. Each one is given the entity reloaded from m_CicloId and the chosen
    ''' group, then passes that group on to PerformSubSetFirma. Errors are shown and not rethrown,
    ''' so the calling handler carries on to its Finally.
    ''' </summary>
    Public Sub ejecutaSubset(m_TipoFirma As Integer, GrupoIdSelect As Integer)
        Try
            Dim objCiclo As New CLS_CicloDeFirmasBAL
            Dim objSubSet As New eBOOK.CLS_Subset
            Dim SubSetId As Integer

            Select Case m_TipoFirma
                ' Code 1 is matched but runs nothing, and codes outside 1 to 4 match no case.
                ' Either way the call ends with no report and no message.
                Case 1
                Case 2
                    ' Example: choosing group 7 in a done-signatures selection calls
                    ' CicloSubSetR(entity, 7) and opens the resulting subset with group 7 and type
                    ' 2.
                    SubSetId = objCiclo.CicloSubSetR(objCiclo.GetEntityObject(m_CicloId), GrupoIdSelect)
                    objSubSet.PerformSubSetFirma(SubSetId, 0, True, 2, m_CicloDeFirmasInfo, GrupoIdSelect, True)
                Case 3
                    SubSetId = objCiclo.CicloSubSetxR(objCiclo.GetEntityObject(m_CicloId), GrupoIdSelect)
                    objSubSet.PerformSubSetFirma(SubSetId, 0, True, 3, m_CicloDeFirmasInfo, GrupoIdSelect, True)
                Case 4
                    ' History follows the same pattern as the other codes. Its subset is keyed by
                    ' the selected group, unlike the single-row history path, which builds it with
                    ' group 0.
                    SubSetId = objCiclo.HistorialFirmasSubSet(objCiclo.GetEntityObject(m_CicloId), GrupoIdSelect)
                    objSubSet.PerformSubSetFirma(SubSetId, 0, True, 4, m_CicloDeFirmasInfo, GrupoIdSelect, True)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

End Class
