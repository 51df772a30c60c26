' Runs one of three month-end operations on an accounting system: reopening an earlier period
' ("APERTURA"), rebuilding opening balances ("RECALCULO") or closing the process month ("CIERRE").
' The caller chooses the operation through TipoDeProceso and supplies AccountingSystemInfo before
' the form loads. Load reads the current process month and year, fills the two combos, locks them
' according to the operation, and stops if other users of the same capture are connected. The
' button click, or Load itself in silent mode, validates the choice and calls Save. Only a
' successful click run continues into the consolidation routines. MesProceso, AnioProceso and
' SectionName are shared state that obtieneMesAnioProceso overwrites, and the consolidation
' routines point SectionName at other companies to read their periods.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports System.Text
Imports DevExpress
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Mask
Imports LORVAVEX.EVRERA
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports eBook.Data
Imports DevExpress.XtraReports.UI
Imports eBook.Report
Imports Microsoft.SqlServer.Management.Smo
Imports LORVAVEX.MINETRA.WinForms.eBook.Forms

Namespace eBook.Forms
Public Class xEBD220010
#Region "CONSTRUCTOR"
    ''' <summary>
    ''' ConfigInfo is replaced in Load by the general configuration. Its
    ''' lValidaConsolidado_CierreApertura flag, "S" or not, decides whether any consolidation step
    ''' runs.
    ''' </summary>
    Dim ConfigBAL As New CoreFoundation.eBook.BusinessLayer.Sinf.CLS_GeneralConfigBAL
    Dim ConfigInfo As New CoreFoundation.eBook.EntityObjects.Sinf.CLS_GeneralConfigInfo
    ''' <summary>
    ''' Created in Load. Its ProgramName is set before each ModificaMes call.
    ''' ConsolidadoAbrirMesEmpresa leaves it as "MINETRA".
    ''' </summary>
    Dim AccountingSystemBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AccountingSystemBAL

#End Region

#Region "IMPLEMENTACION"
    ''' <summary>
    ''' These start from the clock but are overwritten by obtieneMesAnioProceso. They keep the clock
    ''' values only when no project-variable row, or only a null value, is found.
    ''' </summary>
    Private MesProceso As Integer = Now.Month
    Private AnioProceso As Integer = Now.Year
    ''' <summary>
    ''' Together with the variable name, these are the key used to find the process month and year
    ''' rows in the project variables. The consolidation routines temporarily set SectionName to
    ''' another company's key.
    ''' </summary>
    Public ProgramName As String = "Polizas"
    Public SectionName As String = "Polizas"
#End Region

#Region "ATRIBUTOS"
    ''' <summary>
    ''' Set to False only when a consolidator's close is refused because one of its member companies
    ''' is not yet past the period. Nothing in this class reads it back.
    ''' </summary>
    Public lContinuarCierreEFcompleto As Boolean = True
#End Region

