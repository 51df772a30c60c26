' A form that displays one dashboard held by the ctrlDashBoard control and drives it from toolbar
' buttons. On the first activation it reads the dashboard id from session variables, then has the
' control populate the principal view, save it to Excel and apply the zero-display setting. Every
' toolbar handler except exit uses the inherited bContinua flag as a re-entrancy guard: it is
' cleared on entry and restored in Finally, so a click that arrives while another operation runs
' is ignored. The Crystal report button writes the grid to a temporary table, downloads the
' dashboard's RPT attachment and opens it in a report viewer form.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Core
Imports LORVAVEX.EVRERA.[GLOBAL]

Public Class EC340020 : Inherits frm_eBook_Grl2

#Region " Objetos globales "

    ''' <summary>
    ''' Prefix for session variable names, so the dashboard id is read from the variable
    ''' "TABLERO.PANEL_ID".
    ''' </summary>
    Private Const ModuleName As String = "TABLERO."
    ''' <summary>
    ''' Protected, so a subclass can write it directly, but that bypasses the DashBoardId setter and
    ''' loads no dashboard.
    ''' </summary>
    Protected m_DashBoardId As Integer
    Private m_DashBoard As CLS_DashBoard
    Private m_SessionId As Integer

#End Region '/ " Objetos globales "

#Region " Propiedades "

    Public Property DashBoardId As Integer
        Get
            Return m_DashBoardId
        End Get
        Set(ByVal Value As Integer)
            m_DashBoardId = Value
            ' A dashboard is built only for the first positive id. Once DashBoard is assigned, a
            ' later id changes m_DashBoardId but leaves the loaded dashboard in place, and zero or
            ' negative ids load nothing.
            If DashBoard Is Nothing AndAlso m_DashBoardId > 0 Then
                DashBoard = New CLS_DashBoard(m_DashBoardId)
            End If
        End Set
    End Property

    Public Property DashBoard As CLS_DashBoard
        Get
            Return m_DashBoard
        End Get
        Set(ByVal Value As CLS_DashBoard)
            m_DashBoard = Value
            ' Keeps the control and the form pointing at the same dashboard object. This requires
            ' ctrlDashBoard to exist whenever the property is set.
            ctrlDashBoard.DashBoard = m_DashBoard
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form is first activated, because LoadSessionVariables reads it there
    ''' to find PANEL_ID.
    ''' </summary>
    Public Property SessionId As Integer
        Get
            Return m_SessionId
        End Get
        Set(ByVal value As Integer)
            m_SessionId = value
        End Set
    End Property

#End Region '/ " Propiedades "

