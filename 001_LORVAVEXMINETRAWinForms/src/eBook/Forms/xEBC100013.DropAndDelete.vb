' Builds the detail section of a template designer by handling drops onto the dgDetalle grid and
' the removal of the columns those drops create. DragEnter picks the allowed effect from the
' dragged data's type and sets the shared fromPnl flag that DragDrop reads to choose between a new
' toolbar field and a copy of a list-view field. Each added column gets a tablaGrid column, a name
' row in dtNOMBRES, a style in TableStyle1 and a BorrarClick handler. When modificar is set, adds
' and deletes are logged to dtCambios. AddComplementaryControl separately places a label or a
' single filling data grid into a container.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
Partial Public Class xEBC100013

    ''' <summary>
    ''' Next column identifier; used both as the tablaGrid column name and as the new column's ID,
    ''' and advanced only after a drop succeeds.
    ''' </summary>
    Private idGrid As Integer
    ''' <summary>
    ''' Counts numeric letters handed out by the toolbar drop path.
    ''' </summary>
    Private idLetra As Integer

    ''' <summary>
    ''' Chooses what to add by the button's position in its own strip: index 0 adds a label at
    ''' Coord, index 1 adds a docked data grid, and any other index adds nothing. Container is late
    ''' bound, so it only needs a Controls collection at run time.
    ''' </summary>
    Private Sub AddComplementaryControl(ByVal ToolButton As ToolStripButton, ByVal Container As Object, ByVal Coord As Point)
        Try
            If ToolButton Is Nothing OrElse Container Is Nothing Then Exit Sub

            If ToolButton.GetCurrentParent.Items.IndexOf(ToolButton) = 0 Then
                Dim cntComplementaryLabelControl As New LORVAVEX.MINETRA.WinForms.eBook.Controls.CTRL_ComplementaryLabelXtraUserControl
                cntComplementaryLabelControl.Location = Coord
                cntComplementaryLabelControl.IsInEditMode = True

                With cntComplementaryLabelControl
                    Dim infItemData As New CLS_ComplementaryTemplateControlInfo
                    infItemData.CoordX = Coord.X
                    infItemData.CoordY = Coord.Y
                    infItemData.Caption = "Texto de la Etiqueta"
                    infItemData.ControlType = CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label

                    ' The label's configuration takes its size from the freshly created control,
                    ' so the saved config records the control's default dimensions.
                    infItemData.Height = .Height
                    infItemData.Width = .Width

                    .ControlConfig = infItemData
                End With

                Container.Controls.Add(cntComplementaryLabelControl)
            ElseIf ToolButton.GetCurrentParent.Items.IndexOf(ToolButton) = 1 Then
                ' The grid docks Fill, so it is only added when no data controls are counted. Only
                ' exact CLS_Controles instances count; a container holding two labels and nothing
                ' else gives 0, and the grid is still added.
                If GetDataControlsCount(Container) = 0 Then
                    Dim cntComplementaryDataGridControl As New CTRL_ComplementaryDataGridView(New CLS_ComplementaryTemplateControlInfo, True)

                    With cntComplementaryDataGridControl
                        .Dock = DockStyle.Fill
                    End With

                    Container.Controls.Add(cntComplementaryDataGridControl)
                Else
                    MessageBox.Show("No es posible agregar este control cuando hay otros controles dentro del contenedor. Para poder agregar este control, debe crear una pestaña sin ningún otro control.")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("EC100012.AddComplementaryControl: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of direct children whose exact type is CLS_Controles; subclasses are not
    ''' counted. If enumeration throws, the message is shown and the function returns the Short
    ''' default 0, which the caller reads as an empty container.
    ''' </summary>
    Private Function GetDataControlsCount(ByVal Container As Object) As Short
        Try
            Dim LoadedDataControls As Short = 0

            For Each CurrentControl As Control In Container.Controls
                If GetType(CLS_Controles).Equals(CurrentControl.GetType) Then
                    LoadedDataControls += 1
                End If
            Next

            GetDataControlsCount = LoadedDataControls
        Catch ex As Exception
            MessageBox.Show("EC100012.GetDataControlsCount: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Toolbar buttons and labels mark the drop as coming from the panel (fromPnl True), while a
    ''' CLS_ListViewItem marks it as an existing field; ajustar is True only for a label. Other data
    ''' gets no effect, so no drop follows and both flags keep their previous values.
    ''' </summary>
    Private Sub dgDetalle_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgDetalle.DragEnter
        If e.Data.GetDataPresent(GetType(ToolBarButton)) Then
            e.Effect = DragDropEffects.Copy
            ajustar = False
            fromPnl = True
        ElseIf e.Data.GetDataPresent(GetType(Label)) Then
            e.Effect = DragDropEffects.Copy
            ajustar = True
            fromPnl = True
        ElseIf e.Data.GetDataPresent(GetType(CLS_ListViewItem)) Then
            e.Effect = DragDropEffects.Copy
            ajustar = False
            fromPnl = False
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub dgDetalle_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgDetalle.DragDrop
        Try
            ' Toolbar path: the field type comes from the pic flags, tested in order pic1 to pic6,
            ' and the first True one wins. If none is set, TipoCampo is left unassigned.
            If fromPnl Then
                ' The Integer is used as the column name, which is why the rollback below removes
                ' it by idGrid.ToString().
                tablaGrid.Columns.Add(idGrid)
                ' idMaximo is replaced by ValidaNombresenBD's result before being given to the
                ' column, and is advanced by one after a successful drop.
                idMaximo = ValidaNombresenBD(idMaximo)
                Dim textBoxColumn1 As New CLS_TextBoxColumn(esVista_)
                textBoxColumn1.ID = idGrid
                textBoxColumn1.idMaximo = idMaximo
                textBoxColumn1.FromToolbar = True

                If pic1 Then
                    textBoxColumn1.TipoCampo = "Clave"
                ElseIf pic2 Then
                    textBoxColumn1.TipoCampo = "Texto"
                ElseIf pic3 Then
                    textBoxColumn1.TipoCampo = "Fecha"
                ElseIf pic4 Then
                    textBoxColumn1.TipoCampo = "Numero"
                    ' An empty or Nothing letter means no numeric letter is available. The
                    ' tablaGrid column is removed and the method returns before idGrid is
                    ' advanced, so the next drop reuses the same id.
                    Dim Letra As String = getNextLetter()

                    If Letra Is Nothing OrElse Letra.Trim = String.Empty Then
                        MessageBox.Show("No podrá guardar este campo debido a que ya superó el numero máximo de campos numéricos.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        tablaGrid.Columns.Remove(idGrid.ToString())
                        Return
                    End If

                    textBoxColumn1.Letra = Letra
                    idLetra += 1
                ElseIf pic5 Then
                    textBoxColumn1.TipoCampo = "ARCHIVO"
                ElseIf pic6 Then
                    textBoxColumn1.TipoCampo = "SINO"
                End If

                ' Builds the column against the grid that raised the event and the header tab
                ' control.
                textBoxColumn1.addColumn(sender, Me.tbcEncabezado)

                ' Records the name so the delete handlers can later find and remove it by NOMBRE.
                Dim drNombres As DataRow = dtNOMBRES.NewRow
                drNombres("NOMBRE") = textBoxColumn1.Nombre.Trim
                dtNOMBRES.Rows.Add(drNombres)

                AddHandler textBoxColumn1.BorrarClick, AddressOf EventoBorrarDet

                ' Any existing style with the same mapping name is removed first, so the grid
                ' never shows two styles for one field. The loop exits right after the removal
                ' because changing the collection would invalidate the For Each enumerator.
                For Each dgtbc As DataGridTextBoxColumn In TableStyle1.GridColumnStyles
                    If dgtbc.MappingName.Trim = textBoxColumn1.MappingName.Trim Then
                        TableStyle1.GridColumnStyles.Remove(dgtbc)
                        Exit For
                    End If
                Next

                TableStyle1.GridColumnStyles.Add(textBoxColumn1)

                ' Clearing and re-adding TableStyle1 makes the grid apply the changed column
                ' styles.
                dgDetalle.TableStyles.Clear()
                dgDetalle.TableStyles.Add(TableStyle1)

                ' Change-log row for an add: DelAdd 1, section "D", and id_Tabla set to idGrid.
                ' The delete handlers write DelAdd 0 and use the field's ID_Datos instead.
                If modificar Then
                    Dim drCambios As DataRow = dtCambios.NewRow
                    drCambios("DelAdd") = 1
                    drCambios("id_Tabla") = idGrid
                    drCambios("Seccion") = "D"
                    drCambios("Nom_Campo") = textBoxColumn1.Nombre
                    If pic1 Then
                        drCambios("Tipo") = "Clave"
                    ElseIf pic2 Then
                        drCambios("Tipo") = "Texto"
                    ElseIf pic3 Then
                        drCambios("Tipo") = "Fecha"
                    ElseIf pic4 Then
                        drCambios("Tipo") = "Numero"
                    ElseIf pic5 Then
                        drCambios("Tipo") = "ARCHIVO"
                    ElseIf pic6 Then
                        drCambios("Tipo") = "SINO"
                    End If
                    dtCambios.Rows.Add(drCambios)
                End If

                idGrid += 1
                idMaximo += 1
            Else
                ' List-view path accepts only Clave, Texto, Fecha, Numero and ARCHIVO. Any other
                ' type, SINO included, falls through without a message.
                If lstViewItemTemp.TipoCampo = "Clave" Or lstViewItemTemp.TipoCampo = "Texto" Or lstViewItemTemp.TipoCampo = "Fecha" Or lstViewItemTemp.TipoCampo = "Numero" OrElse lstViewItemTemp.TipoCampo = "ARCHIVO" Then
                    ' Only detail ("D") fields may go into this grid; any other section value is
                    ' rejected with a header-section warning.
                    If lstViewItemTemp.TipoSec.Trim = "D" Then
                        If Not ControlyaExiste(lstViewItemTemp, False) Then
                            tablaGrid.Columns.Add(idGrid)
                            idMaximo = ValidaNombresenBD(idMaximo)
                            Dim textBoxColumn1 As New CLS_TextBoxColumn(esVista_)
                            textBoxColumn1.ID = idGrid
                            textBoxColumn1.idMaximo = idMaximo

                            ' Every field property is copied from the dragged item, including its
                            ' existing Letra, so no new numeric letter is taken on this path.
                            textBoxColumn1.FromToolbar = False

                            textBoxColumn1.Descripcion = lstViewItemTemp.Descripcion
                            textBoxColumn1.Nombre = lstViewItemTemp.Nombre
                            textBoxColumn1.Campo_Filtro = lstViewItemTemp.Campo_Filtro
                            textBoxColumn1.Campo_Padre = lstViewItemTemp.Campo_Padre
                            textBoxColumn1.Configuracion = lstViewItemTemp.Configuracion
                            textBoxColumn1.Documentacion = lstViewItemTemp.Documentacion
                            textBoxColumn1.Duplicado = lstViewItemTemp.Duplicado
                            textBoxColumn1.Es_Campo_Llave_BNG = lstViewItemTemp.Es_Campo_Llave_BNG
                            textBoxColumn1.Formula = lstViewItemTemp.Formula
                            textBoxColumn1.FuncionAutomatica = lstViewItemTemp.FuncionAutomatica
                            textBoxColumn1.FuncionEspecial = lstViewItemTemp.FuncionEspecial
                            textBoxColumn1.ID_Datos = lstViewItemTemp.ID_Datos
                            textBoxColumn1.ID_Plantilla = lstViewItemTemp.ID_Plantilla
                            textBoxColumn1.Letra = lstViewItemTemp.Letra
                            textBoxColumn1.LinkaVista = lstViewItemTemp.LinkaVista
                            textBoxColumn1.Longitud = lstViewItemTemp.Longitud
                            textBoxColumn1.Multiple = lstViewItemTemp.Multiple
                            textBoxColumn1.Nombre_Campo_BNG = lstViewItemTemp.Nombre_Campo_BNG
                            textBoxColumn1.NombreColumna = lstViewItemTemp.NombreColumna
                            textBoxColumn1.Obligatorio = lstViewItemTemp.Obligatorio
                            textBoxColumn1.Oculto = lstViewItemTemp.Oculto
                            textBoxColumn1.OrdenCalculo = lstViewItemTemp.OrdenCalculo
                            textBoxColumn1.Password = lstViewItemTemp.Password
                            textBoxColumn1.Relacional = lstViewItemTemp.Relacional
                            textBoxColumn1.SoloLectura = lstViewItemTemp.SoloLectura
                            textBoxColumn1.TabIndex = lstViewItemTemp.TabIndex
                            textBoxColumn1.Tabla_BNG = lstViewItemTemp.Tabla_BNG
                            textBoxColumn1.TablaPassword = lstViewItemTemp.TablaPassword
                            textBoxColumn1.TipoCampo = lstViewItemTemp.TipoCampo
                            textBoxColumn1.Validacion = lstViewItemTemp.Validacion
                            textBoxColumn1.ValidacionEspecial = lstViewItemTemp.ValidacionEspecial
                            textBoxColumn1.WebService = lstViewItemTemp.WebService
                            textBoxColumn1.Width = lstViewItemTemp.Width

                            textBoxColumn1.addColumn(sender, Me.tbcEncabezado)

                            Dim drNombres As DataRow = dtNOMBRES.NewRow
                            drNombres("NOMBRE") = textBoxColumn1.Nombre.Trim
                            dtNOMBRES.Rows.Add(drNombres)

                            AddHandler textBoxColumn1.BorrarClick, AddressOf EventoBorrarDet

                            ' Unlike the toolbar path, no existing style is searched for here.
                            ' Duplicates are kept out by the ControlyaExiste check above.
                            TableStyle1.GridColumnStyles.Add(textBoxColumn1)

                            dgDetalle.TableStyles.Clear()
                            dgDetalle.TableStyles.Add(TableStyle1)

                            ' ItemCheck is detached while the focused item is checked from code,
                            ' so lsvCampos_ItemCheck does not run for this change. It is
                            ' reattached right after.
                            RemoveHandler lsvCampos.ItemCheck, AddressOf lsvCampos_ItemCheck
                            lsvCampos.FocusedItem.Checked = True
                            AddHandler lsvCampos.ItemCheck, AddressOf lsvCampos_ItemCheck

                            idGrid += 1
                            idMaximo += 1
                        Else
                            MessageBox.Show("El Control ya existe dentro del grid", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show("El campo (" & lstViewItemTemp.Descripcion.Trim & ") no puede ser agregado en esta sección debido a que es de encabezado", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            End If

        Catch ex As Exception
            ' TargetSite names the method where the exception was thrown, which may be a called
            ' method rather than this handler.
            MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Header-section delete handler; sender is late bound, so it must expose TipoCampo, ID_Datos
    ''' and Nombre. Texto, Fecha, ARCHIVO and SINO rows live in Datos keyed by ID_DATO01, Clave rows
    ''' in Claves keyed by ID_CVE02, and Numero rows in Numeros keyed by ID_NUM. Only the first
    ''' match is deleted, and a type outside these leaves dsConfDoc untouched.
    ''' </summary>
    Private Sub EventoBorrarEnc(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.TipoCampo = "Texto" OrElse sender.TipoCampo = "Fecha" OrElse sender.TipoCampo = "ARCHIVO" OrElse sender.TipoCampo = "SINO" Then
            ' The filter is built by concatenation, so ID_Datos must render as a value the column
            ' expression accepts, for example 15 gives "ID_DATO01 = 15".
            Dim resultados As DataRow() = Me.dsConfDoc.Tables("Datos").Select("ID_DATO01 = " & sender.ID_Datos)
            If resultados.Length > 0 Then
                resultados(0).Delete()
            End If
        ElseIf sender.TipoCampo = "Clave" Then
            Dim resultados As DataRow() = Me.dsConfDoc.Tables("Claves").Select("ID_CVE02 = " & sender.ID_Datos)
            If resultados.Length > 0 Then
                resultados(0).Delete()
            End If
        ElseIf sender.TipoCampo = "Numero" Then
            Dim resultados As DataRow() = Me.dsConfDoc.Tables("Numeros").Select("ID_NUM = " & sender.ID_Datos)
            If resultados.Length > 0 Then
                resultados(0).Delete()
            End If
        End If


        ' Only the first dtNOMBRES row with this exact name is removed; the name is quoted as a
        ' string literal in the filter.
        Dim drNombres As DataRow() = dtNOMBRES.Select("NOMBRE = '" & sender.Nombre & "'")
        If drNombres.Length > 0 Then
            drNombres(0).Delete()
        End If

        ' The removal is logged only when editing an existing document and not in view mode.
        If modificar AndAlso Not esVista_ Then
            Dim drCambios As DataRow = dtCambios.NewRow
            drCambios("DelAdd") = 0
            ' A removal records the field's ID_Datos as id_Tabla, with section "E" and DelAdd 0.
            drCambios("id_Tabla") = sender.ID_Datos
            drCambios("Seccion") = "E"
            drCambios("Nom_Campo") = sender.NOMBRE
            ' Tipo repeats TipoCampo for the six known types; any other value leaves Tipo unset in
            ' the logged row.
            If sender.TipoCampo = "Texto" Then
                drCambios("Tipo") = "Texto"
            ElseIf sender.TipoCampo = "Fecha" Then
                drCambios("Tipo") = "Fecha"
            ElseIf sender.TipoCampo = "Clave" Then
                drCambios("Tipo") = "Clave"
            ElseIf sender.TipoCampo = "Numero" Then
                drCambios("Tipo") = "Numero"
            ElseIf sender.TipoCampo = "ARCHIVO" Then
                drCambios("Tipo") = "ARCHIVO"
            ElseIf sender.TipoCampo = "SINO" Then
                drCambios("Tipo") = "SINO"
            End If
            dtCambios.Rows.Add(drCambios)
        End If
    End Sub

    ''' <summary>
    ''' Detail-section counterpart of EventoBorrarEnc, wired to every column added by DragDrop. It
    ''' deletes the backing dsConfDoc row, removes the column style, frees the name and logs the
    ''' removal with section "D".
    ''' </summary>
    Private Sub EventoBorrarDet(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.TipoCampo = "Texto" OrElse sender.TipoCampo = "Fecha" OrElse sender.TipoCampo = "ARCHIVO" OrElse sender.TipoCampo = "SINO" Then
            Dim resultados As DataRow() = Me.dsConfDoc.Tables("Datos").Select("ID_DATO01 = " & sender.ID_Datos)
            If resultados.Length > 0 Then
                resultados(0).Delete()
            End If
        ElseIf sender.TipoCampo = "Clave" Then
            Dim resultados As DataRow() = Me.dsConfDoc.Tables("Claves").Select("ID_CVE02 = " & sender.ID_Datos)
            If resultados.Length > 0 Then
                resultados(0).Delete()
            End If
        ElseIf sender.TipoCampo = "Numero" Then
            Dim resultados As DataRow() = Me.dsConfDoc.Tables("Numeros").Select("ID_NUM = " & sender.ID_Datos)
            If resultados.Length > 0 Then
                resultados(0).Delete()
            End If
        End If

        ' The name rows are selected before the style is removed and deleted after it, so the
        ' lookup uses the sender's name as it was at click time.
        Dim drNombres As DataRow() = dtNOMBRES.Select("NOMBRE = '" & sender.Nombre & "'")

        ' Removes the clicked column's own style from TableStyle1.
        TableStyle1.GridColumnStyles.Remove(sender)

        If drNombres.Length > 0 Then
            drNombres(0).Delete()
        End If

        ' Same logging rule as the header handler: only when modificar is True and esVista_ is
        ' False.
        If modificar AndAlso Not esVista_ Then
            Dim drCambios As DataRow = dtCambios.NewRow
            drCambios("DelAdd") = 0
            drCambios("id_Tabla") = sender.ID_Datos
            drCambios("Seccion") = "D"
            drCambios("Nom_Campo") = sender.Nombre
            ' As in the header handler, only the six known types set Tipo.
            If sender.TipoCampo = "Texto" Then
                drCambios("Tipo") = "Texto"
            ElseIf sender.TipoCampo = "Fecha" Then
                drCambios("Tipo") = "Fecha"
            ElseIf sender.TipoCampo = "Clave" Then
                drCambios("Tipo") = "Clave"
            ElseIf sender.TipoCampo = "Numero" Then
                drCambios("Tipo") = "Numero"
            ElseIf sender.TipoCampo = "ARCHIVO" Then
                drCambios("Tipo") = "ARCHIVO"
            ElseIf sender.TipoCampo = "SINO" Then
                drCambios("Tipo") = "SINO"
            End If
            dtCambios.Rows.Add(drCambios)
        End If
    End Sub
End Class
End Namespace
