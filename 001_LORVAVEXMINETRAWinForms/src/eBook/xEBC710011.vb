Imports LORVAVEX.MINETRA.WinForms.OLAPCubeXtraUserControl
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Imports LORVAVEX.MINETRA.CoreFoundation.Security
Imports DevExpress.XtraPivotGrid
Imports LORVAVEX.MINETRA.WinForms.eBook.EventArgsObjects
Imports LORVAVEX.EVRERA.BusinessLayer
Namespace eBook
Public Class xEBC710011

    ''' <summary>
    ''' Zero means no report source is loaded yet. LoadOLAPCubeSource compares against this value to
    ''' skip reloading the same source.
    ''' </summary>
    Private SelectedSourceId As Integer = 0
    'Contiene los campos capturados para guardar su configuracion
    Private FieldCfgBookDataset As CLS_BookDataset
    ''' <summary>
    ''' Objeto de accesoa datos.
    ''' </summary>
    Private CubeBAL As CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube
    Public Property OLAPCubeCfg() As CLS_OLAPCubeInfo
    Public Property AvailableSources() As DataTable

    ''' <summary>
    ''' Runs only on the first activation, when bStart is set. bEnableEvents stays False while the
    ''' bindings are added, so the guarded ReportSourceLookUpEdit handler does not load the source
    ''' during setup. The unguarded name and checkbox handlers still run, which keeps the preview in
    ''' step with the loaded configuration.
    ''' </summary>
    Private Sub EC710010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If bStart Then
            bStart = False
            'Cargamos la configuración de los reportes
            If bEnableEvents Then
                bEnableEvents = False
                Me.Text = My.Resources.AssemblyName
                Me.FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = Cursors.WaitCursor

                Try
                    ' If no configuration was given, nothing is bound and the source list stays
                    ' empty.
                    If OLAPCubeCfg IsNot Nothing Then
                        'Preparamos el objeto de acceso a datos
                        CubeBAL = New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_OLAPCube

                        'Agregamos las propiedades a los campos a cargar.
                        Me.NameTextEdit.DataBindings.Add("Text", OLAPCubeCfg, "Name")
                        Me.DescriptionTextEdit.DataBindings.Add("Text", OLAPCubeCfg, "Description")
                        ' This is bound before the lookup gets its DataSource. The source for an
                        ' existing cube is loaded explicitly further down, not through
                        ' EditValueChanged.
                        Me.ReportSourceLookUpEdit.DataBindings.Add("EditValue", OLAPCubeCfg, "ReportSourceId")
                        Me.AllowExportExcelCheckEdit.DataBindings.Add("Checked", OLAPCubeCfg, "AllowExportExcel")
                        Me.AllowPrintPreviewCheckEdit.DataBindings.Add("Checked", OLAPCubeCfg, "AllowPrintPreview")

                        SetProgramMessage("Obteniendo origenes de datos disponibles...")

                        'Cargamos los origenes de datos
                        If AvailableSources Is Nothing Then
                            ' Sources are only fetched when the caller did not supply them
                            ' beforehand.
                            Dim objReportBAL As New CLS_ReportBAL
                            'Cargamos la informacion de los origenes de datos disponibles.
                            AvailableSources = objReportBAL.GetSimpleHelpTable
                        End If

                        With Me.ReportSourceLookUpEdit.Properties
                            .DataSource = AvailableSources
                            ' Column 0 of the sources table is taken as the id and column 1 as the
                            ' display text. A table with fewer than two columns throws, which ends
                            ' up in the Catch below.
                            .DisplayMember = AvailableSources.Columns(1).ColumnName
                            .ValueMember = AvailableSources.Columns(0).ColumnName
                        End With

                        'Validamos si el cubo ya existe en la base de datos o si solamente 
                        'estamos trabajando con uno nuevo.
                        If OLAPCubeCfg.Id > 0 Then
                            ' The pivot grid is loaded with the report source before the saved
                            ' layout is restored, so the layout is applied to a grid that already
                            ' has the source's fields.
                            LoadOLAPCubeSource(OLAPCubeCfg.ReportSourceId)
                            ' An empty file name means there is no stored layout, and the restore
                            ' is skipped.
                            Dim FileName As String = CubeBAL.DownloadLayoutFile(OLAPCubeCfg, Application.StartupPath)
                            'Restauramos el layout del cubo.
                            If Not String.IsNullOrEmpty(FileName) Then
                                Me.OlapCubeXtraUserControl1.OLAPCubePivotGridControl.RestoreLayoutFromXml(FileName)
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' The error is written to the Application event log as well as shown to the
                    ' user. The Finally block restores the cursor and bEnableEvents either way.
                    Dim Message As String = String.Format("EC710010_Activated: {0}", ex.Message)
                    CLS_EventLog.WriteToEventLog(Message, My.Resources.AssemblyName, EventLogEntryType.Error, "Application")
                    MessageBox.Show(ex.Message)
                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    
    ''' <summary>
    ''' The order matters here. EndCurrentEdit pushes the control values into OLAPCubeCfg before
    ''' validation. The layout file name is set before Save so it goes in with the cube.
    ''' </summary>
    Private Sub SaveBarLargeButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        'Guarda la configuracion del cubo en la base de datos.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                'Validamos que todos los EndCurrentEdit esten ejecutados para validar mas adelante si es necesaria dar una confirmacion
                'para salir.
                Me.EndCurrentEdit()

                'Si todas las validaciones son correctas, empezamos a guardar los datos
                If Me.FormIsValid() Then
                    'Identificamos el layout actual
                    Me.OLAPCubeCfg.LayoutFileName = Me.GetLayoutTempXMLFile()

                    SetProgramMessage("Guardando la configuración del cubo...")
                    ' Only a positive id counts as a saved cube.
                    Dim intCubeId As Integer = CubeBAL.Save(Me.OLAPCubeCfg)

                    If intCubeId > 0 Then
                        SetProgramMessage("Guardando la configuración de los campos...")

                        'Preparamos la tabla de configuracion de las columnas
                        Me.FieldCfgBookDataset = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_BookDataset("eOLAPCubeField_Sist")
                        ' FieldCfgBookDataset must be created before this call, or SaveFieldConfig
                        ' fails on Nothing. SaveFieldConfig rethrows its errors, so the message
                        ' below is only reached when the field update went through.
                        Me.SaveFieldConfig(intCubeId)

                        MessageBox.Show("Configuración realizada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.DialogResult = DialogResult.OK
                        Me.Close()
                    Else
                        MessageBox.Show("No es posible guardar su configuración.")
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("SaveBarLargeButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler is not guarded by bEnableEvents, so the name caption also updates while the
    ''' bindings load.
    ''' </summary>
    Private Sub NameTextEdit_TextChanged(sender As Object, e As EventArgs) Handles NameTextEdit.TextChanged
        Me.OlapCubeXtraUserControl1.OLAPCubeNameBarStaticItem.Caption = Me.NameTextEdit.Text
    End Sub

    ''' <summary>
    ''' The export button in the preview is shown or hidden to match the flag. This handler also
    ''' runs during the initial binding.
    ''' </summary>
    Private Sub AllowExportExcelCheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles AllowExportExcelCheckEdit.CheckedChanged
        If Me.AllowExportExcelCheckEdit.Checked Then
            OlapCubeXtraUserControl1.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            OlapCubeXtraUserControl1.ExportExcelBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    Private Sub AllowPrintPreviewCheckEdit_CheckedChanged(sender As Object, e As EventArgs) Handles AllowPrintPreviewCheckEdit.CheckedChanged
        If Me.AllowPrintPreviewCheckEdit.Checked Then
            Me.OlapCubeXtraUserControl1.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            Me.OlapCubeXtraUserControl1.PrintPreviewBarLargeButtonItem.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If
    End Sub

    Private Sub ReportSourceLookUpEdit_EditValueChanged(sender As Object, e As EventArgs) Handles ReportSourceLookUpEdit.EditValueChanged
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' A null, non-numeric, zero or negative value loads nothing.
                If Me.ReportSourceLookUpEdit.EditValue IsNot Nothing AndAlso
                    IsNumeric(Me.ReportSourceLookUpEdit.EditValue) AndAlso
                    CInt(Me.ReportSourceLookUpEdit.EditValue) > 0 Then
                    SetProgramMessage("Cargando datos para el cubo...")
                    LoadOLAPCubeSource(CInt(Me.ReportSourceLookUpEdit.EditValue))
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("ReportSourceLookUpEdit_EditValueChanged: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The property grid edits the clicked pivot field directly, so changes show up in the grid and
    ''' are read back at save time.
    ''' </summary>
    Private Sub OlapCubeXtraUserControl1_SelectedHeaderChanged(sender As Object, e As CLS_SelectedHeaderChangedEventArgs) Handles OlapCubeXtraUserControl1.SelectedHeaderChanged
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                Me.FieldPropertyGridControl.SelectedObject = e.Field
                Me.FieldPropertyGridControl.RetrieveFields()

                Application.DoEvents()
            Catch ex As Exception
                MessageBox.Show(String.Format("OlapCubeXtraUserControl1_SelectedHeaderChanged: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub OlapCubeXtraUserControl1_SelectedPivotGrid(sender As Object, e As EventArgs) Handles OlapCubeXtraUserControl1.SelectedPivotGrid
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor

            Try
                ' The object shown here is whatever the control passed as sender.
                Me.FieldPropertyGridControl.SelectedObject = sender
                Me.FieldPropertyGridControl.RetrieveFields()

                Application.DoEvents()
            Catch ex As Exception
                MessageBox.Show(String.Format("OlapCubeXtraUserControl1_SelectedPivotGrid: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

#Region "Funciones Privadas"

    ''' <summary>
    ''' Forzar a ejecutar todos los eventos Text.EndCurrentEdit de los campos que los tengan.
    ''' </summary>
    Private Sub EndCurrentEdit()
        'Forzar a ejecutar todos los endcurrentedit posibles de este formulario.

        Try
            ' If a binding was never added, because OLAPCubeCfg was Nothing, this lookup returns
            ' Nothing and the call throws. The remaining lines are skipped and the error is shown.
            Me.NameTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            Me.DescriptionTextEdit.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
            Me.ReportSourceLookUpEdit.DataBindings("EditValue").BindingManagerBase.EndCurrentEdit()
            Me.AllowExportExcelCheckEdit.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
            Me.AllowPrintPreviewCheckEdit.DataBindings("Checked").BindingManagerBase.EndCurrentEdit()
        Catch ex As Exception
            MessageBox.Show(String.Format("EndCurrentEdit: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order: name, then description, then source. The first one that fails
    ''' focuses its editor and returns False. Only emptiness is checked, so text made only of spaces
    ''' passes.
    ''' </summary>
    Private Function FormIsValid() As Boolean
        'Esta funcion se encargara de validar que todos los campos obligatorios esten capturados.
        Try
            'Nombre requerido
            If String.IsNullOrEmpty(Me.NameTextEdit.Text) Then
                MessageBox.Show("Debe seleccionar el nombre del cubo de datos.")
                Me.NameTextEdit.Focus()
                Return False
            End If

            'Descripcion requerida
            If String.IsNullOrEmpty(Me.DescriptionTextEdit.Text) Then
                MessageBox.Show("Debe indicar la descripción del cubo de datos.")
                Me.DescriptionTextEdit.Focus()
                Return False
            End If

            ' A missing source is detected by the editor showing its NullText, not by EditValue.
            If Me.ReportSourceLookUpEdit.Text = Me.ReportSourceLookUpEdit.Properties.NullText Then
                MessageBox.Show("Debe indicar el origen de datos del cubo.")
                Me.ReportSourceLookUpEdit.Focus()
                Return False
            End If

            Return True
        Catch ex As Exception
            Dim Message As String = String.Format("EC710010.FormIsValid: {0}", ex.Message)
            Console.WriteLine(Message)
            ' The error is rethrown with a prefix, and the save handler's Catch shows it.
            Throw New Exception(Message)
        End Try
    End Function

    Public Sub SaveFieldConfig(CubeId As Integer)
        Try
            'Validamos si el cubo fue cargado o nuevo.
            If CubeId > 0 Then
                'procedemos a guardar los campos
                If OlapCubeXtraUserControl1.OLAPCubePivotGridControl.Fields IsNot Nothing AndAlso
                    OlapCubeXtraUserControl1.OLAPCubePivotGridControl.Fields.Count > 0 Then

                    ' Every pivot field gets a row first. The dataset is then written to the
                    ' database once, after the loop.
                    For Each Field As PivotGridFieldBase In OlapCubeXtraUserControl1.OLAPCubePivotGridControl.Fields
                        Me.WriteFieldConfig(CubeId, Field)
                    Next

                    'Una vez actualizada la informacion de las columnas, la guardamos en la base de datos
                    Me.FieldCfgBookDataset.Update()
                End If
            Else
                MessageBox.Show("No especificó el cubo a guardar.")
            End If
        Catch ex As Exception
            Throw New Exception(String.Format("SaveFieldConfig: {0}", ex.Message), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Single quotes in the field name are doubled for the DataTable filter expression, so a name
    ''' like O'Neil becomes 'O''Neil'. The row is matched on both field name and cube id.
    ''' </summary>
    Private Sub WriteFieldConfig(CubeId As Integer, Field As PivotGridFieldBase)
        Try
            'Validamos si el cubo fue cargado o nuevo.
            If CubeId > 0 Then
                'Buscamos la columna en la configuracion del cubo.
                Dim RowArr As DataRow() = Me.FieldCfgBookDataset.HeaderTable.Select(String.Format("{0} = '{1}' AND {2} = {3}",
                                                                                            "fieldname", Replace(Field.FieldName, "'", "''"),
                                                                                            "OLAPCubeId", CubeId), "", DataViewRowState.CurrentRows)

                'Validamos si la columna fue o no encontrada.
                Dim CurrentRow As DataRow
                ' An existing row is updated in place; otherwise a new row is filled and then
                ' added to the table.
                If RowArr IsNot Nothing AndAlso RowArr.Length > 0 Then
                    CurrentRow = RowArr(0)
                    WriteFieldInRow(CubeId, Field, CurrentRow)
                Else
                    CurrentRow = Me.FieldCfgBookDataset.HeaderTable.NewRow
                    WriteFieldInRow(CubeId, Field, CurrentRow)
                    Me.FieldCfgBookDataset.HeaderTable.Rows.Add(CurrentRow)
                End If
            Else
                MessageBox.Show("No especificó el cubo a guardar.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("WriteFieldConfig: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' Every column written here must exist in HeaderTable, or the assignment throws and is
    ''' reported by this method's Catch. Area and formatType are stored as their enum values.
    ''' </summary>
    Private Sub WriteFieldInRow(CubeId As Integer, Field As DevExpress.XtraPivotGrid.PivotGridFieldBase, Row As DataRow)
        Try
            If CubeId > 0 AndAlso Field IsNot Nothing AndAlso Row IsNot Nothing Then
                'Aqui remplazamos los valores
                Row.Item("caption") = Field.Caption
                Row.Item("fieldname") = Field.FieldName
                Row.Item("width") = Field.Width
                Row.Item("OLAPCubeId") = CubeId
                Row.Item("formatString") = Field.CellFormat.FormatString
                Row.Item("formatType") = Field.CellFormat.FormatType
                Row.Item("area") = Field.Area
            Else
                MessageBox.Show("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("WriteFieldInRow: {0}", ex.Message))
        End Try
    End Sub

    ''' <summary>
    ''' The name carries a 14-digit yyyyMMddHHmmss stamp, so two saves in the same second write to
    ''' the same file.
    ''' </summary>
    Private Function GetLayoutTempXMLFile() As String
        Try
            'Salvamos el layout en la carpeta temp.
            Dim TempPath As String = String.Format("{0}TEMP\", LORVAVEX.EVRERA.Funciones.mod_path_(Application.StartupPath))
            'Creamos la carpeta temporal en caso de que no exista
            If Not System.IO.Directory.Exists(TempPath) Then
                System.IO.Directory.CreateDirectory(TempPath)
            End If
            'Salvamos el archivo temporal
            Dim DestFileName As String = String.Format("{0}OlapCube{1}.xml", TempPath, Format(Now, "yyyyMMddHHmmss"))

            'Salvamos el archivo.
            Me.OlapCubeXtraUserControl1.OLAPCubePivotGridControl.SaveLayoutToXml(DestFileName)

            ' On any failure the error is thrown with a prefix, so the save does not go ahead
            ' without its layout.
            Return DestFileName
        Catch ex As Exception
            Throw New Exception(String.Format("SaveCubeLayout: {0}", ex.Message), ex)
        End Try

        Return ""
    End Function

    ''' <summary>
    ''' A source id equal to the loaded one is skipped. If loading throws, SelectedSourceId is left
    ''' unchanged, so choosing the same id again retries the load.
    ''' </summary>
    Private Sub LoadOLAPCubeSource(SourceId As Integer)
        'Cargar la informacion de los reportes del cubo de datos.
        Try
            SetProgramMessage("Cargando datos para el cubo...")
            'Validamos que el SOurceId solicitado no sea el mismo que el que ya esta cargado.
            If SourceId <> Me.SelectedSourceId Then
                'Aqui consumimos los datos del origen de datos para su funcion.
                CLS_OLAPCube.LoadPivotSource(OlapCubeXtraUserControl1.OLAPCubePivotGridControl, SourceId)
                'Indicamos con el valor de SelectedSourceId que el sourceid es el que tenemos cargado en memoria.
                Me.SelectedSourceId = SourceId
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadOLAPCubeSource: {0}", ex.Message))
        End Try

    End Sub

#End Region


End Class
End Namespace
