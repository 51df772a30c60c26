' Lists extension programs ("satellites") in a DevExpress layout grid and lets the user install or
' verify, uninstall, register a serial key for, or open the info page of the focused one. Each
' action is a hyperlink cell handler guarded by the shared bEnableEvents flag, so only one runs at
' a time and each resets it in Finally. The refresh methods reset the process-wide
' LORVAVEX.EVRERA.GLOBAL.CONFIG from Project before reading satellite records. They then write
' installed state, expiry text and serial keys into grid rows. GetSearchSatelite must fill the
' grid's DataSource first, since GetActualAssemblies marks nothing while it is empty.
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Layout
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.Chk_Net.BusinessLayer
Imports CLS_Project = LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project
Imports CLS_SatelliteInfo = LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_SatelliteInfo
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Forms

Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Data

Namespace Controls
Public Class InstallSatellitesXtraUserControl
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' True until the first Load, so the database refresh runs once even if Load fires again.
    ''' </summary>
    Private bStart As Boolean = True
    ''' <summary>
    ''' Reentrancy guard shared by Load and every click handler: a handler that finds it False does
    ''' nothing, and each handler sets it back to True in Finally, including after an early Exit
    ''' Sub.
    ''' </summary>
    Private bEnableEvents As Boolean = True

    ''' <summary>
    ''' Backing field for Project; while it is Nothing, install and key registration only show a
    ''' message, and the refresh methods keep whatever GLOBAL.CONFIG already holds.
    ''' </summary>
    Private m_Project As CLS_ProjectInfo
    Public Property Project() As CLS_ProjectInfo
        Get
            Return m_Project
        End Get
        Set(ByVal value As CLS_ProjectInfo)
            m_Project = value
        End Set
    End Property

    ''' <summary>
    ''' May be Nothing; the install handler creates and activates one when a key must be registered,
    ''' and the instance is then kept for later clicks.
    ''' </summary>
    Public Property LicenseServiceProxy As CLS_LicenseServiceProxy

    Private Sub InstallSatellitesXtraUserControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            If Me.bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Uses the CONFIG already in place (not yet reset from Project) and skips both
                    ' refreshes when no connection string is set or the database cannot be
                    ' reached, leaving the grid as it was.
                    If Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) AndAlso
                   DataAccess.SqlHelper.VerifyDatabaseConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                        GetActualAssemblies()

                        GetActualSerialKeys()
                    End If
                Catch ex As Exception
                    Dim sMsg = $"InstallSatellitesXtraUserControl_Load: {ex.Message}"
                    ' Failures go to the Application event log under source "ChkNet" and are also
                    ' shown to the user.
                    LORVAVEX.EVRERA.BusinessLayer.CLS_EventLog.WriteToEventLog(sMsg, "ChkNet", EventLogEntryType.Error, "Application")
                    MessageBox.Show(sMsg)
                Finally
                    SetProgramMessage("")
                    bEnableEvents = True
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' For an uninstalled row, asks for an install mode and serial key first; a cancelled dialog
    ''' ends the click with nothing installed. It then runs InstallAssembly behind a progress form,
    ''' retrying while the user agrees, and on success registers any key and refreshes the serial
    ''' key column.
    ''' </summary>
    Private Sub VerifyRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) Handles VerifyRepositoryItemHyperLinkEdit.Click
        If Me.bEnableEvents Then
            bEnableEvents = False
            Dim oFrmProgress As xFrmProgress = Nothing
            Try
                If Me.Project IsNot Nothing Then
                    If Me.SatellitesLayoutView.GetFocusedRow IsNot Nothing Then
                        Dim SerialKey As String = ""
                        ' Installed rows skip the key dialog and go straight to table verification
                        ' with an empty SerialKey, so no key is registered for them.
                        If Not Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.IsInstalledLayoutViewColumn) Then
                            Using oFrmGetSerialKey = New Forms.xCNC250010
                                oFrmGetSerialKey.LicenseServiceProxy = Me.LicenseServiceProxy
                                oFrmGetSerialKey.Text = $"Instalación de {Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)}"
                                With oFrmGetSerialKey
                                    .InstructionsLabelControl.Text = "¿Especifique como quiere instalar este programa predefinido?"
                                    .ValidateSatelliteSerialKeyXtraUserControl1.ProgramCode = Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)
                                    .ValidateSatelliteSerialKeyXtraUserControl1.ProductUrl = Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.MoreInfoUrlLayoutViewColumn).ToString()
                                    ' OK with an invalid key still proceeds: SerialKey stays empty
                                    ' and the program is installed without registration.
                                    If oFrmGetSerialKey.ShowDialog(Me.FindForm()) = Windows.Forms.DialogResult.OK Then
                                        If .ValidateSatelliteSerialKeyXtraUserControl1.IsValid Then
                                            SerialKey = oFrmGetSerialKey.SerialKey
                                        End If
                                    Else
                                        Exit Sub
                                    End If
                                End With
                            End Using
                        End If
                        SetProgramMessage($"Ejecutando la verificacion de tablas de {Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)}...")
                        Dim tProgressTable = New LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
                        ' The single progress row is shared by the progress form and
                        ' InstallAssembly.
                        tProgressTable.Rows.Add(tProgressTable.NewProgressTableRow)
                        oFrmProgress = New xFrmProgress(tProgressTable)
                        oFrmProgress.Show(Me)
                        ' Lets the progress form paint before InstallAssembly blocks the UI
                        ' thread.
                        Application.DoEvents()
                        Dim ReQuiredInstall As Boolean
                        Dim sMsgError As String = ""
                        ' Repeats while InstallAssembly reports False and the user answers Yes. An
                        ' exception keeps the previous ReQuiredInstall, which is False on the
                        ' first pass because Boolean defaults to False, and its message is
                        ' appended to the retry question.
                        Do
                            Try
                                ReQuiredInstall =
                                LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_AppExtAssemblyInfo.InstallAssembly(Me.Project,
                                Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.ClassFullNameLayoutViewColumn), tProgressTable)
                                ' Writes the install result into the row and clears the Verify
                                ' cell text.
                                Me.SatellitesLayoutView.SetFocusedRowCellValue(Me.IsInstalledLayoutViewColumn, ReQuiredInstall)
                                Me.SatellitesLayoutView.SetFocusedRowCellValue(Me.VerifyLayoutViewColumn, "")
                                If ReQuiredInstall Then
                                    If Not String.IsNullOrEmpty(SerialKey) Then
                                        'Si se proporciono una clave de serie registramosla
                                        If Me.LicenseServiceProxy Is Nothing Then
                                            Me.LicenseServiceProxy = New CLS_LicenseServiceProxy
                                            Me.LicenseServiceProxy.LicenseServiceActive()
                                        End If
                                        ' The key is recorded twice: with the license service
                                        ' under the project Id, and locally through
                                        ' CLS_SatelliteBAL.
                                        Me.LicenseServiceProxy.RegisterSatelliteSerialKey(Me.Project.Id,
                                                                                          Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn),
                                                                                          SerialKey)
                                        Dim oSatelliteBAL = New CLS_SatelliteBAL
                                        oSatelliteBAL.RegisterSatelliteSerialKey(Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn), SerialKey)
                                    End If
                                    ' Reloads keys for all rows, then sets the register link text
                                    ' so the row offers serial key registration.
                                    GetActualSerialKeys()
                                    Me.SatellitesLayoutView.SetFocusedRowCellValue(Me.RegisterSerialKeyLayoutViewColumn, "Registrar Serial Key")
                                    MessageBox.Show($"[{Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)}] instalado correctamente.",
                                                    "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            Catch exc As Exception
                                sMsgError = exc.Message
                            End Try
                        Loop While (Not ReQuiredInstall AndAlso MessageBox.Show($"El proceso de verificación de [{Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)}] no terminó correctamente. ¿Desea volver a intentar?{vbCrLf}{vbCrLf}{sMsgError}",
                                        "Pregunta",
                                        MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes)
                        ' Only closes the form; disposal happens in Finally so it also covers the
                        ' exception path.
                        oFrmProgress.Close()
                    End If
                Else
                    MessageBox.Show("No ha especificado el proyecto al cual desea instalarle los programas predefinidos.")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                If oFrmProgress IsNot Nothing Then
                    oFrmProgress.Dispose()
                End If
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the focused row's info URL with the shell's default handler; a row with no URL does
    ''' nothing.
    ''' </summary>
    Private Sub MoreInfoUrlRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) _
                                                            Handles MoreInfoUrlRepositoryItemHyperLinkEdit.Click
        If Me.bEnableEvents Then
            bEnableEvents = False
            Try
                If Me.SatellitesLayoutView.GetFocusedRow IsNot Nothing AndAlso
                    Not String.IsNullOrEmpty(Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.MoreInfoUrlLayoutViewColumn)) Then
                    SetProgramMessage($"Abriendo pagina web...")
                    System.Diagnostics.Process.Start(Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.MoreInfoUrlLayoutViewColumn))
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the registration dialog for the focused program, passing project Id, program code, URL
    ''' and the license proxy. When it returns OK, reloads serial keys and clears the link text so
    ''' the row no longer offers registration.
    ''' </summary>
    Private Sub RegisterSerialKeyRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) _
                                                                  Handles RegisterSerialKeyRepositoryItemHyperLinkEdit.Click
        If Me.bEnableEvents Then
            bEnableEvents = False
            Try
                Dim oHyperLinkEdit = TryCast(sender, DevExpress.XtraEditors.HyperLinkEdit)
                ' A link cell with no text is inert: the click ends here, and Finally still resets
                ' the guard flag.
                If oHyperLinkEdit IsNot Nothing AndAlso String.IsNullOrEmpty(oHyperLinkEdit.EditValue) Then
                    Exit Sub
                End If
                If Me.Project IsNot Nothing Then
                    If Me.SatellitesLayoutView.GetFocusedRow IsNot Nothing Then
                        Dim SerialKey = Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.SerialKeyLayoutViewColumn).ToString().Trim()
                        SetProgramMessage($"Ejecutando el registro de serial key de {Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)}...")
                        Using oFrmSerialKeyRegister = New Forms.xCNC240010
                            With oFrmSerialKeyRegister
                                .ProjectId = Me.Project.Id
                                .ProgramCode = Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)
                                .LicenseServiceProxy = Me.LicenseServiceProxy
                                .ProductUrl = Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.MoreInfoUrlLayoutViewColumn)
                            End With
                            ' Any result other than OK leaves the grid untouched.
                            If oFrmSerialKeyRegister.ShowDialog(Me.FindForm()) = Windows.Forms.DialogResult.OK Then
                                GetActualSerialKeys()
                                Me.SatellitesLayoutView.SetFocusedRowCellValue(Me.RegisterSerialKeyLayoutViewColumn, "")
                                MessageBox.Show($"Serial Key registrado correctamente.",
                                                "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End Using
                    End If
                Else
                    MessageBox.Show("No ha especificado el proyecto al cual desea instalarle los programas predefinidos.")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uninstalls the focused program after confirmation, but only when a local satellite record
    ''' exists for its assembly name; otherwise the click ends silently. A blank link cell is
    ''' ignored as in the register handler.
    ''' </summary>
    Private Sub UninstallRepositoryItemHyperLinkEdit_Click(sender As Object, e As EventArgs) Handles UninstallRepositoryItemHyperLinkEdit.Click
        If Me.bEnableEvents Then
            bEnableEvents = False
            Try
                Dim oHyperLinkEdit = TryCast(sender, DevExpress.XtraEditors.HyperLinkEdit)
                If oHyperLinkEdit IsNot Nothing AndAlso String.IsNullOrEmpty(oHyperLinkEdit.EditValue) Then
                    Exit Sub
                End If
                Dim AssemblyName As String = Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.AssemblyNameLayoutViewColumn)

                SetProgramMessage($"Revisamos que el programa ya esté instalado...")
                Dim oSatelliteBAL = New CLS_SatelliteBAL
                Dim oSatellite = oSatelliteBAL.GetSatellite(AssemblyName)
                If oSatellite IsNot Nothing Then
                    If MessageBox.Show($"¿Confirma que desea desinstalar {AssemblyName}?", "Pregunta",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        SetProgramMessage($"Desinstalando {AssemblyName}...")
                        Dim IsUninstallOK =
                        LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_AppExtAssemblyInfo.UninstallAssembly(Me.Project,
                        Me.SatellitesLayoutView.GetFocusedRowCellValue(Me.ClassFullNameLayoutViewColumn))
                        If IsUninstallOK Then
                            ' Rebinds the grid to a fresh assembly list, which drops the
                            ' installed, expiry and key values written earlier. The next two calls
                            ' write them back from the satellite records.
                            Me.SatellitesGridControl.DataSource = LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_AppExtAssemblyInfo.GetAssemblies
                            GetActualAssemblies()
                            GetActualSerialKeys()
                            MessageBox.Show("Programa predefinido desinstalado correctamente.", "Información",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Status text appears only when the hosting form is an eBookGeneralRibbonForm; in any other
    ''' host this does nothing, so the control still works there.
    ''' </summary>
    Private Sub SetProgramMessage(Message As String)
        Dim oRibbonForm = TryCast(Me.FindForm(), eBookGeneralRibbonForm)
        If oRibbonForm IsNot Nothing Then
            oRibbonForm.SetProgramMessage(Message)
        End If
    End Sub

    ''' <summary>
    ''' Resets CONFIG from Project and fills the grid once. Loading happens only while DataSource is
    ''' Nothing, a Project is set and UpdateTableProducts returns True, so later calls leave the
    ''' loaded list alone.
    ''' </summary>
    Public Sub GetSearchSatelite()
        Dim oProjectBal = New CLS_Project
        If Me.Project IsNot Nothing Then
            LORVAVEX.EVRERA.GLOBAL.CONFIG = oProjectBal.GetConnectionStringsObject(Me.Project)
        End If

        If Me.SatellitesGridControl.DataSource Is Nothing AndAlso Me.Project IsNot Nothing Then
            If CLS_ProductsProcess.UpdateTableProducts(Me.Project) Then
                Me.SatellitesGridControl.DataSource = CLS_ProductsProcess.getProductos
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks a grid row installed for each satellite record whose ProgramCode matches its assembly
    ''' name, trimmed and compared ignoring case. For example, a record with ProgramCode " abc "
    ''' marks the row named "ABC". Records without a serial key also get "Expira: " plus their
    ''' expiration date as a short date. Errors are shown in a message box rather than passed to the
    ''' caller.
    ''' </summary>
    Public Sub GetActualAssemblies()
        Try
            Dim oProjectBal = New CLS_Project
            If Me.Project IsNot Nothing Then
                LORVAVEX.EVRERA.GLOBAL.CONFIG = oProjectBal.GetConnectionStringsObject(Me.Project)
            End If
            If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso
                Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
                ' Needs rows to match against; with no DataSource or no Project the grid is left
                ' unchanged.
                If Me.SatellitesGridControl.DataSource IsNot Nothing AndAlso
                    Me.Project IsNot Nothing Then
                    Dim oSatelliteBAL = New CLS_SatelliteBAL
                    Dim oSatellites As List(Of CLS_SatelliteInfo) = oSatelliteBAL.GetSatellites
                    If oSatellites IsNot Nothing AndAlso oSatellites.Count > 0 Then
                        For Each oSatellite In oSatellites
                            If oSatellite IsNot Nothing Then
                                ' Exit For stops at the first matching row, so only the first of
                                ' several rows with the same name is updated.
                                For nRow = 0 To Me.SatellitesLayoutView.RowCount - 1
                                    If String.Compare(Me.SatellitesLayoutView.GetDataRow(nRow)(Me.AssemblyNameLayoutViewColumn.FieldName).ToString().Trim(),
                                                      oSatellite.ProgramCode.Trim().ToUpper, True) = 0 Then
                                        Me.SatellitesLayoutView.SetRowCellValue(nRow, Me.IsInstalledLayoutViewColumn, True)
                                        If String.IsNullOrEmpty(oSatellite.SerialKey) Then
                                            Me.SatellitesLayoutView.SetRowCellValue(nRow, Me.ExpirationDateLayoutViewColumn,
                                                                                    $"Expira: {oSatellite.ExpirationDate.ToShortDateString}")
                                        End If
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show($"GetActualAssemblies: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Copies each satellite's serial key into its matching grid row, writing "VERSION DEMO" when
    ''' the key is empty. Unlike GetActualAssemblies it has no handler of its own, so exceptions
    ''' reach the caller's Try block, in Load or the click handlers.
    ''' </summary>
    Public Sub GetActualSerialKeys()
        Dim oProjectBal = New CLS_Project
        If Me.Project IsNot Nothing Then
            LORVAVEX.EVRERA.GLOBAL.CONFIG = oProjectBal.GetConnectionStringsObject(Me.Project)
        End If
        If LORVAVEX.EVRERA.GLOBAL.CONFIG IsNot Nothing AndAlso
            Not String.IsNullOrEmpty(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString) Then
            Dim oSatelliteBAL = New CLS_SatelliteBAL
            Dim oSatellites As List(Of CLS_SatelliteInfo) = oSatelliteBAL.GetSatellites
            If oSatellites IsNot Nothing AndAlso oSatellites.Count > 0 Then
                For Each oSatellite In oSatellites
                    ' Rows are scanned per record; with an empty grid RowCount is 0 and nothing is
                    ' written.
                    For nRow = 0 To Me.SatellitesLayoutView.RowCount - 1
                        Dim SerialKey = oSatellite.SerialKey
                        If String.IsNullOrEmpty(SerialKey) Then
                            SerialKey = "VERSION DEMO"
                        End If
                        ' Same trimmed, case-insensitive match as GetActualAssemblies; only the
                        ' first matching row receives the key.
                        If String.Compare(Me.SatellitesLayoutView.GetDataRow(nRow)(Me.AssemblyNameLayoutViewColumn.FieldName).ToString().Trim(),
                                          oSatellite.ProgramCode.Trim(), True) = 0 Then
                            Me.SatellitesLayoutView.SetRowCellValue(nRow, Me.SerialKeyLayoutViewColumn, SerialKey)
                            Exit For
                        End If
                    Next
                Next
            End If
        End If
    End Sub

End Class
End Namespace
