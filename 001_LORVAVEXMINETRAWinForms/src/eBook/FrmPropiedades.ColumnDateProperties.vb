' Copies a date column's settings between the Column object and this properties form, in the
' direction chosen by Leer. On read, the dbTAB_EST catalog row named by Column.Tabla_BNG fills the
' binding boxes. If that row has a server, it also fills the form fields Servidor, BaseDatos,
' Usuario, Password and TipoBD. On write, the code finds or inserts a matching dbTAB_EST row and
' stores its TAB_ID in Column.Tabla_BNG, then copies every editor back into Column and shows or
' hides the column. The write path relies on Servidor and on the Tag values left in the binding
' text boxes; errors end in message boxes rather than being rethrown.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports DevExpress.Utils.Drawing
Imports System
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraDashboard

Namespace eBook
Partial Public Class FrmPropiedades

    ''' <summary>
    ''' True fills the controls from Column; False writes them back into Column and may insert into
    ''' dbTAB_EST. An exception anywhere lands in the final handler, so Column can be left partly
    ''' updated.
    ''' </summary>
    Private Sub PropiedadesFecha2(ByVal Leer As Boolean)
        Dim Caracteres() As Char
        Dim CaracteresSTamaño() As Char

        Try
            If Leer Then
                ' A Tabla_BNG of zero means no binding is stored, and the binding boxes keep
                ' whatever they already hold.
                If Column.Tabla_BNG <> 0 Then
                    Dim DtsBD As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim Ds As New DataSet("Ds")

                    ' Only the first returned row is read.
                    DtsBD.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.Tabla_BNG)
                    DtsBD.DataAdapter.Fill(Ds, "TabEst")

                    If Ds.Tables("TabEst").Rows.Count > 0 Then
                        ' A non-blank SERVIDOR marks a binding to an external server. For example,
                        ' a trimmed DESCRIP of "BookVirual-Ventas" (17 characters) yields "Ventas"
                        ' from index 11 on, which strips the 11-character prefix the write path
                        ' adds. A DESCRIP shorter than 11 characters throws and reaches the outer
                        ' handler.
                        If Not Ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value) AndAlso Ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim <> "" Then
                            Caracteres = Ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, Ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11)

                            txttablabindingFHA.Text = New String(Caracteres)
                            ' Tag keeps the field name (CAMPO1) and Text the shown header
                            ' (HEADER1); the write path needs both.
                            txtnomCampoFHA.Tag = Ds.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomCampoFHA.Text = Ds.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                            ' These form fields are reused on save to rebuild the row and to
                            ' choose the server branch.
                            Servidor = Ds.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim
                            BaseDatos = Ds.Tables("TabEst").Rows(0).Item("BASEDATOS").Trim
                            Usuario = Ds.Tables("TabEst").Rows(0).Item("USUARIO").Trim
                            Password = Ds.Tables("TabEst").Rows(0).Item("PASSWORD").Trim
                            TipoBD = Ds.Tables("TabEst").Rows(0).Item("TIPOBD").Trim
                        Else
                            ' Book bindings carry the 8-character "Binding-" prefix, so
                            ' "Binding-Pedidos" yields "Pedidos". The book id looked up from
                            ' TABNOM goes into Tag, where the write path expects it.
                            CaracteresSTamaño = Ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, Ds.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8)
                            txttablabindingFHA.Text = New String(CaracteresSTamaño)
                            txttablabindingFHA.Tag = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBookId(Ds.Tables("TabEst").Rows(0).Item("TABNOM").ToString.Trim)
                            txtnomCampoFHA.Tag = Ds.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            txtnomCampoFHA.Text = Ds.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                        End If
                    End If
                End If


                txtdescripcionFHA.Text = Column.Descripcion.Trim
                txttabindexFHA.Text = Column.TabIndex
                ' FindString selects the first item starting with the stored text, or -1 (no
                ' selection) when none matches.
                cmbcampollaveFHA.SelectedIndex = cmbcampollaveFHA.FindString(Column.Es_Campo_Llave_BNG.Trim)
                cmbvisibleFHA.SelectedIndex = cmbvisibleFHA.FindString(Column.Oculto.Trim)
                FHAactulizaCheckaComboBox.SelectedIndex = FHAactulizaCheckaComboBox.FindString(Column.ActualizaCheca.Trim)
                cmbSoloLecturaFHA.SelectedIndex = cmbSoloLecturaFHA.FindString(Column.SoloLectura.Trim)
                cmbRelacionalFHA.SelectedIndex = Column.Relacional.Trim
                txtNombreFHA.Text = Column.Nombre
                txtDocumentacionFHA.Text = Column.Documentacion
                txtValidaEspFHA.Text = Column.ValidacionEspecial
                txtFuncionEspFHA.Text = Column.FuncionEspecial
                cboFuncionAutomFHA.SelectedIndex = cboFuncionAutomFHA.FindString(Column.FuncionAutomatica.Trim)
                ' True maps to index 1 and False to 0, mirrored when saving.
                cboHourType.SelectedIndex = IIf(Column.HourType, 1, 0)
                ' "HOY" in any case selects index 1, anything else index 0; saving writes back the
                ' combo's text, not this index.
                cboDefValueFHA.SelectedIndex = IIf(Column.DefValue.Trim.ToUpper = "HOY", 1, 0)
                ' EnvironmentVariable and Relacional are stored as item indexes, not item text.
                FHAEnvironmentVariableComboBoxEdit.SelectedIndex = Column.EnvironmentVariable
                txtFHAParametrosEntrada.Text = Column.FunctionInParameters
                txtFhaParametrosSalida.Text = Column.FunctionOutParameters

                ' The name stays editable only for a column without a name or without ID_Datos,
                ' and never when the form edits a view.
                If txtNombreFHA.Text.Trim = "" OrElse Column.ID_Datos = 0 Then
                    If Me.esVista_ Then
                        txtNombreFHA.Enabled = False
                    Else
                        txtNombreFHA.Enabled = True
                    End If
                Else
                    txtNombreFHA.Enabled = False
                End If

            Else
                ' An empty or "0" table box means no binding, and the Else branch copies Tag and
                ' header straight into Column.
                If txttablabindingFHA.Text <> "" And txttablabindingFHA.Text <> "0" Then
                    Dim DtsBD As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim DtsBD2 As New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim Ds2_ As New DataSet("Ds")
                    Dim appendData As Boolean = False
                    Dim TABNOM As String = ""

                    ' An empty Servidor means a binding to a book; otherwise it is an
                    ' external-server binding.
                    If Servidor = "" Then
                        'Verifica en los libros si el encabezado contiene el campo
                        If txttablabindingFHA.Tag IsNot Nothing AndAlso IsNumeric(txttablabindingFHA.Tag) AndAlso CInt(txttablabindingFHA.Tag) > 0 Then

                            Dim book As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book().GetBook(CInt(txttablabindingFHA.Tag))
                            ' "WHERE 1 > 2" returns no rows but still loads the header table's
                            ' columns, so the field can be searched by name.
                            DtsBD.SetDataAdapter_("SELECT * FROM " & book.HeaderTableName & " WHERE 1 > 2")
                            DtsBD.DataAdapter.Fill(Ds2_, "ENC")

                            ' If the field is not a header column, the book's detail table is used
                            ' instead.
                            For Each columnData As DataColumn In Ds2_.Tables("ENC").Columns
                                If columnData.ColumnName = txtnomCampoFHA.Tag Then
                                    appendData = True
                                    Exit For
                                End If
                            Next
                            If appendData Then
                                TABNOM = book.HeaderTableName
                            Else
                                TABNOM = book.DetailTableName
                            End If
                        End If

                        ' The filter matches the same five values the insert below writes, so
                        ' saving again finds the existing row instead of adding a duplicate.
                        ' Replace doubles single quotes so each value stays inside its SQL
                        ' literal.
                        DtsBD2.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(CStr(txttablabindingFHA.Tag), "'", "''") & "-" & Replace(CStr(txtnomCampoFHA.Tag), "'", "''") & "' AND DESCRIP = '" & _
                                               "Binding-" & Replace(txttablabindingFHA.Text, "'", "''") & "' AND TABNOM = '" & Replace(TABNOM, "'", "''") & "' AND CAMPO1 = '" & Replace(CStr(txtnomCampoFHA.Tag), "'", "''") & "' AND HEADER1 = '" & Replace(txtnomCampoFHA.Text, "'", "''") & "'")
                    Else
                        ' For server bindings, the typed table name is the table, and CLAVE and
                        ' CAMPO1 use the header text rather than a field name.
                        TABNOM = txttablabindingFHA.Text
                        DtsBD2.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = 'BV-" & Replace(txtnomCampoFHA.Text, "'", "''") & "' AND DESCRIP = '" & _
                                               "BookVirual-" & Replace(txttablabindingFHA.Text, "'", "''") & "' AND TABNOM = '" & Replace(TABNOM, "'", "''") & "' AND CAMPO1 = '" & Replace(txtnomCampoFHA.Text, "'", "''") & "' AND HEADER1 = '" & Replace(txtnomCampoFHA.Text, "'", "''") & "'")
                    End If

                    Try
                        ' The catalog row is looked up or inserted only when a table name was
                        ' resolved. Otherwise nothing is registered, and Tabla_BNG
                        ' keeps its previous value.
                            If TABNOM.Trim <> String.Empty Then
                                ' Zero rows from the lookup means the binding has not been
                                ' registered yet.
                                DtsBD2.DataAdapter.Fill(Ds2_, "TabEst")

                                If Ds2_.Tables("TabEst").Rows.Count = 0 Then
                                    If Servidor = "" Then
                                        Dim dr As DataRow
                                        dr = Ds2_.Tables("TabEst").NewRow

                                        ' CLAVE joins book id and field name, e.g. book 7 and
                                        ' field FECHA give "7-FECHA", matching the lookup filter.
                                        dr.Item("CLAVE") = txttablabindingFHA.Tag & "-" & txtnomCampoFHA.Tag
                                        dr.Item("DESCRIP") = "Binding-" & txttablabindingFHA.Text
                                        dr.Item("TABNOM") = TABNOM
                                        dr.Item("CAMPO1") = txtnomCampoFHA.Tag
                                        dr.Item("HEADER1") = txtnomCampoFHA.Text

                                        Ds2_.Tables("TabEst").Rows.Add(dr)
                                        DtsBD2.DataAdapter.Update(Ds2_.Tables("TabEst"))

                                        ' Clearing and refilling with the same lookup reads back
                                        ' the TAB_ID the database assigned to the new row; the
                                        ' loop keeps the last matching row.
                                        Ds2_.Tables("TabEst").Clear()
                                        DtsBD2.DataAdapter.Fill(Ds2_, "TabEst")

                                        For Each dr In Ds2_.Tables("TabEst").Rows
                                            Column.Tabla_BNG = dr.Item("TAB_ID")
                                            ' Book bindings store the field name from Tag, while
                                            ' the server branch below stores the header text.
                                            Column.Nombre_Campo_BNG = txtnomCampoFHA.Tag
                                        Next
                                    Else
                                        Dim dr As DataRow
                                        dr = Ds2_.Tables("TabEst").NewRow

                                        dr.Item("CLAVE") = "BV-" & txtnomCampoFHA.Text
                                        dr.Item("DESCRIP") = "BookVirual-" & txttablabindingFHA.Text
                                        dr.Item("TABNOM") = TABNOM
                                        dr.Item("CAMPO1") = txtnomCampoFHA.Text
                                        dr.Item("HEADER1") = txtnomCampoFHA.Text

                                        ' The server details loaded on read are written with the
                                        ' row, so a later read takes the server branch again.
                                        dr.Item("SERVIDOR") = Servidor
                                        dr.Item("BASEDATOS") = BaseDatos
                                        dr.Item("USUARIO") = Usuario
                                        dr.Item("PASSWORD") = Password
                                        dr.Item("TIPOBD") = TipoBD


                                        Ds2_.Tables("TabEst").Rows.Add(dr)
                                        DtsBD2.DataAdapter.Update(Ds2_.Tables("TabEst"))

                                        Ds2_.Tables("TabEst").Clear()
                                        DtsBD2.DataAdapter.Fill(Ds2_, "TabEst")

                                        For Each dr In Ds2_.Tables("TabEst").Rows
                                            Column.Tabla_BNG = dr.Item("TAB_ID")
                                            Column.Nombre_Campo_BNG = txtnomCampoFHA.Text
                                        Next
                                    End If
                                Else
                                    ' An existing row is reused; the first match supplies TAB_ID
                                    ' and the field name.
                                    Column.Tabla_BNG = Ds2_.Tables("TabEst").Rows(0).Item("TAB_ID")
                                    Column.Nombre_Campo_BNG = Ds2_.Tables("TabEst").Rows(0).Item("CAMPO1")
                                End If
                            End If
                    Catch Excep As Exception
                        ' After this message the remaining properties below are still copied into
                        ' Column.
                        MessageBox.Show("No es posible hacer la importación en este campo." & vbNewLine & _
                                        "La tabla regresa el siguiente mensaje: " & Excep.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try
                Else
                    ' Without a binding table, the Tag and header text are copied back unchanged.
                    Column.Tabla_BNG = txttablabindingFHA.Tag
                    Column.Nombre_Campo_BNG = txtnomCampoFHA.Text
                End If
                ' These copies run whatever the binding outcome was. Combos save their selected
                ' item's text so the read path's FindString can match it again.
                Column.Descripcion = txtdescripcionFHA.Text
                Column.TabIndex = txttabindexFHA.Text
                Column.Es_Campo_Llave_BNG = cmbcampollaveFHA.GetItemText(cmbcampollaveFHA.SelectedItem)
                Column.Oculto = cmbvisibleFHA.GetItemText(cmbvisibleFHA.SelectedItem)
                Column.ActualizaCheca = FHAactulizaCheckaComboBox.GetItemText(FHAactulizaCheckaComboBox.SelectedItem)
                Column.SoloLectura = cmbSoloLecturaFHA.GetItemText(cmbSoloLecturaFHA.SelectedItem)
                Column.Relacional = cmbRelacionalFHA.SelectedIndex
                Column.Nombre = txtNombreFHA.Text
                Column.Documentacion = txtDocumentacionFHA.Text.Trim
                Column.ValidacionEspecial = txtValidaEspFHA.Text.Trim
                Column.FuncionEspecial = txtFuncionEspFHA.Text.Trim
                Column.FuncionAutomatica = cboFuncionAutomFHA.GetItemText(cboFuncionAutomFHA.SelectedItem)
                ' Index 0 saves False and any other index saves True.
                Column.HourType = IIf(cboHourType.SelectedIndex = 0, False, True)
                Column.DefValue = cboDefValueFHA.Text
                Column.EnvironmentVariable = FHAEnvironmentVariableComboBoxEdit.SelectedIndex
                Column.FunctionInParameters = txtFHAParametrosEntrada.Text
                Column.FunctionOutParameters = txtFhaParametrosSalida.Text

                ' Only Oculto equal to "Si", ignoring case, hides the column; any other value
                ' shows it.
                If String.Compare(Column.Oculto, "Si", True) = 0 Then
                    Column.OcultaColumna()
                Else
                    Column.MuestraColumna()
                End If
            End If

        Catch ex As Exception
            ' TargetSite names the method that threw, which can be a called method rather than
            ' this one.
            MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
End Namespace
