' Shows the training programs offered by the license service, keeps only those whose program code
' matches a locally installed satellite, and binds them to a grid. The grid's hyperlinks either
' open the row's training video or start a training project. Starting a project creates it through
' the service, swaps the global CONFIG to that project's connection strings, makes sure the
' current user exists there, and may upgrade the database. It then marks the project as training,
' saves the configuration, copies the license locally and closes the form. The handlers share the
' global flags bStart and bEnableEvents to keep them from running again while one is already busy.
Imports System.Windows.Forms
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraNavBar
Imports LORVAVEX.MINETRA
Imports LORVAVEX.MINETRA.WinForms
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.EntityObjects
Imports DevExpress.XtraGrid.Columns

Namespace WELRAVIA
Public Class xESC240010

#Region "Variables Locales"
    ''' <summary>
    ''' Raw list returned by the license service; it can be Nothing, and Load treats that the same
    ''' as having no local programs.
    ''' </summary>
    Private TrainingSatellitesInfo As List(Of CLS_TrainingSatelliteInfo)
    ''' <summary>
    ''' Filtered list used as the grid's DataSource; it is created once per form and only ever
    ''' appended to.
    ''' </summary>
    Private GridTraingSatellites As New List(Of CLS_TrainingSatelliteInfo)
#End Region

#Region "Properties"
    Private m_LicenseServiceProxy As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
    ''' <summary>
    ''' Must be assigned before the form loads, because Load and StartTraining call the service
    ''' through it; if it is Nothing, the resulting exception is caught and shown as a message.
    ''' </summary>
    Public Property LicenseServiceProxy() As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy
        Get
            Return Me.m_LicenseServiceProxy
        End Get
        Set(ByVal value As CoreFoundation.Chk_Net.BusinessLayer.CLS_LicenseServiceProxy)
            Me.m_LicenseServiceProxy = value
        End Set
    End Property
#End Region

