' Sets up and validates the signing-cycle document grid on this form. Setup loads the schedule
' configuration, sets date formats on the signature history columns, builds ribbon buttons from
' the configured extra processes, and adds image editors to the note and attachment columns.
' Before signing, the rows selected in TempGridCheckMarksSelection are checked for empty mandatory
' template fields and, when the group's digitizer step is active, for attachments.
' EjecutaProcesoTerminal sends every row marked Validado to the cycle's terminal stored procedure.
' Several of these methods read m_CicloFirmasInfo without a null check, so the cycle must be
' loaded before they are called.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.WinForms.Common.Helpers
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBOOK.Forms
    Partial Public Class xEBC560013

        ''' <summary>
        ''' Loads the schedule configuration at most once. While m_ScheduleConfigInfo is set, later
        ''' calls do nothing, so a different cycle gets its schedule only after the field is
        ''' cleared.
        ''' </summary>
        Public Sub LoadScheduleConfiguration()
            'Verifica si fue cargada la configuración de la agenda
            If m_ScheduleConfigInfo Is Nothing Then
                ' Both branches use the same BAL. The cycle's schedule is looked up by numeric id
                ' and the system schedule by the key "iAgendaSistema".
                Dim bal As New CLS_ScheduleConfigBAL()

                'Se trabaja con la agenda del ciclo de firmas
                If Not m_CicloFirmasInfo Is Nothing AndAlso m_CicloFirmasInfo.ScheduleId > 0 Then
                    ' A cycle with its own positive ScheduleId wins. The Return skips the system
                    ' lookup below, which would otherwise overwrite the cycle's configuration.
                    m_ScheduleConfigInfo = bal.GetScheduleConfig(m_CicloFirmasInfo.ScheduleId)
                    Return
                End If

                'Se trabaja con la agenda del sistema
                m_ScheduleConfigInfo = bal.GetScheduleConfig("iAgendaSistema")
            End If
        End Sub

        ''' <summary>
        ''' Sets date-time display formats on the signature history columns of SubSetGridView, two
        ''' columns per step or signer group. Column names are built from the keys in the history
        ''' table rows, so the view must already have columns for those keys.
        ''' </summary>
        Public Sub setDefaultHistorialFirmas()
            ' Any exception is swallowed, so a failure on one key leaves that key and every later
            ' key unformatted, with no message.
            Try
                Dim BalPasosFlujoDeTrabajo As New CLS_GruposFirmantesBAL
                Dim PasosFlujoDeTrabajoBAL As New CLS_PasosFlujoDeTrabajoBAL

                Dim EntityObject As Object
                Dim dt As DataTable

                Dim idCampo As String

                EntityObject = gUsuario.Iniciales
                'si se visualizan los grupos firmantes
                If (m_TipoFirma = 4) Then

                    ' Runs only when m_TipoFirma is 4. Workflow cycles read step rows from
                    ' CLS_PasosFlujoDeTrabajoBAL with the key column ClavePaso. Other cycles read
                    ' signer groups from CLS_GruposFirmantesBAL with the key column Clave.
                    SubSetGridView.BestFitColumns()
                    'cargar el datatable con la información de historial de firmas
                    dt = If(m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, PasosFlujoDeTrabajoBAL.GetEntityObject_dt(m_CicloFirmasInfo.Id), BalPasosFlujoDeTrabajo.GetEntityObjects(m_CicloFirmasInfo.Id))


                    If (Not dt Is Nothing) Then
                        idCampo = String.Empty
                        ' modificar las columnas de fecha de firma y fecha visto para que se desplieguen con formato de fecha-time con sus componentes
                        For Each row As DataRow In dt.Rows
                            'obtener el identificador dinámico del acuse del usuario
                            idCampo = CType(row(If(m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo, "ClavePaso", "Clave")), String)
                            ' For a key K the view needs the columns K_FechaVisto and
                            ' K_FechaFirma; for example, key A1 formats A1_FechaVisto and
                            ' A1_FechaFirma. The pattern shows 12-hour time, so 14:05:09 is
                            ' displayed as 2:05:09 with the culture's designator, PM in English.
                            SubSetGridView.Columns(idCampo & "_FechaVisto").DisplayFormat.FormatType = FormatType.DateTime
                            SubSetGridView.Columns(idCampo & "_FechaVisto").DisplayFormat.FormatString = "yyyy-MM-dd h:mm:ss tt"

                            'asignar un formato de fecha para la columna de fecha de la firma
                            SubSetGridView.Columns(idCampo & "_FechaFirma").DisplayFormat.FormatType = FormatType.DateTime
                            SubSetGridView.Columns(idCampo & "_FechaFirma").DisplayFormat.FormatString = "yyyy-MM-dd h:mm:ss tt"
                        Next
                        ' Lets queued UI messages run so the grid repaints with the new formats
                        ' before control returns.
                        Application.DoEvents()
                    End If

                End If

            Catch ex As Exception
            End Try
        End Sub