#Region " Eventos "

    Protected Overridable Sub EC340020_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Me.Activated
        ' The inherited bInicio flag limits this block to the first activation, so switching back
        ' to the form later does not reload or re-export.
        If bInicio Then
            bInicio = False
            If Not bContinua Then
                Exit Sub
            End If
            Try
                'Bloque de reporte
                bContinua = False
                Cursor = Cursors.WaitCursor
                tslFormName.Text = Me.Name
                ' This may set DashBoardId and thereby build DashBoard. A caller can instead
                ' assign DashBoard directly before showing the form.
                LoadSessionVariables()
                If DashBoard Is Nothing Then
                    MessageBox.Show("No recibí los parametros para poder desplegar el tablero de control.")
                    ' Finally still runs after this Exit Sub, so the status text, cursor and
                    ' bContinua are reset even though the form is closing.
                    Me.Close()
                    Exit Sub
                End If
                Call ModifyUI()
                ' Gives the control the status label so it can post its own progress messages
                ' during the calls that follow.
                ctrlDashBoard.StabarInfo = tslProgramMessage
                SetProgramMessage("Obteniendo la presentación inicial del tablero...")
                ctrlDashBoard.PopulatePrincipalDashBoard()
                SetProgramMessage("Generando archivo de excel...")
                ' The Excel file is saved from the freshly populated principal view, before the
                ' zero-display setting is applied.
                ctrlDashBoard.SavePrincipalToExcel()
                SetProgramMessage("Revisando la configuración de Ceros...")
                ctrlDashBoard.ApplyShowZerosConfiguration()
            Catch ex As Exception
                MessageBox.Show("EC340020_Activated: " & ex.Message)
            Finally
                'Bloque de reporte
                SetProgramMessage("")
                Cursor = Cursors.Default
                bContinua = True
            End Try
        End If
    End Sub

    Protected Overridable Sub tsbHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbHome.Click
        If Not bContinua Then
            Exit Sub
        End If
        Try
            'Bloque de reporte
            bContinua = False
            Cursor = Cursors.WaitCursor
            ' The label is assigned directly rather than through SetProgramMessage, so no message
            ' pump runs before ReloadPrincipalDashBoard.
            tslProgramMessage.Text = "Regresar al principio..."
            ctrlDashBoard.ReloadPrincipalDashBoard()
        Catch ex As Exception
            MessageBox.Show("btnValidate_Click: " & ex.Message)
        Finally
            'Bloque de reporte
            tslProgramMessage.Text = ""
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    Protected Overridable Sub tsbBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbBack.Click
        If Not bContinua Then
            Exit Sub
        End If
        Try
            'Bloque de reporte
            bContinua = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Regresando...")
            ctrlDashBoard.NavigateBack()
        Catch ex As Exception
            MessageBox.Show("tsbBack_Click: " & ex.Message)
        Finally
            'Bloque de reporte
            tslProgramMessage.Text = ""
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    Protected Overridable Sub tsbExportExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbExportExcel.Click
        If Not bContinua Then
            Exit Sub
        End If
        Try
            'Bloque de reporte
            bContinua = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Exportando los datos a Excel...")
            ' Exports whatever the grid currently shows, including a drilled-down level the user
            ' navigated to, not only the principal view.
            Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ctrlDashBoard.dgvDashBoard)
        Catch ex As Exception
            MessageBox.Show(String.Format("tsbExportExcel_Click: {0}", ex.Message))
        Finally
            'Bloque de reporte
            SetProgramMessage("")
            ' Hides the progress bar after the export whether or not it was shown.
            tspProgress.Visible = False
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    Protected Overridable Sub tsbRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbRefresh.Click
        If Not bContinua Then
            Exit Sub
        End If
        Try
            'Bloque de reporte
            bContinua = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Refrescando el tablero de control...")
            Cursor = Cursors.WaitCursor
            ' Pumps messages so the status text and wait cursor are painted before the possibly
            ' long refresh blocks the UI thread.
            Application.DoEvents()
            ctrlDashBoard.RefreshWorkSpace()
            SetProgramMessage("Generando archivo de excel...")
            ' Saves the Excel file again, as on activation, so the file matches the refreshed
            ' data.
            ctrlDashBoard.SavePrincipalToExcel()
        Catch ex As Exception
            MessageBox.Show("tsbRefresh_Click: " & ex.Message)
        Finally
            'Bloque de reporte
            SetProgramMessage("")
            Cursor = Cursors.Default
            Application.DoEvents()
            bContinua = True
        End Try
    End Sub

    Protected Overridable Sub tsbExcelFormattedFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbExcelFormattedFile.Click
        If Not bContinua Then
            Exit Sub
        End If
        Try
            'Bloque de reporte
            bContinua = False
            Cursor = Cursors.WaitCursor
            ' No status message is set here, so the label keeps whatever text it had.
            ctrlDashBoard.ShowFormattedExcelFile()
        Catch ex As Exception
            MessageBox.Show("tsbExcelFormattedFile_Click: " & ex.Message)
        Finally
            'Bloque de reporte
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    Protected Overridable Sub tsbModifyTables_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbModifyTables.Click
        If Not bContinua Then
            Exit Sub
        End If
        Try
            'Bloque de reporte
            bContinua = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Modificando los books del tablero de control...")
            ' Both arguments are passed as empty strings.
            ctrlDashBoard.ModifyTables("", "")
        Catch ex As Exception
            MessageBox.Show("tsbModifyTables_Click: " & ex.Message)
        Finally
            'Bloque de reporte
            SetProgramMessage("")
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    Protected Overridable Sub tsbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles tsbExit.Click
        ' Not guarded by bContinua. Because other handlers call Application.DoEvents, this click
        ' can be processed while one of them is still running.
        Close()
    End Sub

#End Region '/ " Eventos "