#Region "Eventos del Formulario"

    Private Sub xESC330010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both flags must be True to proceed; they are cleared while loading and set back to True
        ' in Finally, even when loading fails.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Me.FormNameBarStaticItem.Caption = Me.Name
                SetProgramMessage("Cargando...")
                Try
                    Me.TrainingSatellitesInfo = Me.m_LicenseServiceProxy.GetTrainingSatellites()
                    Dim oSatelliteBAL As New CLS_SatelliteBAL
                    Dim _localSattelites As New List(Of CLS_SatelliteInfo)
                    _localSattelites = oSatelliteBAL.GetSatellites()
                    ' If there are no local satellites or the service returned Nothing, only a
                    ' warning is shown and the grid stays unbound.
                    If _localSattelites.Count >= 1 AndAlso Me.TrainingSatellitesInfo IsNot Nothing Then
                        For Each _trainingSattelite In Me.TrainingSatellitesInfo
                            For Each _localSattelite In _localSattelites
                                ' String.Compare is case-sensitive, so "ABC" and "abc" do not
                                ' match; Exit For adds each training entry at most once, even if
                                ' several local satellites share its code.
                                If String.Compare(_trainingSattelite.ProgramCode, _localSattelite.ProgramCode) = 0 Then
                                    GridTraingSatellites.Add(_trainingSattelite)
                                    Exit For
                                End If
                            Next

                        Next

                        ' The handlers are attached to the repository hyperlink items, so a click
                        ' in any row acts on whichever row is focused.
                        TrainingAreaGridControl.DataSource = GridTraingSatellites
                        TrainingAreaGridView.BestFitColumns()
                        AddHandler TrainingRepositoryItemHyperLinkEdit.Click, AddressOf StartTraining
                        AddHandler VideoRepositoryItemHyperLinkEdit.Click, AddressOf LoadTrainingVideo
                    Else
                        MessageBox.Show("Para poder utilizar los programas de entrenamiento primero debe instalar algun programa predefinido.", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
#End Region

#Region "Eventos de los Controles"
    Private Sub Export2ExcelBarButtonItem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        ' The flag blocks a second export or preview from starting while this one is running;
        ' Finally always restores it.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            SetProgramMessage("Preparando para exportar información...")
            Try
                ' Exports what the grid control holds, i.e. the filtered training list.
                Common.Classes.CLS_Excel.ExportAndOpenExcelFile(Me.TrainingAreaGridControl)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                Me.Cursor = Cursors.Default
                SetProgramMessage("")
            End Try

        End If
    End Sub

    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                SetProgramMessage("Obteniendo la vista preeliminar. Espere un momento por favor...")
                ' Previews the same grid contents that the export uses.
                TrainingAreaGridControl.ShowPrintPreview()
            Catch ex As Exception
                MessageBox.Show(String.Format("PreviewBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region

#Region "Metodos Privados - Validaciones"

    Private Sub StartTraining()
        Try
            ' When the focused row's version is greater than the literal, the user is only offered
            ' the download page, and no training project is created.
            If Me.TrainingAreaGridView.GetFocusedRowCellValue(TrainingVersionGridColumn) > "5.2.0.7" Then
                If MessageBox.Show(String.Format("La version de su sistema {0}  esta desactualizada, " & _
                                                  "desea descargar la ultima version de minetra?", "5.2.0.7"),
                                   "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                    ' Muestra la pagina de descargas
                    Dim _minetraDownloads As New WinForms.xVideos
                    With _minetraDownloads
                        .Text = "Minetra|Descargas"
                        .Url = "http://www.docs-center.example/Extranet/"
                        .ShowDialog()
                    End With
                End If
            Else

                ' DoEvents lets the panel paint before the long blocking service and database
                ' calls that follow.
                TrainingProgressPanel.Visible = True
                Application.DoEvents()

                Dim bo_project As New CLS_Project()
                Dim oTrainingProjectCode As Integer
                Dim localTrainingProjectCode As Integer

                oTrainingProjectCode = Me.TrainingAreaGridView.GetFocusedRowCellValue(TrainingProjectGridColumn)
                ' A negative code from the service skips all the work with no message; Finally
                ' still hides the panel.
                localTrainingProjectCode = Me.LicenseServiceProxy.CreateTrainingProject(oTrainingProjectCode, CONFIG.LicenseSerial)

                If localTrainingProjectCode >= 0 Then
                    Dim projectInfoObject As New CLS_ProjectInfo()
                    projectInfoObject = Me.LicenseServiceProxy.GetProject(localTrainingProjectCode)

                    Dim localProjectCode As Integer
                    ' Captured before CONFIG is replaced below, so UpdateTrainingProject later
                    ' receives the code of the project that was open before the switch.
                    localProjectCode = CONFIG.ProjectCode

                    ' VERIFICA QUE EL USUARIO UTILIZADO EXISTE EN LA CADENA DE CONEXIÓN
                    ' DEL PROYECTO
                    CLS_VAL_LOGIN.UserExits(gUsuario, CONFIG.PassConnectionString)

                    Dim _bitacora1 As New CoreFoundation.Welravia.BusinessLayer.CLS_Bitacora()
                    ' Logged against the current user while CONFIG still points at the original
                    ' project.
                    _bitacora1.PushBitacora(gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.Activity, "SALIDA DEL SISTEMA")

                    ' Merge the connection string of the selected project
                    CONFIG = bo_project.GetConnectionStringsObject(projectInfoObject)

                    ' Verify Databases
                    If bo_project.VerifyConnectionToProjectDatabases(projectInfoObject) Then

                        ' The current user's login and password are looked up in the new project's
                        ' PASS database. When absent, an admin user is created there and menus are
                        ' activated by initials in the Welravia database.
                        If Not PROCNASA.Classes.CLS_USUARIO.ExistUsuario_(gUsuario.Login, gUsuario.Password, CONFIG.PassConnectionString) Then
                            ' Debemos crear el usuario y asignarle los permisos

                            Dim _Usuario As New CoreFoundation.ABCP.BusinessLayer.CLS_User
                            ' At this point CONFIG already holds the new project's strings, so the
                            ' admin user is created in the new PASS database from the current
                            ' user's name, initials, mail, login and password.
                            _Usuario.ConnectionString = CONFIG.PassConnectionString
                            _Usuario.CreateAdminUser(gUsuario.Nombre, gUsuario.Iniciales, gUsuario.Correo, gUsuario.Login, gUsuario.Password)

                            Dim _SetPermision As New CoreFoundation.Welravia.BusinessLayer.CLS_MenuPermitions
                            _SetPermision.ConnectionString = CONFIG.WelraviaConnectionString
                            ' Menus are activated by initials in the new project's Welravia
                            ' database, matching the user just created.
                            _SetPermision.ActivateMenuForUser(gUsuario.Iniciales)
                        End If

                        ' CONFIRMA SI LA BASE DE DATOS REQUIERE SER ACTUALIZADA
                        Dim _product As New CoreFoundation.Welravia.BusinessLayer.CLS_ProductInfo
                        _product.ConnectionString = CONFIG.WelraviaConnectionString
                        ' Product info is read from the new project's Welravia database to decide
                        ' whether it needs upgrading.
                        Dim _product_ As CoreFoundation.Welravia.EntityObjects.CLS_ProductInfo = _product.GetEntityObject

                        ' Only an older database version triggers the question; answering No
                        ' continues with the database as it is.
                        If _product_.WelraviaVersion < "5.2.0.7" Then
                            If MessageBox.Show(String.Format("Su versión [{0}] difiere de la versión de la base de datos [{1}]. " & _
                                                             "Es importante que se actualice su base de datos para poder " & _
                                                             "garantizar el correcto funcionamiento del sistema. {2}{2} " & _
                                                             "¿Confirma que desea actualizar la base de datos del proyecto?.", _
                                                                 "5.2.0.7", _product_.WelraviaVersion, vbCrLf), "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                                Dim _objectProject As New LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_Project
                                Using _progressBar As New LORVAVEX.MINETRA.WinForms.xFrmProgress(_objectProject.ProgressTable)
                                    ' Sets the bar's scale to 11 steps; the form watches the
                                    ' ProgressTable of the same object whose
                                    ' VerifyProjectDatabases runs next.
                                    _progressBar.ProgressBarControl1.Properties.Maximum = 11

                                    ' Carga el formulario con la barra de progreso
                                    _progressBar.Show()

                                    ' Da tiempo al formulario de barra de progreso de cargar
                                    Application.DoEvents()
                                    ' Runs synchronously on the UI thread; the Using block
                                    ' disposes the progress form even if verification throws.
                                    _objectProject.VerifyProjectDatabases(projectInfoObject)
                                    _progressBar.Close()
                                End Using
                            End If
                        End If

                        ' Mark the project as Training project
                        Dim cls_Config As New CoreFoundation.Welravia.BusinessLayer.CLS_ClientConfiguration()
                        ' cls_Config gets no connection string here; it receives the project code
                        ' captured before the switch.
                        cls_Config.UpdateTrainingProject(localProjectCode)

                        SetProgramMessage("Replicando la informacion de licenciamiento a la base de datos local...")

                        ' Saving and then rereading persists the new project's configuration
                        ' before its strings are copied into the CONN_STRING fields.
                        CONFIG.LoadXMLSchema()
                        CONFIG.Save()
                        CONFIG.Read()
                        ' Copies the new connection strings into the CONN_STRING_* fields, so code
                        ' that reads those fields also points at the training project.
                        CONFIG.CONN_STRING_BOOK = CONFIG.SystemConnectionString
                        CONFIG.CONN_STRING_PASS = CONFIG.PassConnectionString
                        CONFIG.CONN_STRING_SIST = CONFIG.WelraviaConnectionString

                        _bitacora1.PushBitacora(gUsuario.ID, CoreFoundation.Welravia.EntityObjects.CLS_BitacoraInfo.eType.Activity, "SALIDA DEL SISTEMA")

                        ' The license is looked up by the serial held in the swapped CONFIG and
                        ' stored on the local server for the new project.
                        Dim licenseInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo = Me.LicenseServiceProxy.GetLicense(CONFIG.LicenseSerial)
                        bo_project.SaveLicenseToLocalServer(projectInfoObject, licenseInfo)

                        ' The form closes only after every step above succeeds; if the database
                        ' connection check fails, it stays open with nothing reported.
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            ' An exception raised after the CONFIG assignment leaves the global pointing at the
            ' new project's connection strings.
            MessageBox.Show(ex.Message)
        Finally
            ' The panel is hidden on every path, including early exits and errors.
            TrainingProgressPanel.Visible = False
        End Try

    End Sub

    Private Sub LoadTrainingVideo()

        Try
            ' Unlike the other handlers, this one does not check bEnableEvents; it only switches
            ' the cursor while the dialog opens.
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            SetProgramMessage("Cargando Página web...")
            ' Muestra el video de entrenamiento
            Dim Links As New WinForms.xVideos()
            With Links
                .Text = "Canal de Facturak"
                ' The URL is the display text of the focused row's video column, so it is exactly
                ' what the grid shows.
                .Url = TrainingAreaGridView.GetFocusedRowCellDisplayText(TrainingVideoGridColumn)
                .ShowDialog()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ' Restores the cursor whether the dialog opened or failed.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try


    End Sub

#End Region
End Class
End Namespace