#Region "PROPIEDADES"
    ''' <summary>
    ''' Must be set before Load. Load accepts only "APERTURA", "RECALCULO" or "CIERRE", and closes
    ''' the form for any other value.
    ''' </summary>
    Private m_TipoDeProceso As String
    Public Property TipoDeProceso() As String
        Get
            Return m_TipoDeProceso
        End Get
        Set(ByVal value As String)
            m_TipoDeProceso = value
        End Set
    End Property
    Private m_AccountingSystemInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo
    ''' <summary>
    ''' Must be set before Load. Clave, IdCapturaContable, EsEmpresaConsolidadora,
    ''' IdBalanzaComprobacion and IdBookSaldos are read from it throughout.
    ''' </summary>
    Public Property AccountingSystemInfo() As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo
        Get
            Return m_AccountingSystemInfo
        End Get
        Set(ByVal Value As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo)
            m_AccountingSystemInfo = Value
        End Set
    End Property
    Private m_prop_silencioso As Boolean = False
    ''' <summary>
    ''' When True, Load validates and saves at once without the confirmation question, and Save
    ''' skips its success message. The consolidation steps in the click handler do not run in this
    ''' mode.
    ''' </summary>
    Public Property prop_silencioso() As Boolean
        Get
            Return m_prop_silencioso
        End Get
        Set(ByVal Value As Boolean)
            m_prop_silencioso = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Order matters here. The process period must be known before the combos are positioned. The
    ''' active-user check must pass before the silent run can save. Any exception disposes and
    ''' closes the form.
    ''' </summary>
    Private Sub xEBD220010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FormNameBarStaticItem.Caption = Me.Name
        AccountingSystemBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AccountingSystemBAL
        Try
            ConfigInfo = ConfigBAL.GetEntityObject()

            ' Under VB string comparison a TipoDeProceso left as Nothing also equals "", so an
            ' unset property ends here.
            If TipoDeProceso = "" Then
                MessageBox.Show("No recíbi tipo de Proceso de Cierre", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Dispose()
                Me.Close()
                Exit Sub
            End If

            ' Loads MesProceso and AnioProceso for ProgramName "Polizas" and SectionName "Polizas"
            ' before they are used to preselect the combos.
            Me.obtieneMesAnioProceso()

            '****Cargo los Años y Meses
            Dim bla As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AniosBAL
            Dim AniosTable As DataTable = bla.GetSimpleHelpTable()

            Dim blm As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_MesesBAL
            Dim MesesTable As DataTable = blm.GetSimpleHelpTable()

            AnioCmb.DataSource = AniosTable
            AnioCmb.DisplayMember = "NumeroAnio"
            AnioCmb.ValueMember = "NumeroAnio"
            ' The year combo is positioned by its text. The month is positioned by index, so
            ' process month 3 selects the third row of the months table.
            AnioCmb.Text = AnioProceso

            MesCmb.DataSource = MesesTable
            MesCmb.DisplayMember = "NombreMes"
            MesCmb.ValueMember = "NumeroMes"

            ' APERTURA leaves both combos editable. RECALCULO locks only the year. CIERRE locks
            ' both, so a close always acts on the current process month.
            Select Case TipoDeProceso
                Case "APERTURA"
                    AnioCmb.Enabled = True
                    MesCmb.SelectedIndex = (MesProceso - 1)
                    btnProcess.Caption = "Re-Abrir Mes"
                Case "RECALCULO"
                    AnioCmb.Enabled = False
                    MesCmb.SelectedIndex = (MesProceso - 1)
                    btnProcess.Caption = "ReCalcular"
                Case "CIERRE"
                    AnioCmb.Enabled = False
                    MesCmb.SelectedIndex = (MesProceso - 1)
                    btnProcess.Caption = "Cierre Mes"
                    MesCmb.Enabled = False
                Case Else
                    MessageBox.Show("Parámetro de Tipo de Proceso de Cierre no encontrado.")
                    Me.Dispose()
                    Me.Close()
                    Exit Sub
            End Select

            'Validar Usuarios Conectados
            ' False: other users of this system are connected and the form is closing, so nothing runs.
            If Not Me.LoadActiveUsers() Then Exit Sub

            '**  Proceso Silencioso
            If m_prop_silencioso Then
                ' In silent mode a failed validation only shows a message and leaves the form
                ' open. A passing one goes straight to Save, which disposes the form on success.
                Dim r_boo_val As Boolean = Me.validaForm()
                If r_boo_val = False Then
                    MessageBox.Show("Validación: No se ejecutó Cierre Mensual SINF.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    Me.Save()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("frmCierres_Load: " & ex.Message)
            Me.Dispose()
            Me.Close()
        End Try


    End Sub

    ''' <summary>
    ''' The path is: validate, show the confirmation text for the operation, Save, and then, only if
    ''' Save disposed the form, the consolidation follow-up. Closing sends this company's data
    ''' through an external run; reopening pulls the consolidators back.
    ''' </summary>
    Private Sub btnProcess_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnProcess.ItemClick

        Try
            Dim lBoo_val As Boolean = Me.validaForm()
            If lBoo_val = False Then
                MessageBox.Show("No se ejecutó ningún proceso.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim lstr_mensaje As String = ""
            ' The question text comes from obtieneMensaje. Load has already rejected any other
            ' TipoDeProceso, so the text is never Nothing here.
            lstr_mensaje = Me.obtieneMensaje()

            'Preguntar si desea hacer el proceso 
            Dim result As DialogResult = MessageBox.Show(lstr_mensaje, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then

                Me.Save()
                ' Save disposes the form only when the process went through; a process it stopped
                ' leaves the form open, and the consolidation has nothing to follow.
                If Not Me.IsDisposed Then Exit Sub

                '**Si existe la variable de configuración para validar marcar cierre en consolidado: 
                If ConfigInfo.lValidaConsolidado_CierreApertura = "S" Then

                    '*******Sólo si es Cierre
                    'Si NO Es Empresa Consolidadora:
                    If TipoDeProceso = "CIERRE" And AccountingSystemInfo.EsEmpresaConsolidadora = "N" Then

                        '****Guardar la fecha y tipo de proceso en la Empresa consolidada:
                        'Si existe el book de empresas a consolidar
                        Dim lEmpresasConsolidaBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                        Dim lEmpresasConsolidaBookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                        lEmpresasConsolidaBookInfo = lEmpresasConsolidaBook.GetBook("EmpresasConsolida")

                        '**Enviar información al consolidado
                        If Not lEmpresasConsolidaBookInfo Is Nothing Then
                            ' This runs only for a non-consolidating company and only when the
                            ' EmpresasConsolida book exists. It blocks until the external process
                            ' ends.
                            Me.ConsolidadoEnviarInformacion()
                        End If
                    End If
                End If

                '*******Sólo si es APERTURA. Si NO Es Empresa Consolidadora:
                If ConfigInfo.lValidaConsolidado_CierreApertura = "S" Then
                    ' A reopened member company may leave its consolidators in a later period than
                    ' its own. ConsolidadoAbrirMesEmpresa moves them back to the earliest member
                    ' period.
                    If TipoDeProceso = "APERTURA" And AccountingSystemInfo.EsEmpresaConsolidadora = "N" Then
                        MessageBox.Show("Se revisará en que periodo ReAbrir, el Consolidado de esta Empresa.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Me.ConsolidadoAbrirMesEmpresa()

                    End If
                End If

            Else

                MessageBox.Show("No se ejecutó ningún proceso.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub

            End If

        Catch ex As Exception
            MessageBox.Show("btnProcess_ItemClick: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Each operation changes the stored process period in its own way. The success path then
    ''' updates the process-month alert, shows success and disposes the form, and the click handler
    ''' reads that disposal as success. Every Exit Sub inside the Try still passes through Finally,
    ''' so the wait cursor is always restored.
    ''' </summary>
    Private Sub Save()
        Me.Cursor = Cursors.WaitCursor

        Dim frmAsientosCta As xEBD340010
        Dim frmAsientosResults As DialogResult
        Dim lstr_CuentaResultado As String = String.Empty

        Try
            Select Case TipoDeProceso
                Case "APERTURA"
                    AccountingSystemBAL.ProgramName = ProgramName
                    ' The month is written with the current process year. The year is written
                    ' separately from the year combo. For example, a process period of month 5 in
                    ' year Y with month 11 and year Y-1 selected stores month 11 first, then year
                    ' Y-1.
                    AccountingSystemBAL.ModificaMes(AccountingSystemInfo.Clave, AnioProceso, CType(MesCmb.SelectedValue, Integer))
                    AccountingSystemBAL.ModificaAnio(AccountingSystemInfo.Clave, CType(AnioCmb.SelectedValue, Integer))
                Case "RECALCULO"
                    ' Start and end are the same month, so exactly one month of opening balances
                    ' is rebuilt.
                    If Not RecalculaSaldo(CType(MesCmb.SelectedValue, Integer), CType(MesCmb.SelectedValue, Integer)) Then Exit Sub
                Case "CIERRE"
                    'Validar facturas de folios sin contabilizar.
                    Dim otbk_facturas_x_contabilizar As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                    ' The invoice check runs only when the "eFact_Folios" book exists. Without it
                    ' the close goes straight on to the consolidation check.
                    otbk_facturas_x_contabilizar = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook("eFact_Folios")
                    If otbk_facturas_x_contabilizar IsNot Nothing Then
                        Dim dt_facturas_XContabilizar As DataTable
                        ' Any unposted invoice dated in the process month blocks the close. They
                        ' are all listed in one dialog, one line per series, folio and RFC.
                        dt_facturas_XContabilizar = Me.VerifyInvoices2Accounting(otbk_facturas_x_contabilizar.HeaderTableName)
                        ' Nothing: the invoices could not be read and the error has been shown.
                        If dt_facturas_XContabilizar Is Nothing Then Exit Sub
                        If Not dt_facturas_XContabilizar Is Nothing Then
                            If dt_facturas_XContabilizar.Rows.Count > 0 Then

                                '***Desplegar facturas x contabilizar:
                                MessageBox.Show("No se puede realizar el Cierre, existen Facturas pendientes de Contabilizar de @Facturak a CxC; se listarán a continuación.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Dim msje As String = ""
                                For Each dr As DataRow In dt_facturas_XContabilizar.Rows
                                    msje += "Serie: " + dr("FolioSerie").ToString().Trim + " Folio: " + dr("FolioNumber").ToString().Trim + " RFC: " + dr("RFC").ToString().Trim + vbCrLf
                                Next
                                Dim frmResultValidacion As New frmCierreValidacResult
                                frmResultValidacion.msjeValidacion = msje
                                frmResultValidacion.ShowDialog()

                                'se sale del proceso de cierre:
                                Exit Sub
                            End If
                        End If
                    End If

                    '**Si existe la variable de configuración para validar marcar cierre en consolidado: 
                    If ConfigInfo.lValidaConsolidado_CierreApertura = "S" Then

                        '*******Sólo si es Cierre
                        'Si Es Empresa Consolidadora:
                        If TipoDeProceso = "CIERRE" And AccountingSystemInfo.EsEmpresaConsolidadora = "S" Then
                            '****Guardar la fecha y tipo de proceso en la Empresa consolidada:
                            Dim r_boo_val As Boolean = Me.Consolidado_ValidaCerrarConsolidado()

                            '*** Si regresó false que avise y se salga
                            If r_boo_val = False Then
                                MessageBox.Show("Cierre del Consolidado no fué llevado a cabo.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                ' This check applies only to a consolidating company.
                                ' Consolidado_ValidaCerrarConsolidado also returns False when the
                                ' consolidation book is missing or it raised an error.
                                Me.lContinuarCierreEFcompleto = False
                                Exit Sub
                            End If
                        End If
                    End If

                    '*** Tema de Cta. Resultados para Año Fiscal Personalizado.
                    If MesProceso = 12 Then
                        ' In month 12 a result account must be chosen in xEBD340010. Cancelling
                        ' stops the close before any balance is touched. In other months
                        ' CuentaResultado stays empty.
                        frmAsientosCta = New xEBD340010
                        frmAsientosResults = frmAsientosCta.ShowDialog(Me)
                        If frmAsientosResults = DialogResult.Cancel Then
                            'No continuar con proceso
                            Exit Sub
                        End If

                        lstr_CuentaResultado = frmAsientosCta.SelectedAccount
                    End If

                    '*** Cuando es Cierre Mensual ó RECALCULO crear registros para reconstruccion de acumulados
                    If Not RecalculaSaldo(CType(MesCmb.SelectedValue, Integer), CType(MesCmb.SelectedValue, Integer), lstr_CuentaResultado) Then Exit Sub

                    '***Cambiar el mes de proceso
                    AccountingSystemBAL.ProgramName = ProgramName
                    ' In CIERRE the month combo is locked to the process month, so closing month 4
                    ' stores month 5. The year is left unchanged here.
                    AccountingSystemBAL.ModificaMes(AccountingSystemInfo.Clave, AnioProceso, CType(MesCmb.SelectedValue + 1, Integer))
                Case Else
            End Select

            Dim AppBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AlertasConfigBAL
            Dim lstr_mesproceso As String = ""
            ' The alert label becomes "SINF - Mes Proceso" for the default section. For any other
            ' section it is the section name followed by "- Mes Proceso" with no space before the
            ' hyphen. After a consolidator check, SectionName holds the company key, so the second
            ' form is used.
            If SectionName = "Polizas" Then
                lstr_mesproceso = "SINF" : lstr_mesproceso += " - Mes Proceso"
            Else
                lstr_mesproceso = SectionName : lstr_mesproceso += "- Mes Proceso"
            End If

            AppBal.UpdateProcessMonth(lstr_mesproceso, ProgramName, SectionName)

            If Not prop_silencioso Then
                MessageBox.Show("Proceso terminado con éxito.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' Disposing is the success signal. Every early exit above leaves the form undisposed.
            Me.Dispose()
            Me.Close()
        Catch ex As Exception
            MessageBox.Show("btnProcess:Save: " & ex.Message)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns False after it has listed the connected users of this system and closed the form,
    ''' so that Load stops.
    ''' </summary>
    Private Function LoadActiveUsers() As Boolean
        Dim ActiveUsersList As New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ActiveUsersEntity)
        'Obtener los usuarios conectados 
        Dim lbal_ActiveUsers As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ActiveUsersBAL
        ActiveUsersList = lbal_ActiveUsers.GetEntityObjects()
        If ActiveUsersList IsNot Nothing Then
            If ActiveUsersList.Count > 0 Then
                ' Only sessions on this company's capture (IdCaptura equal to IdCapturaContable)
                ' count. A null or empty list, or no match, lets Load continue.
                ActiveUsersList = ActiveUsersList.FindAll(Function(x) (x.IdCaptura = m_AccountingSystemInfo.IdCapturaContable))
                If ActiveUsersList IsNot Nothing Then
                    If ActiveUsersList.Count > 0 Then
                        Dim l_ActiveUsersStringBuilder As New StringBuilder
                        With l_ActiveUsersStringBuilder
                            .AppendLine("Usuarios conectados :")
                            For Each lentity As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ActiveUsersEntity In ActiveUsersList
                                .AppendLine(String.Format("Usuario: {0}   Hora de conexión: {1}", lentity.UsuarioActivo, lentity.FechaDeInicio))
                            Next
                        End With

                        MessageBox.Show(l_ActiveUsersStringBuilder.ToString())
                        Me.Close()
                        Return False
                    End If
                End If

            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns False after explaining why. For APERTURA with a process period of month 5 in year Y:
    ''' year Y+1 fails; a year before the calendar year minus one fails; in year Y, month 7 or 5
    ''' fails and month 3 passes; in year Y-1 any month passes. RECALCULO with process month 5
    ''' rejects month 3 and accepts 5 or later. CIERRE is never rejected.
    ''' </summary>
    Private Function validaForm() As Boolean
        Select Case TipoDeProceso
            Case "APERTURA"
                'VALIDAR QUE EL ANIO QUE LE LLEGUE SEA EL ANIO DE PROCESO-1
                If AnioCmb.SelectedValue > AnioProceso Then
                    MessageBox.Show("Solo se puede Abrir Anios hacia atrás, del Anio Actual de Proceso.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                ' This bound uses the calendar year, not AnioProceso. The two checks together
                ' allow at most the process year and the calendar year minus one.
                If AnioCmb.SelectedValue < (Now.Year - 1) Then
                    MessageBox.Show("Solo se puede Abrir hasta un Anio hacia atrás, de la Fecha Actual.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                If AnioCmb.SelectedValue = AnioProceso Then
                    If MesCmb.SelectedValue > MesProceso Then
                        MessageBox.Show("Solo se puede Abrir Meses hacia atrás, del Mes Actual de Proceso.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If

                    If MesCmb.SelectedValue = MesProceso Then
                        MessageBox.Show("El Mes seleccionado, es el mismo que el Mes Actual de Proceso.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return False
                    End If
                End If

            Case "RECALCULO"
                'VALIDAR QUE EL MES QUE LE LLEGUE SEA EL MES DE PROCESO-1
                If MesCmb.SelectedValue < MesProceso Then
                    ' Recalculation may only go forward from the process month. Going back
                    ' requires APERTURA first.
                    MessageBox.Show("El Mes seleccionado es menor al Mes Actual de Proceso, para irse hacia atrás debe Re-Abrir el Mes.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

            Case "CIERRE"
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Returns Nothing for an operation it does not know. Load rejects such operations before this
    ''' is reached.
    ''' </summary>
    Private Function obtieneMensaje() As String
        Dim lstr_msg As String = Nothing 'El mensaje que se desplegará en la pregunta si se desea o no hacer el proceso. 
        Select Case TipoDeProceso
            Case "APERTURA"
                lstr_msg = "Se abrirá el Mes y Anio seleccionado, y se dejará como Mes y Anio de Proceso Actual. ¿Desea continuar?"
            Case "RECALCULO"
                lstr_msg = "Con este proceso se reconstruirá el Saldo Inicial de todos los Meses del Anio actual de proceso, hasta el Mes seleccionado; y se dejará como Mes de Proceso. ¿Desea continuar?"
            Case "CIERRE"
                lstr_msg = "Cierre del Mes de Proceso Actual. ¿Desea continuar?"
        End Select

        Return lstr_msg
    End Function

    ''' <summary>
    ''' Returns the unposted invoices of the process month only, an empty table when there is no
    ''' invoice book. It returns Nothing after an error has been shown, so that the caller stops.
    ''' </summary>
    Private Function VerifyInvoices2Accounting(ByVal HeaderTableName As String) As DataTable
        Try
            Dim pbal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProjectVariableBAL
            Dim plist As New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo)
            Dim pentity As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo

            '*** Para Mes 
            Try
                ' The process period is reloaded so the invoice filter uses the stored month and
                ' year, not the values held by the form.
                Me.obtieneMesAnioProceso()

                Dim lbal As New CoreFoundation.eBook.BusinessLayer.Facturak.CLS_ComprobanteBAL
                Dim lTable As DataTable = lbal.GetFacturasXContabilizar(AnioProceso, MesProceso)

                If lTable Is Nothing Then
                    Return New DataTable
                End If

                '***Filtrar las facturas que le pertenecen al mes y anio de proceso:

                Dim lDateInicioMes As DateTime = New DateTime(AnioProceso, MesProceso, 1).AddDays(-1)
                ' For process month 5 the bounds are the last day of month 4 and the first day of
                ' month 6. Rows strictly between them are kept.
                Dim lDateFinMesAnterior As DateTime = lDateInicioMes.AddDays(1).AddMonths(1)
                Dim dt_facturas_XContabilizar_FromLastMonth As New DataTable
                dt_facturas_XContabilizar_FromLastMonth = lTable.Clone()

                ' Matching rows are copied into a clone, so the caller gets the same columns as
                ' GetFacturasXContabilizar. When nothing matches the table is empty, not Nothing.
                Dim lDataRow() As DataRow = lTable.Select(String.Format("InvoiceDate > '{0}' AND InvoiceDate < '{1}' ", lDateInicioMes, lDateFinMesAnterior), "", DataViewRowState.CurrentRows)
                If lDataRow IsNot Nothing Then
                    If lDataRow.Count > 0 Then
                        For Each lrow As DataRow In lDataRow
                            dt_facturas_XContabilizar_FromLastMonth.ImportRow(lrow)
                        Next
                    End If
                End If

                Return dt_facturas_XContabilizar_FromLastMonth

            Catch lex As Exception
                ' The inner error is rethrown with its message only. The outer catch shows it, and
                ' the function then returns Nothing.
                Throw New Exception(lex.Message)
            End Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

        Return Nothing
    End Function

    ''' <summary>
    ''' Loops from Mes_Inicial to MesTope_Seleccionado inclusive, within AnioProceso. Every call in
    ''' this form passes the same month twice. Returns False after it has shown an error, so that
    ''' the caller stops.
    ''' </summary>
    Private Function RecalculaSaldo(ByVal Mes_Inicial As Integer, ByVal MesTope_Seleccionado As Integer, Optional ByVal CuentaResultado As String = "") As Boolean
        Try
            Dim lfrm As xFrmProgress = Nothing

            Dim bal As New CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_SaldoBAL
            ' The progress form is bound to the balance layer's ProgressTable. Updating row 0 of
            ' that table is how progress reaches the screen. DoEvents lets it repaint during the
            ' long calls.
            lfrm = New xFrmProgress(bal.ProgressTable)
            lfrm.Show()

            Dim MesFinal As Integer = MesTope_Seleccionado
            Dim Anio As Integer = AnioProceso

            Application.DoEvents()

            ' A table with no rows gets one empty row so that row 0 exists. If ProgressTable is
            ' Nothing, reading row 0 throws and the function returns False through the catch.
            If Not bal.ProgressTable Is Nothing Then
                If bal.ProgressTable.Rows.Count <= 0 Then
                    bal.ProgressTable.Rows.Add(bal.ProgressTable.NewRow())
                End If
            End If

            Dim lr As PROCNASA.Data.GeneralTables.ProgressTableRow = bal.ProgressTable.Rows(0)
            lr("Minimum") = 0
            lr("Maximum") = 12
            lr("Value") = 5
            lr("Message") = "Inicia Cierre: "
            Application.DoEvents()

            '****Re-calcular saldos:
            For i = Mes_Inicial To MesFinal
                lr("Message") = "Numero de Mes: " & i
                Application.DoEvents()
                Dim lbook_balanzaComprobacionSAT As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book

                ' Each month is rebuilt within AnioProceso against the trial-balance id and the
                ' balances book name. CuentaResultado is passed through, so it is empty except for
                ' a month-12 close.
                bal.CierreMensualSaldosIniciales(i, Anio, m_AccountingSystemInfo.IdBalanzaComprobacion, lbook_balanzaComprobacionSAT.GetBookName(m_AccountingSystemInfo.IdBookSaldos), CuentaResultado)
                ' The value is ten times the month, so finishing month 3 shows 30.
                lr("Value") = i * 10
                lr("Message") = "Cerrado Número de Mes : " & i
                Application.DoEvents()
            Next
            Return True
        Catch ex As Exception
            MessageBox.Show("btnProcess:RecalculaSaldo: " & ex.Message)
            Return False
        Finally
            ' The wait form is closed in every outcome, including errors.
            If SplashScreenManager2.IsSplashFormVisible Then SplashScreenManager2.CloseWaitForm()
        End Try
    End Function

    ''' <summary>
    ''' Returns the active rows (Active=1, num_doc&gt;0) of the named table. After showing an error
    ''' it returns Nothing.
    ''' </summary>
    Private Function CargaSeries(ByVal tableName As String) As DataTable

        Dim dt As DataTable = Nothing

        Try
            Dim table As New DataTable
            Dim myCommand As String = "SELECT * FROM " & tableName
            myCommand &= " WHERE Active=1 AND num_doc > 0"

            table = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(myCommand, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

            dt = table

        Catch ex As Exception
            MessageBox.Show("CargaSeries: " & ex.Message)
            Exit Try
        End Try

        Return dt

    End Function

    ''' <summary>
    ''' Reads the process month and year for the current ProgramName and SectionName from the
    ''' "iProjectVariables" book. A missing row or a null NumeroValue keeps the value already held.
    ''' A section with no row therefore inherits the period read for the previous section. Errors
    ''' are shown, and both values stay unchanged.
    ''' </summary>
    Private Sub obtieneMesAnioProceso()
        Try
            Dim hcbook = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
            Dim hcproyect As CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            hcproyect = hcbook.GetBook("iProjectVariables")
            Dim pHeaderTableName = hcproyect.HeaderTableName

            '*** Para Mes 
            Dim ptable As DataTable
            Dim pCommand = "Select * FROM " & pHeaderTableName & " WHERE num_doc >0"
            ptable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(pCommand, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If Not ptable Is Nothing Then
                If ptable.Rows.Count > 0 Then
                    ' The key is ProgramName, SectionName and Variablename. Only the first
                    ' matching row is used.
                    Dim fila = ptable.Select("ProgramName='" & ProgramName & "' AND Sectionname='" & SectionName & "' AND Variablename='MesProceso'")
                    If fila IsNot Nothing Then
                        If fila.Length > 0 Then
                            MesProceso = IIf(IsDBNull(fila(0)("NumeroValue")) = True, MesProceso, fila(0)("NumeroValue"))
                        End If
                    End If
                    Dim filaAnio = ptable.Select("ProgramName='" & ProgramName & "' AND Sectionname='" & SectionName & "' AND Variablename='AnioProceso'")
                    If filaAnio IsNot Nothing Then
                        If filaAnio.Length > 0 Then
                            AnioProceso = IIf(IsDBNull(filaAnio(0)("NumeroValue")) = True, AnioProceso, filaAnio(0)("NumeroValue"))
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("obtieneMesAnioProceso:" & ex.Message)
        End Try
    End Sub

#Region "CONSOLIDADOS"

    ''' <summary>
    ''' Starts SINF.exe from the application folder with the user's login, password,
    ''' "CONSOLIDA_EMPRESA" and this company's key, and waits for it to exit. The form is blocked
    ''' until then.
    ''' </summary>
    Private Sub ConsolidadoEnviarInformacion()
        Try
            '****Inicia actualización de static information

            Dim lstr_cve_sinf As String = ""

            lstr_cve_sinf = AccountingSystemInfo.Clave

            'Enviar info del Consolidado.
            Dim exePath As String = Application.StartupPath
            Dim lstr_parametros As String = LORVAVEX.EVRERA.GLOBAL.gUsuario.Login + " " + LORVAVEX.EVRERA.GLOBAL.gUsuario.Password + " CONSOLIDA_EMPRESA " & lstr_cve_sinf

            Dim various_Process As New Process()
            various_Process.StartInfo = New ProcessStartInfo(exePath + "\SINF.exe", lstr_parametros)
            various_Process.StartInfo.WorkingDirectory = exePath
            various_Process.Start()
            various_Process.WaitForExit()

        Catch ex As Exception
            MessageBox.Show("ConsolidadoEnviarInformacion:" & ex.Message)
        End Try
    End Sub

    Private Sub ConsolidadoAbrirMesEmpresa()
        Dim lsql As String = ""
        Dim lDtBook As DataTable = Nothing
        Dim lstr_CveSinf As String
        Dim llMes, llAnio As Int32

        Try
            lstr_CveSinf = AccountingSystemInfo.Clave
            llMes = CType(MesCmb.SelectedValue, Integer)
            llAnio = CType(AnioCmb.SelectedValue, Integer)

            'Si existe el book de empresas a consolidar
            Dim lEmpresasConsolidaBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim lEmpresasConsolidaBookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            Dim lbookName As String = "EmpresasConsolida"
            lEmpresasConsolidaBookInfo = lEmpresasConsolidaBook.GetBook(lbookName)

            If Not lEmpresasConsolidaBookInfo Is Nothing Then

                lsql = "SELECT * FROM " & lEmpresasConsolidaBookInfo.HeaderTableName & " WHERE num_doc>0"
                lDtBook = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(lsql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Else
                MessageBox.Show("No se encontró book de Consolidación: " & lbookName & ". No se llevó a cabo proceso.")
                Exit Sub
            End If

            If lDtBook IsNot Nothing Then
                If lDtBook.Rows.Count > 0 Then
                    ' This company's row in the consolidation book is found by ClaveSINF. Each of
                    ' its columns holding "True" names a consolidator that this company belongs
                    ' to.
                    Dim lrSelected = lDtBook.Select("ClaveSINF='" & lstr_CveSinf & "'")
                    If lrSelected IsNot Nothing Then
                        If lrSelected.Length > 0 Then

                            '***Encontrar la menor fecha. Ya que los saldos si estaba más de 1 mes antes se recalcularon todos los meses.
                            '***Encontrar la declaración mensual más baja:
                            For Each Column As DataColumn In lDtBook.Columns
                                Dim lstr_trueFalse As String = ""
                                ' Text comparison works for boolean columns, because their string
                                ' form is "True".
                                lstr_trueFalse = lrSelected(0)(Column.ColumnName).ToString().Trim

                                'Si es una columna que dice True. significa que le corresponde declaración mensual.
                                If lstr_trueFalse = "True" Then

                                    Dim lstr_ColumnName As String = Column.ColumnName.ToString().Trim()
                                    ' Each consolidator starts again from the selected period.
                                    llMes = CType(MesCmb.SelectedValue, Integer)
                                    llAnio = CType(AnioCmb.SelectedValue, Integer)

                                    'Encontrar la menor fecha
                                    Dim lrSelectedMenorFecha() As DataRow = lDtBook.Select(Column.ColumnName & "='True'")
                                    ' Every company marked True in this column is a member of the
                                    ' consolidator. The earliest member period, starting from the
                                    ' selected period, is kept in llAnio and llMes.
                                    For Each drMenorFecha As DataRow In lrSelectedMenorFecha
                                        ' Built from the running llAnio and llMes, which start
                                        ' from the selected period for each column. Each comparison
                                        ' is therefore against the earliest period found so far
                                        ' among this consolidator's members.
                                        Dim FechaEmpresaComparar As New DateTime(llAnio, llMes, 1)
                                        Dim CveSinftemp As String = drMenorFecha("ClaveSINF")
                                        SectionName = CveSinftemp

                                        ' This reads the member's stored period into MesProceso
                                        ' and AnioProceso, overwriting this form's own values.
                                        Me.obtieneMesAnioProceso()

                                        Dim FechaEmpresaABajar As New DateTime(AnioProceso, MesProceso, 1)

                                        ' With month 3 selected and members at months 5 and 2 of
                                        ' the same year, month 5 is skipped and month 2 becomes
                                        ' the running minimum.
                                        If FechaEmpresaABajar < FechaEmpresaComparar Then
                                            'Salirse de la empresa y abrirla en el mes.
                                            llMes = Month(FechaEmpresaABajar)
                                            llAnio = Year(FechaEmpresaABajar)
                                        End If

                                    Next

                                    'Actualizar y salirse a la empresa original:
                                    SectionName = lstr_ColumnName

                                    ' The consolidator's own period is read by pointing
                                    ' SectionName at the column name, which is the consolidator's
                                    ' key.
                                    Me.obtieneMesAnioProceso()

                                    Dim FechaEmpresaOriginal As New DateTime(AnioProceso, MesProceso, 1)
                                    Dim FechaEmpresaFinal As New DateTime(llAnio, llMes, 1)

                                    ' The consolidator is moved back only when the earliest member
                                    ' period is before its own. For example, a consolidator at
                                    ' month 4 with a minimum of 2 is set to month 2. A
                                    ' consolidator already at or before the minimum is left alone.
                                    If FechaEmpresaFinal < FechaEmpresaOriginal Then
                                        'Poner la Empresa como Consolidada. i.e. poniéndole el 1, en el campo que pertenecería a SINF:
                                        SectionName = lstr_ColumnName

                                        AccountingSystemBAL.ProgramName = "MINETRA"
                                        AccountingSystemBAL.ModificaMes(lstr_ColumnName, Year(FechaEmpresaFinal), Month(FechaEmpresaFinal))
                                        AccountingSystemBAL.ModificaAnio(lstr_ColumnName, Year(FechaEmpresaFinal))

                                        Dim AppBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AlertasConfigBAL
                                        Dim lstr_mesproceso As String = ""
                                        If SectionName = "Polizas" Then
                                            lstr_mesproceso = "SINF" : lstr_mesproceso += " - Mes Proceso"
                                        Else
                                            lstr_mesproceso = SectionName : lstr_mesproceso += "- Mes Proceso"
                                        End If

                                        AppBal.UpdateProcessMonth(lstr_mesproceso, ProgramName, SectionName)
                                    End If

                                End If

                            Next


                            'Poner marcas de cerrado mensual y anual:
                            lsql = "UPDATE " & lEmpresasConsolidaBookInfo.HeaderTableName & " SET ConsolidaMesNum=0, ConsolidaMesEnv='', ConsolidaAnioEn=0"
                            ' After all consolidators are handled, this company's send marks in
                            ' the book are cleared. The quote doubling keeps the key usable as a
                            ' SQL literal.
                            lsql &= " WHERE ClaveSINF='" & Replace(lstr_CveSinf, "'", "''") & "' AND num_doc>0"

                            PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(lsql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                            MessageBox.Show("Reapertura de Consolidado(s) de Empresa [" + lstr_CveSinf + "] terminado con éxito.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        Else
                            MessageBox.Show("No se encontró la configuración de esta Empresa [ " + lstr_CveSinf + " ] en el book de Consolidación: [" & lbookName & "].")
                        End If
                    Else
                        MessageBox.Show("No existen empresas configuradas para Consolidación, en book: [" & lbookName & "].")
                    End If

                Else
                    MessageBox.Show("No existen empresas configuradas para Consolidación, en book: [" & lbookName & "].")
                End If
            End If


        Catch ex As Exception
            MessageBox.Show("ConsolidadoAbrirMesEmpresa:" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A consolidator may close only when every member company is already past its period. For
    ''' example, closing month 6 needs every member at month 7 or later, and a member still at month
    ''' 6 refuses it. Every member is listed with its period, and the list is shown when any member
    ''' fails.
    ''' </summary>
    Private Function Consolidado_ValidaCerrarConsolidado() As Boolean

        Dim lsql As String = ""
        '*** Para el DataTable
        Dim lDtBook As DataTable = Nothing
        Dim lstr_msg As String = ""
        lstr_msg += "VALIDACIÓN: Alguna de las Empresas/SINF que conforman en Consolidado no permiten cerrarlo por el Periodo en que se encuentran." + vbCrLf
        Dim result As Boolean = True

        Try
            Dim lstr_cve_sinf As String = AccountingSystemInfo.Clave
            Dim l_num_mes As Int32 = MesProceso
            Dim l_num_anio As Int32 = AnioProceso
            ' This is taken before the loop, because the loop overwrites MesProceso and
            ' AnioProceso with each member's period.
            Dim FechaSinfConsolidador As New DateTime(l_num_anio, l_num_mes, 1)

            'Si existe el book de empresas a consolidar
            Dim lEmpresasConsolidaBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim lEmpresasConsolidaBookInfo As New CoreFoundation.eBook.EntityObjects.CLS_BookInfo
            Dim lbookName As String = "EmpresasConsolida"
            lEmpresasConsolidaBookInfo = lEmpresasConsolidaBook.GetBook(lbookName)

            If Not lEmpresasConsolidaBookInfo Is Nothing Then
                'Si la ClaveSINF actual (Consolidador) está palomeada, entonces hay que ver si el resto de las empresas lo permiten. i.e. si en sus anios, meses
                'coinciden para permitirse cerrar el consolidador:

                lsql = "SELECT * FROM " & lEmpresasConsolidaBookInfo.HeaderTableName & " WHERE " & lstr_cve_sinf & "='True' AND num_doc>0"
                ' The consolidator's key is used as a column name. Rows holding 'True' in that
                ' column are its members.
                lDtBook = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(lsql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            Else
                MessageBox.Show("No se encontró book de Consolidación: " & lbookName & ". No se llevó a cabo proceso.")
                GoTo OutFinally
            End If

            If lDtBook IsNot Nothing Then
                If lDtBook.Rows.Count > 0 Then
                    For Each drseleted As DataRow In lDtBook.Rows
                        Dim lstr_cveSINFToCheck As String = drseleted("ClaveSINF").ToString().Trim
                        Me.SectionName = lstr_cveSINFToCheck
                        Me.obtieneMesAnioProceso()

                        'Mes Y Año de ciclo de proceso :
                        Dim CveSinftemp As New DateTime(AnioProceso, MesProceso, 1)

                        If CveSinftemp > FechaSinfConsolidador Then

                        Else
                            ' Once False, result stays False. The loop continues so that every
                            ' member appears in the message.
                            result = False
                        End If

                        lstr_msg += "Empresa: " & lstr_cveSINFToCheck & " Mes: " & MesProceso & " Anio: " & AnioProceso & "" + vbCrLf
                    Next

                    If result = False Then
                        Dim frmResultValidacion As New frmCierreValidacResult
                        frmResultValidacion.msjeValidacion = lstr_msg
                        frmResultValidacion.ShowDialog()
                    End If

                Else
                    MessageBox.Show("No existen empresas configuradas para Consolidación, en book: [" & lbookName & "].")
                End If

            End If

            ' SectionName is left as this company's key, and MesProceso and AnioProceso are
            ' reloaded from it before Save goes on to use them.
            Me.SectionName = lstr_cve_sinf
            Me.obtieneMesAnioProceso()

            Return result

        Catch ex As Exception
            MessageBox.Show("Consolidado_ValidaCerrarConsolidado:" & ex.Message)
        End Try

' A missing consolidation book or an error arrives here without a Return, so the function yields
' False.
OutFinally:

    End Function

    ''' <summary>
    ''' This is empty and has no Handles clause, so nothing in this class attaches it to an event.
    ''' </summary>
    Private Sub ExitBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

    End Sub

#End Region

End Class
End Namespace