#Region " Metodos "

    Protected Overridable Sub ModifyUI()
        Try
            If m_DashBoard IsNot Nothing Then
                With m_DashBoard
                    ' Prompt wins over Name when it is non-blank after trimming. For example, a
                    ' Prompt of "  " falls back to Name.
                    If .Prompt.Trim() <> "" Then
                        lblTitle.Text = .Prompt.Trim()
                    Else
                        lblTitle.Text = .Name.Trim()
                    End If
                    If String.IsNullOrEmpty(.FormattedXlsFullPath) Then
                        ' Buttons are only ever disabled here and never re-enabled, so a disabled
                        ' button stays disabled for the life of the form.
                        tsbExcelFormattedFile.Enabled = False
                    End If
                    If String.IsNullOrEmpty(.CrystalReport) Then
                        tsbCrystalReport.Enabled = False
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show("ModifyUI: " & ex.Message)
        End Try
    End Sub

    Protected Sub SetProgramMessage(ByVal Message As String)
        tslProgramMessage.Text = Message
        ' Handlers run on the UI thread, so without this pump the new text would not paint until
        ' the handler returned.
        Application.DoEvents()
    End Sub

    Protected Sub LoadSessionVariables()
        Try
            Dim bm_SessionVariables As New CLS_SESS_VARS(Me.SessionId)
            Dim bEncontrado As Boolean
            ' A session id of 0 means no session was found. DashBoardId is then left unset and the
            ' Activated handler closes the form unless DashBoard was assigned directly.
            If bm_SessionVariables.getSessionId = 0 Then Exit Sub

            Dim bDashBoardId As String = bm_SessionVariables.getVar(ModuleName & "PANEL_ID", bEncontrado)
            ' An empty value leaves DashBoardId untouched.
            If bDashBoardId.Length > 0 Then
                Try
                    ' A value such as "12" loads dashboard 12. A non-numeric value such as "abc"
                    ' makes CInt throw, and the inner Catch discards the error so nothing is
                    ' loaded.
                    DashBoardId = CInt(bDashBoardId)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MessageBox.Show("EC340010.loadSessionVariables(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Sub

    Private Sub tsbCrystalReport_Click(sender As Object, e As EventArgs) Handles tsbCrystalReport.Click
        If Not bContinua Then
            Exit Sub
        End If
        Try
            bContinua = False
            Cursor = Cursors.WaitCursor
            SetProgramMessage("Exportando los datos a Crystal Reports...")
            Dim m_Data As DataGridView = ctrlDashBoard.dgvDashBoard
            ' The current grid contents are stored in the temporary table before the RPT file is
            ' fetched and the viewer is opened.
            ctrlDashBoard.saveTempTableCrystal(m_Data)

            Dim m_ReportBAL As New CLS_ReportBAL
            Dim path As String = GetRPTTablero_FilePath(Application.StartupPath, DashBoardId)
            ' An empty path, meaning the dashboard has no report attachment, opens nothing and
            ' shows no message.
            If path IsNot Nothing AndAlso path.Trim <> "" Then
                Dim m_xEBR110014 As New LORVAVEX.MINETRA.WinForms.eBook.Forms.xEBR110014
                With m_xEBR110014
                    .SessionId = SessionId
                    .UrlDocumentation = ""
                    .Text = "Reporte de Tablero"
                    .Reportinfo = Nothing
                    .ReportAnswers = Nothing
                    .RPTFilePath = path
                    ' Inside an MDI container the viewer becomes a non-modal child and is left to
                    ' close itself. Otherwise it is shown modally and disposed once the dialog
                    ' returns.
                    If MdiParent IsNot Nothing AndAlso MdiParent.IsMdiContainer Then
                        .MdiParent = MdiParent
                        .Show()
                    Else
                        .ShowDialog()
                        .Dispose()
                    End If
                End With
            End If

        Catch ex As Exception
            MessageBox.Show("EC340010.tsbCrystalReport_Click(" & ex.TargetSite.Name & "): " & ex.Message)
        Finally
            SetProgramMessage("")
            tspProgress.Visible = False
            Cursor = Cursors.Default
            bContinua = True
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the attachment stored under "EFCONF20_CR" for the given dashboard id and downloads
    ''' it into an RPT folder built under Path. It returns the path given by DownloadFileData, or ""
    ''' when the attachment has no file name.
    ''' </summary>
    Public Function GetRPTTablero_FilePath(ByVal Path As String, ByVal DashBoardId As Integer) As String
        Dim filePath As String = ("")
        Dim RptPath As String = ("")

        If (Not Path Is Nothing AndAlso Path.Trim <> "") Then

            Dim m_FileAttachBal As New CLS_FileAttach
            m_FileAttachBal.ConnectionString = CONFIG.SystemConnectionString
            Dim m_FileAttachInfo As CLS_FileAttachInfo = m_FileAttachBal.GetFileAttach("EFCONF20_CR", DashBoardId, True)

            If Not String.IsNullOrEmpty(m_FileAttachInfo.FileName) Then
                ' The download folder is derived from Path plus "RPT" through Funciones.mod_path_.
                RptPath = Funciones.mod_path_(Funciones.mod_path_(Path) & "RPT")
                filePath = m_FileAttachBal.DownloadFileData(m_FileAttachInfo, RptPath)
            End If
        Else
            ' A Nothing or blank Path is rejected with an exception rather than returning "". The
            ' caller's Catch then reports it.
            Throw New Exception("EC340020: GetRPTFilePath: No recibí correctamente los parámetros.")
        End If
        Return filePath
    End Function

#End Region '/ " Metodos "

End Class
