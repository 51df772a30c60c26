' Adds an advance-signature action to this form and the handler that applies the steps reported by
' its background data load. The ribbon click checks required fields and digitizer files and
' resolves the signer group. It then finds or creates a series named after the group's key,
' gathers the selected document ids and passes them with the series to a modal dialog, refreshing
' the grid afterwards. On first activation the form subscribes CallBack_GralCallBack and starts
' LoadDataSourceSubset on a separate thread. The load reports progress as string step codes that
' the callback turns into grid, splash and message operations. bEnableEvents is the shared gate
' that blocks re-entrant event handling while either path runs.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BackgroundTask
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.Common
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports DevExpress.XtraGrid
Imports LORVAVEX.EVRERA.Controls

Namespace eBOOK.Forms
    Partial Public Class xEBC560013

#Region "Variables de Instancia"
        ''' <summary>
        ''' Statement handed to SubsetWinForms just before it reloads its data when the
        ''' RELOADGRIDDATA step arrives.
        ''' </summary>
        Private SubsetActualSQLStatement As String
#End Region


        ''' <summary>
        ''' The bEnableEvents gate makes a second click, or any other gated handler, return at once
        ''' while this one runs. The Finally block reopens the gate on every exit, including the
        ''' Exit Sub paths inside the Try.
        ''' </summary>
        Private Sub AnticiparFirmaBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AnticiparFirmaBarButtonItem.ItemClick
            If Not bEnableEvents Then Exit Sub
            bEnableEvents = False
            Try
                ' Becomes True only when a series already exists or a new one is inserted with a
                ' positive result; otherwise the selection step below is skipped.
                Dim scss As Boolean = False
                Dim matricula As New CLS_MatriculaInfo
                Dim matriculaBAL As New CLS_MatriculaBAL
                Dim oCicloDeFirmas As New CLS_GruposFirmantesInfo
                Dim oCicloDeFirmasBAL As New CLS_GruposFirmantesBAL
                ' Digitalizador 02/02/2021
                ValidarCamposObligatorios()
                ' An exception thrown by either validation goes to the Catch below, so no group
                ' lookup, series work or dialog happens.
                ValidarArchivosDigitalizador()

                ' The series name is the group's key plus "_ANTICIPO"; for example, the key "GF01"
                ' gives the series "GF01_ANTICIPO".
                oCicloDeFirmas = oCicloDeFirmasBAL.GetEntityObject(Me.GrupoFirmanteId)
                If oCicloDeFirmas IsNot Nothing Then
                    matricula = matriculaBAL.GetMatriculas(String.Format("{0}_ANTICIPO", oCicloDeFirmas.Clave))
                Else
                    ' Without a signer group there is no key to build the series name from, so the
                    ' action stops here.
                    MessageBox.Show("No se encontró el grupo firmante.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                If matricula Is Nothing Then
                    ' Asks whether to create the missing series. OK inserts it below, and Cancel
                    ' leaves through the Exit Sub in the Else branch.
                    If MessageBox.Show($"No se encontró una serie asociada a este grupo firmante,{vbNewLine}es necesario contar con una serie para poder continuar el proceso de anticipo{vbNewLine}¿Desea generar la serie [{String.Format("{0}_ANTICIPO", oCicloDeFirmas.Clave)}] y asociarla a este grupo firmante?", "Información", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                        matricula = New CLS_MatriculaInfo
                        With matricula
                            .Serie = String.Format("{0}_ANTICIPO", oCicloDeFirmas.Clave)
                            .Descripcion = oCicloDeFirmas.Descripcion
                            ' A new series starts its next folio at 1.
                            .NextFol = 1
                            ' A result of 0 or less leaves scss False, and the method then ends
                            ' with no further message.
                            Dim scs As Integer = matriculaBAL.Insert(matricula)
                            If scs > 0 Then
                                scss = True
                            End If
                        End With
                        'Si no existe la matricula y no se desea crear, no se continua con el proceso
                    Else
                        Exit Sub
                    End If
                Else
                    scss = True
                End If
                If scss Then
                    Dim Ids() As Integer = Nothing
                    ' The id column is looked up by trying "Id", then "ID", then "NUM_DOC". If
                    ' none exists, Ids stays Nothing and the user gets the "Debe seleccionar"
                    ' message further down.
                    Dim fieldOrigen As GridColumn = SubSetGridView.Columns.ColumnByFieldName("Id")
                    If fieldOrigen Is Nothing Then
                        fieldOrigen = SubSetGridView.Columns.ColumnByFieldName("ID")
                    End If
                    If fieldOrigen Is Nothing Then
                        fieldOrigen = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                    End If
                    If fieldOrigen IsNot Nothing Then
                        ' A Nothing result means no selection and exits here. A non-null empty
                        ' array instead reaches the Else branch with the other message.
                        Ids = GetSelectedIds(fieldOrigen, "")
                        If Ids Is Nothing Then
                            MessageBox.Show("No hay elementos seleccionados", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        End If
                    End If
                    If Ids IsNot Nothing AndAlso Ids.Length > 0 Then
                        ' The dialog receives the form's signing cycle and group id, the user's
                        ' initials, the chosen ids and the series resolved above.
                        Dim FormFirmas As New xEBD550010
                        With FormFirmas
                            .CicloDeFirmas = m_CicloFirmasInfo
                            .GrupoFirmanteId = m_GrupoFirmanteId
                            .Usuario = [GLOBAL].gUsuario.Iniciales
                            .DocIds = Ids
                            .MatriculaInfo = matricula
                            .ClaveGrupoFirmante = oCicloDeFirmas.Clave
                        End With
                        ' ShowDialog blocks until the dialog closes, so the refresh below sees
                        ' whatever the dialog changed.
                        FormFirmas.ShowDialog()
                        ' Runs the update button's handler, then re-reads the grid's current
                        ' table. The Mensaje column, note and attachment images and substitution
                        ' field are re-applied to that table.
                        UpdateBarButtonItem.PerformClick()
                        ' Assumes the grid's data source is a DataTable; any other type raises an
                        ' exception, which the Catch shows.
                        SubsetDataTable = SubSetGridView.GridControl.DataSource
                        If Not SubsetDataTable.Columns.Contains("Mensaje") Then
                            SubsetDataTable.Columns.Add("Mensaje")
                        End If
                        Call ImagColumNotaAdjunto()
                        Call AgregaCampoSustitucion()
                    Else
                        MessageBox.Show("Debe seleccionar al menos un documento.")
                    End If
                End If
            Catch ex As Exception
                ' The message is shown, and the Finally block then reopens the event gate, clears
                ' the status text and restores the cursor.
                MessageBox.Show(ex.Message)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End Sub
        ''' <summary>
        ''' Dispatches background progress steps by their StepCustom code. The payload comes in
        ''' StrValue, IntValue, TableValue or Obj, depending on the step, and codes not listed are
        ''' ignored.
        ''' </summary>
        Private Sub CallBack_GralCallBack(sender As Object, e As PROCNASA.BackgroundTask.CLS_BackgroundResponse)
            Try
                Select Case e.Response.StepCustom
                    Case "ERROR"
                        MessageBox.Show(e.Response.StrValue)
                    Case "CANCELLED"
                        ' LoadException is set before closing so the rest of the form can tell the
                        ' load was cancelled.
                        LoadException = True
                        Me.Close()
                    Case "FINISHED"
                        ' This step is what reopens bEnableEvents after the initial load and
                        ' restores the idle cursor.
                        Splash.Hide()
                        bEnableEvents = True
                        SetProgramMessage("")
                        Me.Cursor = Cursors.Default
                    Case "SHOWMESSAGEBOX"
                        MessageBox.Show(e.Response.StrValue, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Case "SETSPLASHDESCRIPT"
                        Splash.SetDescription(e.Response.StrValue)
                    Case "CLEARTEMPGRIDMARKSEL"
                        ' Selection is cleared only when the check-mark helper exists and has
                        ' marked rows.
                        If (Not Me.TempGridCheckMarksSelection Is Nothing) Then
                            If (Me.TempGridCheckMarksSelection.SelectedCount > 0) Then
                                Me.TempGridCheckMarksSelection.ClearSelection()
                            End If
                        End If
                    Case "SETPROGRAMMESSAGE"
                        SetProgramMessage(e.Response.StrValue)
                    Case "SETSUBSETTITLE"
                        SubSetGridView.ViewCaption = SubSet.Title
                    Case "SETSOURCEBV"
                        SubSetGridView.GridControl.DataSource = e.Response.TableValue
                    Case "AUTOFILTERCONDITION"
                        ' IntValue is a position in the grid's column collection, not a field
                        ' name.
                        SubSetGridView.Columns(e.Response.IntValue).OptionsFilter.AutoFilterCondition = AutoFilterCondition.Contains
                    Case "RELATIONSHIPFIELDDET"
                        SubsetWinForms.SubsetGridViewDet.Columns(SubSet.RelationShipFieldDet).Visible = False
                    Case "SETCOLUMNAUTOWIDTHDET"
                        SubsetWinForms.SubsetGridViewDet.OptionsView.ColumnAutoWidth = False
                    Case "BESTFITCOLUMNSDET"
                        SubsetWinForms.SubsetGridViewDet.BestFitColumns()
                    Case "ADDCOLUMNTODET"
                        SubsetWinForms.SubsetGridViewDet.Columns.Add(e.Response.Obj)
                    Case "ADDNOTACOLUMN"
                        ' The Nota column is added only when the subset belongs to a signing
                        ' cycle. It is added as a Boolean column on the table, the grid view is
                        ' updated so the column appears, and its field name is then bound; a
                        ' failed binding is ignored.
                        If m_Subset.IdCicloDeFirmas > 0 Then
                            SubsetDataTable = SubSetGridView.GridControl.DataSource
                            If Not SubsetDataTable.Columns.Contains("Nota") Then
                                SubsetDataTable.Columns.Add("Nota", GetType(Boolean))
                            End If
                            UpdateSubsetGridView()
                            Try
                                If SubsetDataTable.Columns.Contains("Nota") Then
                                    SubSetGridView.Columns("Nota").FieldName = "Nota"
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                    Case "ADDADJUNTOCOLUMN"
                        If m_Subset.IdCicloDeFirmas > 0 Then
                            If Me.m_GrupoFirmanteId > 0 Then
                                Dim PasosFlujoDeTrabajoBAL As New CLS_PasosFlujoDeTrabajoBAL
                                ' The Adjunto column is added only when the digitizer is active
                                ' for this cycle and group. Exit Select leaves the whole dispatch
                                ' for this step.
                                If Not PasosFlujoDeTrabajoBAL.GetDigitalizadorActive(Me.CicloFirmasInfo.Id, Me.m_GrupoFirmanteId) Then
                                    Exit Select
                                End If
                                SubsetDataTable = SubSetGridView.GridControl.DataSource
                                If Not SubsetDataTable.Columns.Contains("Adjunto") Then
                                    SubsetDataTable.Columns.Add("Adjunto", GetType(Boolean))
                                End If
                                UpdateSubsetGridView()
                                Try
                                    If SubsetDataTable.Columns.Contains("Adjunto") Then
                                        SubSetGridView.Columns("Adjunto").FieldName = "Adjunto"
                                    End If
                                Catch ex As Exception
                                End Try
                            End If
                        End If
                    Case "ADDMENSAJECOLUMN"
                        If m_Subset.IdCicloDeFirmas > 0 Then
                            ' A DataColumn added by name alone has type String, unlike the Boolean
                            ' Nota and Adjunto columns.
                            SubsetDataTable = SubSetGridView.GridControl.DataSource
                            If Not SubsetDataTable.Columns.Contains("Mensaje") Then
                                SubsetDataTable.Columns.Add("Mensaje")
                            End If
                            UpdateSubsetGridView()
                        End If
                    Case "ADDSUSTITUCIONCOLUMN"
                        Call AgregaCampoSustitucion()
                    Case "SETTEMPGRIDMARKSELECT"
                        ' Each time this step arrives, a new check-mark helper replaces the
                        ' previous one.
                        TempGridCheckMarksSelection = New GridCheckMarksSelection(Me.SubSetGridView)
                    Case "LOADCONFIGGRIDXML"
                        Dim gesc As New CLS_xtraGridControl
                        ' Restores the saved layout keyed by "SUBSET", the grid's name and the
                        ' subset id.
                        CLS_ControlsLayouts.RestoreLayout("SUBSET", SubSetGridView.Name, CStr(SubSet.Id), SubSetGridView)

                    Case "EXECTERMINALPROC"
                        EjecutaProcesoTerminal()
                    Case "SETDEFAULTHISTORIALCOLUMNS"
                        setDefaultHistorialFirmas()
                    Case "RUNWBACKGROUNDWORKER"
                        ' Calling RunWorkerAsync while the worker is already busy throws, and the
                        ' outer Catch would show that error.
                        CicloFirmasDPFBackgroundWorker.RunWorkerAsync()
                    Case "SETIMGTONOTEADJUNTO"
                        Call ImagColumNotaAdjunto()
                    Case "VALIDABOTONESCICLO"
                        Call ValidacionesBotonesCicloDeFirma()
                    Case "REVISACOLUMTOTALES"
                        If SubSetGridView.Columns.Count > 0 Then
                            For Each Column As GridColumn In SubSetGridView.Columns
                                With Column
                                    ' Columns named exactly num_doc, id or folio are skipped. Any
                                    ' other column whose lower-case name contains a money keyword
                                    ' is formatted; for example, "ImporteNeto" matches "importe".
                                    If .FieldName.ToLower <> "num_doc" And .FieldName.ToLower <> "id" And .FieldName.ToLower <> "folio" Then
                                        If (.FieldName.ToLower.Contains("total") Or
                                            .FieldName.ToLower.Contains("subtotal") Or
                                            .FieldName.ToLower.Contains("iva") Or
                                            .FieldName.ToLower.Contains("importe") Or
                                            .FieldName.ToLower.Contains("coste") Or
                                            .FieldName.ToLower.Contains("precio") Or
                                            .FieldName.ToLower.Contains("valor") Or
                                            .FieldName.ToLower.Contains("monto") Or
                                            .FieldName.ToLower.Contains("tarifa") Or
                                            .FieldName.ToLower.Contains("presupuesto") Or
                                            .FieldName.ToLower.Contains("abono") Or
                                            .FieldName.ToLower.Contains("credito") Or
                                            .FieldName.ToLower.Contains("descuento") Or
                                            .FieldName.ToLower.Contains("ganancia") Or
                                            .FieldName.ToLower.Contains("isan") Or
                                            .FieldName.ToLower.Contains("saldo")) Then
                                            ' Only columns whose type name is exactly Double get
                                            ' the currency format "c2" (currency, two decimals); a
                                            ' Decimal column with a matching name keeps its
                                            ' format.
                                            If .ColumnType.Name = "Double" Then
                                                .DisplayFormat.FormatType = FormatType.Numeric
                                                .DisplayFormat.FormatString = "c2"
                                            End If
                                        End If
                                    End If
                                End With
                            Next
                        End If
                    Case "REFRESHDATA"
                        SubSetGridView.RefreshData()
                    Case "SETSUMMARYITEM"
                        If m_Subset.IdCicloDeFirmas > 0 Then
                            ' The id-column fallbacks only decide whether a summary is added at
                            ' all. The summary itself always counts the field "Id".
                            Dim fieldOrigen As GridColumn = SubSetGridView.Columns.ColumnByFieldName("Id")
                            If fieldOrigen Is Nothing Then
                                fieldOrigen = SubSetGridView.Columns.ColumnByFieldName("ID")
                            End If
                            If fieldOrigen Is Nothing Then
                                fieldOrigen = SubSetGridView.Columns.ColumnByFieldName("Folio")
                            End If
                            If fieldOrigen Is Nothing Then
                                fieldOrigen = SubSetGridView.Columns.ColumnByFieldName("NUM_DOC")
                            End If
                            If fieldOrigen IsNot Nothing Then
                                Dim GridLayoutsDir = Path.Combine(Environment.CurrentDirectory, "Temp")
                                ' With form xEBC560013, subset 7, login "abc", group 3 and project
                                ' code P, this gives "vxEBC560013_7_abc_3_P.xml" in Temp under the
                                ' current directory. A group id of zero or less is written as 0.
                                Dim GridLayoutName As String = String.Format("v{0}.xml", $"{Name}_{SubSet.Id}_{[GLOBAL].gUsuario.Login}_{If(m_GrupoFirmanteId > 0, m_GrupoFirmanteId, 0)}_{[GLOBAL].CONFIG.ProjectCode}")
                                Dim GridLayoutFilePath As String = Path.Combine(GridLayoutsDir, GridLayoutName)
                                ' The count summary is added only when no saved layout file exists
                                ' for this user, subset and group.
                                If Not File.Exists(GridLayoutFilePath) Then
                                    Dim AgregadoItemSummary As New GridGroupSummaryItem
                                    AgregadoItemSummary.FieldName = "Id"
                                    ' The {0} placeholder receives each group's document count.
                                    AgregadoItemSummary.DisplayFormat = " , Total Documentos = {0}"
                                    AgregadoItemSummary.SummaryType = DevExpress.Data.SummaryItemType.Count
                                    SubSetGridView.GroupSummary.Add(AgregadoItemSummary)
                                End If
                            End If
                        End If
                    Case "CHECKALLOWEDITGRID"
                        ' Editable and ReadOnly are always set as opposites, both driven by the
                        ' subset's AllowEditOnGrid flag.
                        SubSetGridView.OptionsBehavior.Editable = m_Subset.AllowEditOnGrid
                        SubSetGridView.OptionsBehavior.ReadOnly = Not m_Subset.AllowEditOnGrid
                    Case "LOADUPDATE"
                        RibbonControl.Focus()
                        ' DoEvents processes pending window messages so the focus change takes
                        ' effect before the load continues.
                        Application.DoEvents()
                    Case "UPDGRIDDATA"
                        SubsetDataTable = SubSetGridView.GridControl.DataSource
                        If SubsetDataTable IsNot Nothing AndAlso SubsetDataTable.Rows.Count > 0 Then
                            If m_Subset.AllowEditOnGrid Then
                                ' GetChanges returns Nothing when the table has no pending
                                ' changes, so the prompt appears only when there is something to
                                ' save.
                                Dim ChangesDataTable As DataTable = SubsetDataTable.GetChanges
                                If ChangesDataTable IsNot Nothing AndAlso ChangesDataTable.Rows.Count > 0 Then
                                    If MessageBox.Show("Existen cambios sin guardar, ¿Desea guardar los cambios?", "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                                        SubSetGridView.GridControl.DataSource = SubsetDataTable
                                        ' The gate is reopened before the programmatic save click
                                        ' so a handler that checks bEnableEvents is not skipped.
                                        ' m_ActualizaRegistro then records that a save was
                                        ' requested.
                                        bEnableEvents = True
                                        SaveBarButtonItem.PerformClick()
                                        m_ActualizaRegistro = True
                                    End If
                                End If
                            End If
                        End If
                    Case "RELOADGRIDDATA"
                        ' The statement is handed over before LoadDataSource so the reload uses
                        ' it.
                        SubsetWinForms.m_SubsetActualSQLStatement = SubsetActualSQLStatement
                        SubsetWinForms.LoadDataSource()
                End Select
            Catch ex As Exception
                ' Errors raised while the background call is being cancelled are not shown.
                If Not SubsetWinForms.CallBack.CancellationPending Then
                    MessageBox.Show(ex.Message)
                End If
            End Try
        End Sub

        Private Sub xEBC560013_Activated(sender As Object, e As EventArgs) Handles Me.Activated
            ' isFirstTime limits the setup to the first activation, so the handler is attached
            ' once and the load starts once even though Activated fires on every refocus.
            If isFirstTime Then
                SubsetWinForms.CallBack = New CLS_BackgroundCallBack()
                AddHandler SubsetWinForms.CallBack.GralCallBack, AddressOf Me.CallBack_GralCallBack
                ' LoadDataSourceSubset runs on its own thread and reports its steps back through
                ' CallBack_GralCallBack.
                SubsetWinForms.CallBack.RunMethod(New System.Threading.Thread(Sub() LoadDataSourceSubset()))
                isFirstTime = False
            End If
        End Sub
    End Class
End Namespace
