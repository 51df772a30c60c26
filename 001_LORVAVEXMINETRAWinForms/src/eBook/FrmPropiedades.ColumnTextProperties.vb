' Moves a text column's settings between the Column object and this form's editors, in a direction
' chosen by the Leer flag. Reading fills the controls and looks up the binding and help entries in
' dbTAB_EST by TAB_ID. Writing copies the controls back into Column, first finding or inserting
' the dbTAB_EST binding row. The write pass depends on state the read pass leaves behind: the
' Servidor, BaseDatos, Usuario, Password and TipoBD fields, and the Tag values of
' txtTablaBindingTXT, txtnomCampoTXT and txtayudaTXT, which hold ids and field names rather than
' display text.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace eBook
Partial Public Class FrmPropiedades

    ''' <summary>
    ''' Leer True loads Column into the controls and False stores the controls into Column; any
    ''' exception in either pass ends the method and is shown in the message box at the bottom.
    ''' </summary>
    Private Sub PropiedadesTexto2(ByVal Leer As Boolean)
        Try
            If Leer Then
                ' Tabla_BNG holds the TAB_ID of the column's binding row in dbTAB_EST; the lookup
                ' is skipped when it is unset.
                If Column.Tabla_BNG <> Nothing Then
                    Dim Rst As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim Ds_DatosLocales As New DataSet("Ds")
                    Rst.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.Tabla_BNG)
                    Rst.DataAdapter.Fill(Ds_DatosLocales, "TabEst")
                    If Ds_DatosLocales.Tables("TabEst").Rows.Count > 0 Then
                        ' A non-empty SERVIDOR marks a binding to an external database, and a
                        ' blank one marks a binding to another book; the two kinds store different
                        ' DESCRIP prefixes.
                        If Not Ds_DatosLocales.Tables("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value) AndAlso Ds_DatosLocales.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim() <> "" Then
                            ' Removes the 11-character "BookVirual-" prefix that the write pass
                            ' stores, so "BookVirual-Clientes" shows as "Clientes"; a DESCRIP
                            ' shorter than 11 characters makes ToCharArray throw into the outer
                            ' handler.
                            Dim arreglo3() As Char = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, Ds_DatosLocales.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11)
                            Me.txtTablaBindingTXT.Text = New String(arreglo3)
                            ' Tag keeps the bound column name (CAMPO1) and Text the header shown
                            ' to the user (HEADER1); the write pass uses both.
                            Me.txtnomCampoTXT.Tag = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            Me.txtnomCampoTXT.Text = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                            ' These connection values are kept in form fields so the write pass
                            ' can copy them into a new dbTAB_EST row.
                            Me.Servidor = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim
                            Me.BaseDatos = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("BASEDATOS").Trim
                            Me.Usuario = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("USUARIO").Trim
                            Me.Password = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("PASSWORD").Trim
                            Me.TipoBD = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("TIPOBD").Trim
                        Else
                            ' Removes the 8-character "Binding-" prefix, so "Binding-Ventas" shows
                            ' as "Ventas".
                            Dim arreglo3() As Char = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, Ds_DatosLocales.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8)
                            Me.txtTablaBindingTXT.Text = New String(arreglo3)
                            ' The book id found from TABNOM goes into Tag; the write pass needs it
                            ' to be a positive number before it rebuilds the binding.
                            Me.txtTablaBindingTXT.Tag = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBookId(Ds_DatosLocales.Tables("TabEst").Rows(0).Item("TABNOM").ToString.Trim())
                            Me.txtnomCampoTXT.Tag = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            Me.txtnomCampoTXT.Text = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                        End If
                    End If
                End If

                ' Configuracion holds the TAB_ID of a help entry; the id goes into Tag and is
                ' written back to Column.Configuracion unchanged.
                If Column.Configuracion <> Nothing Then
                    Dim Rst As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim Ds_DatosLocales As New DataSet("Ds")
                    Rst.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.Configuracion)
                    Rst.DataAdapter.Fill(Ds_DatosLocales, "TabEst")
                    If Ds_DatosLocales.Tables("TabEst").Rows.Count > 0 Then
                        Me.txtayudaTXT.Text = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("DESCRIP").Trim
                        txtayudaTXT.Tag = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("TAB_ID")
                    End If
                End If

                TXTDescriptionTextEdit.Text = Column.Descripcion.Trim
                ' Obligatorio, Duplicado, Multiple and Relacional are stored as numeric strings,
                ' so each one is used directly as a combo index; the write pass stores
                ' SelectedIndex back.
                TXTMandatoryComboBoxEdit.SelectedIndex = CInt(Column.Obligatorio.Trim())
                cmbunicoTXT.SelectedIndex = CInt(Column.Duplicado.Trim())
                cmbmultiple.SelectedIndex = CInt(Column.Multiple.Trim())
                TXTTabindexSpinEdit.Text = Column.TabIndex
                TXTWidthSpinEdit.Text = Column.Width
                cmbcampollaveTXT.SelectedIndex = cmbcampollaveTXT.FindString(Column.Es_Campo_Llave_BNG.Trim)
                ' A case-insensitive "Si" selects index 1 here and in SoloLectura, but index 0 for
                ' ActualizaCheca below. The write pass stores each combo's Text, so the item order
                ' must match these indexes.
                TXTHideComboBoxEdit.SelectedIndex = IIf(String.Compare(Column.Oculto.Trim(), "Si", True) = 0, 1, 0)
                TXTactualizacheckaComboBoxEdit.SelectedIndex = IIf(String.Compare(Column.ActualizaCheca.Trim(), "Si", True) = 0, 0, 1)
                TXTReadOnlyComboBoxEdit.SelectedIndex = IIf(String.Compare(Column.SoloLectura.Trim(), "Si", True) = 0, 1, 0)
                ' Campo_Padre is matched by value, not by text, and is read back through
                ' SelectedValue.
                cmbcampopadreTXT.SelectedValue = Column.Campo_Padre
                txtcampofiltroTXT.Text = Column.Campo_Filtro.Trim
                TXTMaxLengthSpinEdit.Text = Column.Longitud
                cmbRelacionalTXT.SelectedIndex = CInt(Column.Relacional.Trim())
                Me.TXTFieldNameTextEdit.Text = Column.Nombre
                Me.TXTDocumentationMemoEdit.Text = Column.Documentacion
                Me.txtValidaEspTXT.Text = Column.ValidacionEspecial
                Me.txtFuncionEspTXT.Text = Column.FuncionEspecial
                ' FindString selects the first item whose text starts with the stored value, or
                ' clears the selection when none matches.
                Me.cboFuncionAutomTXT.SelectedIndex = Me.cboFuncionAutomTXT.FindString(Column.FuncionAutomatica.Trim())
                Me.TXTDefaultValueTextEdit.Text = Column.DefValue.ToString.Trim
                Me.TXTEnvironmentVariableComboBoxEdit.SelectedIndex = Column.EnvironmentVariable
                Me.txtTXTParametrosEntrada.Text = Column.FunctionInParameters
                Me.txtTXTParametrosSalida.Text = Column.FunctionOutParameters

                ' The field name stays editable only for a column with no name or no ID_Datos yet,
                ' and never when the form is editing a view.
                If (TXTFieldNameTextEdit.Text.Trim() = "" OrElse Column.ID_Datos = Nothing) AndAlso esVista_ = False Then
                    Me.TXTFieldNameTextEdit.Enabled = True
                Else
                    Me.TXTFieldNameTextEdit.Enabled = False
                End If

                ' A file column hides the e-mail and multiline options and the help group. It
                ' forces the length to 200, overriding the value loaded above, and shortens the
                ' form by 50 pixels.
                If Column.TipoCampo = "ARCHIVO" Then
                    TXTIsEmailLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    TXTMultilineLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    TXTMaxLengthSpinEdit.Text = 200
                    TextHelpNavBarGroup.Visible = False
                    Me.Height = Me.Height - 50

                End If

            Else
                'Actualizacion del binding
                If Me.txtTablaBindingTXT.Text <> "" And Me.txtTablaBindingTXT.Text <> "0" Then
                    ' A binding is rebuilt only when a table name is shown; an empty name or "0"
                    ' goes to the Else branch, which copies the Tag straight into Tabla_BNG.
                    Dim Rst As New CLS_DATA(CONFIG.SystemConnectionString) 'ESTA VARIABLE Rst SE USARA COMO NORMALMENTE
                    Dim Rst2 As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim Ds_DatosLocales As New DataSet("Ds")
                    Dim esEncabezado As Boolean = False
                    Dim nombreTabla As String = ""
                    ' An empty Servidor means a binding to another book, whose target table must
                    ' be resolved from the book's header and detail tables.
                    If Me.Servidor = "" Then
                        Dim bk As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                        Dim bookInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                        ' Without a positive numeric book id in Tag, nombreTabla stays empty and
                        ' the guard below skips writing the binding.
                        If Not Me.txtTablaBindingTXT.Tag Is Nothing AndAlso IsNumeric(Me.txtTablaBindingTXT.Tag) AndAlso (CInt(Me.txtTablaBindingTXT.Tag) > 0) Then
                            bk = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                            bookInfo = bk.GetBook(CInt(Me.txtTablaBindingTXT.Tag))
                            If bookInfo.HeaderTableName <> String.Empty Then
                                ' The WHERE 1 > 2 condition returns no rows, only the header
                                ' table's columns. The bound field is taken to live in the header
                                ' table if a column has that name, otherwise in the detail table.
                                Rst.SetDataAdapter_("SELECT * FROM " & bookInfo.HeaderTableName & " WHERE 1 > 2")
                                Rst.DataAdapter.Fill(Ds_DatosLocales, "ENC")
                                For Each objColumna As DataColumn In Ds_DatosLocales.Tables("ENC").Columns
                                    If objColumna.ColumnName = Me.txtnomCampoTXT.Tag Then
                                        esEncabezado = True
                                        Exit For
                                    End If
                                Next
                                If esEncabezado Then
                                    nombreTabla = bookInfo.HeaderTableName
                                Else
                                    nombreTabla = bookInfo.DetailTableName
                                End If
                            End If
                        End If
                        ' The filter matches exactly the row built further down, with single
                        ' quotes doubled. For example, book id 7 and field IMPORTE give CLAVE
                        ' "7-IMPORTE" and CAMPO1 "IMPORTE".
                        Rst2.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(CStr(Me.txtTablaBindingTXT.Tag), "'", "''") & "-" & Replace(CStr(Me.txtnomCampoTXT.Tag), "'", "''") & "' AND DESCRIP = '" & "Binding-" & Replace(Me.txtTablaBindingTXT.Text, "'", "''") & "' AND TABNOM = '" & Replace(nombreTabla, "'", "''") & "' AND CAMPO1 = '" & Replace(CStr(Me.txtnomCampoTXT.Tag), "'", "''") & "' AND HEADER1 = '" & Replace(Me.txtnomCampoTXT.Text, "'", "''") & "'")
                    Else
                        ' For an external binding, the shown table name is used as the table
                        ' itself, and the field's display text fills CLAVE, CAMPO1 and HEADER1.
                        nombreTabla = Me.txtTablaBindingTXT.Text
                        Rst2.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & "BV-" & Replace(Me.txtnomCampoTXT.Text, "'", "''") & "' AND DESCRIP = '" & "BookVirual-" & Replace(Me.txtTablaBindingTXT.Text, "'", "''") & "' AND TABNOM = '" & Replace(nombreTabla, "'", "''") & "' AND CAMPO1 = '" & Replace(Me.txtnomCampoTXT.Text, "'", "''") & "' AND HEADER1 = '" & Replace(Me.txtnomCampoTXT.Text, "'", "''") & "'")
                    End If
                    Try
                        ' Nothing is written unless a table name was resolved; otherwise
                        ' Tabla_BNG keeps its previous value.
                        If nombreTabla.Trim <> String.Empty Then
                            Rst2.DataAdapter.Fill(Ds_DatosLocales, "TabEst")
                            ' When no matching row exists, one is added and saved through the same
                            ' adapter. The table is then cleared and refilled with the same
                            ' filter, so the TAB_ID assigned by the database can be read back.
                            If Ds_DatosLocales.Tables("TabEst").Rows.Count = 0 Then
                                If Me.Servidor = "" Then
                                    Dim Rw As DataRow
                                    Rw = Ds_DatosLocales.Tables("TabEst").NewRow()
                                    Rw.Item("CLAVE") = Me.txtTablaBindingTXT.Tag & "-" & Me.txtnomCampoTXT.Tag
                                    Rw.Item("DESCRIP") = "Binding-" & Me.txtTablaBindingTXT.Text
                                    Rw.Item("TABNOM") = nombreTabla
                                    Rw.Item("CAMPO1") = Me.txtnomCampoTXT.Tag
                                    Rw.Item("HEADER1") = Me.txtnomCampoTXT.Text
                                    Ds_DatosLocales.Tables("TabEst").Rows.Add(Rw)
                                    Rst2.DataAdapter.Update(Ds_DatosLocales.Tables("TabEst"))
                                    Ds_DatosLocales.Tables("TabEst").Clear()
                                    Rst2.DataAdapter.Fill(Ds_DatosLocales, "TabEst")
                                    ' Each refilled row overwrites the assignment, so if the
                                    ' filter matches several rows, the last one decides Tabla_BNG.
                                    For Each Rw In Ds_DatosLocales.Tables("TabEst").Rows
                                        Column.Tabla_BNG = Rw.Item("TAB_ID")
                                        Column.Nombre_Campo_BNG = Me.txtnomCampoTXT.Tag
                                    Next
                                Else
                                    Dim Rw As DataRow
                                    Rw = Ds_DatosLocales.Tables("TabEst").NewRow()
                                    Rw.Item("CLAVE") = "BV-" & Me.txtnomCampoTXT.Text
                                    Rw.Item("DESCRIP") = "BookVirual-" & Me.txtTablaBindingTXT.Text
                                    Rw.Item("TABNOM") = nombreTabla
                                    Rw.Item("CAMPO1") = Me.txtnomCampoTXT.Text
                                    Rw.Item("HEADER1") = Me.txtnomCampoTXT.Text
                                    ' Only external bindings store connection details; book
                                    ' bindings leave these columns unset.
                                    Rw.Item("SERVIDOR") = Me.Servidor
                                    Rw.Item("BASEDATOS") = Me.BaseDatos
                                    Rw.Item("USUARIO") = Me.Usuario
                                    Rw.Item("PASSWORD") = Me.Password
                                    Rw.Item("TIPOBD") = Me.TipoBD
                                    Ds_DatosLocales.Tables("TabEst").Rows.Add(Rw)
                                    Rst2.DataAdapter.Update(Ds_DatosLocales.Tables("TabEst"))
                                    Ds_DatosLocales.Tables("TabEst").Clear()
                                    Rst2.DataAdapter.Fill(Ds_DatosLocales, "TabEst")
                                    For Each Rw In Ds_DatosLocales.Tables("TabEst").Rows
                                        Column.Tabla_BNG = Rw.Item("TAB_ID")
                                        Column.Nombre_Campo_BNG = Me.txtnomCampoTXT.Text
                                    Next
                                End If
                            Else
                                ' An existing matching row is reused, so saving the same binding
                                ' twice does not insert a second row.
                                Column.Tabla_BNG = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("TAB_ID")
                                Column.Nombre_Campo_BNG = Ds_DatosLocales.Tables("TabEst").Rows(0).Item("CAMPO1")
                            End If
                        End If
                    Catch ex As Exception
                        ' A failure while resolving the binding is reported here, and the rest of
                        ' the column settings below are still written.
                        MessageBox.Show("No es posible hacer la importación en este campo." & vbCrLf & "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Else
                    Column.Tabla_BNG = Me.txtTablaBindingTXT.Tag
                    Column.Nombre_Campo_BNG = Me.txtnomCampoTXT.Text
                End If

                Column.Descripcion = TXTDescriptionTextEdit.Text
                Column.Obligatorio = TXTMandatoryComboBoxEdit.SelectedIndex
                Column.Duplicado = cmbunicoTXT.SelectedIndex
                Column.Multiple = cmbmultiple.SelectedIndex
                ' The help entry is taken from Tag, so only a TAB_ID set by the read pass or a
                ' help picker is saved, not the text shown.
                Column.Configuracion = txtayudaTXT.Tag
                Column.TabIndex = TXTTabindexSpinEdit.Text
                Column.Width = TXTWidthSpinEdit.Text
                ' Stores the full text of the selected item, which the read pass matches again
                ' with FindString.
                Column.Es_Campo_Llave_BNG = cmbcampollaveTXT.GetItemText(cmbcampollaveTXT.SelectedItem)
                Column.Oculto = Me.TXTHideComboBoxEdit.Text
                Column.ActualizaCheca = Me.TXTactualizacheckaComboBoxEdit.Text
                Column.SoloLectura = Me.TXTReadOnlyComboBoxEdit.Text
                Column.Campo_Padre = cmbcampopadreTXT.SelectedValue
                Column.Campo_Filtro = txtcampofiltroTXT.Text
                ' A non-numeric length is ignored and Longitud keeps its value. For a column
                ' already saved (ID_Datos set), a smaller length is refused. With Longitud 50,
                ' entering 30 shows the warning, while 50 or 80 is stored and sets CambiaLongitud.
                If IsNumeric(TXTMaxLengthSpinEdit.Text.Trim) Then
                    If Column.ID_Datos <> Nothing Then
                        If TXTMaxLengthSpinEdit.Text.Trim < Column.Longitud Then
                            MessageBox.Show("No es posible hacer más pequeño la longitud del campo", "Importante", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Else
                            Column.Longitud = TXTMaxLengthSpinEdit.Text.Trim
                            Column.CambiaLongitud = True
                        End If
                    Else
                        ' A column not yet saved has no stored data, so any numeric length is
                        ' accepted without setting CambiaLongitud.
                        Column.Longitud = TXTMaxLengthSpinEdit.Text.Trim
                    End If
                End If
                Column.Relacional = cmbRelacionalTXT.SelectedIndex
                Column.Nombre = Me.TXTFieldNameTextEdit.Text
                Column.Documentacion = Me.TXTDocumentationMemoEdit.Text.Trim
                Column.ValidacionEspecial = Me.txtValidaEspTXT.Text.Trim
                Column.FuncionEspecial = Me.txtFuncionEspTXT.Text.Trim
                Column.FuncionAutomatica = Me.cboFuncionAutomTXT.GetItemText(Me.cboFuncionAutomTXT.SelectedItem)
                Column.DefValue = Me.TXTDefaultValueTextEdit.Text.Trim
                ' The environment variable is stored as the combo index, matching how the read
                ' pass restores it.
                Column.EnvironmentVariable = Me.TXTEnvironmentVariableComboBoxEdit.SelectedIndex
                Column.FunctionInParameters = Me.txtTXTParametrosEntrada.Text
                Column.FunctionOutParameters = Me.txtTXTParametrosSalida.Text
                ' The Oculto text just stored decides whether the column is hidden or shown, using
                ' the same case-insensitive "Si" test as the read pass.
                If String.Compare(Column.Oculto, "Si", True) = 0 Then
                    Column.OcultaColumna()
                Else
                    Column.MuestraColumna()
                End If
            End If
        Catch ex As Exception
            ' TargetSite names the method where the exception was raised, which can be a called
            ' library routine rather than this one.
            MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
