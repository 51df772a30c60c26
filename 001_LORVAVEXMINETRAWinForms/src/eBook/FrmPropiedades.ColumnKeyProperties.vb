' Moves the key-column properties of the current Column object between that object and the form's
' controls, in whichever direction the Leer flag selects. On load it reads dbTAB_EST rows for the
' binding, configuration and password table ids, fills the controls, and copies the remaining
' Column values across. On save it finds or creates the dbTAB_EST binding row for the chosen table
' and field, stores its TAB_ID on Column, and writes every control value back. The two directions
' share state through control Tags and the Servidor, BaseDatos, Usuario, Password and TipoBD
' fields, which the load fills when the binding row carries a server. Errors are shown to the user
' as message boxes instead of being rethrown.
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.DataAccess
Imports DevExpress.XtraGrid
Imports LORVAVEX.EVRERA.WinForms
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook
Partial Public Class FrmPropiedades

#Region "Declaraciones"

#End Region

#Region "METODOS PRIVADOS"
    ''' <summary>
    ''' With Leer True the controls are filled from Column; with False, Column is filled from the
    ''' controls. The index and text conventions used in one branch must match those used in the
    ''' other, or a load followed by a save changes the stored values.
    ''' </summary>
    Private Sub PropiedadesClave2(ByVal Leer As Boolean)
        Try
            If Leer Then
                'CARGAR INFORMACION DEL TAB_ID FILTRADO
                If Column.Tabla_BNG <> 0 Then
                    Dim DA_C As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim DS_C As New DataSet("Ds")
                    ' Tabla_BNG is numeric, so it is appended directly. When no row matches, the
                    ' binding controls keep whatever they held before.
                    DA_C.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.Tabla_BNG)
                    DA_C.DataAdapter.Fill(DS_C, "TabEst")
                    If DS_C.Tables("TabEst").Rows.Count > 0 Then
                        ' The DBNull test runs first, and AndAlso skips the late-bound Trim when
                        ' the column is null. A non-blank SERVIDOR marks a binding to an external
                        ' server, which the save branch writes with the "BookVirual-" prefix.
                        If Not DS_C.Tables("TabEst").Rows(0)("SERVIDOR").Equals(DBNull.Value) AndAlso DS_C.Tables("TabEst").Rows(0)("SERVIDOR").Trim <> "" Then
                            ' Skips the first 11 characters of DESCRIP, which is the length of the
                            ' "BookVirual-" prefix written on save. For example,
                            ' "BookVirual-Ventas" gives "Ventas". A DESCRIP shorter than 11
                            ' characters makes ToCharArray throw, and the outer Catch reports it.
                            Dim arreglofil() As Char = DS_C.Tables("TabEst").Rows(0)("DESCRIP").Trim.ToCharArray(11, DS_C.Tables("TabEst").Rows(0)("DESCRIP").Trim.Length - 11)
                            txttablabindingCVE.Text = New String(arreglofil)
                            txtnomcampoCVE.Tag = DS_C.Tables("TabEst").Rows(0)("CAMPO1").Trim
                            txtnomcampoCVE.Text = DS_C.Tables("TabEst").Rows(0)("HEADER1").Trim
                            ' These fields persist after the load, and the save branch relies on
                            ' them: a non-empty Servidor selects the external-server path there.
                            Servidor = DS_C.Tables("TabEst").Rows(0)("SERVIDOR").Trim
                            BaseDatos = DS_C.Tables("TabEst").Rows(0)("BASEDATOS").Trim
                            Usuario = DS_C.Tables("TabEst").Rows(0)("USUARIO").Trim
                            Password = DS_C.Tables("TabEst").Rows(0)("PASSWORD").Trim
                            TipoBD = DS_C.Tables("TabEst").Rows(0)("TIPOBD").Trim
                        Else
                            Dim bv_Book = New CLS_Book
                            ' Skips the 8 characters of the "Binding-" prefix that the local save
                            ' path writes. For example, "Binding-Clientes" gives "Clientes".
                            Dim arreglofil() As Char = DS_C.Tables("TabEst").Rows(0)("DESCRIP").Trim.ToCharArray(8, DS_C.Tables("TabEst").Rows(0)("DESCRIP").Trim.Length - 8)
                            txttablabindingCVE.Text = New String(arreglofil)
                            ' The Tag holds the book id looked up from TABNOM. The save branch
                            ' needs a positive numeric Tag here to resolve the header or detail
                            ' table.
                            txttablabindingCVE.Tag = bv_Book.GetBookId(DS_C.Tables("TabEst").Rows(0)("TABNOM").ToString.Trim)
                            txtnomcampoCVE.Tag = DS_C.Tables("TabEst").Rows(0)("CAMPO1").Trim
                            txtnomcampoCVE.Text = DS_C.Tables("TabEst").Rows(0)("HEADER1").Trim
                        End If
                    End If
                End If
                '-------------------------------------------------------------------------
                'CARGAR INFORMACION DEL TAB_ID DE CONFIGURACION
                If Column.Configuracion <> 0 Then
                    Dim DA_C As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim DS_C As New DataSet("Ds")
                    DA_C.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.Configuracion)
                    DA_C.DataAdapter.Fill(DS_C, "TabEst")
                    If DS_C.Tables("TabEst").Rows.Count > 0 Then
                        txtayudaCVE.Text = DS_C.Tables("TabEst").Rows(0)("DESCRIP").Trim
                        ' The save branch stores this Tag back into Column.Configuracion, so it
                        ' round-trips the id loaded here.
                        txtayudaCVE.Tag = DS_C.Tables("TabEst").Rows(0)("TAB_ID")
                    End If
                End If
                '-------------------------------------------------------------------------
                'CARGAR INFORMACION DEL TAB_ID DE PASSWORD
                If Column.TablaPassword <> 0 Then
                    Dim DA_C As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim DS_C As New DataSet("Ds")
                    DA_C.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.TablaPassword)
                    DA_C.DataAdapter.Fill(DS_C, "TabEst")
                    If DS_C.Tables("TabEst").Rows.Count > 0 Then
                        txttablapasswordCVE.Text = DS_C.Tables("TabEst").Rows(0)("DESCRIP").Trim
                        ' Like the configuration id, this Tag is what the save branch writes to
                        ' Column.TablaPassword.
                        txttablapasswordCVE.Tag = DS_C.Tables("TabEst").Rows(0)("TAB_ID")
                    End If
                End If
                '-------------------------------------------------------------------------
                'CARGA SIMILAR DE DATOS
                CVEDescriptionTextEdit.Text = Column.Descripcion.Trim
                ' Obligatorio holds an index stored as a string, for example "1" selects the
                ' second item. The save branch writes the SelectedIndex back as a string. A
                ' non-numeric value makes CInt throw.
                CVEIsMandatoryComboBoxEdit.SelectedIndex = CInt(Column.Obligatorio.Trim)
                cmbunicoCVE.SelectedIndex = CInt(Column.Duplicado.Trim)
                CVETabIndexSpinEdit.Text = Column.TabIndex
                CVEWidthTextEdit.Text = Column.Width
                CVEDefaultValueTextEdit.Text = Column.DefValue
                ' FindString returns -1 when no item starts with the stored text, which leaves the
                ' combo with no selection. Saving then stores the text of no item.
                cmbcampollaveCVE.SelectedIndex = cmbcampollaveCVE.FindString((Column.Es_Campo_Llave_BNG.Trim))
                ' Compared case-insensitively: "Si" or "SI" selects index 1, and anything else
                ' selects 0. Because the save branch stores the combo's Text rather than its
                ' index, item 1 must read "Si".
                CVEHideComboBoxEdit.SelectedIndex = CInt(IIf(String.Compare(Column.Oculto.Trim, "Si", True) = 0, 1, 0))
                ' This mapping is reversed from the hide and read-only combos: "Si" selects index
                ' 0 and everything else selects 1.
                CVEactualizcheckaComboBoxEdit.SelectedIndex = CInt(IIf(String.Compare(Column.ActualizaCheca.Trim, "Si", True) = 0, 0, 1))
                CVEReadOnlyComboBoxEdit.SelectedIndex = CInt(IIf(String.Compare(Column.SoloLectura.Trim, "Si", True) = 0, 1, 0))
                cmbcampopadreCVE.SelectedValue = Column.Campo_Padre
                txtcampofiltroCVE.Text = Column.Campo_Filtro.Trim
                cmbPasswordCVE.SelectedIndex = cmbPasswordCVE.FindString(Column.Password.Trim)
                cmbwebservice.SelectedIndex = cmbwebservice.FindString(Column.WebService.Trim)
                cmbRelacionalCVE.SelectedIndex = CInt(Column.Relacional.Trim)
                CVEFieldNameTextEdit.Text = Column.Nombre
                CVEDocumentationMemoEdit.Text = Column.Documentacion
                txtValidaEspCVE.Text = Column.ValidacionEspecial
                txtFuncionEspCVE.Text = Column.FuncionEspecial
                cboFuncionAutomCVE.SelectedIndex = cboFuncionAutomCVE.FindString((Column.FuncionAutomatica.Trim))
                ' The enum value is used directly as the list index, and the save branch casts
                ' SelectedIndex back to the enum. The combo's item order must therefore follow the
                ' enum's order.
                CVEEnvironmentVariableComboBoxEdit.SelectedIndex = Column.EnvironmentVariable
                txtCVEParametrosEntrada.Text = Column.FunctionInParameters
                txtCVEParametrosSalida.Text = Column.FunctionOutParameters
                'SI EL NOMBRE TENIA INFORMACION Y VIENE DE LA BASE DE DATOS, BLOQUEA EL NOMBRE DEL CAMPO PARA QUE NO PUEDA MODIFICAR
                If Not (CVEFieldNameTextEdit.Text.Trim = "" OrElse Column.ID_Datos = 0) OrElse esVista_ Then
                    CVEFieldNameTextEdit.Enabled = False
                Else
                    CVEFieldNameTextEdit.Enabled = True
                End If
                '-------------------------------------------------------------------------
            Else
                'REGRESAR LA CLAVE SI ES NUMERO (TAB_ID) O CADENA (TABNOM)
                'verificación preliminar de que el Tag tenga el valor del Tab_Id que viene desde el formulario de bnavar
                'si se agregó campo al eBook en ejecución, entonces si manda el Tag
                'si se agregó campo desde el configurador de bnavar, entonces no manda el Tag... por lo tanto se toma el Text
                If txttablabindingCVE.Text <> "" And txttablabindingCVE.Text <> "0" Then
                    Dim DA_C As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim DA_C_TabEst As New CLS_DATA(LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim DS_C As New DataSet("Ds")
                    Dim bExist = False
                    Dim vTabla As String = ""
                    ' An empty Servidor selects the local-book path, which keys the row by book id
                    ' and field. Otherwise the external-server path keys the row by field name and
                    ' carries the connection fields.
                    If Servidor = "" Then
                        ' With no positive numeric Tag, vTabla stays empty, so the lookup and
                        ' insert below are skipped.
                        If txttablabindingCVE.Tag IsNot Nothing AndAlso IsNumeric(txttablabindingCVE.Tag) AndAlso CInt(txttablabindingCVE.Tag) > 0 Then
                            Dim bv_Book = New CLS_Book
                            Dim bv As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = bv_Book.GetBook(CInt(txttablabindingCVE.Tag))
                            If bv.HeaderTableName <> String.Empty Then
                                ' The condition 1 > 2 is never true, so Fill returns only the
                                ' column schema. That is enough to test whether the field exists
                                ' in the header table.
                                DA_C.SetDataAdapter_("SELECT * FROM " & bv.HeaderTableName & " WHERE 1 > 2")
                                DA_C.DataAdapter.Fill(DS_C, "ENC")
                                For Each dc As DataColumn In DS_C.Tables("ENC").Columns
                                    If dc.ColumnName = txtnomcampoCVE.Tag Then
                                        bExist = True
                                        Exit For
                                    End If
                                Next
                                ' A field not found in the header table is assigned to the detail
                                ' table without checking that table's columns.
                                If bExist Then
                                    vTabla = bv.HeaderTableName
                                Else
                                    vTabla = bv.DetailTableName
                                End If
                            End If
                        End If
                        ' Each value has its single quotes doubled before being placed in the
                        ' literal. All five columns must match for an existing row to be reused
                        ' instead of inserting a new one.
                        DA_C_TabEst.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(Convert.ToString(txttablabindingCVE.Tag), "'", "''") & "-" & Replace(Convert.ToString(txtnomcampoCVE.Tag), "'", "''") & "' AND DESCRIP = '" & "Binding-" & Replace(txttablabindingCVE.Text, "'", "''") & "' AND TABNOM = '" & Replace(vTabla, "'", "''") & "' AND CAMPO1 = '" & Replace(Convert.ToString(txtnomcampoCVE.Tag), "'", "''") & "' AND HEADER1 = '" & Replace(txtnomcampoCVE.Text, "'", "''") & "'")
                    Else
                        ' On the external-server path, the text entered by the user is used as the
                        ' table name without consulting the book.
                        vTabla = txttablabindingCVE.Text
                        DA_C_TabEst.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = 'BV-" & Replace(txtnomcampoCVE.Text, "'", "''") & "' AND DESCRIP = 'BookVirual-" & Replace(txttablabindingCVE.Text, "'", "''") & "' AND TABNOM = '" & Replace(vTabla, "'", "''") & "' AND CAMPO1 = '" & Replace(txtnomcampoCVE.Text, "'", "''") & "' AND HEADER1 = '" & Replace(txtnomcampoCVE.Text, "'", "''") & "'")
                    End If
                    Try
                        ' A lookup or insert only happens when a table name was resolved.
                        ' Otherwise the binding properties on Column are left unchanged.
                        If vTabla.Trim <> String.Empty Then
                            Dim dr As DataRow
                            DA_C_TabEst.DataAdapter.Fill(DS_C, "TabEst")
                            ' No matching row, so one is inserted with the same values that were
                            ' used in the lookup. A later save with unchanged values then finds
                            ' this row.
                            If DS_C.Tables("TabEst").Rows.Count = 0 Then
                                If Servidor = "" Then
                                    dr = DS_C.Tables("TabEst").NewRow
                                    dr("CLAVE") = txttablabindingCVE.Tag & "-" & txtnomcampoCVE.Tag
                                    dr("DESCRIP") = "Binding-" & txttablabindingCVE.Text
                                    dr("TABNOM") = vTabla
                                    dr("CAMPO1") = txtnomcampoCVE.Tag
                                    dr("HEADER1") = txtnomcampoCVE.Text
                                    DS_C.Tables("TabEst").Rows.Add(dr)
                                    ' The DataTable is cleared and refilled after Update so the
                                    ' TAB_ID assigned by the database can be read back. The refill
                                    ' reuses the same select, so it returns the new row.
                                    DA_C_TabEst.DataAdapter.Update(DS_C.Tables("TabEst"))
                                    DS_C.Tables("TabEst").Clear()
                                    DA_C_TabEst.DataAdapter.Fill(DS_C, "TabEst")
                                    ' If several rows match, each assignment overwrites the
                                    ' previous one, and the last row's TAB_ID is kept.
                                    For Each dr In DS_C.Tables("TabEst").Rows
                                        Column.Tabla_BNG = CInt(dr("TAB_ID"))
                                        Column.Nombre_Campo_BNG = CStr(txtnomcampoCVE.Tag)
                                    Next
                                Else
                                    ''CREAR REGISTRO EN DBTAB_EST
                                    dr = DS_C.Tables("TabEst").NewRow
                                    ' The external row is keyed by "BV-" plus the field name
                                    ' rather than a book id, and CAMPO1 and HEADER1 both hold the
                                    ' typed name.
                                    dr("CLAVE") = "BV-" & txtnomcampoCVE.Text
                                    dr("DESCRIP") = "BookVirual-" & txttablabindingCVE.Text
                                    dr("TABNOM") = vTabla
                                    dr("CAMPO1") = txtnomcampoCVE.Text
                                    dr("HEADER1") = txtnomcampoCVE.Text
                                    dr("SERVIDOR") = Servidor
                                    dr("BASEDATOS") = BaseDatos
                                    dr("USUARIO") = Usuario
                                    dr("PASSWORD") = Password
                                    dr("TIPOBD") = TipoBD
                                    DS_C.Tables("TabEst").Rows.Add(dr)
                                    DA_C_TabEst.DataAdapter.Update(DS_C.Tables("TabEst"))
                                    DS_C.Tables("TabEst").Clear()
                                    DA_C_TabEst.DataAdapter.Fill(DS_C, "TabEst")
                                    For Each dr In DS_C.Tables("TabEst").Rows
                                        Column.Tabla_BNG = CInt(dr("TAB_ID"))
                                        Column.Nombre_Campo_BNG = txtnomcampoCVE.Text
                                    Next
                                End If
                            Else
                                ' An existing match is reused, so repeated saves do not create
                                ' duplicate dbTAB_EST rows.
                                Column.Tabla_BNG = CInt(DS_C.Tables("TabEst").Rows(0)("TAB_ID"))
                                Column.Nombre_Campo_BNG = CType(DS_C.Tables("TabEst").Rows(0)("CAMPO1"), String)
                            End If
                        End If
                    Catch ex As Exception
                        ' Only the binding step is abandoned here. After the message, execution
                        ' continues and the remaining properties are still copied to Column.
                        MessageBox.Show("No es posible hacer la importación en este campo." & ControlChars.NewLine & _
                                        "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try
                Else
                    ' CInt of a Tag that is Nothing yields 0, which clears the binding id. A
                    ' non-numeric Tag throws, and the outer Catch reports it.
                    Column.Tabla_BNG = CInt(txttablabindingCVE.Tag)
                    Column.Nombre_Campo_BNG = txtnomcampoCVE.Text
                End If
                Column.Descripcion = CVEDescriptionTextEdit.Text
                Column.Obligatorio = CStr(CVEIsMandatoryComboBoxEdit.SelectedIndex)
                Column.Duplicado = CStr(cmbunicoCVE.SelectedIndex)
                ' Depends on the Tag set during load or by another selector. An empty Tag becomes
                ' 0, meaning no configuration table.
                Column.Configuracion = CInt(txtayudaCVE.Tag)
                Column.TabIndex = CInt(CVETabIndexSpinEdit.Text)
                Column.Width = CInt(CVEWidthTextEdit.Text)
                Column.DefValue = CVEDefaultValueTextEdit.Text
                Column.Es_Campo_Llave_BNG = cmbcampollaveCVE.GetItemText(cmbcampollaveCVE.SelectedItem)
                ' These three store the combo's displayed text, which the load branch maps back to
                ' an index by comparing with "Si".
                Column.Oculto = CVEHideComboBoxEdit.Text
                Column.ActualizaCheca = CVEactualizcheckaComboBoxEdit.Text
                Column.SoloLectura = CVEReadOnlyComboBoxEdit.Text
                Column.Campo_Padre = CStr(cmbcampopadreCVE.SelectedValue)
                Column.Campo_Filtro = txtcampofiltroCVE.Text
                Column.Password = cmbPasswordCVE.GetItemText(cmbPasswordCVE.SelectedItem)
                Column.TablaPassword = CInt(txttablapasswordCVE.Tag)
                Column.WebService = cmbwebservice.GetItemText(cmbwebservice.SelectedItem)
                Column.Relacional = CStr(cmbRelacionalCVE.SelectedIndex)
                Column.Nombre = CVEFieldNameTextEdit.Text
                Column.Documentacion = CVEDocumentationMemoEdit.Text.Trim
                Column.ValidacionEspecial = txtValidaEspCVE.Text.Trim
                Column.FuncionEspecial = txtFuncionEspCVE.Text.Trim
                Column.FuncionAutomatica = cboFuncionAutomCVE.GetItemText(cboFuncionAutomCVE.SelectedItem)
                Column.EnvironmentVariable = CType(CVEEnvironmentVariableComboBoxEdit.SelectedIndex, LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
                Column.FunctionInParameters = txtCVEParametrosEntrada.Text
                Column.FunctionOutParameters = txtCVEParametrosSalida.Text
                ' Visibility is applied after all values are stored, using the same
                ' case-insensitive "Si" test as the load branch.
                If String.Compare(Column.Oculto, "Si", True) = 0 Then
                    Column.OcultaColumna()
                Else
                    Column.MuestraColumna()
                End If
            End If
        Catch ex As Exception
            ' TargetSite names the method that threw, which can be a called method rather than
            ' this one. Any exception ends the copy part way, so Column may be partly updated.
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
