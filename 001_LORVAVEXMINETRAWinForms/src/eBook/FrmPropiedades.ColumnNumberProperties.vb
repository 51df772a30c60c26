' Loads and saves the properties of a numeric column in the eBook properties form. The same
' Boolean flag picks the direction: True copies values from `Column` and from lookup tables into
' the controls, and False copies the controls back into `Column`. When the column is bound to
' another table, reading it fills the form-level `Servidor`, `BaseDatos`, `Usuario`, `Password`
' and `TipoBD` fields. Saving relies on those fields to choose between a local book binding and an
' external one, and then finds or creates the matching `dbTAB_EST` row.
#Region " Imports "

Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Report.EntityObjects
Imports LORVAVEX.MINETRA.LogicLayer
#End Region

Namespace eBook
Partial Public Class FrmPropiedades

#Region " Variables privadas de sólo lectura "


#End Region

#Region " Controles "

#End Region


#Region " Procedimientos "


    'Procedimiento que carga propiedades de Campo de Número
    Private Sub PropiedadesNumero2(ByVal Leer As Boolean)
        ' Any error in either direction is caught by the outer handler at the end, which shows a
        ' message and stops the rest of the load or save.
        Try
            If Leer = True Then 'Lee Propiedades

                ' A non-default `Tabla_BNG` means the column is already bound, and its value is
                ' the `TAB_ID` of the binding row in `dbTAB_EST`.
                If Column.Tabla_BNG <> Nothing Then
                    ' Lee datos del binding
                    Dim da As New PROCNASA.DataAccess.CLS_DATA(CONFIG.SystemConnectionString)

                    Dim ds As New DataSet("Ds")

                    da.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.Tabla_BNG)
                    da.DataAdapter.Fill(ds, "TabEst")

                    ' With no matching row, the binding text boxes keep whatever they held before.
                    If ds.Tables("TabEst").Rows.Count > 0 Then
                        'Verificar si hay informacion en el campo SERVIDOR
                        If (Not (ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value))) AndAlso (ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim <> "") Then
                            ' Rows that have a server were written by the save path with a
                            ' `DESCRIP` of "BookVirual-" plus the table name. That prefix is 11
                            ' characters, so the characters after index 11 give back the name
                            ' typed by the user.
                            Dim cTabla As Char() = ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, (ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11))
                            Me.txttablabindingNUM.Text = New String(cTabla)
                            txtnomcampoNUM.Tag = ds.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomcampoNUM.Text = ds.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                            ' These form-level fields keep the external connection for the later
                            ' save, where a non-empty `Servidor` selects the external-book branch.
                            Servidor = ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim
                            BaseDatos = ds.Tables("TabEst").Rows(0).Item("BASEDATOS").Trim
                            Usuario = ds.Tables("TabEst").Rows(0).Item("USUARIO").Trim
                            Password = ds.Tables("TabEst").Rows(0).Item("PASSWORD").Trim
                            TipoBD = ds.Tables("TabEst").Rows(0).Item("TIPOBD").Trim
                        Else

                            ' Local bindings were saved with the prefix "Binding-", which is 8
                            ' characters, so skipping 8 characters leaves the book's display name.
                            Dim cTabla As Char() = ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, (ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8))
                            Me.txttablabindingNUM.Text = New String(cTabla)
                            ' Only the local branch stores the book id in the Tag. The save path
                            ' reads it back to find the book's header and detail tables.
                            txttablabindingNUM.Tag = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBookId(ds.Tables("TabEst").Rows(0).Item("TABNOM").ToString.Trim)
                            txtnomcampoNUM.Tag = ds.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomcampoNUM.Text = ds.Tables("TabEst").Rows(0).Item("HEADER1").Trim

                        End If

                    End If

                End If


                ' The help link and the catalog link both resolve through the same help lookup. A
                ' control's Tag receives the lookup id only when that id is positive, which keeps
                ' unresolved links out of the form.
                Dim hp As New CLS_HELP
                Dim ay As CLS_TabEstInfo

                If Column.Configuracion <> Nothing Then 'Lee la Ayuda
                    ay = hp.GetHelp(Column.Configuracion)
                    If ay.Id > 0 Then
                        Me.txtAyudaNum.Text = ay.Description
                        txtAyudaNum.Tag = ay.Id
                    End If
                End If

                If Column.LinkToBook <> Nothing Then 'Lee el link del catalogo

                    Dim ay1 As CLS_TabEstInfo
                    ay1 = hp.GetHelp(Column.LinkToBook)
                    If ay1.Id > 0 Then
                        Me.NUMLinkToBookButtonEdit.Text = ay1.Description
                        Me.NUMLinkToBookButtonEdit.Tag = ay1.Id
                    End If

                End If

                If Column.LinkaVista <> Nothing Then 'Lee el link con la vista

                    Dim dt3 As New DataTable
                    ' `LinkaVista` is a `CVE_DOC` key in `dbCONF_DOC`, and its `DESC_DOC` is shown
                    ' as the view's name.
                    daConfig.SetDataAdapter_("SELECT DESC_DOC FROM dbCONF_DOC WHERE CVE_DOC = " & Column.LinkaVista)
                    daConfig.DataAdapter.Fill(dt3)
                    If dt3.Rows.Count > 0 Then
                        If Not IsDBNull(dt3.Rows(0).Item("DESC_DOC")) Then
                            Me.NUMLinkToViewButtonEdit.Text = Trim(dt3.Rows(0).Item("DESC_DOC"))
                        End If
                        ' The Tag keeps the view key whenever the row exists, even when its
                        ' description is null, so saving keeps the link.
                        Me.NUMLinkToViewButtonEdit.Tag = Column.LinkaVista
                    End If
                End If

                Me.NUMDescriptionTextEdit.Text = Column.Descripcion.Trim
                ' `Obligatorio`, `Duplicado` and `Relacional` are stored as the text of a combo
                ' index, for example "1", so `CInt` turns them straight back into the index.
                Me.NUMMandatoryComboBoxEdit.SelectedIndex = CInt(Column.Obligatorio.Trim)
                Me.NUMUseColorComboBoxEdit.SelectedIndex = If(Column.UseColor, 1, 0)
                Me.cmbUnicoNUM.SelectedIndex = CInt(Column.Duplicado.Trim)
                Me.NUMTabIndexSpinEdit.Text = Column.TabIndex
                Me.NUMWidthTextEdit.Text = Column.Width
                ' If `FindString` finds no matching item it returns -1, which leaves the key-field
                ' combo with nothing selected.
                Me.cmbcampollaveNUM.SelectedIndex = Me.cmbcampollaveNUM.FindString(Column.Es_Campo_Llave_BNG.Trim) 'Propiedad que puede sobrepasar a la del binding
                ' `Oculto` and `SoloLectura` map "Si" (any case) to index 1. `ActualizaCheca` is
                ' the other way round, with "Si" at index 0 and anything else at index 1.
                Me.NUMHideComboBoxEdit.SelectedIndex = IIf(String.Compare(Column.Oculto.Trim, "Si", True) = 0, 1, 0)
                Me.NUMactualizcheckaComboBoxEdit.SelectedIndex = IIf(String.Compare(Column.ActualizaCheca.Trim, "Si", True) = 0, 0, 1)
                Me.NUMReadOnlyComboBoxEdit.SelectedIndex = IIf(String.Compare(Column.SoloLectura.Trim, "Si", True) = 0, 1, 0)
                Me.cmbcampopadreNUM.SelectedValue = Column.Campo_Padre 'Propiedad que puede sobrepasar a la del binding
                Me.txtcampofiltroNUM.Text = Column.Campo_Filtro.Trim 'Propiedad que puede sobrepasar a la del binding
                Me.NUMValidationButtonEdit.Text = Column.Validacion.Trim 'Propiedad que puede sobrepasar a la del binding
                Me.txtformula.Text = Column.Formula.Trim 'Propiedad que puede sobrepasar a la del binding
                Me.txtordencalculo.Text = Column.OrdenCalculo 'Propiedad que puede sobrepasar a la del binding
                Me.cmbRelacionalNUM.SelectedIndex = CInt(Column.Relacional.Trim) 'Propiedad que puede sobrepasar a la del binding
                Me.NUMFieldNameTextEdit.Text = Column.Nombre 'Propiedad que puede sobrepasar a la del binding
                Me.NUMDocumentationMemoEdit.Text = Column.Documentacion 'Propiedad que puede sobrepasar a la del binding
                Me.txtValidaEspNUM.Text = Column.ValidacionEspecial 'Propiedad que puede sobrepasar a la del binding
                Me.txtFuncionEspNUM.Text = Column.FuncionEspecial 'Propiedad que puede sobrepasar a la del binding
                Me.cboFuncionAutomNUM.SelectedIndex = Me.cboFuncionAutomNUM.FindString(Column.FuncionAutomatica.Trim) 'Propiedad que puede sobrepasar a la del binding
                Me.NUMDefaultValueTextEdit.Text = Column.DefValue.Trim 'Propiedad que puede sobrepasar a la del binding
                ' The totals combo is only ever set to index 1 here. When `Totalizable` is False
                ' the combo keeps its current selection.
                If Column.Totalizable = True Then Me.cboCalcTots.SelectedIndex = 1 'Propiedad que puede sobrepasar a la del binding
                ' The environment-variable enum value is used directly as the combo index, and the
                ' save path casts the index back to that enum.
                Me.NumEnvironmentVariableComboBoxEdit.SelectedIndex = Column.EnvironmentVariable
                Me.NUMDisplayFormatButtonEdit.Text = Column.DisplayFormat
                Me.txtNUMParametrosEntrada.Text = Column.FunctionInParameters
                Me.txtNUMParametrosSalida.Text = Column.FunctionOutParameters

                ' The field name is locked when it is non-blank and the column already has an
                ' `ID_Datos`, or always when `esVista_` is set. For example, name "Total" with
                ' `ID_Datos` 5 is locked, while a blank name outside a view stays editable.
                If Not (Me.NUMFieldNameTextEdit.Text.Trim = "" OrElse Column.ID_Datos = Nothing) OrElse esVista_ Then
                    Me.NUMFieldNameTextEdit.Enabled = False
                Else

                    Me.NUMFieldNameTextEdit.Enabled = True
                End If

            Else 'Graba Propiedades

                ' A binding is processed only when the table text is neither empty nor "0".
                ' Otherwise the else branch at the end copies the Tag and field text straight
                ' across.
                If Me.txttablabindingNUM.Text <> "" And Me.txttablabindingNUM.Text <> "0" Then 'Si el control esta amarrado al binding

                    Dim da As New PROCNASA.DataAccess.CLS_DATA(CONFIG.SystemConnectionString)
                    Dim da_ As New PROCNASA.DataAccess.CLS_DATA(CONFIG.SystemConnectionString)


                    Dim ds As New DataSet("Ds")

                    Dim ByCorrecto As Boolean = False 'Para saber si el campo si exista en la tabla de binding       
                    Dim _Tabla_Binding As String = ""

                    ' An empty `Servidor` means a local book binding. Anything else means the
                    ' external connection loaded earlier.
                    If Servidor = "" Then
                        ' The book id in the Tag must be a positive number. Otherwise
                        ' `_Tabla_Binding` stays empty and no lookup row is written.
                        If Not txttablabindingNUM.Tag Is Nothing AndAlso IsNumeric(txttablabindingNUM.Tag) AndAlso CInt(txttablabindingNUM.Tag) > 0 Then
                            'se asigna el nombre de la tabla binding
                            Dim bookBLL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                            Dim currentBook As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bookBLL.GetBook(txttablabindingNUM.Tag)
                            If currentBook.HeaderTableName <> String.Empty Then
                                ' The condition 1 > 2 is always false, so this returns no rows and
                                ' only fills in the header table's columns, used to check whether
                                ' the bound field exists there.
                                da.SetDataAdapter_("SELECT * FROM " & currentBook.HeaderTableName & " WHERE 1 > 2")
                                da.DataAdapter.Fill(ds, "ENC")
                                For Each dc As DataColumn In ds.Tables("ENC").Columns
                                    If dc.ColumnName = txtnomcampoNUM.Tag Then
                                        ByCorrecto = True 'Si existe el campo
                                        Exit For

                                    End If
                                Next

                                ' If the field is not among the header columns, the binding is
                                ' assumed to point at the book's detail table.
                                If ByCorrecto = True Then
                                    _Tabla_Binding = currentBook.HeaderTableName
                                Else
                                    _Tabla_Binding = currentBook.DetailTableName
                                End If
                            End If
                        End If

                        'revisar sin en la tabla N ya existe el control
                        da_.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(CStr(txttablabindingNUM.Tag), "'", "''") & "-" & Replace(CStr(txtnomcampoNUM.Tag), "'", "''") & "' AND DESCRIP = '" & "Binding-" & Replace(txttablabindingNUM.Text, "'", "''") & "' AND TABNOM = '" & Replace(_Tabla_Binding, "'", "''") & "' AND CAMPO1 = '" & Replace(CStr(txtnomcampoNUM.Tag), "'", "''") & "' AND HEADER1 = '" & Replace(txtnomcampoNUM.Text, "'", "''") & "'")
                    Else
                        ' For external bindings the typed table name is the table itself. The
                        ' `CLAVE`, `DESCRIP` and `CAMPO1` values use the field's display text,
                        ' while the local branch uses the Tag.
                        _Tabla_Binding = txttablabindingNUM.Text
                        da_.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & "BV-" & Replace(txtnomcampoNUM.Text, "'", "''") & "' AND DESCRIP = '" & "BookVirual-" & Replace(txttablabindingNUM.Text, "'", "''") & "' AND TABNOM = '" & Replace(_Tabla_Binding, "'", "''") & "' AND CAMPO1 = '" & Replace(txtnomcampoNUM.Text, "'", "''") & "' AND HEADER1 = '" & Replace(txtnomcampoNUM.Text, "'", "''") & "'")
                    End If

                    Try

                        ' The lookup row is created or reused only when a table name was chosen.
                        If _Tabla_Binding.Trim <> String.Empty Then
                            ' The select built above finds an existing lookup row with identical
                            ' key, description, table and field values, so the same binding is not
                            ' stored twice.
                            da_.DataAdapter.Fill(ds, "TabEst")

                            If ds.Tables("TabEst").Rows.Count = 0 Then

                                If Servidor = "" Then
                                    'se realiza normalmente
                                    Dim dr As DataRow = ds.Tables("TabEst").NewRow
                                    dr.Item("CLAVE") = txttablabindingNUM.Tag & "-" & txtnomcampoNUM.Tag
                                    dr.Item("DESCRIP") = "Binding-" & txttablabindingNUM.Text
                                    dr.Item("TABNOM") = _Tabla_Binding
                                    dr.Item("CAMPO1") = txtnomcampoNUM.Tag
                                    dr.Item("HEADER1") = txtnomcampoNUM.Text
                                    ds.Tables("TabEst").Rows.Add(dr)
                                    ' After the new row is inserted, the table is cleared and
                                    ' refilled with the same select. This brings back the stored
                                    ' row so its `TAB_ID` can be read, which the locally created
                                    ' `DataRow` did not have.
                                    da_.DataAdapter.Update(ds.Tables("TabEst"))

                                    ds.Tables("TabEst").Clear()
                                    da_.DataAdapter.Fill(ds, "TabEst")

                                    ' The refilled select should match just the row inserted a
                                    ' moment ago. If more than one row matches, the last one read
                                    ' sets `Tabla_BNG`.
                                    For Each dr In ds.Tables("TabEst").Rows
                                        Column.Tabla_BNG = CInt(dr.Item("TAB_ID"))
                                        Column.Nombre_Campo_BNG = txtnomcampoNUM.Tag
                                    Next
                                Else
                                    'incluimos un new para el nombre de la tabla que contendra el libro virtual
                                    Dim dr As DataRow = ds.Tables("TabEst").NewRow
                                    'opcionalmente: la llave podria ser ' BV- nombre de campo 1 encabezado2'
                                    dr.Item("CLAVE") = "BV-" & txtnomcampoNUM.Text
                                    'la descripcion podria ser el nombre del libro
                                    dr.Item("DESCRIP") = "BookVirual-" & txttablabindingNUM.Text
                                    'nombre de la tabla, en este caso el nombre del libro virtual
                                    dr.Item("TABNOM") = _Tabla_Binding
                                    'Nombre del campo llave del Libro
                                    dr.Item("CAMPO1") = txtnomcampoNUM.Text
                                    'nombre del campo en la tabla del libro virtual
                                    dr.Item("HEADER1") = txtnomcampoNUM.Text


                                    ' Only external bindings store connection data. The read path
                                    ' checks for it in `SERVIDOR` to tell the two kinds of binding
                                    ' apart.
                                    dr.Item("SERVIDOR") = Servidor
                                    dr.Item("BASEDATOS") = BaseDatos
                                    dr.Item("USUARIO") = Usuario
                                    dr.Item("PASSWORD") = Password
                                    dr.Item("TIPOBD") = TipoBD
                                    ds.Tables("TabEst").Rows.Add(dr)

                                    da_.DataAdapter.Update(ds.Tables("TabEst"))

                                    ds.Tables("TabEst").Clear()
                                    da_.DataAdapter.Fill(ds, "TabEst")

                                    For Each dr In ds.Tables("TabEst").Rows
                                        Column.Tabla_BNG = CInt(dr.Item("TAB_ID"))
                                        Column.Nombre_Campo_BNG = txtnomcampoNUM.Text
                                    Next

                                End If
                            Else
                                ' An existing matching row is reused, and its `TAB_ID` and
                                ' `CAMPO1` become the column's binding.
                                Column.Tabla_BNG = CInt(ds.Tables("TabEst").Rows(0).Item("TAB_ID"))
                                Column.Nombre_Campo_BNG = ds.Tables("TabEst").Rows(0).Item("CAMPO1")
                            End If
                        End If

                    Catch ex As Exception

                        ' A failure here is reported but not thrown again, so the remaining
                        ' properties below are still saved.
                        MessageBox.Show("No es posible hacer la importación en este campo." & vbCrLf & "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try

                Else
                    ' An unbound column stores the Tag as it is, which may be Nothing or a
                    ' previous id, together with the field name text.
                    Column.Tabla_BNG = Me.txttablabindingNUM.Tag
                    Column.Nombre_Campo_BNG = txtnomcampoNUM.Text
                End If

                Column.Descripcion = Me.NUMDescriptionTextEdit.Text
                ' Index-based combos are saved as the text of their index, which matches the
                ' `CInt` conversions in the read path.
                Column.Obligatorio = CStr(Me.NUMMandatoryComboBoxEdit.SelectedIndex)
                Column.LinkToBook = CInt(Me.NUMLinkToBookButtonEdit.Tag)
                Column.UseColor = (Me.NUMUseColorComboBoxEdit.SelectedIndex <> 0)
                ' `Configuracion` changes only when the help Tag holds a number. Otherwise it
                ' keeps its previous value.
                If Not IsNothing(txtAyudaNum.Tag) AndAlso IsNumeric(txtAyudaNum.Tag) Then
                    Column.Configuracion = txtAyudaNum.Tag
                End If
                Column.Duplicado = CStr(cmbUnicoNUM.SelectedIndex)
                Column.TabIndex = CInt(Me.NUMTabIndexSpinEdit.Text)
                Column.Width = CInt(Me.NUMWidthTextEdit.Text)
                Column.Es_Campo_Llave_BNG = cmbcampollaveNUM.GetItemText(cmbcampollaveNUM.SelectedItem)
                ' These three fields save the combo's displayed text instead of its index. The
                ' read path compares that text with "Si" to pick the index again.
                Column.Oculto = Me.NUMHideComboBoxEdit.Text
                Column.ActualizaCheca = Me.NUMactualizcheckaComboBoxEdit.Text
                Column.SoloLectura = Me.NUMReadOnlyComboBoxEdit.Text
                Column.Campo_Padre = CStr(Me.cmbcampopadreNUM.SelectedValue)
                Column.Campo_Filtro = Me.txtcampofiltroNUM.Text
                Column.Validacion = Me.NUMValidationButtonEdit.Text
                Column.Formula = Me.txtformula.Text
                ' A calculation order that is not numeric is saved as 0.
                Column.OrdenCalculo = IIf(IsNumeric(txtordencalculo.Text.Trim), txtordencalculo.Text.Trim, 0)
                Column.Relacional = CStr(Me.cmbRelacionalNUM.SelectedIndex)
                Column.Nombre = Me.NUMFieldNameTextEdit.Text
                Column.Documentacion = Me.NUMDocumentationMemoEdit.Text.Trim
                Column.ValidacionEspecial = Me.txtValidaEspNUM.Text.Trim
                Column.FuncionEspecial = Me.txtFuncionEspNUM.Text.Trim
                Column.FuncionAutomatica = Me.cboFuncionAutomNUM.GetItemText(cboFuncionAutomNUM.SelectedItem)
                ' `CInt` of a Tag that was never set gives 0, and the read path treats that as no
                ' link.
                Column.LinkaVista = CInt(Me.NUMLinkToViewButtonEdit.Tag)
                Column.DefValue = Me.NUMDefaultValueTextEdit.Text.Trim
                ' Totals are enabled only when the combo text is "SI" after trimming and
                ' upper-casing.
                Column.Totalizable = IIf(cboCalcTots.Text.Trim.ToUpper = "SI", True, False)
                Column.EnvironmentVariable = CType(Me.NumEnvironmentVariableComboBoxEdit.SelectedIndex, LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                Column.DisplayFormat = Me.NUMDisplayFormatButtonEdit.Text
                Column.FunctionInParameters = Me.txtNUMParametrosEntrada.Text
                Column.FunctionOutParameters = Me.txtNUMParametrosSalida.Text

                ' The column's visibility is applied right away from the saved `Oculto` value,
                ' using the same case-insensitive "Si" test as the read path.
                If String.Compare(Column.Oculto, "Si", True) = 0 Then
                    Column.OcultaColumna()
                Else
                    Column.MuestraColumna()
                End If

            End If

        Catch ex As Exception
            ' `TargetSite` names the method where the exception was thrown, which can be a called
            ' method and not this procedure.
            MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, _
            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
End Class
End Namespace