#Region "Refrescar Ribbon Tabs"

        ''' <summary>
        ''' Rebuilds the Processes ribbon group from the extra processes configured for this program
        ''' section and signer group. Returns True when at least one process was found. Returns
        ''' False when none was found, and also after an error message, because the function then
        ''' ends without a Return and yields the Boolean default.
        ''' </summary>
        Public Function LoadAdditionalProcess() As Boolean
            Try
                'Verificar si existen procesos adicionales
                Dim ButtonInfo As New CLS_ButtonInfo
                With ButtonInfo
                    .ProgramName = CLS_ButtonInfo.eProgramName.eBook.ToString
                    .ProgramSectionName = CLS_ButtonInfo.eSectionProgramName.xEBC560013.ToString
                    ' Processes are filtered by GrupoFirmanteId, so each signer group can get a
                    ' different set of buttons.
                    .IdConfiguracion = Me.GrupoFirmanteId
                End With

                Dim ButtonItemBAL As New CLS_Button
                Dim ListaProcesos As List(Of CLS_ButtonInfo) = ButtonItemBAL.FindBy(ButtonInfo)

                If (Not ListaProcesos Is Nothing AndAlso ListaProcesos.Count > 0) Then
                    'No pude resolver la duplicidad de los Tabs, así que los elimino y 
                    'vuelvo a crearlos cuando ejecuto otro Proceso financiero
                    ProcessesRibbonPageGroup.ItemLinks.Clear()
                    ' The group is made visible and cleared only here. When the list is empty, the
                    ' links and visibility from an earlier run are left as they were.
                    ProcessesRibbonPageGroup.Visible = True
                    ' iButton counts every list entry, including entries that are skipped. Button
                    ' names therefore follow list position: for the entries A, Nothing, B the
                    ' buttons are Button0 and Button2.
                    Dim iButton As Integer = 0

                    For Each ProcessInfo As CLS_ButtonInfo In ListaProcesos
                        'Cargar la imagen del botón en el ImageCollection
                        If Not ProcessInfo Is Nothing AndAlso ProcessInfo.Id > 0 Then
                            Dim ButtonImage As Image = Nothing
                            Dim Imagen() As Byte

                            ' A local icon file is used when it exists. Otherwise the icon bytes
                            ' are downloaded by process Id, and a null or empty download leaves
                            ' the button without an image.
                            If Not File.Exists(ProcessInfo.IconPath) Then

                                Imagen = ButtonItemBAL.DownloadIconImageFile(ProcessInfo.Id)

                                If Not Imagen Is Nothing AndAlso Imagen.Length > 0 Then
                                    ButtonImage = Image.FromStream(New MemoryStream(Imagen))
                                End If
                            Else
                                ButtonImage = Image.FromFile(ProcessInfo.IconPath)
                            End If

                            If Not ButtonImage Is Nothing Then
                                ' Keys are reused on every rebuild, so an older image with the key
                                ' Button{n} first has its key blanked. The newly added image then
                                ' owns the key, and the index lookup below finds it instead of the
                                ' old one.
                                Dim iPrevious As Integer = LargeImageCollection.Images.IndexOf(LargeImageCollection.Images("Button" & iButton))
                                If iPrevious >= 0 Then
                                    LargeImageCollection.Images.SetKeyName(iPrevious, String.Empty)
                                End If
                                LargeImageCollection.AddImage(ButtonImage, "Button" & iButton)
                            End If

                            'Obtener el índice de la imagen del botón
                            Dim iImage As Integer = 0
                            ' Without an image the index stays 0, so the button shows whatever
                            ' image is first in LargeImageCollection.
                            If Not ButtonImage Is Nothing Then
                                iImage = LargeImageCollection.Images.IndexOf(LargeImageCollection.Images("Button" & iButton))
                            End If

                            'Añadir el ToolTip (ayuda visual)
                            Dim ButtonSuperToolTip As New SuperToolTip
                            Dim args As New SuperToolTipSetupArgs

                            args.Title.Text = ProcessInfo.Prompt
                            args.Contents.Text = ProcessInfo.Description
                            args.ShowFooterSeparator = True
                            args.Footer.Text = "RalleNia"
                            ButtonSuperToolTip.Setup(args)

                            'Crear y añadir el control de botón
                            Dim btn As BarButtonItem = New BarButtonItem()
                            With btn
                                .Caption = ProcessInfo.Prompt
                                .Description = ProcessInfo.Description
                                .Name = "Button" & iButton
                                .LargeImageIndex = iImage
                                ' Tag carries the process record so ProcessesButtonItem_ItemClick
                                ' can tell which process was clicked. The handler is attached to
                                ' each new item on every rebuild.
                                .Tag = ProcessInfo
                                .SuperTip = ButtonSuperToolTip
                            End With
                            ProcessesRibbonPageGroup.ItemLinks.Add(btn)
                            AddHandler btn.ItemClick, AddressOf ProcessesButtonItem_ItemClick
                        End If

                        iButton = iButton + 1
                    Next

                    Return True
                End If

                Return False
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Function
#End Region

