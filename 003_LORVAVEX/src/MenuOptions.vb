' Turns a menu option key into the screen, external program or database process that the key
' stands for. PerformOption trims and upper-cases the key, and each Case calls one Perform
' routine. Most routines build a form and hand it to PerformForm, which shows it as an MDI child
' when a parent form exists and modally otherwise. Others always show a modal dialog inside Using,
' so it is disposed on close. Some keys read positional values from ParameterList and check their
' count first. The AGENDA key, and several failed parameter checks, end the whole process with the
' End statement.
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports System.Collections.Generic
Imports LORVAVEX.MINETRA.WinForms

''' <summary>
''' Accede a los formularios que se encuentran en esta aplicación.
''' </summary>
Public Class MenuOptions
    Inherits WinForms.Common.BaseMenuOptions

    ''' <summary>
    ''' No normalisation happens here. PerformOption trims and upper-cases m_OptionKeys when it
    ''' dispatches, so callers may pass keys with stray spaces or lower case.
    ''' </summary>
    Public Sub New(ByVal MenuOptionKeys As String)
        MyBase.New(MenuOptionKeys)
    End Sub
    ''' <summary>
    ''' Single entry point for running an option. Each routine it reaches returns after a modal
    ''' dialog closes, returns at once after showing an MDI child or starting an external program,
    ''' or terminates the application through End.
    ''' </summary>
    Public Overrides Sub PerformOption()

        ' Matching is exact on the trimmed, upper-cased key, so " abh2 " becomes "ABH2" and opens
        ' the second integrator manager, not the "ABH" one. A key that is only a prefix of another
        ' never falls through to it. Several keys reach the same screen: "CA" and "XEBR140011"
        ' both open xEBR140011, "CB" and "XEBR160011" both open xEBR160011, and "AAA" and
        ' "XEBC1000010" both open xEBD100010.
        Select Case (m_OptionKeys.Trim.ToUpper)
            Case "A"
                PerformGeneralConfigurationForm()
            Case "AAA"
                PerformTemplateConfigurationForm()
            Case "AAB"
                PerformBookConfigurationForm()
            Case "AAC"
                PerformViewConfigurationForm()
            Case "AAD"
                PerformFilterConfigurationForm()
            Case "AAE"
                PerformSubsetConfigurationForm()
            Case "ABAA"
                PerformNewSQLVirtualBookForm()
            Case "ABAB"
                PerformNewFileVirtualBookForm()
            Case "ABAC"
                PerformNewAccessVirtualBookForm()
            Case "ABAD"
                PerformUpdateVirtualBookForm()
            Case "ABB"
                PerformEmailTemplateForm()
            Case "ABC"
                PerformTreeViewConfigurationForm()
            Case "ABD"
                PerformDatabaseConnectionConfigurationForm()
            Case "ABE"
                PerformProcessConfigurationForm()
            Case "ABF"
                PerformConfigCapturaForm()
            Case "ABG"
                PerformTaskListManagerForm()
            Case "ABH"
                PerformIntegradorManagerForm()
            Case "ABH2"
                PerformIntegrador2ManagerForm()
            Case "ABI"
                PerformScheduleConfigForm()
            Case "AGENDA"
                ' The End that follows terminates the whole application as soon as
                ' PerformAgendaEXE returns, whether or not AgendaEXE.exe was found and started.
                ' Nothing placed after it in this Case would run.
                PerformAgendaEXE()
                End
            Case "XAGENDA"
                PerformXAgenda()
            Case "ABJ"
                PerformSemaphoreConfigForm()
            Case "ABK"
                PerformDirectoryConfigForm()
            Case "ABL"
                PerformAlertConfiguration()
            Case "BA"
                PerformDocumentEditForm()
            Case "BB"
                PerformTableEditForm()
            Case "CA"
                PerformReportConfigurationForm()
            Case "CB"
                PerformWorkspaceConfigurationForm()
            Case "CCA"
                PerformBasicDashBoardForm()
            Case "CCB"
                PerformAdvancedDashBoardForm()
            Case "CD"
                PerformOlapCubeConfigurationForm()
            Case "CDD"
                PerformSQLtriggers()
            Case "GAK"
                PerformActualizaProyectoConBiblioteca()
            Case "DA"
                PerformBookDeleteForm()
            Case "DB"
                PerformImportBookFromProjectForm()
            Case "DC"
                PerformImportExcelForm()
            Case "DD"
                PerformUpdateBookFromExcelForm()
            Case "DEA"
                PerformCreateCommonTemplateForm()
            Case "DEB"
                PerformImportCommonTemplateForm()
            Case "DF"
                PerformBookToBookUpdateForm()
            Case "DG"
                PerformFormulaRecalculationForm()
            Case "DH"
                PerformHeaderDetailImportForm()
            Case "DI"
                PerformProjectVerificationProcess()
            Case "EA"
                PerformAccountConsolidationForm()
            Case "EB"
                PerformPrismaGetMonthForm()
            Case "EC"
                PerformTecMilCreateWsForm()
            Case "ED"
                PerformTecMilListDistributionForm()
            Case "EE"
                PerformTecMilPromoterListForm()
            Case "EF"
                PerformBanquetesForm()
            Case "EG"
                PerformDineroElectronicoForm()
            Case "EH"
                PerformFront2Minetra()
            Case "F"
                PerformMenuConfigurationForm()
            Case "G"
                PerformUserConfigurationForm()
            Case "AAY"
                PerformPolicies()
            Case "Y"
                PerfomPruebas()
            Case "Z" 'Update o Insert en Semáforos
                Dim idFactura As String
                Dim serie As String
                ' Exactly two parameters are required, read as invoice id and then series. Any
                ' other count shows the validation message, and End stops the application before
                ' Perform_CambiaStatusSemaforo is reached, so that call only ever sees both values
                ' assigned.
                If Me.ParameterList.Count = 2 Then
                    idFactura = Me.ParameterList.Item(0).ToString
                    serie = Me.ParameterList.Item(1).ToString
                Else
                    MessageBox.Show("Validación: Parámetros a recibir [IdFactura] y [Serie]." & vbCrLf & "Verificar si alguno está vacío.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                End If
                Perform_CambiaStatusSemaforo(idFactura, serie)
            Case "SEMAINTEGRADOR"
                'Semáforo Integrador en la ficha del cliente
                Dim idCliente As Integer = 0
                ' Exactly one parameter, the client id, is accepted, and Item(0) is converted
                ' implicitly to Integer. Any other count reports the missing id and terminates the
                ' application with End.
                If Me.ParameterList.Count = 1 Then
                    idCliente = Me.ParameterList.Item(0)
                Else
                    MessageBox.Show("No recibí IdCliente, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                End If
                Perform_SemaforoIntegradorCliente(idCliente)
            Case "SEMANOTAFACTURA" 'Semaforo para aprobar notas de un documentos de tipo Factura
                Dim serieFactura As String = ""
                Dim idPreFactura As Integer = 0
                ' The series comes first and the pre-invoice id second, matching the argument
                ' order of Perform_SemaforoNotasFactura. A wrong count ends the application here,
                ' while an empty series or a zero id is rejected later inside that method.
                If Me.ParameterList.Count = 2 Then
                    serieFactura = Me.ParameterList.Item(0) 'Serie
                    idPreFactura = Me.ParameterList.Item(1) 'IdPreFactura
                Else
                    MessageBox.Show("Parámetros a recibir [SerieFactura] y [IdPreFactura=] , favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End
                End If
                Perform_SemaforoNotasFactura(serieFactura, idPreFactura)
            Case "XEBR140011"
                PerformReportAdministratorForm()
            Case "XEBR160011"
                PerformWorkspaceAdministratorForm()
            Case "XEBC1000010"
                PerformTemplateAdministratorForm()
            Case "XESC120011"
                PerformMenuPermitionsForm()
            Case "XPWC120011"
                PerformPositionConfigurationForm()
            Case "XPWC170011"
                PerformGroupConfigurationForm()
            Case "XESC140011"
                PerformGroupPermissions()
            Case "XESC150011"
                PerformPuestoPermissions()
            Case "XEBD140010"
                PerformProceduresForm()
            Case "XEBD200010"
                PerformAccountingSystem()
            Case "XEBD240010" 'Pantalla de Relación Cuenta, Depto (Verificaciones de Alegra HR y Aspel Coi).
                Dim SystemCode As String = ""
                ' Unlike the semaphore options, a wrong parameter count does not stop here. With
                ' zero or two parameters SystemCode stays empty and is still passed on, and the
                ' lookup in the called method decides whether the screen opens.
                If Me.ParameterList.Count = 1 Then
                    SystemCode = Me.ParameterList.Item(0).ToString.Trim
                End If
                PerformAccountingSystem_RelacCuentaDepto(SystemCode)
            Case "APM"
                PerformAperturaMes()
            Case "CM"
                PerformCierreMes()
            Case "PROCEDIMIENTOS" 'siempre recibe parámetro
                PerformProcedimientos()
            Case "BACKUP"
                Dim Ask As Boolean = True
                ' Ask stays True when there is not exactly one parameter. With one parameter it is
                ' True only when the trimmed value is exactly "0": "0" gives True, while "1" or "
                ' 2 " gives False.
                If Me.ParameterList.Count = 1 Then
                    Ask = Me.ParameterList.Item(0).Trim = "0"
                End If
                PerformBackup(Ask)
            Case "ZALBENOBOOKS"
                PerformZalbenoBOOKs()
            Case "XEBD270010"
                PerformNewCiclodeFirmas()
            Case "XEBD330010"
                PerfromVerFirmas()
            Case "XEBD350010"
                PerformAdministracionDeMenusVisuales()
            Case "IMPBOOK"
                PerformActualizaProyectoConBiblioteca1()
            Case "SPEXEC"
                Dim params As String = ""
                ' The first parameter is the procedure name and the optional second one is the
                ' argument text. With any count other than two, the argument text stays empty,
                ' even when more values were supplied.
                If Me.ParameterList.Count = 2 Then
                    params = Me.ParameterList.Item(1).ToString.Trim()
                End If
                ' Without at least one parameter no database call is made. Only the message is
                ' shown, and unlike the semaphore options the application keeps running.
                If Me.ParameterList.Count > 0 Then
                    Performsp(Me.ParameterList.Item(0).ToString.Trim(), params)
                Else
                    MessageBox.Show("No se recibió el nombre del procedimiento, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Case "XEBD450010" 'Administración de dashboards
                PerformAdministracionDashboards()
            Case "XEBD480010" 'Diseñador de Dashboards
                PerformDiseñadorDashboards()
            Case "XEBW100010"
                PerformUpdateMenusProyect()
            Case "FA"
                PerformNewSQLVirtualBookOracleForm()
            Case "FB"
                PerformForm(New LORVAVEX.MINETRA.WinForms.eBOOK.Forms.xEBD600010)
            Case Else
                ' Any key not listed above, including one that is empty after trimming, ends here
                ' and opens nothing.
                MessageBox.Show("La opción especificada no es una opción válida para el programa.")
        End Select

    End Sub

    ''' <summary>
    ''' Runs a command on the system connection and discards any result. The text sent is "exec
    ''' sp_executesql" followed by spname and params, separated by spaces, so spname X with params Y
    ''' sends "exec sp_executesql X Y". Errors from opening or executing are caught and shown with
    ''' the "Performsp:" prefix.
    ''' </summary>
    Private Sub Performsp(spname As String, Optional params As String = "")
        Try
            ' The Using block disposes the connection even when ExecuteNonQuery throws, so the
            ' explicit Close is only reached on success.
            Using cnn As New System.Data.SqlClient.SqlConnection(CONFIG.SystemConnectionString)
                Dim command As New System.Data.SqlClient.SqlCommand("exec sp_executesql " + spname + " " + params, cnn)
                cnn.Open()
                command.ExecuteNonQuery()
                cnn.Close()
            End Using
        Catch ex As Exception
            MessageBox.Show("Performsp: " & ex.Message)
        End Try
    End Sub
#Region "Generales"

    ''' <summary>
    ''' Front2Minetra.exe must sit in the application's startup folder. It is started as a separate
    ''' process, and this method returns immediately without waiting for it.
    ''' </summary>
    Private Sub PerformFront2Minetra()
        Dim exepath As String = String.Format("{0}\Front2Minetra.exe", Application.StartupPath)

        If File.Exists(exepath) Then
            Diagnostics.Process.Start(exepath)
        Else
            MessageBox.Show("No encontre el ejecutable Front2Minetra.exe ", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Central display rule for most options. When this menu object has a ParentForm, the form
    ''' becomes its MDI child and Show returns at once, leaving the form open after PerformOption
    ''' finishes; otherwise ShowDialog blocks until the user closes it. Routines that read the
    ''' dialog result afterwards, or that wrap the form in Using, call ShowDialog themselves instead
    ''' of coming here.
    ''' </summary>
    Private Sub PerformForm(ByVal frm As Form)
        With frm
            If Not Me.ParentForm Is Nothing Then
                frm.MdiParent = Me.ParentForm
                frm.Show()
            Else
                frm.ShowDialog()
            End If
        End With
    End Sub
    ''' <summary>
    ''' The first parameter is the program id, used to load both the procedure definition and its
    ''' list of input parameters. If the program declares inputs, the work moves to a dialog;
    ''' otherwise the stored procedure runs here directly. With no parameters at all, nothing
    ''' happens.
    ''' </summary>
    Private Sub PerformProcedimientos()
        If m_ParameterList.Count > 0 Then
            Dim ProgramID As Integer = m_ParameterList(0)
            Dim clsProDbBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
            Dim ProcedimientosInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo

            Dim ParametersBAL As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
            Dim ProgramParametersInfoList As New List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)

            ProcedimientosInfo = clsProDbBAL.GetEntityObjects(ProgramID)
            ProgramParametersInfoList = ParametersBAL.GetEntityObjectsList(ProgramID)

            Dim params As Hashtable = Nothing
            'hay o no parámetros a solicitar
            If Not ProgramParametersInfoList Is Nothing AndAlso ProgramParametersInfoList.Count > 0 Then
                ' The procedure definition and its parameter list go to xEBD190010, which is shown
                ' modally and disposed on close. This method does nothing further after it closes,
                ' and this branch shows no completion message.
                Using frm As New WinForms.eBook.Forms.xEBD190010
                    With frm
                        .ProcedureInfo = ProcedimientosInfo
                        .ProgramParameters = ProgramParametersInfoList
                        .ShowDialog()
                    End With
                End Using

            Else
                ' The procedure name is built by prefixing "usp_" to the stored Name, so a
                ' definition named CierreDiario runs usp_CierreDiario; params is still Nothing on
                ' this branch. There is no Try here, so a failing call propagates to the caller,
                ' and the success message only appears after the procedure returns normally.
                SqlHelper.ExecuteStoredProcedure("usp_" & ProcedimientosInfo.Name, params, CONFIG.SystemConnectionString, 0)
                MessageBox.Show("Proceso terminado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
    Private Sub PerformAccountingSystem()
        PerformForm(New WinForms.eBook.Forms.xEBD200010)
    End Sub
    ''' <summary>
    ''' Opens the account-to-department relation screen only when the accounting system with this
    ''' code exists and BookRelacionCuentaDepto is greater than zero. Each failed condition gets its
    ''' own message naming the code, and exceptions from the lookup or the form are reported with
    ''' the method name.
    ''' </summary>
    Private Sub PerformAccountingSystem_RelacCuentaDepto(ByVal systemCode As String)
        Try
            Dim accountingSystemBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AccountingSystemBAL
            Dim accountingSystemInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo

            accountingSystemInfo = accountingSystemBal.GetEntityObjects(systemCode)

            If Not accountingSystemInfo Is Nothing Then
                If accountingSystemInfo.BookRelacionCuentaDepto > 0 Then
                    Using frmRelac As New WinForms.eBook.Forms.xEBD240010
                        With frmRelac
                            .AccountingSystemInfo = accountingSystemInfo
                            .ShowDialog()
                        End With
                    End Using
                Else
                    MessageBox.Show("PerformAccountingSystem_RelacCuentaDepto: Sistema Contable " & systemCode & " no tiene book de relación Cuenta-Depto.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("PerformAccountingSystem_RelacCuentaDepto: Sistema Contable " & systemCode & " no existe.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            MessageBox.Show("PerformAccountingSystem_RelacCuentaDepto: " & ex.Message)
        End Try
    End Sub
    Private Sub PerformProceduresForm()
        PerformForm(New WinForms.eBook.Forms.xEBD140010())
    End Sub
    Private Sub PerformPuestoPermissions()
        PerformForm(New WinForms.Welravia.Forms.xESC150011)
    End Sub
    Private Sub PerformGroupPermissions()
        PerformForm(New WinForms.Welravia.Forms.xESC140011)
    End Sub
#End Region

#Region "Administrador"

    Private Sub PerformGeneralConfigurationForm()

        Using myfrm As New WinForms.Welravia.Forms.xESC320010
            myfrm.ShowDialog()
        End Using

    End Sub
    Private Sub PerformTemplateConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBD100010())

    End Sub

    ''' <summary>
    ''' Both values are set on frmGrabaCampo through its properties before display, so the form
    ''' already has them when PerformForm shows it.
    ''' </summary>
    Private Sub Perform_CambiaStatusSemaforo(ByVal Num_Doc As String, ByVal Serie As String)
        Dim DB As New WinForms.frmGrabaCampo

        DB.IdFactura = Num_Doc
        DB.Serie = Serie

        PerformForm(DB)
    End Sub

    ''' <summary>
    ''' Opens the integrator semaphore for one client with integrator configuration 1 and the given
    ''' client id. The screen is always modal, and any exception is reported in a message box
    ''' instead of being propagated.
    ''' </summary>
    Private Sub Perform_SemaforoIntegradorCliente(ByVal Num_Doc As Integer)
        Try

            Dim idsCliente As Integer = Num_Doc

            Dim ctrDir As WinForms.CompanySearchXtraUserControl = Nothing
            Dim frm As New WinForms.eBook.Forms.xEBC850010
            With frm
                .idConfigIntegrador = 1
                .ClientId = idsCliente

                If ctrDir IsNot Nothing Then
                    .dtCoreBusiness = ctrDir.dtCoreBusiness
                    .dtExecutives = ctrDir.dtExecutives
                    .dtCountry = ctrDir.dtCountry
                    .dtState = ctrDir.dtState
                    .dtMarketSegment = ctrDir.dtMarketSegment
                    .dtStatus = ctrDir.dtStatus
                End If
                .ShowDialog()
            End With
        Catch ex As Exception
            MessageBox.Show("Perform_SemaforoIntegradorCliente: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Guards run first: an empty series or a zero pre-invoice id shows a message and returns
    ''' before any database work. The method then finds the customer-invoice book for the series
    ''' through the "eFact_Folios" book and opens the note form for that book's header table and the
    ''' pre-invoice. The note is saved only when the user confirms with OK.
    ''' </summary>
    Private Sub Perform_SemaforoNotasFactura(SerieFactura As String, IdPreFactura As Integer)
        Try
            If SerieFactura = "" Then
                MessageBox.Show("SerieFactura no puede ser Vacío.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If IdPreFactura = 0 Then
                MessageBox.Show("IdPrefactura no puede ser Cero.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim bookBal As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            ' The folio book is looked up by name. If it does not exist, the method reports that
            ' and stops without querying.
            Dim bookBalFolios As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bookBal.GetBook("eFact_Folios")
            If bookBalFolios IsNot Nothing Then
                Dim cmd As String = ""
                Dim dt As DataTable = Nothing
                'Obtiene el BookinfoId de cualquiera que tenga esa Serie, mientras exista en el Book de Folios
                cmd = "SELECT BOOKID FROM " & bookBalFolios.HeaderTableName & " WHERE SERIES='" & SerieFactura.Replace("'", "''") & " ' AND OPERATIONTYPE=1 AND ACTIVE=1 AND NUM_DOC>0"
                ' The query looks for active folio rows of operation type 1 with a positive
                ' document number for this series. Single quotes in the series are doubled before
                ' being placed in the literal, so a series A'B is sent as A''B.
                dt = SqlHelper.ExecuteDatatable(cmd, CONFIG.CONN_STRING_BOOK)
                ' A Nothing table or zero matching rows falls to the message saying the series has
                ' no book in eFact_Folios, and the method stops.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim IdBookFacturasClientes As Integer = 0
                    ' When several folio rows match, only the BOOKID of the first returned row is
                    ' used. The query has no ORDER BY, so the database decides which of several
                    ' books comes first.
                    IdBookFacturasClientes = dt.Rows(0).Item("BOOKID")

                    Dim bookBalFacturaCli As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bookBal.GetBook(IdBookFacturasClientes)

                    ' The invoice book's header table name and the pre-invoice id go into the form
                    ' constructor, so the form knows which document it annotates before it is
                    ' shown.
                    Dim frm As New WinForms.eBook.Forms.xEBN180021(bookBalFacturaCli.HeaderTableName, IdPreFactura)
                    frm.ShowDialog()
                    ' Num_Doc is assigned only after the dialog returns OK, just before SaveNote,
                    ' so cancelling the dialog writes nothing.
                    If Not frm Is Nothing AndAlso frm.DialogResult = Windows.Forms.DialogResult.OK Then
                        frm.Num_Doc = IdPreFactura
                        frm.SaveNote()
                        frm = Nothing
                    End If

                Else
                    MessageBox.Show("No existe book de Serie=" & SerieFactura & " en book [eFact_Folios].", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Else
                MessageBox.Show("No existe book de Series [eFact_Folios].", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


        Catch ex As Exception
            MessageBox.Show("Perform_SemaforoNotasFactura: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Calls the three GetOrCreate report methods of the account business layer. Each gets a fixed
    ''' report name and the same four entity names, and the Id of each returned report is read. A
    ''' completion message follows once all three calls return.
    ''' </summary>
    Private Sub PerfomPruebas()

        Dim balC As New CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_CuentaContableBAL

        Dim IdReporte As Integer = balC.GetOrCreateAuxiliarMensualDeptoReport("cxcAuxiliarDeCuentasDepto", "ECUENTACONTABLE", "EDEPARTAMENTOCONTABLE", "ESALDO", "EPOLIZA").Id

        Dim IdReporte2 As Integer = balC.GetOrCreateAuxiliarAnualDeptoNivelReport("cxcAuxiliarDeCuentasAnioDeptoNivel", "ECUENTACONTABLE", "EDEPARTAMENTOCONTABLE", "ESALDO", "EPOLIZA").Id

        Dim IdReporte1 As Integer = balC.GetOrCreateAuxiliarMensualDeptoNivelReport("cxcAuxiliarDeCuentasDeptoNivel", "ECUENTACONTABLE", "EDEPARTAMENTOCONTABLE", "ESALDO", "EPOLIZA").Id


        MessageBox.Show("teRMINA", "")


    End Sub
    Private Sub PerformBookConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBC120013())


    End Sub
    Private Sub PerformAlertConfiguration()

        PerformForm(New WinForms.eBook.Forms.xEBC970010())


    End Sub


    Private Sub PerformViewConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBC260010())

    End Sub
    ''' <summary>
    ''' Both flags are set before PerformForm, so they are already in place when the form is shown:
    ''' the selection panel is hidden and variable filters are allowed.
    ''' </summary>
    Private Sub PerformFilterConfigurationForm()
        Dim frm As New WinForms.eBook.Forms.xEBC440013()
        frm.ShowSelectionPanel = False
        frm.AllowVariableFilters = True
        PerformForm(frm)


    End Sub
    Private Sub PerformSubsetConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBC590011())

    End Sub
#End Region

#Region "Usuario"
    Private Sub PerformNewSQLVirtualBookForm()

        Using frm As New LORVAVEX.eBOOK.frm_BooksVirtuales()
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub PerformNewFileVirtualBookForm()

        Using frm As New LORVAVEX.eBOOK.frmFileVirtualBook()
            frm.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Creates an MS Access virtual book first and opens the book editor only when a positive book
    ''' id comes back. A zero or negative id shows no editor and no message.
    ''' </summary>
    Private Sub PerformNewAccessVirtualBookForm()

        Dim bookid As Integer = WinForms.eBook.CLS_VirtualBook.CreateVirtualBook(WinForms.eBook.CLS_VirtualBook.eSourceType.MS_Access)

        If bookid > 0 Then
            Using frm As New WinForms.eBook.Forms.xEBC100013(bookid)
                With frm
                    ' esVirtual is set before ShowDialog, so it is already True when the editor
                    ' opens for this book id.
                    .esVirtual = True
                    .ShowDialog()
                End With
            End Using
        End If

    End Sub
    Private Sub PerformUpdateVirtualBookForm()

        PerformForm(New WinForms.eBook.EC300013())


    End Sub
    Private Sub PerformBasicDashBoardForm()

        PerformForm(New LORVAVEX.eBOOK.frmTablerosdeControl)

    End Sub
    ''' <summary>
    ''' Uses the same dashboard form as the basic option. The only difference is AdvancedMode, set
    ''' to True before display.
    ''' </summary>
    Private Sub PerformAdvancedDashBoardForm()
        Dim frm As New LORVAVEX.eBOOK.frmTablerosdeControl
        frm.AdvancedMode = True
        PerformForm(frm)
    End Sub
    Private Sub PerformEmailTemplateForm()

        PerformForm(New WinForms.eBook.Forms.xEBC570011)

    End Sub

#End Region

#Region "Proceso de Integradores"
    Private Sub PerformImportExcelForm()
        Dim frm As New WinForms.xEP110021
        PerformForm(frm)
    End Sub

    Private Sub PerformUpdateBookFromExcelForm()

        PerformForm(New LORVAVEX.eBOOK.frmUpdateExcel())

    End Sub
    Private Sub PerformCreateCommonTemplateForm()

        PerformForm(New LORVAVEX.eBOOK.frmExcelCreateCommonTemplate())

    End Sub
    Private Sub PerformImportCommonTemplateForm()

        PerformForm(New LORVAVEX.eBOOK.frmExcelImportCommon())

    End Sub
    Private Sub PerformBookToBookUpdateForm()

        PerformForm(New LORVAVEX.eBOOK.frmUpdateBookFromBook())

    End Sub
    Private Sub PerformFormulaRecalculationForm()
        PerformForm(New LORVAVEX.eBOOK.EP150010)
    End Sub
    Private Sub PerformHeaderDetailImportForm()

        PerformForm(New WinForms.EC550010)

    End Sub
    Private Sub PerformTreeViewConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBD160010())

    End Sub
    Private Sub PerformOlapCubeConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBC700011())

    End Sub
    Private Sub PerformDatabaseConnectionConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBC730011())
    End Sub
    Private Sub PerformProcessConfigurationForm()

        ' The object initializer sets ShowGeneralInfoGroup before the instance reaches
        ' PerformForm.
        PerformForm(New WinForms.eBook.Forms.xEBC750010() With {.ShowGeneralInfoGroup = True})
    End Sub
    Private Sub PerformConfigCapturaForm()

        PerformForm(New WinForms.eBook.xEBC800010())

    End Sub
    Private Sub PerformIntegradorManagerForm()

        PerformForm(New WinForms.eBook.Forms.xEBC820010())
    End Sub
    Private Sub PerformIntegrador2ManagerForm()

        PerformForm(New WinForms.eBOOK.Forms.xEBC820020())
    End Sub
    Private Sub PerformScheduleConfigForm()

        PerformForm(New WinForms.Schedule.Forms.xSCC120010())
    End Sub
    ''' <summary>
    ''' Looks for AgendaEXE.exe in the startup folder and launches it with that folder as the
    ''' working directory. Three space-separated arguments are passed: the current user's initials,
    ''' the user's password and the literal CONFIG. The method does not wait for the program, and
    ''' PerformOption ends the application right after this returns.
    ''' </summary>
    Private Sub PerformAgendaEXE()

        Dim ProcessExePath As String = String.Format("{0}\AgendaEXE.exe", Application.StartupPath)

        If File.Exists(ProcessExePath) Then

            Dim ProcessAgenda As New Diagnostics.Process
            Dim ProcessAgendaInfo As New Diagnostics.ProcessStartInfo

            ProcessAgendaInfo.FileName = "AgendaEXE.exe"
            ProcessAgendaInfo.WorkingDirectory = Application.StartupPath
            ProcessAgendaInfo.Arguments = String.Format("{0} {1} {2}", gUsuario.Iniciales, gUsuario.Password, "CONFIG")

            ProcessAgenda.StartInfo = ProcessAgendaInfo
            ProcessAgenda.Start()
        Else
            MessageBox.Show("No encontre el ejecutable [AgendaEXE.exe]", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub
    ''' <summary>
    ''' Shows the in-process agenda screen modally for the logged-in user's id and login, instead of
    ''' starting a separate executable. Unlike most routines here, a failure is rethrown as a new
    ''' exception whose message is prefixed with "PerformXAgenda:".
    ''' </summary>
    Private Sub PerformXAgenda()
        Try
            Dim frm As New WinForms.Schedule.Forms.xSCC130011
            frm.UserId = gUsuario.ID
            frm.UserLogin = gUsuario.Login
            frm.ShowDialog()
        Catch ex As Exception
            Throw New Exception(String.Format("PerformXAgenda: {0}", ex.Message))
        End Try
    End Sub
    Private Sub PerformSQLtriggers()

        PerformForm(New WinForms.eBook.Forms.xEBT130010())

    End Sub
    Private Sub PerformActualizaProyectoConBiblioteca()

        PerformForm(New WinForms.eBook.Forms.xCheckBiblio())

    End Sub
    Private Sub PerformSemaphoreConfigForm()
        PerformForm(New WinForms.eBook.Forms.xEBC900010())
    End Sub
    Private Sub PerformDirectoryConfigForm()
        PerformForm(New WinForms.eBook.Forms.xEBC930010())
    End Sub

#End Region

#Region "Reportes y Dashboards"
    Private Sub PerformDocumentEditForm()

        Dim frm As New WinForms.eBook.Forms.xEBC280012()

        PerformForm(frm)
    End Sub
    Private Sub PerformTableEditForm()
        ' Uses the same editor form as PerformDocumentEditForm. Setting UseTabularView to True
        ' before display is the only difference.
        Dim frm As New WinForms.eBook.Forms.xEBC280012()
        frm.UseTabularView = True
        PerformForm(frm)
    End Sub
    Private Sub PerformReportConfigurationForm()


        PerformForm(New WinForms.eBook.Forms.xEBR140011())


    End Sub
    Private Sub PerformWorkspaceConfigurationForm()

        PerformForm(New WinForms.eBook.Forms.xEBR160011())

    End Sub


#End Region

#Region "Movimientos de Integrador"

    Private Sub PerformPolicies()
        PerformForm(New WinForms.eBook.xEBC790010)
    End Sub
    Private Sub PerformBookDeleteForm()
        PerformForm(New WinForms.eBook.xEBP160011)
    End Sub
    Private Sub PerformImportBookFromProjectForm()
        PerformForm(New WinForms.eBook.xEBP170010)
    End Sub
    Private Sub PerformTaskListManagerForm()
        PerformForm(New WinForms.eBook.xEBC770010)
    End Sub
    Private Sub PerformAccountConsolidationForm()
        PerformForm(New frmBookMerge())
    End Sub

#End Region

#Region "Administrador Desktop"
    Private Sub PerformReportAdministratorForm()

        PerformForm(New WinForms.eBook.Forms.xEBR140011())

    End Sub
    Private Sub PerformWorkspaceAdministratorForm()


        PerformForm(New WinForms.eBook.Forms.xEBR160011())

    End Sub
    Private Sub PerformTemplateAdministratorForm()

        PerformForm(New WinForms.eBook.Forms.xEBD100010())

    End Sub
    Private Sub PerformMenuPermitionsForm()


        PerformForm(New WinForms.Welravia.Forms.xESC120011())
    End Sub
    Private Sub PerformPositionConfigurationForm()
        PerformForm(New WinForms.ABCP.Forms.xPWC280010())
    End Sub
    Private Sub PerformGroupConfigurationForm()
        PerformForm(New WinForms.ABCP.Forms.xPWC290010())
    End Sub

    Private Sub PerformMenuConfigurationForm()

        PerformForm(New WinForms.Welravia.Forms.xESC100013())
    End Sub
    Private Sub PerformUserConfigurationForm()
        PerformForm(New WinForms.ABCP.Forms.xPWC270010())
    End Sub
#End Region


#Region "Prisma-Banquetes"
    ''' <summary>
    ''' Opens nothing and only shows a notice that the option runs from within a task list.
    ''' </summary>
    Private Sub PerformPrismaGetMonthForm()
        'Forma descontinuada, se usa el mismo proceso que toma los datos del permiso de estación
        MessageBox.Show("Esta opcion solo puede ejecutarse dentro de una lista de tareas", "Aviso")
    End Sub
#End Region

#Region "Técnico Militar"
    ''' <summary>
    ''' Each of the three options in this region launches an external program through startExe with
    ''' an empty argument string. They differ only in the program name.
    ''' </summary>
    Private Sub PerformTecMilCreateWsForm()
        LORVAVEX.eBOOK.MOD_FUNCIONES.startExe("TecMilCreateWs", "")
    End Sub
    Private Sub PerformTecMilListDistributionForm()
        LORVAVEX.eBOOK.MOD_FUNCIONES.startExe("TecMilListDistribution", "")
    End Sub
    Private Sub PerformTecMilPromoterListForm()
        LORVAVEX.eBOOK.MOD_FUNCIONES.startExe("TecMilPromoterList", "")
    End Sub
#End Region

#Region "Banquetes"
    ''' <summary>
    ''' Starts the Banquetes program with the argument "BA".
    ''' </summary>
    Private Sub PerformBanquetesForm()
        LORVAVEX.eBOOK.MOD_FUNCIONES.startExe("Banquetes", "BA")
    End Sub

    Private Sub PerformDineroElectronicoForm()
        LORVAVEX.eBOOK.MOD_FUNCIONES.startExe("DineroElectronico", String.Format("AB", gUsuario.Login, gUsuario.Password))

    End Sub
#End Region
#Region "Verificador de Facturación"
    ''' <summary>
    ''' Runs only after the user answers Yes to the confirmation. Table verification runs first and
    ''' the temporary XML files are deleted afterwards, so a verification that throws skips the
    ''' deletion. The exception message is then shown with the "ExecuteFacturakChk:" prefix.
    ''' </summary>
    Public Sub PerformProjectVerificationProcess()
        Dim frm As MINETRA.WinForms.xFrmProgress = Nothing
        Try
            If MessageBox.Show("Con este proceso verificará la estructura de las tablas de Minetra. El proceso puede tardar un par de minutos. ¿Confirma que desea ejecutar el proceso de verificación de tablas de Minetra?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                WinForms.Chk_Net.CLS_ChkNet.ChkNetVerifyTables()
                PerformDeleteXMLSubsets()
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("ExecuteFacturakChk: {0}", ex.Message))
        Finally
            If frm IsNot Nothing Then
                frm.Dispose()
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Returns the text between the first "=" and the next one, or an empty string when there is no
    ''' "=". For example, "SessionId=ABC" gives "ABC", "a=b=c" gives "b" and "abc" gives "". A
    ''' Nothing argument makes Split throw; the error is shown in a message box and "" is still
    ''' returned.
    ''' </summary>
    Private Function GetSessionId(ByVal parameter As String) As String
        Dim sessionId As String = ""

        Try
            Dim value() As String = parameter.Split("=")

            If value.Length >= 2 Then
                sessionId = value(1)
            Else
                sessionId = ""
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("GetSessionId: {0}", ex.Message))
        End Try

        Return sessionId
    End Function

    ''' <summary>
    ''' Month close and month open share xEBD220010 and differ only in TipoDeProceso ("CIERRE" here)
    ''' and the window title. The first parameter is taken as the accounting system id, and without
    ''' parameters nothing is shown.
    ''' </summary>
    Private Sub PerformCierreMes()

        If m_ParameterList.Count > 0 Then
            Using Frm As New WinForms.eBook.Forms.xEBD220010

                Dim AccountingSystemId As Integer = m_ParameterList(0)

                Dim accountingsystemBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AccountingSystemBAL
                Dim accountingsystemInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo
                accountingsystemInfo = accountingsystemBal.GetEntityObjects(AccountingSystemId)

                With Frm
                    ' The loaded accounting system, the program name "MINETRA" and the system's
                    ' Clave as section name are all assigned before ShowDialog, so they are set
                    ' when the form opens.
                    .AccountingSystemInfo = accountingsystemInfo
                    .ProgramName = "MINETRA"
                    .SectionName = accountingsystemInfo.Clave
                    .TipoDeProceso = "CIERRE"
                    .Text = String.Format("Cierre de mes {0}", accountingsystemInfo.Nombre)
                End With
                Frm.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Mirrors PerformCierreMes, with TipoDeProceso "APERTURA" and an "Apertura de mes" title. The
    ''' first parameter is again the accounting system id.
    ''' </summary>
    Private Sub PerformAperturaMes()
        If m_ParameterList.Count > 0 Then
            If m_ParameterList.Count > 0 Then
                Using Frm As New WinForms.eBook.Forms.xEBD220010

                    Dim AccountingSystemId As Integer = m_ParameterList(0)

                    Dim accountingsystemBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_AccountingSystemBAL
                    Dim accountingsystemInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_AccountingSystemInfo
                    accountingsystemInfo = accountingsystemBal.GetEntityObjects(AccountingSystemId)

                    With Frm
                        .AccountingSystemInfo = accountingsystemInfo
                        .ProgramName = "MINETRA"
                        .SectionName = accountingsystemInfo.Clave
                        .TipoDeProceso = "APERTURA"
                        .Text = String.Format("Apertura de mes {0}", accountingsystemInfo.Nombre)
                    End With
                    Frm.ShowDialog()
                End Using
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ask comes from the BACKUP option: True with no single parameter or with "0", and False for
    ''' any other single value. It is handed unchanged to CLS_Backup.ExecuteBackUp.
    ''' </summary>
    Private Sub PerformBackup(Ask As Boolean)
        Dim obj As New MINETRA.WinForms.Common.Classes.CLS_Backup
        obj.ExecuteBackUp(Ask)
    End Sub

    ''' <summary>
    ''' This routine and the next three share one pattern: the form is shown modally inside Using,
    ''' so it is disposed when closed. Any exception is shown in a message box prefixed with a
    ''' routine name.
    ''' </summary>
    Private Sub PerformZalbenoBOOKs()
        Try
            Using view As New WinForms.frmZalbenoBooks()

                view.ShowDialog()

            End Using
        Catch ex As Exception
            MessageBox.Show("PerformZalbenoBOOKs: " & ex.Message)
        End Try
    End Sub

    Private Sub PerformNewCiclodeFirmas()
        Try
            Using view As New WinForms.eBook.Forms.xEBD260010

                view.ShowDialog()

            End Using
        Catch ex As Exception
            MessageBox.Show("PerformNewCiclodeFirmas: " & ex.Message)
        End Try
    End Sub

    Private Sub PerformAdministracionDeMenusVisuales()
        Try
            Using view As New WinForms.eBook.Forms.xEBD350010

                view.ShowDialog()

            End Using
        Catch ex As Exception
            MessageBox.Show("PerformAdministracionDeMenusVisuales: " & ex.Message)
        End Try
    End Sub

    Private Sub PerfromVerFirmas()
        Try
            Using view As New WinForms.eBook.Forms.xEBD330010

                view.ShowDialog()

            End Using
        Catch ex As Exception
            MessageBox.Show("PerformVerFirmas: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the library-check assistant modally. Exceptions while creating or showing it are
    ''' caught and shown in a message box.
    ''' </summary>
    Private Sub PerformActualizaProyectoConBiblioteca1()
        Try
            Dim frm As New WinForms.eBook.Forms.xAsisCheckBiblio()
            frm.ShowDialog()

        Catch ex As Exception
            MessageBox.Show("PerformAdministracionDeMenusVisuales: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Goes through PerformForm, so the dashboard administration screen becomes an MDI child when a
    ''' parent form exists. Exceptions while creating or showing it appear in a message box.
    ''' </summary>
    Private Sub PerformAdministracionDashboards()
        Try

            PerformForm(New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBD450010)

        Catch ex As Exception
            MessageBox.Show("PerformAdministracionDashboards: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the administration screen, the dashboard designer is always modal and is disposed
    ''' when closed.
    ''' </summary>
    Private Sub PerformDiseñadorDashboards()
        Try
            Using view As New WinForms.eBOOK.Forms.xEBD480010
                view.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show("PerformAdministracionDashboards: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the Oracle virtual book form modally and disposes it on close. There is no Try here,
    ''' so errors propagate to PerformOption.
    ''' </summary>
    Private Sub PerformNewSQLVirtualBookOracleForm()

        Using frm As New LORVAVEX.eBOOK.EC500010()
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Within this class it is called only after the table verification finishes without an
    ''' exception. When the product version check passes and the startup folder has a Temp
    ''' subfolder, each *.xml file directly in it is deleted; subfolders are not searched.
    ''' </summary>
    Private Sub PerformDeleteXMLSubsets()

        Try
            Dim ProductBAL As New CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
            Dim ProductInfo As CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = ProductBAL.GetEntityObject()

            If ProductInfo.WelraviaVersion < "5.0.0.1" Then
                If IO.Directory.Exists(String.Format("{0}\Temp\", Application.StartupPath)) Then
                    ' Any exception, including one from a file that cannot be deleted, ends the
                    ' routine silently, so the files after it stay in place.
                    Dim filesXML As String() = Directory.GetFiles(String.Format("{0}\Temp\", Application.StartupPath), "*.xml")
                    For Each xmlFile As String In filesXML
                        File.Delete(xmlFile)
                    Next
                End If
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the menu update screen through PerformForm, so it follows the same MDI-or-modal rule.
    ''' Exceptions are shown in a message box.
    ''' </summary>
    Private Sub PerformUpdateMenusProyect()

        Try
            PerformForm(New LORVAVEX.MINETRA.WinForms.xEBW100010)

        Catch ex As Exception
            MessageBox.Show("PerformAdministracionDashboards: " & ex.Message)
        End Try
    End Sub


End Class
