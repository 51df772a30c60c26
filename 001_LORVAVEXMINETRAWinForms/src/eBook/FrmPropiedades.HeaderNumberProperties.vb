' Moves the properties of a numeric field control between the object Ctrl and the editors of this
' properties form, in one direction per call. Reading fills the editors from Ctrl. For a bound
' field, it also reads the field's dbTAB_EST row to recover the bound table text and column, and,
' for an external source, the connection fields Servidor, BaseDatos, Usuario, Password and TipoBD.
' Writing finds or inserts the matching dbTAB_EST row and stores its TAB_ID in Ctrl.Tabla_BNG,
' then copies the other editors back into Ctrl. Those connection fields are shared state: a read
' that loads them decides which kind of binding row a later write looks for.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook
Partial Public Class FrmPropiedades

#Region " Variables "
#End Region


#Region " Procedimientos Privados "

   ''' <summary>
   ''' Leer = True copies Ctrl into the editors; False copies the editors into Ctrl. Any exception
   ''' outside the inner binding block stops the method at that point and is reported by the outer
   ''' handler, so everything after the failing line keeps its old value.
   ''' </summary>
   Private Sub PropiedadesNumero(ByVal Leer As Boolean)
      Try
         If Leer Then ' -----------------  Leer de la clase
            ' A Tabla_BNG of 0 means no binding row, and the binding editors are left as they are.
            If Ctrl.Tabla_BNG <> 0 Then
               Dim daEsquema As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
               Dim dsEsquema As New DataSet("Ds")
               daEsquema.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Ctrl.Tabla_BNG)
               daEsquema.DataAdapter.Fill(dsEsquema, "TabEst")

               If dsEsquema.Tables("TabEst").Rows.Count > 0 Then
                  ' A non-empty SERVIDOR marks a row written by the external-source branch of the
                  ' write path; an empty or null one marks a row bound to a local book.
                  If Not dsEsquema.Tables("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value) AndAlso dsEsquema.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim <> "" Then
                     ' DESCRIP is stored as "BookVirual-" plus the table text, an 11-character
                     ' prefix, so skipping 11 characters recovers the text: "BookVirual-Ventas"
                     ' gives "Ventas". A DESCRIP shorter than 11 characters makes ToCharArray
                     ' throw, which the outer handler reports.
                     Dim chrTemp() As Char = CType(dsEsquema.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, dsEsquema.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11), Char())
                     Me.txttablabindingNUM.Text = New String(chrTemp)
                     Me.txtnomcampoNUM.Tag = dsEsquema.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                     Me.txtnomcampoNUM.Text = dsEsquema.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                     ' These fields outlive this call; Servidor in particular picks the branch the
                     ' write path takes, and nothing in this method clears them.
                     Servidor = dsEsquema.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim
                     BaseDatos = dsEsquema.Tables("TabEst").Rows(0).Item("BASEDATOS").Trim
                     Usuario = dsEsquema.Tables("TabEst").Rows(0).Item("USUARIO").Trim
                     Password = dsEsquema.Tables("TabEst").Rows(0).Item("PASSWORD").Trim
                     TipoBD = dsEsquema.Tables("TabEst").Rows(0).Item("TIPOBD").Trim
                  Else
                     ' Here DESCRIP is "Binding-" plus the text, 8 characters, so
                     ' "Binding-Pedidos" yields "Pedidos".
                     Dim chrTemp() As Char = CType(dsEsquema.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, dsEsquema.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8), Char())
                     Me.txttablabindingNUM.Text = New String(chrTemp)
                     ' The Tag keeps the book id looked up from the stored table name; the write
                     ' path needs a positive numeric Tag to find the book's tables.
                     Me.txttablabindingNUM.Tag = New BusinessLayer.CLS_Book().GetBookId(dsEsquema.Tables("TabEst").Rows(0).Item("TABNOM").ToString.Trim)
                     Me.txtnomcampoNUM.Tag = dsEsquema.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                     Me.txtnomcampoNUM.Text = dsEsquema.Tables("TabEst").Rows(0).Item("HEADER1").Trim
                  End If
               End If
            End If

            Dim ctlStatic As New BusinessLayer.CLS_HELP
            If Ctrl.Configuracion <> 0 Then
               Dim helpStatic As EntityObjects.CLS_TabEstInfo = ctlStatic.GetHelp(Ctrl.Configuracion)
               ' An Id of 0 or less means no help entry was found, and the editor keeps its
               ' current text and Tag.
               If helpStatic.Id > 0 Then
                  Me.txtAyudaNum.Text = helpStatic.Description
                  Me.txtAyudaNum.Tag = helpStatic.Id
               End If
            End If

            If Not Ctrl.LinkToBook = 0 Then
               Dim helpStatic As EntityObjects.CLS_TabEstInfo = ctlStatic.GetHelp(Ctrl.LinkToBook)
               If helpStatic.Id > 0 Then
                  Me.NUMLinkToBookButtonEdit.Text = helpStatic.Description
                  Me.NUMLinkToBookButtonEdit.Tag = helpStatic.Id
               End If
            End If

            If Ctrl.LinkaVista <> 0 Then
               Dim dtVista As New DataTable

               ' daConfig is a data access field of the form; the view link is the document key in
               ' dbCONF_DOC.
               daConfig.SetDataAdapter_("SELECT * FROM dbCONF_DOC WHERE CVE_DOC = " & Ctrl.LinkaVista)
               daConfig.DataAdapter.Fill(dtVista)
               If dtVista.Rows.Count > 0 Then
                  If Not IsDBNull(dtVista.Rows(0).Item("DESC_DOC")) Then
                     Me.NUMLinkToViewButtonEdit.Text = Trim(CType(dtVista.Rows(0).Item("DESC_DOC"), String))
                  End If
                  ' The Tag is set even when DESC_DOC is null, so the link is still written back
                  ' although no description is shown.
                  Me.NUMLinkToViewButtonEdit.Tag = Ctrl.LinkaVista
               End If
            End If

            Me.NUMDescriptionTextEdit.Text = Ctrl.Descripcion.Trim
            ' Obligatorio, Duplicado, esCampoBase and Relacional hold index numbers as text; a
            ' non-numeric value makes CType throw, and the editors after it are not filled.
            Me.NUMMandatoryComboBoxEdit.SelectedIndex = CType(Ctrl.Obligatorio.Trim, Integer)
            Me.NUMUseColorComboBoxEdit.SelectedIndex = If(Ctrl.UseColor, 1, 0)
            Me.cmbUnicoNUM.SelectedIndex = CType(Ctrl.Duplicado.Trim, Integer)
            Me.NUMSearchFieldComboBoxEdit.SelectedIndex = CType(Ctrl.esCampoBase.Trim, Integer)
            Me.NUMTabIndexSpinEdit.Text = CType(Ctrl.TabIndex, String)
            Me.NUMWidthTextEdit.Text = CType(Ctrl.Width, String)
            Me.cmbcampollaveNUM.SelectedIndex = Me.cmbcampollaveNUM.FindString(Ctrl.Es_Campo_Llave_BNG.Trim)
            ' Hide and read-only map "Si" (case-insensitive) to index 1, but the checka editor on
            ' the next line maps "Si" to index 0, so its list order is the reverse.
            Me.NUMHideComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.Oculto.Trim, "Si", True) = 0, 1, 0)
            Me.NUMactualizcheckaComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.ActualizaChecka.Trim, "Si", True) = 0, 0, 1)
            Me.NUMReadOnlyComboBoxEdit.SelectedIndex = IIf(String.Compare(Ctrl.SoloLectura.Trim, "Si", True) = 0, 1, 0)
            ' Selected by value rather than by text, and written back from SelectedValue.
            Me.cmbcampopadreNUM.SelectedValue = Ctrl.Campo_Padre
            Me.txtcampofiltroNUM.Text = Ctrl.Campo_Filtro.Trim
            Me.NUMValidationButtonEdit.Text = Ctrl.Validacion.Trim
            Me.txtformula.Text = Ctrl.Formula.Trim
            Me.txtordencalculo.Text = Ctrl.OrdenCalculo
            Me.cmbRelacionalNUM.SelectedIndex = CType(Ctrl.Relacional.Trim, Integer)
            Me.NUMFieldNameTextEdit.Text = Ctrl.Nombre
            Me.NUMDocumentationMemoEdit.Text = Ctrl.Documentacion
            Me.txtValidaEspNUM.Text = Ctrl.ValidacionEspecial
            Me.txtFuncionEspNUM.Text = Ctrl.FuncionEspecial

            ' FindString returns -1 when no item starts with the stored text, which leaves nothing
            ' selected.
            Me.cboFuncionAutomNUM.SelectedIndex = Me.cboFuncionAutomNUM.FindString(Ctrl.FuncionAutomatica.Trim)
            Me.NUMDefaultValueTextEdit.Text = Ctrl.DefValue.ToString.Trim
            Me.NumEnvironmentVariableComboBoxEdit.SelectedIndex = CType(Ctrl.EnvironmentVariable, Integer)
            Me.NUMDisplayFormatButtonEdit.Text = Ctrl.DisplayFormat
            Me.txtNUMParametrosEntrada.Text = Ctrl.FunctionInParameters
            Me.txtNUMParametrosSalida.Text = Ctrl.FunctionOutParameters

            ' The field name can be edited only when it is still empty or the field has no data id
            ' yet, and never while the form edits a view.
            If (Me.NUMFieldNameTextEdit.Text.Trim = "" OrElse Ctrl.ID_Datos = 0) AndAlso Not esVista_ Then
               Me.NUMFieldNameTextEdit.Enabled = True
            Else
               Me.NUMFieldNameTextEdit.Enabled = False
            End If

         Else  ' -----------------  Escribir en la clase

            ' An empty or "0" table text means no binding; the Else at the end of this block then
            ' copies the editors' Tag and text directly.
            If Me.txttablabindingNUM.Text <> "" And Me.txttablabindingNUM.Text <> "0" Then

               Dim daGet As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
               Dim daUpd As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
               Dim dsData As New DataSet("Ds")
               Dim esEncabezado As Boolean = False
               Dim cTabla As String = ""

               ' An empty Servidor means a local book whose tables are looked up; otherwise the
               ' field is bound to the external source and the table text itself is the table
               ' name.
               If Servidor = "" Then

                  ' Without a positive numeric book id, cTabla stays empty, and no binding row is
                  ' looked up or created.
                  If Not Me.txttablabindingNUM.Tag Is Nothing AndAlso IsNumeric(Me.txttablabindingNUM.Tag) AndAlso CType(Me.txttablabindingNUM.Tag, Integer) > 0 Then

                     Dim ctlBook As New BusinessLayer.CLS_Book()
                     Dim bookData As EntityObjects.CLS_BookInfo = ctlBook.GetBook(CType(Me.txttablabindingNUM.Tag, Integer))

                     If bookData.HeaderTableName <> String.Empty Then
                        'Buscar la tabla en el esquema del libro
                        daGet.SetDataAdapter_("SELECT * FROM " & bookData.HeaderTableName & " WHERE 1 > 2 ")
                        ' "WHERE 1 > 2" returns no rows, so the fill brings only the header
                        ' table's columns, which is all the column check needs.
                        daGet.DataAdapter.Fill(dsData, "ENC")
                        For Each column As System.Data.DataColumn In dsData.Tables("ENC").Columns
                           ' A column not found in the header table is taken to belong to the
                           ' detail table.
                           If column.ColumnName = Me.txtnomcampoNUM.Tag Then
                              esEncabezado = True
                              Exit For
                           End If
                        Next

                        If esEncabezado Then
                           cTabla = bookData.HeaderTableName
                        Else
                           cTabla = bookData.DetailTableName
                        End If

                     End If


                  End If

                  ' The lookup matches every column a new row would be given, so a row differing
                  ' in any of them is not reused and a new one is inserted; single quotes are
                  ' doubled for the SQL literals.
                  daUpd.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(CStr(Me.txttablabindingNUM.Tag), "'", "''") & "-" & Replace(CStr(Me.txtnomcampoNUM.Tag), "'", "''") & "' AND DESCRIP = '" & "Binding-" & Replace(Me.txttablabindingNUM.Text, "'", "''") & "' AND TABNOM = '" & Replace(cTabla, "'", "''") & "' AND CAMPO1 = '" & Replace(CStr(Me.txtnomcampoNUM.Tag), "'", "''") & "' AND HEADER1 = '" & Replace(Me.txtnomcampoNUM.Text, "'", "''") & "'")
               Else
                  cTabla = Me.txttablabindingNUM.Text
                  ' The external-source key is "BV-" plus the field name, and CAMPO1 and HEADER1
                  ' both hold that same name.
                  daUpd.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & "BV-" & Replace(Me.txtnomcampoNUM.Text, "'", "''") & "' AND DESCRIP = '" & "BookVirual-" & Replace(Me.txttablabindingNUM.Text, "'", "''") & "' AND TABNOM = '" & Replace(cTabla, "'", "''") & "' AND CAMPO1 = '" & Replace(Me.txtnomcampoNUM.Text, "'", "''") & "' AND HEADER1 = '" & Replace(Me.txtnomcampoNUM.Text, "'", "''") & "'")
               End If

               Try
                  ' A new binding is recorded only when a table was resolved for the field.
                  ' Otherwise Tabla_BNG and Nombre_Campo_BNG keep their previous
                  ' values.
                  If cTabla.Trim <> String.Empty Then
                     ' dsData already holds the "ENC" schema table; binding rows go into a
                     ' separate "TabEst" table of the same set.
                     daUpd.DataAdapter.Fill(dsData, "TabEst")

                     If dsData.Tables("TabEst").Rows.Count = 0 Then
                        If Servidor = "" Then
                           Dim dr As DataRow = dsData.Tables("TabEst").NewRow()
                           dr("CLAVE") = Me.txttablabindingNUM.Tag & "-" & Me.txtnomcampoNUM.Tag
                           dr("DESCRIP") = "Binding-" & Me.txttablabindingNUM.Text
                           dr("TABNOM") = cTabla
                           dr("CAMPO1") = Me.txtnomcampoNUM.Tag
                           dr("HEADER1") = Me.txtnomcampoNUM.Text
                           dsData.Tables("TabEst").Rows.Add(dr)
                           ' After the insert, the table is cleared and filled again with the same
                           ' query so the row comes back with the TAB_ID the database assigned; if
                           ' several rows match, the last one read wins.
                           daUpd.DataAdapter.Update(dsData.Tables("TabEst"))
                           dsData.Tables("TabEst").Clear()
                           daUpd.DataAdapter.Fill(dsData, "TabEst")
                           For Each dr In dsData.Tables("TabEst").Rows
                              Ctrl.Tabla_BNG = dr("TAB_ID")
                              Ctrl.Nombre_Campo_BNG = Me.txtnomcampoNUM.Tag
                           Next
                        Else
                           Dim dr As DataRow = dsData.Tables("TabEst").NewRow()
                           dr("CLAVE") = "BV-" & Me.txtnomcampoNUM.Text
                           dr("DESCRIP") = "BookVirual-" & Me.txttablabindingNUM.Text
                           dr("TABNOM") = cTabla
                           dr("CAMPO1") = Me.txtnomcampoNUM.Text
                           dr("HEADER1") = Me.txtnomcampoNUM.Text
                           dr("SERVIDOR") = Servidor
                           dr("BASEDATOS") = BaseDatos
                           dr("USUARIO") = Usuario
                           dr("PASSWORD") = Password
                           dr("TIPOBD") = TipoBD
                           dsData.Tables("TabEst").Rows.Add(dr)
                           daUpd.DataAdapter.Update(dsData.Tables("TabEst"))
                           dsData.Tables("TabEst").Clear()
                           daUpd.DataAdapter.Fill(dsData, "TabEst")
                           For Each dr In dsData.Tables("TabEst").Rows
                              Ctrl.Tabla_BNG = dr("TAB_ID")
                              Ctrl.Nombre_Campo_BNG = Me.txtnomcampoNUM.Text
                           Next
                        End If
                     Else
                        ' An existing row is reused, taking its TAB_ID and stored column name.
                        Ctrl.Tabla_BNG = dsData.Tables("TabEst").Rows(0).Item("TAB_ID")
                        Ctrl.Nombre_Campo_BNG = dsData.Tables("TabEst").Rows(0).Item("CAMPO1")
                     End If
                  End If
               Catch ex As Exception
                  ' The error is shown and the method goes on, so the remaining properties are
                  ' still written while the binding keeps its previous values.
                  MessageBox.Show("No es posible hacer la importación en este campo." & vbCrLf & "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
               End Try
            Else
               ' With no table text, the Tag is copied without any check.
               Ctrl.Tabla_BNG = Me.txttablabindingNUM.Tag
               Ctrl.Nombre_Campo_BNG = Me.txtnomcampoNUM.Text
            End If

            ' RecorreCamposBase runs only when the search-field choice changed; esCampoBase itself
            ' is not assigned anywhere in this method.
            If Trim(Ctrl.esCampoBase) <> Me.NUMSearchFieldComboBoxEdit.Text Then
               RecorreCamposBase(Me.NUMSearchFieldComboBoxEdit.Text, Ctrl, Me.NUMSearchFieldComboBoxEdit.Text)
            End If
            Ctrl.Descripcion = Me.NUMDescriptionTextEdit.Text
            Ctrl.Obligatorio = CType(Me.NUMMandatoryComboBoxEdit.SelectedIndex, String)
            Ctrl.LinkToBook = Me.NUMLinkToBookButtonEdit.Tag
            Ctrl.UseColor = Me.NUMUseColorComboBoxEdit.SelectedIndex
            ' A missing or non-numeric help Tag leaves Configuracion unchanged, unlike LinkToBook
            ' and LinkaVista, which take their Tag as it is.
            If Not txtAyudaNum.Tag Is Nothing AndAlso IsNumeric(txtAyudaNum.Tag) Then
               Ctrl.Configuracion = CType(txtAyudaNum.Tag, Integer)
            End If
            Ctrl.Duplicado = CType(Me.cmbUnicoNUM.SelectedIndex, String)
            ' Non-numeric tab index or width text makes CType throw, and every later assignment is
            ' skipped.
            Ctrl.TabIndex = CType(Me.NUMTabIndexSpinEdit.Text, Integer)
            Ctrl.Width = CType(Me.NUMWidthTextEdit.Text, Integer)
            Ctrl.Es_Campo_Llave_BNG = Me.cmbcampollaveNUM.GetItemText(Me.cmbcampollaveNUM.SelectedItem)
            Ctrl.Oculto = Me.NUMHideComboBoxEdit.Text
            Ctrl.ActualizaChecka = Me.NUMactualizcheckaComboBoxEdit.Text
            Ctrl.SoloLectura = Me.NUMReadOnlyComboBoxEdit.Text
            Ctrl.Campo_Padre = CType(Me.cmbcampopadreNUM.SelectedValue, String)
            Ctrl.Campo_Filtro = Me.txtcampofiltroNUM.Text
            Ctrl.Validacion = Me.NUMValidationButtonEdit.Text
            Ctrl.Formula = Me.txtformula.Text
            ' A non-numeric calculation order is stored as 0.
            Ctrl.OrdenCalculo = IIf(IsNumeric(Me.txtordencalculo.Text.Trim), Me.txtordencalculo.Text.Trim, 0)
            Ctrl.Relacional = CType(Me.cmbRelacionalNUM.SelectedIndex, String)
            Ctrl.Nombre = Me.NUMFieldNameTextEdit.Text
            Ctrl.Documentacion = Me.NUMDocumentationMemoEdit.Text.Trim
            Ctrl.ValidacionEspecial = Me.txtValidaEspNUM.Text.Trim
            Ctrl.FuncionEspecial = Me.txtFuncionEspNUM.Text.Trim
            Ctrl.FuncionAutomatica = Me.cboFuncionAutomNUM.GetItemText(Me.cboFuncionAutomNUM.SelectedItem)
            Ctrl.LinkaVista = Me.NUMLinkToViewButtonEdit.Tag
            Ctrl.DefValue = Me.NUMDefaultValueTextEdit.Text.Trim
            ' The combo's index is cast straight to the eVariable enumeration, so the list order
            ' must match the enumeration's values.
            Ctrl.EnvironmentVariable = CType(Me.NumEnvironmentVariableComboBoxEdit.SelectedIndex, CoreFoundation.Common.EntityObjects.CLS_EnvironmentVariables.eVariable)
            Ctrl.DisplayFormat = Me.NUMDisplayFormatButtonEdit.Text

            Ctrl.FunctionInParameters = Me.txtNUMParametrosEntrada.Text
            Ctrl.FunctionOutParameters = Me.txtNUMParametrosSalida.Text

            ' Visibility is applied last, from the Oculto value just written, matched
            ' case-insensitively against "Si".
            If String.Compare(Ctrl.Oculto, "Si", True) = 0 Then
               Ctrl.OcultaControl()
            Else
               Ctrl.MuestraControl()
            End If

         End If
      Catch ex As Exception
         ' TargetSite names the method where the exception was raised, which may be a called
         ' method rather than this one.
         MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      End Try
   End Sub

#End Region

End Class
End Namespace