#Region "EjecutaProcesoTerminal"
        ''' <summary>
        ''' Runs the cycle's terminal stored procedure once for each grid row whose Validado cell is
        ''' True, passing that row's cell values as parameters. Nothing happens when
        ''' ProcesoTerminalCiclo is 0 or less or when the view has no rows.
        ''' </summary>
        Public Sub EjecutaProcesoTerminal()
            Try
                If Me.m_CicloFirmasInfo.ProcesoTerminalCiclo > 0 Then
                    If Me.SubSetGridView.RowCount > 0 Then
                        If Not SplashScreenManager1.IsSplashFormVisible Then
                            ' The wait form is shown only if it is not already visible. The
                            ' Finally block closes it however the method ends.
                            SplashScreenManager1.ShowWaitForm()
                        End If
                        SplashScreenManager1.SetWaitFormDescription("Comprobando Documentos Validados...")

                        'Todo entro para el registro
                        Dim validadoColumn As DevExpress.XtraGrid.Columns.GridColumn
                        Dim iProcessId As Integer = Me.m_CicloFirmasInfo.ProcesoTerminalCiclo
                        Dim ProcedureName As String
                        Dim ProcessParameterInfoList As List(Of CLS_ProgramParametersInfo)
                        Dim ProcedureInfo As New CLS_ProceduresDbInfo
                        Dim ProcedureParameterInfoList As New List(Of CLS_ProgramParametersInfo)
                        Dim ProceduresBAL As New CLS_ProceduresDbBAL
                        Dim ParameterBal As New CLS_ProgramParametersBAL
                        Dim params As Hashtable

                        SetProgramMessage("Sacamos el nombre de la columna Validado")
                        validadoColumn = Me.SubSetGridView.Columns.ColumnByFieldName("Validado")

                        'El número de registros que se actualizarán con el proceso terminal
                        Dim registros As Integer = 0

                        ' The procedure record and its parameter list are both fetched by the
                        ' cycle's process id, once, before the row loop starts.
                        ProcedureInfo = ProceduresBAL.GetEntityObjects(iProcessId)
                        ProcessParameterInfoList = ParameterBal.GetEntityObjectsList(iProcessId)
                        SplashScreenManager1.SetWaitFormDescription("Ejecutando Proceso Terminal...")

                        For i As Integer = 0 To Me.SubSetGridView.RowCount - 1

                            If Me.SubSetGridView.GetRowCellValue(i, validadoColumn) = True Then
                                ' A new Hashtable for each row keeps one row's values out of the
                                ' next call. The procedure is called by the name usp_ plus the
                                ' stored name, on the system connection.
                                params = New Hashtable()
                                For Each RowInfo As CLS_ProgramParametersInfo In ProcessParameterInfoList
                                    For Each Column As GridColumn In Me.SubSetGridView.Columns
                                        ' Parameter names are matched to column field names
                                        ' ignoring case and the first character. For example, a
                                        ' parameter named @Folio takes the value of a column whose
                                        ' FieldName is Folio or FOLIO. A parameter with no
                                        ' matching column is left out of the call.
                                        If RowInfo.Name.ToUpper.Substring(1, RowInfo.Name.Length - 1) = Column.FieldName.ToUpper Then
                                            ' If two columns match the same parameter,
                                            ' Hashtable.Add throws on the duplicate key, and the
                                            ' run stops in the Catch below with a message.
                                            params.Add(RowInfo.Name, Me.SubSetGridView.GetRowCellValue(i, Column.FieldName))
                                        End If
                                    Next
                                Next
                                'Ejecutar el procedure del Proceso Terminal del Ciclo
                                SqlHelper.ExecuteStoredProcedure(String.Format("usp_{0}", ProcedureInfo.Name), params, Config.SystemConnectionString, 0)

                                'Si todo fué correcto cambiamos el registro a tipo check
                                registros = registros + 1
                            End If

                            If i = (Me.SubSetGridView.RowCount - 1) Then
                                SplashScreenManager1.SetWaitFormDescription("Finalizando Proceso Terminal...")
                            End If
                        Next
                        SplashScreenManager1.SetWaitFormDescription("Terminando Comprobación...")
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("EjecutaProcesoTerminal: {0}", ex.Message))
            Finally
                ' This cleanup runs on success and failure alike: the wait form closes, Timer
                ' restarts with a one-second interval, and the status message is cleared.
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If
                Timer.Interval = 1000
                Timer.Enabled = True
                SetProgramMessage("")
            End Try
        End Sub
#End Region

#Region "Validaciones"
        ''' <summary>
        ''' Returns True only when rows are selected and none of them leaves a mandatory template
        ''' field empty. Returns False when nothing is selected, or after showing a message for the
        ''' first empty field found. Any other error is replaced by a generic exception, so callers
        ''' must catch it.
        ''' </summary>
        Private Function ValidarCamposObligatorios() As Boolean

            Dim sIdDocto As String = String.Empty
            Dim scampo As String = String.Empty
            Dim sdescrigenerica As String = String.Empty
            Dim sdescripcion As String = String.Empty

            Try
                Dim bandera As Boolean = False
                Dim flag_campos As Boolean = True
                Dim BookBAL As New CLS_Book
                ' The mandatory fields come from the template of the cycle's book, reached through
                ' BookId and then TemplateId. A template with no mandatory fields lets any
                ' non-empty selection pass.
                Dim DataBook As CLS_BookInfo = BookBAL.GetBook(m_CicloFirmasInfo.BookId)
                Dim Plantilla As New CLS_Template(DataBook.TemplateId)
                Dim plantillacamposmandatorios As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getMadatoryFields(CLS_Template_Field_Collection.getTemplateFields(Plantilla.Id))

                ' With no selected rows the method returns False without any message.
                If Not Me.TempGridCheckMarksSelection.SelectedCount <= 0 Then
                    If Not plantillacamposmandatorios Is Nothing AndAlso plantillacamposmandatorios.Count > 0 Then

                        ' tablafinal copies only the column layout of the view's source. Its rows
                        ' are filled from SubsetDataTable by Id, so the check reads each selected
                        ' record from the subset table rather than from the view.
                        Dim tablafinal As DataTable = CType(Me.TempGridCheckMarksSelection.View.DataSource, DataView).ToTable.Clone()

                        For x As Integer = 0 To Me.TempGridCheckMarksSelection.SelectedCount - 1
                            Dim filater As DataRow = tablafinal.NewRow()
                            Dim docId As Integer = CType(CType(Me.TempGridCheckMarksSelection.GetSelectedRow(x), DataRowView)("Id"), Integer)
                            Dim datar() As DataRow = Me.SubsetDataTable.Select(String.Format("Id = {0}", docId))
                            If Not datar Is Nothing AndAlso datar.Length > 0 Then
                                ' When no SubsetDataTable row has the Id, the blank NewRow is
                                ' imported instead, and that selection then has every field null.
                                filater = datar(0)
                            End If
                            tablafinal.ImportRow(filater)
                        Next

                        If Not tablafinal Is Nothing AndAlso tablafinal.Rows.Count > 0 Then
                            For Each row As CLS_Template_Fields In plantillacamposmandatorios
                                scampo = row.FieldName
                                sdescrigenerica = row.Description

                                ' The filter uses the field's Description as the column name, not
                                ' FieldName. For a TEXTO field described Nombre, the filter is
                                ' [Nombre] IS NULL OR [Nombre] = ''; other types are tested only
                                ' for null. If Select throws, for instance because no column has
                                ' that name, the field counts as filled.
                                Try
                                    'Se filtran todos los regstros que no tengan el campo llenado
                                    Dim datar() As DataRow = tablafinal.Select(String.Format("[{0}] IS NULL {1}", sdescrigenerica, If(row.FieldType = "TEXTO", String.Format("OR [{0}] = ''", sdescrigenerica), "")))
                                    If Not datar Is Nothing AndAlso datar.Length > 0 Then
                                        ' Only the Id of the first matching row is reported, even
                                        ' when several selected rows lack the field.
                                        sIdDocto = CType(datar(0)("Id"), String)
                                        bandera = True
                                    End If
                                Catch ex As Exception
                                    'No se encontraron valores para el campo vacía
                                    bandera = False
                                End Try
                                If bandera Then
                                    flag_campos = False
                                    XtraMessageBox.Show(String.Format("Campo obligatorio [{0}] sin valor asignado del documento con Id [{1}].", sdescrigenerica, sIdDocto))
                                    ' Stops at the first field that fails, so each call shows at
                                    ' most one message even when several fields are empty.
                                    Exit For
                                End If
                            Next
                        End If

                    End If
                Else
                    Return False
                End If

                If flag_campos Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                Throw New Exception("ValidaCamposObligatorios: No pude validar los campos obligatorios de los registros seleccionados.")
            End Try
        End Function

        ''' <summary>
        ''' Decides whether the selected rows may be signed as far as the digitizer step is
        ''' concerned. It returns True when signing may go ahead and False otherwise; hasErrors
        ''' holds that result.
        ''' </summary>
        Private Function ValidarArchivosDigitalizador() As Boolean
            Dim sIdDoctos As String = String.Empty

            Try

                Dim hasErrors As Boolean = False
                Dim PasosFlujoDeTrabajoBAL As New CLS_PasosFlujoDeTrabajoBAL
                ' A group without the digitizer signing permission skips the whole check and gets
                ' True.
                Dim hasPermission As Boolean = PasosFlujoDeTrabajoBAL.GetPermisoFirmaDigit(Me.CicloFirmasInfo.Id, m_GrupoFirmanteId)

                If hasPermission Then
                    'Cuando se selecciona al digitalizador se comprueba que la firma pertenezca al mismo
                    'y se verifica que el documento tenga un archivo adjunto.
                    If m_GrupoFirmanteId > 0 Then
                        ' With the permission, a group id of 0 or less or an empty selection gives
                        ' False, and an inactive digitizer gives True.
                        If Me.TempGridCheckMarksSelection.SelectedCount > 0 Then
                            If PasosFlujoDeTrabajoBAL.GetDigitalizadorActive(Me.CicloFirmasInfo.Id, m_GrupoFirmanteId) Then
                                ' With an active digitizer, every selected row must have Adjunto
                                ' set to True. The first row without it throws, and the Catch
                                ' rethrows with that row's Id. For example, with Ids 10 (attached)
                                ' and 11 (not attached) the message names 11.
                                For x As Integer = 0 To TempGridCheckMarksSelection.SelectedCount - 1
                                    sIdDoctos = CType(CType(TempGridCheckMarksSelection.GetSelectedRow(x), DataRowView)("Id"), String)
                                    ' A null Adjunto cell fails the Boolean cast, and that error
                                    ' is reported in the same way as a missing attachment.
                                    Dim isFirmaDigitalizador As Boolean = CType(CType(TempGridCheckMarksSelection.GetSelectedRow(x), DataRowView)("Adjunto"), Boolean)
                                    'Si el documento tiene archivo adjunto es válido
                                    If isFirmaDigitalizador Then
                                        hasErrors = True
                                        Continue For
                                    End If
                                    'Si se llega a esta sentencia y "hasErrors" no ha cambiado ha false, 
                                    'entonces significa que se intentó firmar un documento
                                    'que pertenece al lote sin que el digitalizador lo haya revisado.    
                                    hasErrors = False
                                    Throw New Exception("No se encontró ningún archivo adjunto.")
                                Next
                            Else
                                hasErrors = True
                            End If
                        Else
                            hasErrors = False
                        End If
                    End If
                Else
                    hasErrors = True
                End If

                'Si hasError = True, todo lo necesario se cumple para la firma
                If hasErrors Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                Throw New Exception(String.Format("Imposible firmar, el documento [{0}] no tiene un archivo adjunto.", sIdDoctos))
            End Try

        End Function
