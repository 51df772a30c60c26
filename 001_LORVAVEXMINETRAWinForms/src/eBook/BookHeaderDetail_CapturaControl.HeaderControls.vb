' Builds and drives the header part of the book capture control. LoadHeaderControls turns the
' template fields listed in PolicyFieldsConfig into editor controls and read-only grid columns,
' placing section E editors on the header panel and section D editors on the detail panel. The
' txtNumAgrupacion handlers and the F4 help let the user pick a policy group number, which
' setNumDoctGrupo loads into BookDataset and copies into the header editors. Permissions are read
' again after each load or reset and decide whether the parent form allows modifying. Controls
' must be built before a group is loaded, since loading and the help query both walk the header
' panel's controls and cast each one to CTRL_BASE.
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.Funciones
Imports System.Data
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.Sinf

Namespace eBook
Partial Public Class BookHeaderDetail_CapturaControl
    Inherits System.Windows.Forms.UserControl

#Region "[Declarations]"

#End Region

#Region "[Header Controls Load]"

        ''' <summary>
        ''' The six counters track two independent layout grids, one for header-section fields and
        ''' one for detail-section fields. alignX/alignXD count the slot within a row (1 to 3),
        ''' alignY/alignYD hold the next horizontal offset, and limitY/limitYD hold the row's
        ''' vertical offset, starting at 10.
        ''' </summary>
        Private Sub LoadHeaderControls()
            Dim alignY As Integer = 0
            Dim limitY As Integer = 10
            Dim alignX As Integer = 1
            Dim alignYD As Integer = 0
            Dim limitYD As Integer = 10
            Dim alignXD As Integer = 1


            Try

                ' Two document objects are created, each bound to its own scrollable panel. Every
                ' editor built below receives the one that matches its section, so header and
                ' detail editors are kept apart.
                objDocumentUI_Enc = New CLS_Book_Document() With {
                    .HeaderPanel = HeaderXtraScrollableControl
                }
                objDocumentUI_Det = New CLS_Book_Document() With {
                    .HeaderPanel = DetailXtraScrollableControl
                }
                ' Columns are added by hand through addGridColumn, so automatic column generation
                ' is turned off before the grid is bound to HeaderTable.
                GridView1.OptionsBehavior.AutoPopulateColumns = False
                Me.DataGridControl.DataSource = BookDataset.HeaderTable

                lblTitulo.Text = $"Captura de Book [{Book.Name}]"
                lblAvisoPeriodo.Text = "" 'Se inicializa
                ' Fixed fields and the template's fields for section E are merged and ordered by
                ' tab index. GetField is later looked up in this collection for every configured
                ' field.
                Fields = CLS_Template_Field_Collection.SortFieldsByTabIndex(New CLS_Book().GetFixedFields("E") + CLS_Template_Field_Collection.getTemplateFields(TemplateId, "E"))  'areglo de campos: CTAS, CARGOS, ABONOS

                'SE CAPTURAN TODOS LOS CAMPOS, PARA DARLES FORMATO A LA GRILLA
                Dim FieldNumMovimiento As New CLS_Template_Fields
                ' The movement number column is added first, with a short caption and a fixed
                ' width, so it comes before every column added in the loop.
                FieldNumMovimiento = Fields.GetField("NumMovimiento", "E"c)
                FieldNumMovimiento.Description = "#Mov."
                FieldNumMovimiento.Width = 60
                addGridColumn(FieldNumMovimiento)

                If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                    '2: Creating Header Controls
                    For Each cfg As CLS_PolicyFieldConfigInfo In Me.PolicyFieldsConfig
                        'SE BUSCA EN LA PLANTILLA
                        Dim FieldName As String = ""
                        FieldName = cfg.FieldName
                        Dim Field As New CLS_Template_Fields
                        Field = Fields.GetField(FieldName, "E"c)

                        ' A configured field is skipped when the template lacks it or when
                        ' HeaderTable has no column of that name. Because of this, every editor
                        ' built here maps to a column that setNumDoctGrupo can read.
                        If Field IsNot Nothing AndAlso BookDataset.HeaderTable.Columns.Contains(Field.FieldName) Then
                            'CAMPO ENCONTRADO EN LA PLANTILLA

                            Dim SectionType As String = cfg.SectionType
                            Dim PositionX As Integer = 0
                            ' The cargos and abonos fields only supply the captions of the sum
                            ' labels here. They still go through the type switch below like any
                            ' other field.
                            If Field.FieldName = fieldCargos Then
                                lblSumCargos.Text = Field.Description
                            End If
                            If Field.FieldName = fieldAbonos Then
                                lblSumAbonos.Text = Field.Description
                            End If
                            ' The group and capture-id fields get no editor. The group number is
                            ' entered through txtNumAgrupacion, and the capture id is used as the
                            ' filter of the help query.
                            If Not Field.FieldName = fieldGrupo Then
                                If Not Field.FieldName = fieldIdCaptura Then
                                    ' Width is capped at 112 before the field is used for both the
                                    ' editor and the grid column.
                                    If Field.Width > 112 Then
                                        Field.Width = 112
                                    End If
                                    ' Type names are compared trimmed and upper-cased. A type
                                    ' other than TEXTO, FECHA, CLAVE or NUMERO creates neither an
                                    ' editor nor a grid column.
                                    Select Case Field.FieldType.Trim.ToUpper
                                        Case "TEXTO"
                                            If SectionType = "E" Then
                                                ' Every third header field closes a row. Example:
                                                ' after three header fields alignX is 4 and alignY
                                                ' is 720. The fourth field resets alignX to 1 and
                                                ' alignY to 0 and moves limitY from 10 to 30, so it
                                                ' lands at (0, 30) and the fifth at (240, 30).
                                                If alignX > 3 Then
                                                    alignX = 1
                                                    alignY = 0
                                                    limitY += 20
                                                End If
                                                ' Coord_X receives the running horizontal offset and
                                                ' Coord_Y the row offset, both set before the editor
                                                ' is constructed from the field.
                                                Field.Coord_X = alignY
                                                Field.Coord_Y = limitY
                                                alignY = alignY + 240
                                                alignX += 1
                                                Dim txt As CTRL_TEXTO = New CTRL_TEXTO(Field, Me.objDocumentUI_Enc)
                                                With txt
                                                    .Book = Book
                                                    HeaderXtraScrollableControl.Controls.Add(txt)
                                                    ' Every editor forwards its messages to
                                                    ' ControlMessaging, so header and detail editors
                                                    ' share one handler.
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                            End If
                                            ' Detail fields follow the same three-per-row rule
                                            ' with their own counters, so adding a field to one
                                            ' section never shifts the layout of the other.
                                            If SectionType = "D" Then
                                                If alignXD > 3 Then
                                                    alignXD = 1
                                                    alignYD = 0
                                                    limitYD += 20
                                                End If
                                                Field.Coord_X = alignYD
                                                Field.Coord_Y = limitYD
                                                alignYD = alignYD + 240
                                                alignXD += 1
                                                Dim txt As CTRL_TEXTO = New CTRL_TEXTO(Field, Me.objDocumentUI_Det)
                                                With txt
                                                    .Book = Book
                                                    Me.DetailXtraScrollableControl.Controls.Add(txt)
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                                ' Only detail-section fields become grid columns, in
                                                ' configuration order. Header fields appear only as
                                                ' editors.
                                                addGridColumn(Field)
                                            End If

                                        ' Same placement, section split and wiring as TEXTO; only
                                        ' the editor class differs, and the same holds for CLAVE
                                        ' and NUMERO below.
                                        Case "FECHA"
                                            If SectionType = "E" Then
                                                If alignX > 3 Then
                                                    alignX = 1
                                                    alignY = 0
                                                    limitY += 20
                                                End If
                                                Field.Coord_X = alignY
                                                Field.Coord_Y = limitY
                                                alignY = alignY + 240
                                                alignX += 1
                                                Dim txt As CTRL_FECHA = New CTRL_FECHA(Field, Me.objDocumentUI_Enc)
                                                With txt
                                                    .Book = Book
                                                    Me.HeaderXtraScrollableControl.Controls.Add(txt)
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                            End If
                                            If SectionType = "D" Then
                                                If alignXD > 3 Then
                                                    alignXD = 1
                                                    alignYD = 0
                                                    limitYD += 20
                                                End If
                                                Field.Coord_X = alignYD
                                                Field.Coord_Y = limitYD
                                                alignYD = alignYD + 240
                                                alignXD += 1
                                                Dim txt As CTRL_FECHA = New CTRL_FECHA(Field, Me.objDocumentUI_Det)
                                                With txt
                                                    .Book = Book
                                                    Me.DetailXtraScrollableControl.Controls.Add(txt)
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                                addGridColumn(Field)
                                            End If
                                        Case "CLAVE"
                                            If SectionType = "E" Then
                                                If alignX > 3 Then
                                                    alignX = 1
                                                    alignY = 0
                                                    limitY += 20
                                                End If
                                                Field.Coord_X = alignY
                                                Field.Coord_Y = limitY
                                                alignY = alignY + 240
                                                alignX += 1
                                                Dim txt As CTRL_CLAVE = New CTRL_CLAVE(Field, Me.objDocumentUI_Enc)
                                                With txt
                                                    .Book = Book
                                                    Me.HeaderXtraScrollableControl.Controls.Add(txt)
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                            End If
                                            If SectionType = "D" Then
                                                If alignXD > 3 Then
                                                    alignXD = 1
                                                    alignYD = 0
                                                    limitYD += 20
                                                End If
                                                Field.Coord_X = alignYD
                                                Field.Coord_Y = limitYD
                                                alignYD = alignYD + 240
                                                alignXD += 1
                                                Dim txt As CTRL_CLAVE = New CTRL_CLAVE(Field, Me.objDocumentUI_Det)
                                                With txt
                                                    .Book = Book
                                                    Me.DetailXtraScrollableControl.Controls.Add(txt)
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                                addGridColumn(Field)
                                            End If

                                        Case "NUMERO"
                                            If SectionType = "E" Then
                                                If alignX > 3 Then
                                                    alignX = 1
                                                    alignY = 0
                                                    limitY += 20
                                                End If
                                                Field.Coord_X = alignY
                                                Field.Coord_Y = limitY
                                                alignY = alignY + 240
                                                alignX += 1
                                                Dim txt As CTRL_NUMERO = New CTRL_NUMERO(Field, Me.objDocumentUI_Enc)
                                                With txt
                                                    .Book = Book
                                                    Me.HeaderXtraScrollableControl.Controls.Add(txt)
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                            End If
                                            If SectionType = "D" Then
                                                If alignXD > 3 Then
                                                    alignXD = 1
                                                    alignYD = 0
                                                    limitYD += 20
                                                End If
                                                Field.Coord_X = alignYD
                                                Field.Coord_Y = limitYD
                                                alignYD = alignYD + 240
                                                alignXD += 1
                                                Dim txt As CTRL_NUMERO = New CTRL_NUMERO(Field, Me.objDocumentUI_Det)
                                                With txt
                                                    .Book = Book
                                                    Me.DetailXtraScrollableControl.Controls.Add(txt)
                                                    AddHandler txt.My_Message, AddressOf ControlMessaging
                                                End With

                                                addGridColumn(Field)
                                            End If
                                    End Select

                                End If
                            Else

                            End If


                        Else

                        End If

                    Next

                    'SE CAPTURA EL UUIDxml
                    Dim FieldUUIDxml As New CLS_Template_Fields
                    ' UUIDxml is added after the loop, making it the last grid column, with a
                    ' fixed caption and width.
                    FieldUUIDxml = Fields.GetField("UUIDxml", "E"c)
                    FieldUUIDxml.Description = "UUID"
                    FieldUUIDxml.Width = 60
                    addGridColumn(FieldUUIDxml)
                Else
                    ' Shown when the merged field collection is empty; apart from the movement
                    ' number column, no editors or columns are built.
                    MessageBox.Show("La Plantilla grabada en esta configuración, no tiene ningún campo. ")
                End If

            Catch ex As Exception
                ' Any failure stops the layout at that point and is only reported. Controls
                ' already added stay on the panels.
                MessageBox.Show("LoadHeaderControls: " & ex.Message)
            End Try
        End Sub

        Private Sub LoadUserPermissions()
            Try
                Dim pm As New CLS_PermissionBAL
                ' Index 0 of the returned permissions holds modify rights and index 1 holds delete
                ' rights. If the call returns Nothing, both flags keep their previous values.
                SinfPermissions = pm.GetUserPermissionsOverSinf()
                If SinfPermissions IsNot Nothing Then
                    PermisoModificarPoliza = SinfPermissions(0)
                    PermisoEliminarPoliza = SinfPermissions(1)
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("LoadUserPermissions: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Permissions are reloaded on every call, so changes made elsewhere apply the next time a
        ''' policy is loaded or the screen is reset. NuevaPoliza is True from btnNuevo_Click and
        ''' False after an existing policy is loaded.
        ''' </summary>
        Private Sub SetUserPermissions(NuevaPoliza As Boolean)
            LoadUserPermissions()
            ' DirectCast requires the hosting form to implement IPolicy. Otherwise an
            ' InvalidCastException goes up to the caller's Try block.
            Dim ParentFormIP As IPolicy = DirectCast(Me.ParentForm, IPolicy)
            ' The parent form is told whether the policy may be modified. This is True for a new
            ' policy, or when the user has modify rights.
            If PermisoModificarPoliza OrElse NuevaPoliza Then
                btnBorrar.Enabled = True
                ParentFormIP.ChangePermissionPolice(True)
            Else
                btnBorrar.Enabled = False
                ParentFormIP.ChangePermissionPolice(False)
            End If
            btnBorrar.Enabled = PermisoEliminarPoliza
        End Sub

        ''' <summary>
        ''' Appends one read-only column. VisibleIndex is set to the current column count, so
        ''' columns appear in the order this method is called.
        ''' </summary>
        Private Sub addGridColumn(ByVal field As CLS_Template_Fields)
            Try
                Dim NewColumn As DevExpress.XtraGrid.Columns.GridColumn = New DevExpress.XtraGrid.Columns.GridColumn()
                NewColumn.FieldName = field.FieldName
                NewColumn.Caption = field.Description

                ' Only NUMERO fields get numeric formatting, matched without regard to case and
                ' using the field's own DisplayFormat string. Other types show the raw value.
                If String.Compare(field.FieldType, "NUMERO", True) = 0 Then
                    NewColumn.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                    NewColumn.DisplayFormat.FormatString = field.DisplayFormat
                End If
                NewColumn.OptionsColumn.ReadOnly = True
                NewColumn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                NewColumn.VisibleIndex = Me.GridView1.Columns.Count()
                NewColumn.Width = field.Width
                NewColumn.Visible = True
                NewColumn.OptionsColumn.AllowEdit = False
                NewColumn.OptionsColumn.AllowFocus = False
                NewColumn.OptionsColumn.ReadOnly = True
                Me.GridView1.Columns.Add(NewColumn)
            Catch ex As Exception
                MessageBox.Show("addGridColumn:" & ex.Message)
            End Try
        End Sub

#End Region

#Region "txtNumDoct"

        Private Sub txtNumDocto_DoubleClick(sender As Object, e As EventArgs) Handles txtNumAgrupacion.DoubleClick
            Doctos_Help()
        End Sub

        ''' <summary>
        ''' F4 opens the same help as a double-click. Enter moves focus to the next control, which
        ''' raises Leave and loads the typed group.
        ''' </summary>
        Private Sub txtNumDocto_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumAgrupacion.KeyDown
            If e.KeyCode = Keys.F4 Then
                txtNumDocto_DoubleClick(txtNumAgrupacion, New EventArgs)
            End If
            If e.KeyCode = Keys.Enter Then
                Me.ProcessTabKey(True)
            End If
        End Sub

        Private Sub txtNumDocto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNumAgrupacion.KeyPress
            ' Only digits and control characters such as Backspace are accepted from the keyboard.
            ' Typed letters therefore never reach the CInt in the Leave handler.
            If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' Loads the policy whose group number was typed or picked. An empty box does nothing.
        ''' </summary>
        Private Sub txtNumDocto_Leave(sender As Object, e As EventArgs) Handles txtNumAgrupacion.Leave
            Try
                If txtNumAgrupacion.Text.Trim() <> "" Then
                    ' GrupoValue is set before loading, so the rest of the sequence sees the typed
                    ' number. Negative values can't be typed, which makes the check below pass for
                    ' any digits-only text.
                    GrupoValue = CInt(txtNumAgrupacion.Text)
                    If GrupoValue >= 0 Then
                        loadConfiguracion()
                        ' When no rows are loaded, a direct query on the header table with the
                        ' same filter picks the message. If rows are found, the policy is reported
                        ' as deleted; if none are found, it is reported as nonexistent. Either way
                        ' the box and GrupoValue are reset, and focus returns for a new entry.
                        If Not setNumDoctGrupo() Then
                            Dim sQuery As String = "SELECT num_Doc FROM " & Book.HeaderTableName & " WHERE " & PredefinedFilter
                            Dim dt As DataTable = Nothing
                            dt = SqlHelper.ExecuteDatatable(sQuery, CONFIG.SystemConnectionString)
                            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                                MessageBox.Show("Póliza seleccionada fué Eliminada.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Else
                                MessageBox.Show("Número de Póliza no existente, favor de verificar.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                            GrupoValue = 0
                            txtNumAgrupacion.Text = ""
                            txtNumAgrupacion.Focus()

                            Exit Sub
                        End If
                        ' These steps run only after a successful load: the process month and year
                        ' are read, the period warning is raised, bNewRow is set, and permissions
                        ' are applied as for an existing policy.
                        obtieneMesAnioProceso()
                        Me.avisaPolizaPeriodoAnterior()
                        bNewRow = True
                        SetUserPermissions(False)
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show("txtNumDocto_Leave:" & ex.Message)
            End Try
        End Sub

        Private Sub DoctosHelp_OLD()
        End Sub
        Private Sub Doctos_Help()
            Try
                'las variables godas son para modificar la plantilla original y mostrar los campos del encabezado
                'en el help del encabezado. Por lo que se hace esta validación
                Dim i As Integer = 0
                Dim fieldDescription1 As String = ""
                Dim fieldName1 As String = ""
                Dim fieldDescription2 As String = ""
                Dim fieldName2 As String = ""
                Dim fieldDescription3 As String = ""
                Dim fieldName3 As String = ""

                ' Collects the field name and description of the first three controls on the
                ' header panel, in the order LoadHeaderControls added them. Any later header
                ' controls are left out of the help grid. Every control there must be a CTRL_BASE,
                ' or the cast throws.
                For Each ctrl As Object In HeaderXtraScrollableControl.Controls
                    Dim x As CTRL_BASE = CType(ctrl, CTRL_BASE)
                    i = i + 1
                    Dim fn As String = x.Field.FieldName
                    Dim fd As String = x.Field.Description
                    If i = 1 Then
                        fieldName1 = fn
                        fieldDescription1 = fd
                    End If
                    If i = 2 Then
                        fieldName2 = fn
                        fieldDescription2 = fd
                    End If
                    If i = 3 Then
                        fieldName3 = fn
                        fieldDescription3 = fd
                    End If

                    x = Nothing

                Next
                'una vez que dejamos los campos del encabezado los metemos a la grilla de ayuda en F4
                Dim sQuery As String


                ' The query selects year, month, group and up to three header fields, and groups
                ' by the same list. Example: with header fields A and B it becomes SELECT
                ' AnioProceso, MesProceso,<group>,A,B FROM <table> WHERE <capture id>=<IdCaptura>
                ' GROUP BY AnioProceso, MesProceso,<group>,A,B ORDER BY AnioProceso, MesProceso,
                ' FolioPoliza.
                sQuery = "SELECT AnioProceso, MesProceso," & fieldGrupo
                If fieldName1 <> "" Then sQuery = sQuery & "," & fieldName1
                If fieldName2 <> "" Then sQuery = sQuery & "," & fieldName2
                If fieldName3 <> "" Then sQuery = sQuery & "," & fieldName3
                sQuery = sQuery & " FROM " & Book.HeaderTableName
                ' Only rows of the current capture id are offered in the help.
                sQuery = sQuery & $" WHERE {fieldIdCaptura}={IdCaptura}"
                sQuery = sQuery & " GROUP BY AnioProceso, MesProceso," & fieldGrupo
                If fieldName1 <> "" Then sQuery = sQuery & "," & fieldName1
                If fieldName2 <> "" Then sQuery = sQuery & "," & fieldName2
                If fieldName3 <> "" Then sQuery = sQuery & "," & fieldName3
                sQuery = sQuery & " ORDER BY AnioProceso, MesProceso, FolioPoliza"
                Dim dt As DataTable = Nothing
                dt = SqlHelper.ExecuteDatatable(sQuery, CONFIG.SystemConnectionString)
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim val1 As String
                    val1 = txtNumAgrupacion.Text 'procura dejar la obusqueda con lo que tenga el control
                    Dim row1 As DataRow = Nothing
                    ' The help receives the rows, the starting search text, a title and a flag,
                    ' then pairs of column names and captions. Empty names for missing header
                    ' fields are passed as they are. A Nothing result leaves the box unchanged.
                    row1 = LORVAVEX.EVRERA.Funciones.ayudaF4x__CxC(dt, val1, "Ayuda de Pólizas", False, fieldGrupo, "# Agrup.", "AnioProceso", "AnioProceso", "MesProceso", "MesProceso", fieldName1, fieldDescription1, fieldName2, fieldDescription2, fieldName3, fieldDescription3)
                    If row1 IsNot Nothing Then
                        txtNumAgrupacion.Text = row1.Item(fieldGrupo).ToString.Trim
                        Me.GrupoValue = CInt(txtNumAgrupacion.Text)
                        If txtNumAgrupacion.Text.Trim() <> "" AndAlso IsNumeric(txtNumAgrupacion.Text) Then
                            ' Focusing the box and then tabbing away raises its Leave event, which
                            ' loads the chosen policy through txtNumDocto_Leave.
                            txtNumAgrupacion.Focus()
                            Me.ProcessTabKey(True)
                        End If

                    End If
                Else
                    MessageBox.Show("No existe información para ser desplegada", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                MessageBox.Show("Doctos_Help: " & ex.Message)
            End Try
        End Sub
        ''' <summary>
        ''' Returns True when rows were loaded and copied into the header editors, and False when
        ''' the filter matched nothing. If an exception is caught, the function ends without a
        ''' Return, so the caller also receives False.
        ''' </summary>
        Private Function setNumDoctGrupo() As Boolean
            Try
                ' Fills the dataset with the rows selected by PredefinedFilter. The grid bound in
                ' LoadHeaderControls then shows them.
                BookDataset.FillTable(PredefinedFilter)
                If BookDataset.HeaderTable.Rows.Count = 0 Then
                    Return False
                End If
                If BookDataset IsNot Nothing AndAlso BookDataset.HeaderTable.Rows.Count > 0 Then
                    If BookDataset.HeaderTable.Columns.Contains("NumMovimiento") Then
                        ' Sorting the default view orders the grid rows by movement number but
                        ' doesn't reorder HeaderTable itself. HeaderTable(0) below is therefore
                        ' the first stored row, not necessarily the lowest movement.
                        BookDataset.HeaderTable.DefaultView.Sort = "NumMovimiento ASC"
                    End If
                End If


                '1: SE LLENAN LOS CONTROLES DEL HEADER CON LOS DATOS DE LA GRILLA
                For Each ctrl As Object In HeaderXtraScrollableControl.Controls 'de dónde tomas el control para llenar (Agrupación, Directoría, Concepto)
                    Dim x As CTRL_BASE = CType(ctrl, CTRL_BASE)
                    ' Process month, year and policy date are matched by control Name and copied
                    ' from the first row, with DBNull shown as an empty string.
                    If x.Name = "MesProceso" Then
                        x.Editor.Text = IIf(IsDBNull(BookDataset.HeaderTable(0).Item("MesProceso")), "", BookDataset.HeaderTable(0).Item("MesProceso"))

                    End If
                    If x.Name = "AnioProceso" Then
                        x.Editor.Text = IIf(IsDBNull(BookDataset.HeaderTable(0).Item("AnioProceso")), "", BookDataset.HeaderTable(0).Item("AnioProceso"))

                    End If
                    If x.Name = "FechaPoliza" Then
                        x.Editor.Text = IIf(IsDBNull(BookDataset.HeaderTable(0).Item("FechaPoliza")), "", BookDataset.HeaderTable(0).Item("FechaPoliza"))
                    End If
                    x = Nothing
                Next

                ' Every header editor then receives its own column from the first row. That column
                ' exists because LoadHeaderControls created editors only for fields present in
                ' HeaderTable.
                For Each ctrl As Object In HeaderXtraScrollableControl.Controls 'de dónde tomas el control para llenar (Agrupación, Directoría, Concepto)
                    Dim x As CTRL_BASE = CType(ctrl, CTRL_BASE)
                    Dim fieldname As String = x.Field.FieldName
                    Dim fieldValue As String = IIf(IsDBNull(BookDataset.HeaderTable(0).Item(fieldname)), "", BookDataset.HeaderTable(0).Item(fieldname))
                    x.Editor.Text = fieldValue
                    x = Nothing

                    ' validCargosAbonos runs once per header control, right after that control's
                    ' value is set.
                    validCargosAbonos()
                Next

                Return True

            Catch ex As Exception
                MessageBox.Show("setNumDoctGrupo: " & ex.Message)
            End Try
        End Function
#End Region

#Region "Botones de Menú"
        Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
            Try
                ' All saving work and its messages live in SaveInfo. This handler only reports
                ' exceptions that reach it.
                SaveInfo()

            Catch ex As Exception
                MessageBox.Show("btnSave_Click:" & ex.Message)
            End Try
        End Sub
        Private Sub btnNuevo_Click(sender As Object, e As EventArgs) Handles btnNuevo.Click
            Try
                ' After confirmation the screen is reset in this order: Clear_Click, the process
                ' month and year, the controls, then permissions for a new policy, which enables
                ' editing.
                If MessageBox.Show("¿Desea inicializar toda la pantalla de captura?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Clear_Click(btnNew, New EventArgs)


                    obtieneMesAnioProceso()
                    clearControls()
                    SetUserPermissions(True)
                End If

            Catch ex As Exception
                MessageBox.Show("btnNuevo_Click: " & ex.Message)
            End Try
        End Sub

        Private Sub btnBuscar_Click(sender As Object, e As EventArgs) Handles btnBuscar.Click
            Try
                ' Search reuses the double-click path, which opens the F4 help.
                txtNumDocto_DoubleClick(txtNumAgrupacion, New EventArgs)
            Catch ex As Exception
                MessageBox.Show("btnBuscar_Click: " & ex.Message)
            End Try
        End Sub

        Private Sub btnBorra_Click(sender As Object, e As EventArgs) Handles btnBorrar.Click
            Try
                ' The prompt names GrupoValue, the group currently loaded or typed. When
                ' DeleteInfo reports success, the screen is cleared and focus returns to the group
                ' box; a False result shows nothing here.
                If MessageBox.Show("¿Desea eliminar la información de la Póliza: " & CStr(GrupoValue) & "?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    If DeleteInfo() Then
                        MessageBox.Show("Póliza eliminada correctamente.", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        clearControls()
                        txtNumAgrupacion.Focus()
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("btnBorra_Click: " & ex.Message)
            End Try
        End Sub

#End Region

    End Class
End Namespace
