' Saves a document template and keeps the document's header and detail SQL tables in step with the
' designer. Agregar saves the template record, then CreaNuevaPlantilla stores every header
' control, complementary grid or label, and detail grid column under the new template id.
' AlterTableFields drops the columns marked for deletion, adds columns for fields whose ID_Datos
' is 0, and resizes text columns. AgreggateFieldinDB turns a field type into a column type and can
' back-fill a numeric default. createTotalFields adds hidden TOT_ header fields for totalizable
' numeric detail columns.
Imports LORVAVEX.MINETRA.WinForms.eBook.UserExceptions
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks

Namespace eBook.Forms
Partial Public Class xEBC100013

    ''' <summary>
    ''' Rows of (table_name, column_name) from information_schema for the header and detail tables,
    ''' loaded by AlterTableFields. If that method exits before its second query, the field keeps
    ''' whatever value it had before.
    ''' </summary>
    Dim dtCamposExistentes As DataTable

#Region "Métodos"
    ''' <summary>
    ''' Changes the physical tables in a fixed order: drops first, then header and detail adds, then
    ''' length changes. Any exception stops every remaining step and is only shown in a message box.
    ''' </summary>
    Private Sub AlterTableFields()
        Dim sql As String = ""
        Try
            ' Reads the header (tab_enc) and detail (tab_det) table names of the active block for
            ' the document type in the first row of dsConfDoc's TipoDoc table.
            sql = "select m.tab_enc, m.tab_det" & _
                  " from dbconf_bloq bloq" & _
                  " inner join dbmaestra m" & _
                  " on bloq.cve_bloq = m.cve_bloq" & _
                  " where bloq.estatus = 'A' and bloq.cve_doc = " & dsConfDoc.Tables("TipoDoc").Rows(0)("CVE_DOC")

            Dim dt As DataTable = SqlHelper.ExecuteDatatable(sql, BookConnectionString)
            ' With no configured tables there is nothing to alter, so no DDL is run.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Existing columns are read only for the first row's two tables. The DDL loops below,
            ' however, apply to every row in dt.
            sql = String.Format("select table_name, column_name from information_schema.columns where table_name = '{0}' or table_name = '{1}'", dt.Rows(0)("tab_enc").ToString.Trim.Replace("'", "''"), dt.Rows(0)("tab_det").ToString.Trim.Replace("'", "''"))
            dtCamposExistentes = SqlHelper.ExecuteDatatable(sql, BookConnectionString)
            If dtCamposExistentes Is Nothing Then
                Exit Sub
            End If

            'Records to be deleted from the dtCambios table.
            For Each dr As DataRow In dtCambios.Select("DelAdd = 0", "", DataViewRowState.CurrentRows)

                ' Only current dtCambios rows with DelAdd = 0 are handled here. A row with a blank
                ' section or name is skipped, and so is a field that ChecaSiCampoExiste2 does not
                ' report, so no DROP is issued for it.
                If dr("Seccion").ToString.Trim = String.Empty OrElse dr("Nom_Campo").ToString.Trim = String.Empty OrElse Not ChecaSiCampoExiste2(dr("Nom_Campo").ToString.Trim) Then Continue For

                ' The section is trimmed and upper-cased, so "e" matches the header table (E) and
                ' "d" matches the detail table (D).
                Select Case dr("Seccion").ToString.Trim.ToUpper
                    Case "E"
                        For Each rec As DataRow In dt.Rows
                            ' Closing brackets are doubled so the name stays one identifier. A
                            ' field named a]b becomes [a]]b].
                            sql = "alter table [" & rec("tab_enc").ToString.Trim.Replace("]", "]]") & "] drop column [" & dr("Nom_Campo").ToString.Trim.Replace("]", "]]") & "]"
                            Debug.WriteLine(sql)
                            SqlHelper.ExecuteNonQuery(sql, BookConnectionString)
                            ' The in-memory list is updated after each drop. Later
                            ' ChecaSiCampoExiste2 calls in this run go through the same helper.
                            BorraCampoExistente(dr("Nom_Campo").ToString.Trim)
                        Next
                    Case "D"
                        For Each rec As DataRow In dt.Rows
                            sql = "alter table [" & rec("tab_det").ToString.Trim.Replace("]", "]]") & "] drop column [" & dr("Nom_Campo").ToString.Trim.Replace("]", "]]") & "]"
                            Debug.WriteLine(sql)
                            SqlHelper.ExecuteNonQuery(sql, BookConnectionString)
                            BorraCampoExistente(dr("Nom_Campo").ToString.Trim)
                        Next
                End Select
            Next

            'Records that need to be added
            For Each pg As TabPage In tbcEncabezado.TabPages
                For Each ctrl In pg.Controls
                    ' GetType.Equals is an exact type match, so subclasses of CLS_Controles are
                    ' not picked up. ID_Datos = 0 marks a control that is not yet stored, so it
                    ' needs a new column.
                    If GetType(CLS_Controles).Equals(ctrl.GetType) AndAlso ctrl.ID_Datos = 0 Then
                        If Not ChecaSiCampoExiste2(ctrl.Nombre) Then
                            For Each rec As DataRow In dt.Rows
                                AgreggateFieldinDB(ctrl, rec("tab_enc").ToString.Trim)
                            Next
                        End If
                    End If
                Next
            Next

            'Details
            For Each col As CLS_TextBoxColumn In TableStyle1.GridColumnStyles

                ' Detail columns that already have an ID_Datos were handled earlier and are
                ' skipped for ADD.
                If col.ID_Datos <> 0 Then Continue For

                'Existe?
                If ChecaSiCampoExiste2(col.Nombre) Then Continue For

                'Agrega campo
                For Each rec As DataRow In dt.Rows
                    AgreggateFieldinDB(col, rec("tab_det").ToString.Trim)
                Next
            Next

            'Alters------------------------------------------
            'Encabezado, update de longitud
            For Each pg As TabPage In tbcEncabezado.TabPages
                For Each ctrl In pg.Controls
                    If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                        ' Only stored (ID_Datos <> 0) controls are resized. TipoCampo must equal
                        ' exactly "Texto" or "ARCHIVO", CambiaLongitud must be set, Longitud must
                        ' be positive, and the name must not be blank.
                        If CType(ctrl, CLS_Controles).ID_Datos = 0 OrElse Not (CType(ctrl, CLS_Controles).TipoCampo = "Texto" OrElse CType(ctrl, CLS_Controles).TipoCampo = "ARCHIVO") OrElse Not (CType(ctrl, CLS_Controles).CambiaLongitud AndAlso CType(ctrl, CLS_Controles).Longitud > 0) OrElse CType(ctrl, CLS_Controles).Nombre = String.Empty Then Continue For

                        'Existe?
                        If Not ChecaSiCampoExiste2(CType(ctrl, CLS_Controles).Nombre.ToString.Trim) Then Continue For

                        'Altera longitud
                        For Each rec As DataRow In dt.Rows
                            ' A length above 4000 becomes nvarchar(MAX), so 5000 gives MAX, while
                            ' 4000 gives nvarchar(4000) and 250 gives nvarchar(250).
                            sql = "alter table [" & rec("tab_enc").ToString.Trim.Replace("]", "]]") & "] alter column [" & CType(ctrl, CLS_Controles).Nombre.ToString.Trim.Replace("]", "]]") & "] nvarchar(" & If(CType(ctrl, CLS_Controles).Longitud > 4000, "MAX", CType(ctrl, CLS_Controles).Longitud) & ")"
                            Debug.WriteLine(sql)
                            SqlHelper.ExecuteNonQuery(sql, BookConnectionString)
                        Next
                    End If
                Next
            Next

            'Details
            For Each col As CLS_TextBoxColumn In TableStyle1.GridColumnStyles

                If col.ID_Datos = 0 OrElse Not (col.TipoCampo = "Texto" OrElse col.TipoCampo = "ARCHIVO") OrElse Not (col.CambiaLongitud AndAlso col.Longitud > 0) OrElse col.Nombre = String.Empty Then Continue For

                'Existe?
                If Not ChecaSiCampoExiste2(col.Nombre.ToString.Trim) Then Continue For

                'Altera long
                For Each rec As DataRow In dt.Rows
                    sql = "alter table [" & rec("tab_det").ToString.Trim.Replace("]", "]]") & "] alter column [" & col.Nombre.ToString.Trim.Replace("]", "]]") & "] nvarchar(" & If(col.Longitud > 4000, "MAX", col.Longitud) & ")"
                    Debug.WriteLine(sql)
                    SqlHelper.ExecuteNonQuery(sql, BookConnectionString)
                Next

            Next

        Catch ex As Exception
            ' ex.TargetSite names the method that threw, which may be inside SqlHelper rather than
            ' this one.
            MessageBox.Show("Error en la función alterTableFields(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Ctrl is late-bound, so it must expose TipoCampo, Nombre, Longitud, DefValue and Descripcion.
    ''' Both CLS_Controles and CLS_TextBoxColumn are passed in.
    ''' </summary>
    Private Sub AgreggateFieldinDB(ByVal Ctrl As Object, ByVal tableName As String)
        Dim sql As String = ""
        Dim initValue As String = ""
        Try
            ' A missing control or a blank table name makes the call a no-op.
            If Ctrl Is Nothing OrElse tableName.Trim = String.Empty Then Exit Sub
            'Da de alta el nuevo campo
            Select Case Ctrl.TipoCampo.ToString.Trim.ToUpper
                ' The type is matched after Trim and ToUpper, so "Texto" and "ARCHIVO" both land
                ' here. Lengths over 4000 use MAX, as in the resize step.
                Case "TEXTO", "ARCHIVO"
                    sql = String.Format("alter table [{0}] add [{1}] nvarchar({2});", tableName.Trim.Replace("]", "]]"), Replace(CStr(Ctrl.Nombre), "]", "]]"), If(Ctrl.Longitud > 4000, "MAX", Ctrl.Longitud))
                Case "SINO" 'bit
                    ' The format has no placeholder for Longitud, so a bit column ignores the
                    ' length.
                    sql = String.Format("alter table [{0}] add [{1}] bit;", tableName.Trim.Replace("]", "]]"), Replace(CStr(Ctrl.Nombre), "]", "]]"), Ctrl.Longitud)
                Case "FECHA" 'date
                    sql = String.Format("alter table [{0}] add [{1}] datetime;", tableName.Trim.Replace("]", "]]"), Replace(CStr(Ctrl.Nombre), "]", "]]"))
                Case "CLAVE"
                    ' Key fields always get a fixed nvarchar(50), whatever their Longitud.
                    sql = "alter table [" & tableName.Trim.Replace("]", "]]") & "] add [" & Replace(CStr(Ctrl.Nombre), "]", "]]") & "] nvarchar(50);"
                Case "NUMERO"
                    sql = "alter table [" & tableName.Trim.Replace("]", "]]") & "] add [" & Replace(CStr(Ctrl.Nombre), "]", "]]") & "] float;"
                    ' The default value must pass this IsNumeric check and is written into the
                    ' UPDATE text as an invariant-culture number.
                    If Ctrl.DefValue.Trim <> String.Empty AndAlso IsNumeric(Ctrl.DefValue.Trim) Then
                        ' Existing rows are only filled when the user answers Yes. Otherwise the
                        ' new float column is left unset for them.
                        If MessageBox.Show("¿Desea inicializar el campo " & Ctrl.Descripcion.Trim & " con el valor (" & Ctrl.DefValue.Trim & ") para todos los registros existentes?",
                        "Pregunta",
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' IsNumeric and CDbl read the value in the current culture, and "R"
                            ' writes it back in invariant form. In a comma-decimal culture, "12,5"
                            ' becomes [PRECIO] = 12.5.
                            initValue = "[" & Replace(CStr(Ctrl.Nombre.Trim), "]", "]]") & "] = " & CDbl(Ctrl.DefValue.Trim).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
                        End If
                    End If
            End Select
            ' A TipoCampo that matches no case leaves sql empty. Then no column is added and the
            ' existing-field list is not touched.
            If sql.Trim <> String.Empty Then
                Debug.WriteLine(sql)
                SqlHelper.ExecuteNonQuery(sql, BookConnectionString)
                'Agrega el campo al arreglo de existentes
                AgregaCampoExistente(Ctrl.Nombre)
                If initValue.Trim <> String.Empty Then
                    ' The UPDATE has no WHERE clause, so every row in the table gets the default.
                    sql = String.Format("update [{0}] set {1}", tableName.Trim.Replace("]", "]]"), initValue)
                    Debug.WriteLine(sql)
                    SqlHelper.ExecuteNonQuery(sql, BookConnectionString)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función agreggateFieldinDB({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the new template id, or 0 when Save returns a value of 0 or less or an exception
    ''' occurs. The function's default value covers both Exit Function paths.
    ''' </summary>
    Private Function Agregar() As Integer
        'Este método guarda una nueva plantilla
        Dim _TemplateID As Integer = 0
        Try
            lblEstatus.Text = "Guardando configuración del documento..."
            Application.DoEvents()
            ' A new CLS_Template replaces _ActualTemplate, so the form now refers to the unsaved
            ' object.
            _ActualTemplate = New CoreFoundation.eBook.BusinessLayer.CLS_Template
            With (_ActualTemplate)
                .Description = txtdescripcion.Text.Trim
                .PnlHeight = tbcEncabezado.Height
                ' IIf evaluates both branches, and And does not short-circuit. The parent is
                ' bookId only for an external book shown as a view, and Plantilla_ otherwise.
                .ParentTemplate = IIf(IsExternalBook And esVista, bookId, Plantilla_)
                .BookId = CVE_BLOQ_
                .Pages = _arrPages
                _TemplateID = .Save()
            End With
            ' Controls are stored only after Save gives a positive id, because every control
            ' record needs that id.
            If _TemplateID <= 0 Then
                MessageBox.Show("No fue posible crear la plantilla", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Function
            End If
            'Agrega los controles
            CreaNuevaPlantilla(_TemplateID)
            Return _TemplateID
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Writes each control against template id dato. Its Integer result is never assigned, so it is
    ''' 0, and Agregar ignores it.
    ''' </summary>
    Private Function CreaNuevaPlantilla(ByVal dato As Integer) As Integer
        Dim page As Integer = 0
        For Each oPanel As TabPage In Me.tbcEncabezado.TabPages
            ' Only direct children of each tab page are visited. Controls nested in containers on
            ' a page are not stored.
            For Each ctrl As Control In oPanel.Controls
                'Revisamos si es un control del usuario
                If GetType(CLS_Controles).Equals(ctrl.GetType) Then
                    ' Header controls with a blank Nombre get the template id and page index but
                    ' are not inserted.
                    Dim newControl As CLS_Controles = ctrl
                    With (newControl)
                        .ID_Plantilla = dato
                        .PAGEINDEX = page
                        If .Nombre.Trim <> String.Empty Then
                            .Insert()
                        End If
                    End With
                ElseIf GetType(CTRL_ComplementaryDataGridView).Equals(ctrl.GetType) Then
                    ' The grid's configuration takes the position, height, name, page and template
                    ' id from the live control. Width is not copied for grids.
                    With CType(ctrl, CTRL_ComplementaryDataGridView).ControlConfig
                        .CoordX = ctrl.Location.X
                        .CoordY = ctrl.Location.Y
                        .ControlType = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.GridView
                        .Height = ctrl.Height
                        .Name = ctrl.Name
                        .PageIndex = page
                        .TemplateId = dato
                    End With
                    Dim templateControls As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ComplementaryTemplateControls
                    templateControls.Save(CType(ctrl, CTRL_ComplementaryDataGridView).ControlConfig)
                ElseIf GetType(eBook.Controls.CTRL_ComplementaryLabelXtraUserControl).Equals(ctrl.GetType) Then
                    With CType(ctrl, eBook.Controls.CTRL_ComplementaryLabelXtraUserControl).ControlConfig
                        .CoordX = ctrl.Location.X
                        .CoordY = ctrl.Location.Y
                        .ControlType = CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.Label
                        .Height = ctrl.Height
                        .Width = ctrl.Width
                        .Name = ctrl.Name
                        .PageIndex = page
                        .TemplateId = dato
                    End With
                    Dim templateControls As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ComplementaryTemplateControls
                    templateControls.Save(CType(ctrl, eBook.Controls.CTRL_ComplementaryLabelXtraUserControl).ControlConfig)
                End If
            Next
            ' Page indexes are zero-based in tab order: the first tab page is 0, the second is 1,
            ' and so on.
            page += 1
        Next
        'Ahora actualiza los campos del grid
        For Each col As CLS_TextBoxColumn In Me.TableStyle1.GridColumnStyles
            ' Detail columns have no page, and as with header controls, those with a blank name
            ' are not inserted.
            With col
                .ID_Plantilla = dato
                If .Nombre.Trim <> String.Empty Then
                    .Insert_()
                End If
            End With
        Next
    End Function
    ''' <summary>
    ''' Adds one hidden, read-only Numero header control to tbpPrincipal for each totalizable
    ''' numeric detail column. The form counters id and idMaximo advance for each control added.
    ''' </summary>
    Private Sub createTotalFields()
        Dim nvo As CLS_Controles
        Dim nombre As String = ""
        Try
            lblEstatus.Text = "Creando campos para totales..."
            Application.DoEvents()
            For Each col As CLS_TextBoxColumn In Me.TableStyle1.GridColumnStyles
                If col.TipoCampo.Trim.ToUpper = "NUMERO" AndAlso col.Totalizable Then
                    ' HDRFieldExists prevents duplicates, so running this again does not add a
                    ' second TOT_ field for the same column.
                    If Not HDRFieldExists("TOT_" & col.Nombre) Then
                        nvo = New CLS_Controles(False)
                        nvo.Descripcion = "TOTAL " & col.Nombre
                        nvo.Documentacion = "Campo creado automáticamente para llevar control de la sumatoria del campo de detalle: " & col.Nombre
                        nvo.FromToolbar = True
                        nvo.ID = id
                        ' idMaximo is passed through ValidaNombresenBD before use, and the letter
                        ' comes from getNextLetter.
                        nvo.idMaximo = ValidaNombresenBD(idMaximo)
                        nombre = getNextLetter()
                        nvo.Letra = nombre
                        nvo.Nombre = "TOT_" & col.Nombre
                        nvo.Oculto = "Si"
                        nvo.SoloLectura = "Si"
                        ' The tab order is spaced by 4 per id. With id 7, a column IMPORTE gives
                        ' TOT_IMPORTE with TabIndex 28, and id then becomes 8.
                        nvo.TabIndex = id * 4
                        nvo.TipoCampo = "Numero"
                        tbpPrincipal.Controls.Add(nvo)
                        id += 1 : idMaximo += 1
                    End If
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función frmConfig_Doc_II.createTotalFields({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
End Namespace
