' Moves a yes/no column's settings between the form's SINO controls and Column, and validates and
' saves the edited field when the accept button is pressed. PropiedadesSINO2(True) fills the
' controls, including the import link looked up in dbTAB_EST. PropiedadesSINO2(False) writes the
' controls back, first finding or inserting the dbTAB_EST row that records that link. The form
' fields Servidor, BaseDatos, Usuario, Password and TipoBD are filled by the read path when the
' linked row names a server, and they decide which kind of link the write path stores.
' btnaceptar_Click chooses the save routine by field type after three name checks. Two key filters
' accept a typed character by returning its code or reject it by returning 0.
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.EVRERA.TranslatorData
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook
Partial Public Class FrmPropiedades


#Region "Campos para settign de tabla y campo de book virtual (cuando es de otra base de Datos)"

#End Region

#Region "Eventos Comunes"


    ''' <summary>
    ''' Leer = True copies Column into the SINO controls. False validates nothing and writes the
    ''' controls back to Column, creating or reusing a dbTAB_EST row for the import link first when
    ''' SINOImportationBookTextEdit holds a value.
    ''' </summary>
    Private Sub PropiedadesSINO2(ByVal Leer As Boolean)
        ' One Try covers both directions, and the outer Catch only displays the error, so the
        ' caller never learns that the read or save failed.
        Try
            If Leer = True Then
                ' Only a column that already has an import link is looked up; Tabla_BNG holds the
                ' TAB_ID of that link's dbTAB_EST row.
                If Column.Tabla_BNG <> Nothing Then
                    Dim Cls_BD As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim tabEst As New DataSet("Ds")
                    Cls_BD.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Column.Tabla_BNG)
                    Cls_BD.DataAdapter.Fill(tabEst, "TabEst")
                    ' Rows.Count is used as a Boolean, so any nonzero count is true and only the
                    ' first row is read; with no row the link controls keep whatever they held.
                    If tabEst.Tables("TabEst").Rows.Count Then
                        ' A non-null, non-blank SERVIDOR marks a link to a table in another
                        ' database; a null or blank one marks a link to a book in this system.
                        If Not tabEst.Tables("TabEst").Rows(0)("SERVIDOR").Equals(DBNull.Value) AndAlso tabEst.Tables("TabEst").Rows(0)("SERVIDOR").Trim <> "" Then


                            ' For an external link DESCRIP is written as "BookVirual-" plus the
                            ' table name, an 11-character prefix, so "BookVirual-Clientes" yields
                            ' "Clientes". A trimmed DESCRIP shorter than 11 characters makes
                            ' ToCharArray throw, and the outer Catch reports it.
                            Dim strTipoCARACTER() As Char = tabEst.Tables("TabEst").Rows(0)("DESCRIP").Trim.ToCharArray(11, tabEst.Tables("TabEst").Rows(0)("DESCRIP").Trim.Length - 11)
                            SINOImportationBookTextEdit.Text = New String(strTipoCARACTER)

                            ' Tag keeps the column name from CAMPO1 and Text the caption from
                            ' HEADER1; the write path reads the two separately.
                            SINOImportationFieldNameTextEdit.Tag = tabEst.Tables("TabEst").Rows(0)("CAMPO1").Trim
                            SINOImportationFieldNameTextEdit.Text = tabEst.Tables("TabEst").Rows(0)("HEADER1").Trim

                            ' Keeping the external connection in form fields makes a later
                            ' PropiedadesSINO2(False) take the external branch and copy these same
                            ' values into any new dbTAB_EST row.
                            Servidor = tabEst.Tables("TabEst").Rows(0)("SERVIDOR").Trim
                            BaseDatos = tabEst.Tables("TabEst").Rows(0)("BASEDATOS").Trim
                            Usuario = tabEst.Tables("TabEst").Rows(0)("USUARIO").Trim
                            Password = tabEst.Tables("TabEst").Rows(0)("PASSWORD").Trim
                            TipoBD = tabEst.Tables("TabEst").Rows(0)("TIPOBD").Trim

                        Else
                            ' Internal links store DESCRIP as "Binding-" plus the book name, an
                            ' 8-character prefix, so "Binding-Ventas" gives "Ventas".
                            Dim strTipoCARACTER() As Char = tabEst.Tables("TabEst").Rows(0)("DESCRIP").Trim.ToCharArray(8, tabEst.Tables("TabEst").Rows(0)("DESCRIP").Trim.Length - 8)
                            SINOImportationBookTextEdit.Text = New String(strTipoCARACTER)
                            ' The book id is resolved from TABNOM and kept in the Tag, which the
                            ' write path requires to be numeric and greater than zero before it
                            ' builds a link.
                            SINOImportationBookTextEdit.Tag = New CLS_Book().GetBookId(tabEst.Tables("TabEst").Rows(0)("TABNOM").ToString().Trim)
                            SINOImportationFieldNameTextEdit.Tag = tabEst.Tables("TabEst").Rows(0)("CAMPO1").Trim
                            SINOImportationFieldNameTextEdit.Text = tabEst.Tables("TabEst").Rows(0)("HEADER1").Trim


                        End If
                    End If
                End If
                ' The column's own properties are copied whether or not a link exists.
                txtDescripcionSINO.Text = Column.Descripcion.Trim
                SINOTabIndexSpinEdit.Text = Column.TabIndex
                SINOIsKeyFieldComboBoxEdit.Text = Column.Es_Campo_Llave_BNG
                SINOHideComboBoxEdit.Text = Column.Oculto
                SINOactualizaCheckaComboBoxEdit.Text = Column.ActualizaCheca 'Campos de checa
                SINOReadOnlyComboBoxEdit.Text = Column.SoloLectura
                SINOFieldNameTextEdit.Text = Column.Nombre
                SINODocumentationMemoEdit.Text = Column.Documentacion
                SINOSpecialValidationTextEdit.Text = Column.ValidacionEspecial
                SINOSpecialFunctionTextEdit.Text = Column.FuncionEspecial
                SINOIsAutomaticComboBoxEdit.Text = Column.FuncionAutomatica.Trim
                ' Only "True" or "1", compared ignoring case, check the box; anything else leaves
                ' it cleared. The write path stores Checked.ToString, "True" or "False", which
                ' this test reads back.
                SINODefaultValueCheckEdit.Checked = String.Compare(Column.DefValue, "True", True) = 0 OrElse String.Compare(Column.DefValue, "1", True) = 0
                SINOInParameterTextEdit.Text = Column.FunctionInParameters
                SINOOutParametersTextEdit.Text = Column.FunctionOutParameters
                ' The field name is locked for a view, or when the column has both a non-blank
                ' name and a nonzero ID_Datos; name "Activo" with ID_Datos 5 is locked, while the
                ' same name with ID_Datos 0 stays editable.
                If Not (SINOFieldNameTextEdit.Text.Trim = "" OrElse Column.ID_Datos = 0) OrElse esVista_ Then
                    SINOFieldNameTextEdit.Enabled = False
                Else

                    SINOFieldNameTextEdit.Enabled = True
                End If

            Else
                ' A blank book name or "0" means no import link, so the Else branch below stores
                ' the Tag and field text without touching dbTAB_EST.
                If SINOImportationBookTextEdit.Text <> "" And SINOImportationBookTextEdit.Text <> "0" Then

                    ' Each name declared with As New gets its own CLS_DATA instance: clsBD reads
                    ' the book's schema and ClsUpdateTabla reads and writes dbTAB_EST.
                    Dim clsBD, ClsUpdateTabla As New CLS_DATA(CONFIG.SystemConnectionString)
                    Dim dsTablaEst As New DataSet("Ds")
                    Dim headList As Boolean = False

                    Dim TablaEstNombre As String = ""

                    ' An empty Servidor means the link targets a book in this system; otherwise
                    ' the connection loaded by the read path makes it an external link.
                    If Servidor = "" Then
                        'Si no es de otraDB, buscamos el nombre de la tabla relacionat e 
                        If SINOImportationBookTextEdit.Tag IsNot Nothing AndAlso IsNumeric(SINOImportationBookTextEdit.Tag) AndAlso CInt(SINOImportationBookTextEdit.Tag) > 0 Then
                            Dim Clase As New CLS_Book
                            Dim TipoLibro As CLS_BookInfo = Clase.GetBook(SINOImportationBookTextEdit.Tag)


                            ' The condition 1 > 2 is never true, so Fill returns no rows yet still
                            ' builds the columns, giving the header table's schema without reading
                            ' its data.
                            clsBD.SetDataAdapter_("SELECT * FROM " & TipoLibro.HeaderTableName & " WHERE 1 > 2")
                            clsBD.DataAdapter.Fill(dsTablaEst, "ENC")

                            'Buscar en la tabla Header, si campo Existe
                            For Each col As DataColumn In dsTablaEst.Tables("ENC").Columns
                                ' The match is exact and case-sensitive against the column name
                                ' kept in the Tag.
                                If col.ColumnName = SINOImportationFieldNameTextEdit.Tag Then
                                    headList = True
                                    Exit For
                                End If
                            Next
                            ' A field not found among the header columns is taken to belong to the
                            ' detail table.
                            If headList = True Then
                                TablaEstNombre = TipoLibro.HeaderTableName
                            Else
                                TablaEstNombre = TipoLibro.DetailTableName
                            End If
                        End If

                        ' The lookup filters on every column the insert below writes, so an
                        ' identical link is reused instead of being added twice; TextoSQL doubles
                        ' quotes in each value placed inside a literal.
                        ClsUpdateTabla.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & TextoSQL(SINOImportationBookTextEdit.Tag) & "-" & TextoSQL(SINOImportationFieldNameTextEdit.Tag) & "' AND DESCRIP = '" & "Binding-" & TextoSQL(SINOImportationBookTextEdit.Text) & "' AND TABNOM = '" & TextoSQL(TablaEstNombre) & "' AND CAMPO1 = '" & TextoSQL(SINOImportationFieldNameTextEdit.Tag) & "' AND HEADER1 = '" & TextoSQL(SINOImportationFieldNameTextEdit.Text) & "'")
                    Else

                        ' For an external source the book text is itself the external table name,
                        ' and the key is "BV-" plus the field name.
                        TablaEstNombre = SINOImportationBookTextEdit.Text
                        ClsUpdateTabla.SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & "BV-" & TextoSQL(SINOImportationFieldNameTextEdit.Text) & "' AND DESCRIP = '" & "BookVirual-" & TextoSQL(SINOImportationBookTextEdit.Text) & "' AND TABNOM = '" & TextoSQL(TablaEstNombre) & "' AND CAMPO1 = '" & TextoSQL(SINOImportationFieldNameTextEdit.Text) & "' AND HEADER1 = '" & TextoSQL(SINOImportationFieldNameTextEdit.Text) & "'")

                    End If

                    Try
                        ' Errors from here on only show a warning, after which the column's plain
                        ' properties are still written.
                        If Not TablaEstNombre.Trim = String.Empty Then
                            ClsUpdateTabla.DataAdapter.Fill(dsTablaEst, "TabEst")
                            ' No matching link exists yet, so one is inserted with the same values
                            ' the lookup filtered on.
                            If dsTablaEst.Tables("TabEst").Rows.Count = 0 Then

                                'nuenasparteaqui para grabar
                                If Servidor = "" Then
                                    Dim drTabla As DataRow = dsTablaEst.Tables("TabEst").NewRow
                                    drTabla("CLAVE") = SINOImportationBookTextEdit.Tag & "-" & SINOImportationFieldNameTextEdit.Tag
                                    drTabla("DESCRIP") = "Binding-" & SINOImportationBookTextEdit.Text
                                    drTabla("TABNOM") = TablaEstNombre
                                    drTabla("CAMPO1") = SINOImportationFieldNameTextEdit.Tag
                                    drTabla("HEADER1") = SINOImportationFieldNameTextEdit.Text

                                    dsTablaEst.Tables("TabEst").Rows.Add(drTabla)
                                    ClsUpdateTabla.DataAdapter.Update(dsTablaEst.Tables("TabEst"))

                                    ' Clearing and refilling with the same SELECT reads back the
                                    ' TAB_ID the database assigned; if several rows match, the
                                    ' last row read sets Tabla_BNG.
                                    dsTablaEst.Tables("TabEst").Clear()
                                    ClsUpdateTabla.DataAdapter.Fill(dsTablaEst, "TabEst")
                                    For Each drTabla In dsTablaEst.Tables("TabEst").Rows
                                        Column.Tabla_BNG = drTabla("TAB_ID")
                                        ' Internal links bind by the column name from the Tag, the
                                        ' same value written to CAMPO1.
                                        Column.Nombre_Campo_BNG = SINOImportationFieldNameTextEdit.Tag

                                    Next
                                Else
                                    Dim drTabla As DataRow = dsTablaEst.Tables("TabEst").NewRow
                                    drTabla("CLAVE") = "BV-" & SINOImportationFieldNameTextEdit.Text
                                    drTabla("DESCRIP") = "BookVirual-" & SINOImportationBookTextEdit.Text
                                    drTabla("TABNOM") = TablaEstNombre
                                    drTabla("CAMPO1") = SINOImportationFieldNameTextEdit.Text
                                    drTabla("HEADER1") = SINOImportationFieldNameTextEdit.Text


                                    'setear los valores de db externa
                                    drTabla("SERVIDOR") = Servidor
                                    ' The connection settings go into the row so the read path can
                                    ' restore them into the form fields.
                                    drTabla("BASEDATOS") = BaseDatos
                                    drTabla("USUARIO") = Usuario
                                    drTabla("PASSWORD") = Password
                                    drTabla("TIPOBD") = TipoBD
                                    dsTablaEst.Tables("TabEst").Rows.Add(drTabla)
                                    ClsUpdateTabla.DataAdapter.Update(dsTablaEst.Tables("TabEst"))

                                    dsTablaEst.Tables("TabEst").Clear()
                                    ClsUpdateTabla.DataAdapter.Fill(dsTablaEst, "TabEst")
                                    For Each drTabla In dsTablaEst.Tables("TabEst").Rows
                                        Column.Tabla_BNG = drTabla("TAB_ID")
                                        ' External links bind by the field text, the same value
                                        ' written to CAMPO1.
                                        Column.Nombre_Campo_BNG = SINOImportationFieldNameTextEdit.Text

                                    Next

                                End If



                            Else
                                ' An existing link is reused by pointing the column at the first
                                ' matching row and its CAMPO1.
                                Column.Tabla_BNG = dsTablaEst.Tables("TabEst").Rows(0)("TAB_ID")
                                Column.Nombre_Campo_BNG = dsTablaEst.Tables("TabEst").Rows(0)("CAMPO1")
                            End If
                        End If

                    Catch ex As Exception
                        MessageBox.Show("No es posible hacer la importación en este campo." & vbNewLine & "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    End Try
                Else
                    ' With no book selected, the Tag is assigned as it stands, and the field text
                    ' becomes the bound field name.
                    Column.Tabla_BNG = SINOImportationBookTextEdit.Tag
                    Column.Nombre_Campo_BNG = SINOImportationFieldNameTextEdit.Text
                End If
                ' These assignments come after the link step, so a failed link still saves the
                ' column's other settings.
                Column.Descripcion = txtDescripcionSINO.Text
                Column.TabIndex = SINOTabIndexSpinEdit.Text
                Column.Es_Campo_Llave_BNG = SINOIsKeyFieldComboBoxEdit.Text
                Column.Oculto = SINOHideComboBoxEdit.Text
                Column.ActualizaCheca = SINOactualizaCheckaComboBoxEdit.Text 'Campos checa
                Column.SoloLectura = SINOReadOnlyComboBoxEdit.Text
                Column.Nombre = SINOFieldNameTextEdit.Text
                Column.Documentacion = SINODocumentationMemoEdit.Text.Trim
                Column.ValidacionEspecial = SINOSpecialValidationTextEdit.Text.Trim
                Column.FuncionEspecial = SINOSpecialFunctionTextEdit.Text.Trim
                Column.FuncionAutomatica = SINOIsAutomaticComboBoxEdit.Text
                ' Boolean.ToString gives "True" or "False", both of which the read path's DefValue
                ' check understands.
                Column.DefValue = SINODefaultValueCheckEdit.Checked.ToString
                Column.FunctionInParameters = SINOInParameterTextEdit.Text
                Column.FunctionOutParameters = SINOOutParametersTextEdit.Text
                ' "Si", compared ignoring case, hides the column; any other value shows it.
                If String.Compare(Column.Oculto, "Si", True) = 0 Then
                    Column.OcultaColumna()
                Else
                    Column.MuestraColumna()
                End If


            End If
        Catch ex As Exception
            ' Because the error is only displayed, btnaceptar_Click keeps bOk True and still
            ' closes the form after a failed SINO save.
            MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Doubling each single quote lets a value sit inside a quoted SQL literal, so O'Hara becomes
    ''' O''Hara; CStr lets numeric Tags pass through the same way.
    ''' </summary>
    Private Function TextoSQL(ByVal valor As Object) As String
        Return Replace(CStr(valor), "'", "''")
    End Function

    Private Sub btnaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaceptar.Click
        ' bEnableEvents blocks re-entry, for instance from a second click, while a save runs;
        ' Finally always restores it and the cursor.
        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                Try
                    Dim bOk As Boolean = True
                    ' With Ctrl set, the Ctrl-based save routines run and Valida_NoDuplicarNombre
                    ' gets True; otherwise the Column-based routines ending in 2 run and it gets
                    ' False.
                    If Not Ctrl Is Nothing Then
                        ' Each type runs the same three checks in order: duplicate name, leading
                        ' digit, reserved name. The first check that returns True stops the chain
                        ' and skips the save. Type names must match exactly, except "SINO", which
                        ' ignores case.
                        If Ctrl.TipoCampo = "Clave" Then
                            If Valida_NoDuplicarNombre(Ctrl, True, CVEFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(CVEFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(CVEFieldNameTextEdit) Then
                                bOk = False
                            Else
                                PropiedadesClave(False)
                            End If

                        ElseIf Ctrl.TipoCampo = "Texto" OrElse Ctrl.TipoCampo = "ARCHIVO" Then

                            If Valida_NoDuplicarNombre(Ctrl, True, TXTFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(TXTFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(TXTFieldNameTextEdit) Then
                                bOk = False
                            Else
                                PropiedadesTexto(False)
                            End If
                        ElseIf Ctrl.TipoCampo = "Fecha" Then
                            If Valida_NoDuplicarNombre(Ctrl, True, txtNombreFHA) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(txtNombreFHA) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(txtNombreFHA) Then
                                bOk = False
                            Else
                                PropiedadesFecha(False)
                            End If
                        ElseIf Ctrl.TipoCampo = "Numero" Then


                            If Valida_NoDuplicarNombre(Ctrl, True, NUMFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(NUMFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(NUMFieldNameTextEdit) Then
                                bOk = False
                            Else
                                PropiedadesNumero(False)
                            End If

                        ElseIf String.Compare(Ctrl.TipoCampo, "SINO", True) = 0 Then
                            If Valida_NoDuplicarNombre(Ctrl, True, SINOFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(SINOFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(SINOFieldNameTextEdit) Then
                                bOk = False
                            Else
                                PropiedadesSINO(False)
                            End If
                        End If
                    Else
                        ' Same chain as above, using Column's type and the save routines ending in
                        ' 2.
                        If Column.TipoCampo = "Clave" Then


                            If Valida_NoDuplicarNombre(Column, False, CVEFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(CVEFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(CVEFieldNameTextEdit) Then
                                bOk = False
                            Else
                                PropiedadesClave2(False)
                            End If

                        ElseIf Column.TipoCampo = "Texto" OrElse Column.TipoCampo = "ARCHIVO" Then

                            If Valida_NoDuplicarNombre(Column, False, TXTFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(TXTFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(TXTFieldNameTextEdit) Then
                                bOk = False
                            Else
                                PropiedadesTexto2(False)
                            End If

                        ElseIf Column.TipoCampo = "Fecha" Then
                            If Valida_NoDuplicarNombre(Column, False, txtNombreFHA) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(txtNombreFHA) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(txtNombreFHA) Then
                                bOk = False
                            Else
                                PropiedadesFecha2(False)
                            End If
                        ElseIf Column.TipoCampo = "Numero" Then

                            If Valida_NoDuplicarNombre(Column, False, NUMFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(NUMFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(NUMFieldNameTextEdit) Then
                                bOk = False
                            Else
                                PropiedadesNumero2(False)
                            End If

                        ElseIf String.Compare(Column.TipoCampo, "SINO", True) = 0 Then
                            If Valida_NoDuplicarNombre(Column, False, SINOFieldNameTextEdit) Then
                                bOk = False
                            ElseIf Valida_inicionumerico(SINOFieldNameTextEdit) Then
                                bOk = False
                            ElseIf ValidaNombresReservados(SINOFieldNameTextEdit) Then
                                bOk = False
                            Else
                                ' PropiedadesSINO2 catches its own errors, so bOk stays True here
                                ' even when the save failed.
                                PropiedadesSINO2(False)
                            End If
                        End If

                    End If
                    ' A TipoCampo matching no branch also leaves bOk True, so the form is disposed
                    ' without any save; only a failed check keeps it open.
                    If bOk Then MyBase.Dispose()
                Catch ex As Exception
                    ' The inner Catch shows the bare message; the outer one adds the method name
                    ' for anything that escapes it.
                    MessageBox.Show(ex.Message)
                End Try
            Catch ex As Exception
                MessageBox.Show(String.Format("btnaceptar_Click: {0}", ex.Message))
            Finally
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Numeric key filter: digits pass, Backspace (8) and Enter (13) always pass, and anything else
    ''' returns 0. A dot (46) passes only while texto has none, so with texto "12.5" a dot returns 0
    ''' and with "125" it returns 46.
    ''' </summary>
    Public Function SoloNumeros(ByVal Keyascii As Short, ByVal texto As String) As Short
        If InStr("1234567890", Chr(Keyascii)) = 0 Then
            SoloNumeros = 0
        Else
            SoloNumeros = Keyascii
        End If
        ' This Select runs after the digit test and overrides its 0 for the allowed control keys
        ' and the first dot.
        Select Case Keyascii
            Case 8
                SoloNumeros = Keyascii
            Case 13
                SoloNumeros = Keyascii
            Case 46
                If InStr(texto, ".") = 0 Then
                    SoloNumeros = Keyascii
                End If
        End Select
    End Function
    ''' <summary>
    ''' Name key filter: ASCII letters, digits and underscore pass, as do Backspace (8), Enter (13)
    ''' and Escape (27). Anything else returns 0, so a space (32) or a hyphen (45) is rejected.
    ''' </summary>
    Public Function CaracteresValidas_Nombre(ByVal Keyascii As Short, ByVal texto As String) As Short
        If InStr("abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ_1234567890", Chr(Keyascii)) = 0 Then
            CaracteresValidas_Nombre = 0
        Else
            CaracteresValidas_Nombre = Keyascii
        End If
        Select Case Keyascii
            Case 8
                CaracteresValidas_Nombre = Keyascii
            Case 13
                CaracteresValidas_Nombre = Keyascii
            Case 27
                CaracteresValidas_Nombre = Keyascii
        End Select
    End Function
#End Region

End Class
End Namespace
