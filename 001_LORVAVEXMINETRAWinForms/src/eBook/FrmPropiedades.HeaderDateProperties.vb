' Loads and saves the date-field properties of the control held in Ctrl, moving values between
' that object and the FHA-suffixed editors of the properties form. With Leer set, it reads the
' field's binding row from dbTAB_EST (keyed by Ctrl.Tabla_BNG) and fills the editors. Otherwise it
' finds or inserts the matching dbTAB_EST row, stores its TAB_ID and field name back on Ctrl, and
' then copies every editor value onto Ctrl. The form-level Servidor, BaseDatos, Usuario, Password
' and TipoBD values set while reading decide which binding form the save path writes, so a read
' normally comes before the save.
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer


Namespace eBook
Partial Public Class FrmPropiedades

#Region " Code "

    ''' <summary>
    ''' Leer = True fills the editors from Ctrl; Leer = False writes the editors back into Ctrl and
    ''' persists the binding. Any exception, including a DESCRIP shorter than its expected prefix,
    ''' ends in the message box at the bottom.
    ''' </summary>
    Private Sub PropiedadesFecha(ByVal Leer As Boolean)
        Try
            If Leer Then
                ' A Tabla_BNG of zero means no binding row exists, so only the plain properties
                ' below are loaded.
                If Ctrl.Tabla_BNG <> 0 Then
                    Dim _CLS_DATA As New CLS_DATA(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim _ds As New DataSet("Ds")
                    _CLS_DATA.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & CStr(Ctrl.Tabla_BNG))
                    _CLS_DATA.DataAdapter.Fill(_ds, "TabEst")
                    If _ds.Tables("TabEst").Rows.Count > 0 Then
                        ' A non-empty SERVIDOR marks an external-database binding whose connection
                        ' details are kept in the same row.
                        If (Not _ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value)) AndAlso (_ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim <> "") Then
                            ' Strips the 11-character "BookVirual-" prefix written by the save
                            ' path. For example, "BookVirual-Ventas" becomes "Ventas".
                            Dim ary2 As Char() = _ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, _ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11)
                            txttablabindingFHA.Text = New String(ary2)
                            txtnomCampoFHA.Tag = _ds.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomCampoFHA.Text = _ds.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                            ' These values are kept at form level so that a later save with Leer =
                            ' False takes the external-server branch and can write them back into
                            ' a new row.
                            Servidor = _ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim
                            BaseDatos = _ds.Tables("TabEst").Rows(0).Item("BASEDATOS").Trim
                            Usuario = _ds.Tables("TabEst").Rows(0).Item("USUARIO").Trim
                            Password = _ds.Tables("TabEst").Rows(0).Item("PASSWORD").Trim
                            TipoBD = _ds.Tables("TabEst").Rows(0).Item("TIPOBD").Trim
                        Else
                            ' Strips the 8-character "Binding-" prefix. For example,
                            ' "Binding-Ventas" becomes "Ventas". The book id is kept in the Tag
                            ' and read again when saving.
                            Dim ary1 As Char() = _ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, _ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8)
                            txttablabindingFHA.Text = New String(ary1)
                            txttablabindingFHA.Tag = New CLS_Book().GetBookId(_ds.Tables("TabEst").Rows(0).Item("TABNOM").ToString().Trim())
                            txtnomCampoFHA.Tag = _ds.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomCampoFHA.Text = _ds.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                        End If
                    End If

                End If
                txtdescripcionFHA.Text = Ctrl.Descripcion.Trim
                txttabindexFHA.Text = CStr(Ctrl.TabIndex)
                ' FindStringExact and FindString return -1 when nothing matches, which leaves the
                ' combo with no selection.
                cmbLlaveBookFHA.SelectedIndex = cmbLlaveBookFHA.FindStringExact(Ctrl.esCampoBase.Trim)
                cmbcampollaveFHA.SelectedIndex = cmbcampollaveFHA.FindString(Ctrl.Es_Campo_Llave_BNG.Trim)
                cmbvisibleFHA.SelectedIndex = cmbvisibleFHA.FindString(Ctrl.Oculto.Trim)
                FHAactulizaCheckaComboBox.SelectedIndex = FHAactulizaCheckaComboBox.FindString(Ctrl.ActualizaChecka.Trim)
                cmbSoloLecturaFHA.SelectedIndex = cmbSoloLecturaFHA.FindString(Ctrl.SoloLectura.Trim)
                ' Relacional holds the combo index as text. The save path stores SelectedIndex
                ' back, so the two stay in step.
                cmbRelacionalFHA.SelectedIndex = CInt(Ctrl.Relacional.Trim)
                txtNombreFHA.Text = Ctrl.Nombre
                txtDocumentacionFHA.Text = Ctrl.Documentacion
                txtValidaEspFHA.Text = Ctrl.ValidacionEspecial
                txtFuncionEspFHA.Text = Ctrl.FuncionEspecial
                cboFuncionAutomFHA.SelectedIndex = cboFuncionAutomFHA.FindString(Ctrl.FuncionAutomatica.Trim)
                ' Index 1 means HourType is True and index 0 means False. The same mapping is
                ' reversed when saving.
                cboHourType.SelectedIndex = IIf(Ctrl.HourType, 1, 0)
                ' Only a DefValue of "HOY", compared without regard to case, selects index 1. Any
                ' other value selects index 0.
                cboDefValueFHA.SelectedIndex = IIf(Ctrl.DefValue.Trim.ToUpper() = "HOY", 1, 0)
                FHAEnvironmentVariableComboBoxEdit.SelectedIndex = Ctrl.EnvironmentVariable
                txtFHAParametrosEntrada.Text = Ctrl.FunctionInParameters
                txtFhaParametrosSalida.Text = Ctrl.FunctionOutParameters


                ' The name can be edited only while it is empty or the control has no ID_Datos,
                ' and never when esVista_ is set.
                If txtNombreFHA.Text.Trim = "" OrElse Ctrl.ID_Datos = 0 Then
                    If esVista_ Then
                        txtNombreFHA.Enabled = False
                    Else
                        txtNombreFHA.Enabled = True
                    End If
                Else
                    txtNombreFHA.Enabled = False
                End If
            Else
                ' An empty binding text or "0" skips the database work entirely, and the Tag is
                ' copied straight to Tabla_BNG further down.
                If txttablabindingFHA.Text <> "" And txttablabindingFHA.Text <> "0" Then
                    Dim _CLS_DATA1 As New CLS_DATA(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim _CLS_DATA2 As New CLS_DATA(PROCNASA.[GLOBAL].CONFIG.SystemConnectionString)
                    Dim ds As New DataSet("Ds")
                    Dim esEnca As Boolean = False
                    Dim tabla As String = ""
                    ' An empty Servidor means a binding to a local book. Here the target table
                    ' (header or detail) must first be worked out from the book.
                    If Servidor = "" Then
                        If Not txttablabindingFHA.Tag Is Nothing Then
                            If IsNumeric(txttablabindingFHA.Tag) Then
                                If CInt(txttablabindingFHA.Tag) > 0 Then
                                    Dim bookBus As New CLS_Book()
                                    Dim book As CLS_BookInfo = bookBus.GetBook(CInt(txttablabindingFHA.Tag))
                                    If book.HeaderTableName <> String.Empty Then
                                        ' The always-false condition returns no rows but still
                                        ' fills the column schema. That is enough to test whether
                                        ' the field is a header column.
                                        _CLS_DATA1.SetDataAdapter_("SELECT * FROM " & book.HeaderTableName & " WHERE 1 > 2")
                                        _CLS_DATA1.DataAdapter.Fill(ds, "ENC")
                                        For Each cl As DataColumn In ds.Tables("ENC").Columns
                                            If cl.ColumnName = txtnomCampoFHA.Tag Then
                                                esEnca = True
                                                Exit For
                                            End If
                                        Next
                                        'Es un campo de la tabla de encabezado
                                        If esEnca Then
                                            tabla = book.HeaderTableName
                                        Else
                                            ' A field that is not found among the header columns
                                            ' is assumed to belong to the detail table.
                                            tabla = book.DetailTableName
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        'Si el campo  existe en la tabla de encabezado, el campo idtabla se asigna 
                        _CLS_DATA2.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(txttablabindingFHA.Tag & "-" & txtnomCampoFHA.Tag, "'", "''") & "' AND DESCRIP = '" & "Binding-" & Replace(txttablabindingFHA.Text, "'", "''") & "' AND TABNOM = '" & Replace(tabla, "'", "''") & "' AND CAMPO1 = '" & Replace(CStr(txtnomCampoFHA.Tag), "'", "''") & "' AND HEADER1 = '" & Replace(txtnomCampoFHA.Text, "'", "''") & "'")
                    Else
                        tabla = txttablabindingFHA.Text
                        ' The external binding uses the field header as both CAMPO1 and HEADER1,
                        ' with the table name taken directly from the text box.
                        _CLS_DATA2.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = 'BV" & "-" & Replace(txtnomCampoFHA.Text, "'", "''") & "' AND DESCRIP = '" & "BookVirual-" & Replace(txttablabindingFHA.Text, "'", "''") & "' AND TABNOM = '" & Replace(tabla, "'", "''") & "' AND CAMPO1 = '" & Replace(txtnomCampoFHA.Text, "'", "''") & "' AND HEADER1 = '" & Replace(txtnomCampoFHA.Text, "'", "''") & "'")
                    End If
                    Try
                            ' If no table was resolved (the Tag is not a positive number, or the
                            ' book has no header table), nothing is written and Tabla_BNG keeps
                            ' its previous value.
                            If tabla.Trim <> String.Empty Then
                                _CLS_DATA2.DataAdapter.Fill(ds, "TabEst")
                                ' If no matching row exists, one is inserted and then re-read so
                                ' that the TAB_ID assigned by the database can be stored on Ctrl.
                                If ds.Tables("TabEst").Rows.Count = 0 Then
                                    If Servidor = "" Then
                                        Dim dr As DataRow = ds.Tables("TabEst").NewRow
                                        dr.Item("CLAVE") = txttablabindingFHA.Tag & "-" & txtnomCampoFHA.Tag
                                        dr.Item("DESCRIP") = "Binding-" & txttablabindingFHA.Text
                                        dr.Item("TABNOM") = tabla
                                        dr.Item("CAMPO1") = txtnomCampoFHA.Tag
                                        dr.Item("HEADER1") = txtnomCampoFHA.Text
                                        ds.Tables("TabEst").Rows.Add(dr)
                                        _CLS_DATA2.DataAdapter.Update(ds.Tables("TabEst"))
                                        ' The table is cleared before refilling so that the new
                                        ' row is not listed twice. The loop keeps the TAB_ID of
                                        ' the last row returned.
                                        ds.Tables("TabEst").Clear()
                                        _CLS_DATA2.DataAdapter.Fill(ds, "TabEst")
                                        For Each dr In ds.Tables("TabEst").Rows
                                            Ctrl.Tabla_BNG = dr.Item("TAB_ID")
                                            Ctrl.Nombre_Campo_BNG = txtnomCampoFHA.Tag
                                        Next
                                    Else
                                        'Campos backup
                                        Dim dr As DataRow = ds.Tables("TabEst").NewRow
                                        dr.Item("CLAVE") = "BV-" & txtnomCampoFHA.Text
                                        dr.Item("DESCRIP") = "BookVirual-" & txttablabindingFHA.Text
                                        dr.Item("TABNOM") = tabla
                                        dr.Item("CAMPO1") = txtnomCampoFHA.Text
                                        dr.Item("HEADER1") = txtnomCampoFHA.Text
                                        dr.Item("SERVIDOR") = Servidor
                                        dr.Item("BASEDATOS") = BaseDatos
                                        dr.Item("USUARIO") = Usuario
                                        dr.Item("PASSWORD") = Password
                                        dr.Item("TIPOBD") = TipoBD
                                        ds.Tables("TabEst").Rows.Add(dr)
                                        _CLS_DATA2.DataAdapter.Update(ds.Tables("TabEst"))
                                        ds.Tables("TabEst").Clear()
                                        _CLS_DATA2.DataAdapter.Fill(ds, "TabEst")
                                        For Each dr In ds.Tables("TabEst").Rows
                                            Ctrl.Tabla_BNG = dr.Item("TAB_ID")
                                            Ctrl.Nombre_Campo_BNG = txtnomCampoFHA.Text
                                        Next
                                    End If

                                Else
                                    ' A matching row already exists, so it is reused instead of
                                    ' creating a duplicate binding.
                                    Ctrl.Tabla_BNG = ds.Tables("TabEst").Rows(0).Item("TAB_ID")
                                    Ctrl.Nombre_Campo_BNG = ds.Tables("TabEst").Rows(0).Item("CAMPO1")
                                End If
                            End If
                    Catch ex As Exception
                        MessageBox.Show("No es posible hacer la importación en este campo." & vbCrLf & _
                        "La tabla regresa el siguiente mensaje: " & ex.Message(), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Else
                    Ctrl.Tabla_BNG = txttablabindingFHA.Tag
                    Ctrl.Nombre_Campo_BNG = txtnomCampoFHA.Text
                End If
                'Si se cambia de valor la columna llave
                If Trim(Ctrl.esCampoBase) <> cmbLlaveBookFHA.GetItemText(cmbLlaveBookFHA.SelectedItem) Then
                    RecorreCamposBase(cmbLlaveBookFHA.GetItemText(cmbLlaveBookFHA.SelectedItem), Ctrl, cmbLlaveBookFHA.GetItemText(cmbLlaveBookFHA.SelectedItem))
                End If
                Ctrl.Descripcion = txtdescripcionFHA.Text
                ' This assignment relies on implicit conversion, so non-numeric text makes it
                ' throw and ends in the outer handler.
                Ctrl.TabIndex = txttabindexFHA.Text
                Ctrl.Es_Campo_Llave_BNG = cmbcampollaveFHA.GetItemText(cmbcampollaveFHA.SelectedItem)
                Ctrl.Oculto = cmbvisibleFHA.GetItemText(cmbvisibleFHA.SelectedItem)
                Ctrl.ActualizaChecka = FHAactulizaCheckaComboBox.GetItemText(FHAactulizaCheckaComboBox.SelectedItem)
                Ctrl.SoloLectura = cmbSoloLecturaFHA.GetItemText(cmbSoloLecturaFHA.SelectedItem)
                Ctrl.Relacional = cmbRelacionalFHA.SelectedIndex
                Ctrl.Nombre = txtNombreFHA.Text
                Ctrl.Documentacion = txtDocumentacionFHA.Text.Trim
                Ctrl.ValidacionEspecial = txtValidaEspFHA.Text.Trim
                Ctrl.FuncionEspecial = txtFuncionEspFHA.Text.Trim
                Ctrl.FuncionAutomatica = cboFuncionAutomFHA.GetItemText(cboFuncionAutomFHA.SelectedItem)
                Ctrl.HourType = CBool(IIf(cboHourType.SelectedIndex = 0, False, True))
                ' Stores the combo's displayed text, which the read path compares against "HOY".
                Ctrl.DefValue = cboDefValueFHA.Text
                Ctrl.EnvironmentVariable = FHAEnvironmentVariableComboBoxEdit.SelectedIndex
                Ctrl.FunctionInParameters = txtFHAParametrosEntrada.Text
                Ctrl.FunctionOutParameters = txtFhaParametrosSalida.Text
                ' The case-insensitive comparison with "Si" decides whether the control is hidden
                ' or shown right away.
                If String.Compare(Ctrl.Oculto, "Si", True) = 0 Then
                    Ctrl.OcultaControl()
                Else
                    Ctrl.MuestraControl()
                End If
            End If

        Catch ex As Exception
            ' TargetSite names the method in which the exception was raised, which may be a called
            ' method rather than this one.
            MessageBox.Show("Error en la función " & ex.TargetSite().Name() & ": " & ex.Message(), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region
End Class
End Namespace
