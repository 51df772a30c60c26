' Moves the properties of a key field between its Ctrl object and the editors on the form's key
' tab, in the direction chosen by the Leer flag. Reading pulls linked rows from the dbTAB_EST
' catalog to fill the binding, help and password editors, then copies the rest of Ctrl's values
' into the editors. Writing does the reverse, and for a binding it finds or inserts the matching
' dbTAB_EST row so that Ctrl ends up holding that row's TAB_ID. The server, database, user,
' password and database-type fields filled while reading let the write path tell an external
' binding from a book binding, so reading is expected to run first. ValorSql escapes the text
' placed inside the quoted literals of the write path's lookup queries.
Imports LORVAVEX.MINETRA.Services
Imports DevExpress.XtraEditors
Imports LORVAVEX.EVRERA.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.CoreFoundation.Common.Constants
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports System.Windows.Forms

Namespace eBook
Partial Public Class FrmPropiedades

#Region "Propiedades de Clave "
    ''' <summary>
    ''' Leer True loads Ctrl into the editors and False saves the editors into Ctrl. Any error not
    ''' handled further down is shown in a message box instead of being raised to the caller.
    ''' </summary>
    Private Sub PropiedadesClave(ByVal Leer As Boolean)
        Try

            If Leer Then

                'Se recupera la información de Binding
                If Not Ctrl.Tabla_BNG = 0 Then
                    ' Each lookup below opens its own data object and dataset on the system
                    ' connection. It reads the single catalog row whose TAB_ID is the id stored on
                    ' Ctrl.
                    Dim _Data As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim _DTS As New System.Data.DataSet("Ds")
                    _Data.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Ctrl.Tabla_BNG)
                    _Data.DataAdapter.Fill(_DTS, "TabEst")
                    If _DTS.Tables.Item("TabEst").Rows.Count > 0 Then
                        ' A non-blank SERVIDOR marks an external binding, which the write path
                        ' saves with the DESCRIP prefix "BookVirual-" (11 characters). Otherwise
                        ' the prefix is "Binding-" (8 characters).
                        If Not _DTS.Tables.Item("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value) AndAlso _DTS.Tables.Item("TabEst").Rows(0).Item("SERVIDOR").Trim() <> "" Then
                            ' Strips the prefix, so "BookVirual-Ventas" gives "Ventas". A DESCRIP
                            ' shorter than 11 characters makes ToCharArray throw, and that
                            ' exception ends in the outer handler.
                            Dim _Desc As Char() = _DTS.Tables.Item("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, _DTS.Tables.Item("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11)
                            txttablabindingCVE.Text = New String(_Desc)
                            txtnomcampoCVE.Tag = _DTS.Tables.Item("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomcampoCVE.Text = _DTS.Tables.Item("TabEst").Rows(0).Item("HEADER1").Trim
                            ' These connection values stay in form fields so the write path can
                            ' rebuild the same catalog row. They are set only on this external
                            ' branch.
                            Servidor = _DTS.Tables.Item("TabEst").Rows(0).Item("SERVIDOR").Trim
                            BaseDatos = _DTS.Tables.Item("TabEst").Rows(0).Item("BASEDATOS").Trim
                            Usuario = _DTS.Tables.Item("TabEst").Rows(0).Item("USUARIO").Trim
                            Password = _DTS.Tables.Item("TabEst").Rows(0).Item("PASSWORD").Trim
                            TipoBD = _DTS.Tables.Item("TabEst").Rows(0).Item("TIPOBD").Trim
                        Else
                            ' Same stripping with the 8-character prefix: "Binding-Ventas" gives
                            ' "Ventas".
                            Dim _Desc As Char() = _DTS.Tables.Item("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, _DTS.Tables.Item("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8)
                            txttablabindingCVE.Text = New String(_Desc)
                            Dim objBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                            ' The book id goes into the Tag. The write path reads it back from
                            ' there to find the book's header and detail tables.
                            txttablabindingCVE.Tag = objBook.GetBookId(_DTS.Tables.Item("TabEst").Rows(0).Item("TABNOM").ToString.Trim)
                            txtnomcampoCVE.Tag = _DTS.Tables.Item("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomcampoCVE.Text = _DTS.Tables.Item("TabEst").Rows(0).Item("HEADER1").Trim
                        End If
                    End If
                End If

                'Ayuda
                If Not Ctrl.Configuracion = 0 Then
                    ' The help entry is also a catalog row. Its TAB_ID, kept in the Tag, is what
                    ' the write path stores back into Ctrl.Configuracion.
                    Dim _Data As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim _DTS As New System.Data.DataSet("Ds")
                    _Data.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Ctrl.Configuracion)
                    _Data.DataAdapter.Fill(_DTS, "TabEst")
                    If _DTS.Tables.Item("TabEst").Rows.Count > 0 Then
                        txtayudaCVE.Text = _DTS.Tables.Item("TabEst").Rows(0).Item("DESCRIP").Trim
                        txtayudaCVE.Tag = _DTS.Tables.Item("TabEst").Rows(0).Item("TAB_ID")
                    End If
                End If

                'Password
                If Not Ctrl.TablaPassword = 0 Then
                    ' The password table works the same way: its TAB_ID kept in the Tag returns to
                    ' Ctrl.TablaPassword on save.
                    Dim _Data As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim _DTS As New System.Data.DataSet("Ds")
                    _Data.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Ctrl.TablaPassword)
                    _Data.DataAdapter.Fill(_DTS, "TabEst")
                    If _DTS.Tables.Item("TabEst").Rows.Count > 0 Then
                        txttablapasswordCVE.Text = _DTS.Tables.Item("TabEst").Rows(0).Item("DESCRIP").Trim
                        txttablapasswordCVE.Tag = _DTS.Tables.Item("TabEst").Rows(0).Item("TAB_ID")
                    End If
                End If

                CVEDescriptionTextEdit.Text = Ctrl.Descripcion.Trim
                ' The index comes from Ctrl's string value through implicit conversion, so "1"
                ' selects the second item. A non-numeric value throws into the outer handler.
                CVEIsMandatoryComboBoxEdit.SelectedIndex = Ctrl.Obligatorio.Trim
                CVESearchFieldComboBoxEdit.SelectedIndex = Ctrl.esCampoBase.Trim
                cmbunicoCVE.SelectedIndex = Ctrl.Duplicado.Trim
                CVETabIndexSpinEdit.Text = Ctrl.TabIndex
                CVEWidthTextEdit.Text = Ctrl.Width
                CVEDefaultValueTextEdit.Text = Ctrl.DefValue
                ' FindString returns -1 when no item starts with the stored text, which leaves the
                ' combo with no selection.
                cmbcampollaveCVE.SelectedIndex = cmbcampollaveCVE.FindString(Ctrl.Es_Campo_Llave_BNG.Trim)
                ' The hide and read-only combos put "Si" at index 1, while the update-check combo
                ' puts it at index 0. The write path mirrors this order.
                CVEHideComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.Oculto.Trim, "Si", True) = 0, 1, 0)
                CVEactualizcheckaComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.ActualizaChecka.Trim, "Si", True) = 0, 0, 1)
                CVEReadOnlyComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.SoloLectura.Trim, "Si", True) = 0, 1, 0)
                cmbcampopadreCVE.SelectedValue = Ctrl.Campo_Padre
                txtcampofiltroCVE.Text = Ctrl.Campo_Filtro.Trim
                cmbPasswordCVE.SelectedIndex = cmbPasswordCVE.FindString(Ctrl.Password.Trim)
                cmbwebservice.SelectedIndex = cmbwebservice.FindString(Ctrl.WebService.Trim)
                cmbRelacionalCVE.SelectedIndex = Ctrl.Relacional.Trim
                CVEFieldNameTextEdit.Text = Ctrl.Nombre
                CVEDocumentationMemoEdit.Text = Ctrl.Documentacion
                txtValidaEspCVE.Text = Ctrl.ValidacionEspecial
                txtFuncionEspCVE.Text = Ctrl.FuncionEspecial
                cboFuncionAutomCVE.SelectedIndex = cboFuncionAutomCVE.FindString(Ctrl.FuncionAutomatica.Trim)
                CVEEnvironmentVariableComboBoxEdit.SelectedIndex = Ctrl.EnvironmentVariable
                txtCVEParametrosEntrada.Text = Ctrl.FunctionInParameters
                txtCVEParametrosSalida.Text = Ctrl.FunctionOutParameters

                ' The field name stays editable only when it is blank or the control has no
                ' ID_Datos yet, and never in a view.
                If Not (CVEFieldNameTextEdit.Text.Trim = "" OrElse Ctrl.ID_Datos = 0) OrElse esVista_ Then
                    CVEFieldNameTextEdit.Enabled = False
                Else
                    CVEFieldNameTextEdit.Enabled = True
                End If

            Else

                ' A binding whose text is empty or "0" skips the catalog work and is copied
                ' straight into Ctrl.
                If Not txttablabindingCVE.Text = "" And Not txttablabindingCVE.Text = "0" Then
                    Dim _Data As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim _DataEnc As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim _DTS As New System.Data.DataSet("Ds")
                    Dim correcta As Boolean = False
                    Dim _TabNom As String = ""
                    ' An empty Servidor means a book binding; a value set by the read path means
                    ' the binding points to an external table.
                    If Servidor = "" Then
                        If txttablabindingCVE.Tag IsNot Nothing AndAlso IsNumeric(txttablabindingCVE.Tag) AndAlso CInt(txttablabindingCVE.Tag) > 0 Then
                            Dim objBooks As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                            Dim objBook As CLS_BookInfo = objBooks.GetBook(CInt(txttablabindingCVE.Tag))
                            If Not String.IsNullOrEmpty(objBook.HeaderTableName) Then
                                ' The filter WHERE 1 > 2 returns no rows, so the fill brings back
                                ' only the header table's columns. These show whether the field
                                ' belongs to the header or, failing that, to the detail table.
                                _Data.SetDataAdapter_("SELECT * FROM " & objBook.HeaderTableName & " WHERE 1 > 2")
                                _Data.DataAdapter.Fill(_DTS, "ENC")
                                For Each column As System.Data.DataColumn In _DTS.Tables("ENC").Columns
                                    If column.ColumnName = txtnomcampoCVE.Tag Then
                                        correcta = True
                                        Exit For
                                    End If
                                Next
                                If correcta Then
                                    _TabNom = objBook.HeaderTableName
                                Else
                                    _TabNom = objBook.DetailTableName
                                End If
                            End If
                        End If
                        ' For a book binding, the key joins the book id and field with a dash, so
                        ' book 12 and field CLIENTE give CLAVE "12-CLIENTE". Every text piece goes
                        ' through ValorSql because it sits inside quotes.
                        _DataEnc.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & ValorSql(txttablabindingCVE.Tag) & "-" & ValorSql(txtnomcampoCVE.Tag) & "' AND DESCRIP = '" & "Binding-" & ValorSql(txttablabindingCVE.Text) & "' AND TABNOM = '" & ValorSql(_TabNom) & "' AND CAMPO1 = '" & ValorSql(txtnomcampoCVE.Tag) & "' AND HEADER1 = '" & ValorSql(txtnomcampoCVE.Text) & "'")
                    Else
                        _TabNom = txttablabindingCVE.Text
                        ' For an external binding, the table name is the text in the binding
                        ' editor and the key is "BV-" plus the field header.
                        _DataEnc.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & "BV-" & ValorSql(txtnomcampoCVE.Text) & "' AND DESCRIP = '" & "BookVirual-" & ValorSql(txttablabindingCVE.Text) & "' AND TABNOM = '" & ValorSql(_TabNom) & "' AND CAMPO1 = '" & ValorSql(txtnomcampoCVE.Text) & "' AND HEADER1 = '" & ValorSql(txtnomcampoCVE.Text) & "'")
                    End If
                    ' This inner handler reports a failed lookup or insert and lets the save
                    ' continue, so the other properties are still written to Ctrl.
                    Try
                        ' A binding with no table name skips the lookup and insert and leaves
                        ' Ctrl's binding as it was.
                        If _TabNom.Trim <> String.Empty Then
                            _DataEnc.DataAdapter.Fill(_DTS, "TabEst")
                            ' When no row matches yet, one is added and saved. The table is then
                            ' cleared and refilled with the same lookup to read back the TAB_ID
                            ' the insert produced.
                            If _DTS.Tables.Item("TabEst").Rows.Count = 0 Then
                                If Servidor = "" Then
                                    Dim _Row As System.Data.DataRow = _DTS.Tables.Item("TabEst").NewRow()
                                    _Row.Item("CLAVE") = txttablabindingCVE.Tag & "-" & txtnomcampoCVE.Tag
                                    _Row.Item("DESCRIP") = "Binding-" & txttablabindingCVE.Text
                                    _Row.Item("TABNOM") = _TabNom
                                    _Row.Item("CAMPO1") = txtnomcampoCVE.Tag
                                    _Row.Item("HEADER1") = txtnomcampoCVE.Text
                                    _DTS.Tables.Item("TabEst").Rows.Add(_Row)
                                    _DataEnc.DataAdapter.Update(_DTS.Tables.Item("TabEst"))
                                    _DTS.Tables.Item("TabEst").Clear()
                                    _DataEnc.DataAdapter.Fill(_DTS, "TabEst")
                                    ' If the lookup returns several rows, Ctrl keeps the TAB_ID of
                                    ' the last one.
                                    For Each _Row In _DTS.Tables.Item("TabEst").Rows
                                        Ctrl.Tabla_BNG = _Row.Item("TAB_ID")
                                        Ctrl.Nombre_Campo_BNG = txtnomcampoCVE.Tag
                                    Next
                                Else
                                    ' The external row also stores the connection values that the
                                    ' read path left in the form fields.
                                    Dim _Row As System.Data.DataRow = _DTS.Tables.Item("TabEst").NewRow()
                                    _Row.Item("CLAVE") = "BV-" & txtnomcampoCVE.Text
                                    _Row.Item("DESCRIP") = "BookVirual-" & txttablabindingCVE.Text
                                    _Row.Item("TABNOM") = _TabNom
                                    _Row.Item("CAMPO1") = txtnomcampoCVE.Text
                                    _Row.Item("HEADER1") = txtnomcampoCVE.Text
                                    _Row.Item("SERVIDOR") = Servidor
                                    _Row.Item("BASEDATOS") = BaseDatos
                                    _Row.Item("USUARIO") = Usuario
                                    _Row.Item("PASSWORD") = Password
                                    _Row.Item("TIPOBD") = TipoBD
                                    _DTS.Tables.Item("TabEst").Rows.Add(_Row)
                                    _DataEnc.DataAdapter.Update(_DTS.Tables.Item("TabEst"))
                                    _DTS.Tables.Item("TabEst").Clear()
                                    _DataEnc.DataAdapter.Fill(_DTS, "TabEst")
                                    For Each _Row In _DTS.Tables.Item("TabEst").Rows
                                        Ctrl.Tabla_BNG = _Row.Item("TAB_ID")
                                        Ctrl.Nombre_Campo_BNG = txtnomcampoCVE.Text
                                    Next
                                End If
                            Else
                                ' An existing row is reused, so saving the same binding twice does
                                ' not add a second catalog row.
                                Ctrl.Tabla_BNG = _DTS.Tables.Item("TabEst").Rows(0).Item("TAB_ID")
                                Ctrl.Nombre_Campo_BNG = _DTS.Tables.Item("TabEst").Rows(0).Item("CAMPO1")
                            End If
                        End If
                    Catch ex As Exception
                        MessageBox.Show("No es posible hacer la importación en este campo." & vbCrLf & "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try

                Else
                    ' With no usable binding text, the Tag goes to Ctrl as it is, and the field's
                    ' display text becomes the bound field name.
                    Ctrl.Tabla_BNG = txttablabindingCVE.Tag
                    Ctrl.Nombre_Campo_BNG = txtnomcampoCVE.Text
                End If

                ' RecorreCamposBase runs only when the search-field choice differs from Ctrl's
                ' stored value. It runs before any of the remaining properties are copied.
                If Trim(Ctrl.esCampoBase) <> CVESearchFieldComboBoxEdit.SelectedIndex.ToString Then RecorreCamposBase(CVESearchFieldComboBoxEdit.SelectedIndex.ToString, Ctrl, CVESearchFieldComboBoxEdit.SelectedIndex.ToString)
                Ctrl.Descripcion = CVEDescriptionTextEdit.Text
                ' Selected indexes are stored back as numbers, which is the inverse of the
                ' conversions used when reading.
                Ctrl.Obligatorio = CVEIsMandatoryComboBoxEdit.SelectedIndex
                Ctrl.Duplicado = cmbunicoCVE.SelectedIndex
                ' The help and password table ids come from the Tags filled by the read path.
                Ctrl.Configuracion = txtayudaCVE.Tag
                Ctrl.TabIndex = CVETabIndexSpinEdit.Text
                Ctrl.Width = CVEWidthTextEdit.Text
                Ctrl.DefValue = CVEDefaultValueTextEdit.Text
                Ctrl.Es_Campo_Llave_BNG = cmbcampollaveCVE.GetItemText(cmbcampollaveCVE.SelectedItem)
                Ctrl.Oculto = CVEHideComboBoxEdit.Text
                ' Index 0 means "Si", matching the inverted order used when reading.
                Ctrl.ActualizaChecka = IIf(CVEactualizcheckaComboBoxEdit.SelectedIndex = 0, "Si", "No")
                Ctrl.SoloLectura = CVEReadOnlyComboBoxEdit.Text
                Ctrl.Campo_Padre = cmbcampopadreCVE.SelectedValue
                Ctrl.Campo_Filtro = txtcampofiltroCVE.Text
                Ctrl.Password = cmbPasswordCVE.GetItemText(cmbPasswordCVE.SelectedItem)
                Ctrl.TablaPassword = txttablapasswordCVE.Tag
                Ctrl.WebService = cmbwebservice.GetItemText(cmbwebservice.SelectedItem)
                Ctrl.Relacional = cmbRelacionalCVE.SelectedIndex
                Ctrl.Nombre = CVEFieldNameTextEdit.Text
                Ctrl.Documentacion = CVEDocumentationMemoEdit.Text.Trim
                Ctrl.ValidacionEspecial = txtValidaEspCVE.Text.Trim
                Ctrl.FuncionEspecial = txtFuncionEspCVE.Text.Trim
                Ctrl.FuncionAutomatica = cboFuncionAutomCVE.GetItemText(cboFuncionAutomCVE.SelectedItem)
                Ctrl.EnvironmentVariable = CVEEnvironmentVariableComboBoxEdit.SelectedIndex
                Ctrl.FunctionInParameters = txtCVEParametrosEntrada.Text
                Ctrl.FunctionOutParameters = txtCVEParametrosSalida.Text

                ' The hidden state is applied to the control at once, after all properties have
                ' been copied.
                If String.Compare(Ctrl.Oculto, "Si", True) = 0 Then
                    Ctrl.OcultaControl()
                Else
                    Ctrl.MuestraControl()
                End If
            End If

        Catch ex As Exception
            ' TargetSite names the method that threw, which may be a called method rather than
            ' this one.
            MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing and DBNull become an empty string. Any other value is turned into text with each
    ''' single quote doubled, so it's becomes it''s and stays one literal inside the surrounding
    ''' quotes.
    ''' </summary>
    Private Shared Function ValorSql(ByVal valor As Object) As String
        If valor Is Nothing OrElse valor Is DBNull.Value Then Return ""
        Return CStr(valor).Replace("'", "''")
    End Function
#End Region

End Class
End Namespace