#End Region

#Region "Funciones Generales"

        ''' <summary>
        ''' Puts image check editors on the Nota column and, when the current group or workflow
        ''' allows importing documents, on the Adjunto column. Returns early when no cycle is loaded
        ''' or the subset's IdCicloDeFirmas is 0 or less.
        ''' </summary>
        Private Sub ImagColumNotaAdjunto()
            If Me.m_CicloFirmasInfo Is Nothing Then
                Return
            End If
            If Me.m_Subset.IdCicloDeFirmas <= 0 Then
                Return
            End If
            Dim objcolumnanota As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
            ' Checked cells show the note icon, and unchecked and grayed cells show the Disable
            ' image. The editor is held as Object, so its members are bound late, at run time.
            objcolumnanota.CheckStyle = CType(16, DevExpress.XtraEditors.Controls.CheckStyles)
            objcolumnanota.ImageOptions.ImageChecked = My.Resources.Notepad_12x12NFB
            objcolumnanota.ImageOptions.ImageGrayed = My.Resources.Disable
            objcolumnanota.ImageOptions.ImageUnchecked = My.Resources.Disable
            objcolumnanota.Name = "NotaCheckEdit"
            Me.SubsetGridControl.RepositoryItems.Add(objcolumnanota)
            ' ColumnByFieldName looks for a field named Nota. If there is none, the column is
            ' fetched by the name NOTA through the collection indexer.
            If Not Me.SubSetGridView.Columns.ColumnByFieldName("Nota") Is Nothing Then
                Me.SubSetGridView.Columns("Nota").ColumnEdit = objcolumnanota
            Else
                Me.SubSetGridView.Columns("NOTA").ColumnEdit = objcolumnanota
            End If
            ' A positive group id uses that group's own digitizer flag. Without a group, workflow
            ' cycles check all their steps instead, and other cycles get no attachment editor.
            If Me.m_GrupoFirmanteId > 0 Then
                'validar si el digitalizador está activo
                Dim DigitalizadorBal As New CLS_PasosFlujoDeTrabajoBAL
                Dim activo As Boolean = DigitalizadorBal.GetDigitalizadorActive(Me.CicloFirmasInfo.Id, Me.m_GrupoFirmanteId)
                If activo Then
                    Dim ObjEdicionAdjuntos As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
                    ObjEdicionAdjuntos.CheckStyle = CType(16, DevExpress.XtraEditors.Controls.CheckStyles)
                    ObjEdicionAdjuntos.ImageOptions.ImageChecked = My.Resources.icon_attachmentNFB
                    ObjEdicionAdjuntos.ImageOptions.ImageGrayed = My.Resources.Disable
                    ObjEdicionAdjuntos.ImageOptions.ImageUnchecked = My.Resources.Disable
                    ObjEdicionAdjuntos.Name = "AdjuntoCheckEdit"
                    Me.SubsetGridControl.RepositoryItems.Add(ObjEdicionAdjuntos)
                    If Not Me.SubSetGridView.Columns.ColumnByFieldName("Adjunto") Is Nothing Then
                        Me.SubSetGridView.Columns("Adjunto").ColumnEdit = ObjEdicionAdjuntos
                    Else
                        Me.SubSetGridView.Columns("ADJUNTO").ColumnEdit = ObjEdicionAdjuntos
                    End If
                End If
            Else
                'Si el ciclo de firmas es por Flujo, se busca la permisología del grupo en turno para determinar
                'si es digitalizador para entonces poner el check y poder cargar los archivos
                If Me.m_CicloFirmasInfo.TipodeCiclo = CLS_CicloDeFirmasInfo.eTipoDeCiclo.FlujoDeTrabajo Then
                    Dim PermisoDigitalizador As Integer = 0
                    Dim PasosFlujoDeTrabajoBAL As New CLS_PasosFlujoDeTrabajoBAL
                    Dim PermisosFlujoDeTrabajoInfo As New CLS_PasosFlujoDeTrabajoInfo
                    Dim dt As DataTable = PasosFlujoDeTrabajoBAL.GetEntityObject_dt(Me.m_CicloFirmasInfo.Id)

                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        For Each row As DataRow In dt.Rows
                            ' One step with PermiteImportarDocto = 1 is enough to add the
                            ' attachment editor, so the loop stops at the first such step.
                            If row("PermiteImportarDocto") = 1 Then
                                PermisoDigitalizador = 1
                                Exit For
                            End If
                        Next

                        If PermisoDigitalizador > 0 Then
                            Dim ObjEdicionAdjuntos As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

                            ObjEdicionAdjuntos.CheckStyle = CType(16, DevExpress.XtraEditors.Controls.CheckStyles)
                            ObjEdicionAdjuntos.ImageOptions.ImageChecked = My.Resources.icon_attachmentNFB
                            ObjEdicionAdjuntos.ImageOptions.ImageGrayed = My.Resources.Disable
                            ObjEdicionAdjuntos.ImageOptions.ImageUnchecked = My.Resources.Disable

                            ObjEdicionAdjuntos.Name = "AdjuntoCheckEdit"
                            Me.SubsetGridControl.RepositoryItems.Add(ObjEdicionAdjuntos)
                            Me.SubSetGridView.Columns("Adjunto").ColumnEdit = ObjEdicionAdjuntos
                        End If
                    End If

                End If
            End If
        End Sub

#End Region

    End Class
End Namespace
