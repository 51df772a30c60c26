' Moves the settings of a yes/no (check-style) control between the control object `Ctrl` and this
' form's editors, and keeps its import binding row in `dbTAB_EST` in step. With `Leer` true, the
' binding row is looked up by `Ctrl.Tabla_BNG` and the editors are filled. With `Leer` false, a
' matching binding row is found or inserted first, then every editor value is copied back to
' `Ctrl`. The binding has two kinds, told apart by whether `Servidor` is blank: a book binding
' keyed by book id, or an external-source binding that also carries connection fields in the
' form's `Servidor`/`BaseDatos`/`Usuario`/`Password`/`TipoBD` members. `Option Strict Off` is
' relied on for late-bound `.Trim` on `DataRow` items and for implicit conversions such as
' `Char()` to text and `Tag` to integer.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports DevExpress.XtraEditors

Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook
Partial Public Class FrmPropiedades

#Region "Members"


#End Region

#Region "Subs"
#Region "SINO"
    ''' <summary>
    ''' `Leer` picks the direction: true fills the editors from `Ctrl`, false writes the editors
    ''' back into `Ctrl` and may insert a `dbTAB_EST` row. Any exception is reported in a message
    ''' box and the sub returns normally.
    ''' </summary>
    Private Sub PropiedadesSINO(ByVal Leer As Boolean)
        Try
            If Leer = True Then 'Cargando las propiedades al control
                ' A `Tabla_BNG` of zero means no binding is stored, so the import editors keep
                ' whatever they already hold.
                If Not Ctrl.Tabla_BNG = 0 Then
                    Dim ClsDatos As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim DsTabEst As New DataSet("Ds")

                    CType(ClsDatos, EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE TAB_ID = " & Ctrl.Tabla_BNG)
                    CType(ClsDatos, EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(DsTabEst, "TabEst")

                    If DsTabEst.Tables("TabEst").Rows.Count > 0 Then
                        ' A non-blank `SERVIDOR` marks an external-source binding, whose `DESCRIP`
                        ' was saved as "BookVirual-" plus the source name. Otherwise the row is a
                        ' book binding saved as "Binding-" plus the book name.
                        If Not DsTabEst.Tables("TabEst").Rows(0).Item("SERVIDOR").Equals(DBNull.Value) AndAlso DsTabEst.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim <> "" Then
                            ' Skips the 11 characters of the "BookVirual-" prefix, e.g.
                            ' "BookVirual-Ventas" gives "Ventas". A `DESCRIP` shorter than 11
                            ' characters after trimming makes `ToCharArray` throw, which falls to
                            ' the outer handler.
                            Dim TabNo As Char() = DsTabEst.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(11, (DsTabEst.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 11))
                            Me.SINOImportationBookTextEdit.Text = TabNo
                            Me.SINOImportationFieldNameTextEdit.Tag = DsTabEst.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            Me.SINOImportationFieldNameTextEdit.Text = DsTabEst.Tables("TabEst").Rows(0).Item("HEADER1").Trim

                            ' Keeps the connection fields on the form so the write branch, which
                            ' tests `Servidor`, takes the external-source path again.
                            Me.Servidor = DsTabEst.Tables("TabEst").Rows(0).Item("SERVIDOR").Trim
                            Me.BaseDatos = DsTabEst.Tables("TabEst").Rows(0).Item("BASEDATOS").Trim
                            Me.Usuario = DsTabEst.Tables("TabEst").Rows(0).Item("USUARIO").Trim
                            Me.Password = DsTabEst.Tables("TabEst").Rows(0).Item("PASSWORD").Trim
                            Me.TipoBD = DsTabEst.Tables("TabEst").Rows(0).Item("TIPOBD").Trim
                        Else

                            ' Skips the 8 characters of "Binding-", e.g. "Binding-Ventas" gives
                            ' "Ventas".
                            Dim TabNo As Char() = DsTabEst.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.ToCharArray(8, (DsTabEst.Tables("TabEst").Rows(0).Item("DESCRIP").Trim.Length - 8))
                            Me.SINOImportationBookTextEdit.Text = TabNo
                            ' The book id goes in the `Tag`, because the write branch builds
                            ' `CLAVE` from it and uses it to fetch the book's table names.
                            Me.SINOImportationBookTextEdit.Tag = New CLS_Book().GetBookId(DsTabEst.Tables("TabEst").Rows(0).Item("TABNOM").ToString.Trim)
                            Me.SINOImportationFieldNameTextEdit.Tag = DsTabEst.Tables("TabEst").Rows(0).Item("CAMPO1").Trim
                            Me.SINOImportationFieldNameTextEdit.Text = DsTabEst.Tables("TabEst").Rows(0).Item("HEADER1").Trim

                        End If
                    End If


                End If

                Me.txtDescripcionSINO.Text = Ctrl.Descripcion.Trim
                Me.SINOTabIndexSpinEdit.Text = Ctrl.TabIndex
                Me.SINOSearchFieldComboBoxEdit.Text = Ctrl.esCampoBase.Trim
                Me.SINOIsKeyFieldComboBoxEdit.Text = Ctrl.Es_Campo_Llave_BNG.Trim
                Me.SINOHideComboBoxEdit.Text = Ctrl.Oculto.Trim
                Me.SINOactualizaCheckaComboBoxEdit.Text = Ctrl.ActualizaChecka.Trim
                Me.SINOReadOnlyComboBoxEdit.Text = Ctrl.SoloLectura.Trim
                Me.SINOFieldNameTextEdit.Text = Ctrl.Nombre
                Me.SINODocumentationMemoEdit.Text = Ctrl.Documentacion
                Me.SINOSpecialValidationTextEdit.Text = Ctrl.ValidacionEspecial
                Me.SINOSpecialFunctionTextEdit.Text = Ctrl.FuncionEspecial
                Me.SINOIsAutomaticComboBoxEdit.Text = Ctrl.FuncionAutomatica.Trim
                ' `DefValue` counts as checked for "True" or "1" in any letter case; any other
                ' value, including empty, leaves the box unchecked.
                Me.SINODefaultValueCheckEdit.Checked = String.Compare(Ctrl.DefValue, "True", True) = 0 OrElse String.Compare(Ctrl.DefValue, "1", True) = 0


                Me.SINOInParameterTextEdit.Text = Ctrl.FunctionInParameters
                Me.SINOOutParametersTextEdit.Text = Ctrl.FunctionOutParameters

                ' The field name can be edited only while it is blank or the control has no
                ' `ID_Datos` yet, and never when `esVista_` is set.
                If (Me.SINOFieldNameTextEdit.Text.Trim = "" OrElse Ctrl.ID_Datos = 0) AndAlso Not esVista_ Then
                    Me.SINOFieldNameTextEdit.Enabled = True
                Else
                    Me.SINOFieldNameTextEdit.Enabled = False
                End If

            Else 'Leyendo las propiedades del control

                ' Book text that is empty or "0" means no import source was chosen, so no
                ' `dbTAB_EST` lookup runs and the `Else` at the end copies the raw tag instead.
                If Not Me.SINOImportationBookTextEdit.Text = "" And Not Me.SINOImportationBookTextEdit.Text = "0" Then
                    Dim ClsDatos As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim ClsDatos2 As New LORVAVEX.EVRERA.DataAccess.CLS_DATA(EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    Dim DsTabEst As New DataSet("Ds")
                    Dim EsEncabezado As Boolean = False
                    Dim NombreTablaCampoImportacion As String = ""
                    ' A blank `Servidor` selects the book binding; otherwise the external-source
                    ' binding is used.
                    If Me.Servidor = "" Then

                        ' Without a positive numeric book id, `NombreTablaCampoImportacion` stays
                        ' empty, and the save block below is skipped.
                        If Not Me.SINOImportationBookTextEdit.Tag Is Nothing AndAlso IsNumeric(Me.SINOImportationBookTextEdit.Tag) AndAlso CInt(Me.SINOImportationBookTextEdit.Tag) > 0 Then
                            Dim book As New CLS_Book
                            Dim info As CLS_BookInfo = book.GetBook(CInt(Me.SINOImportationBookTextEdit.Tag))
                            If info.HeaderTableName <> String.Empty Then
                                ' The condition "1 > 2" is never true, so the fill returns no rows
                                ' but still loads the header table's column schema for the name
                                ' check below.
                                CType(ClsDatos, EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM " & info.HeaderTableName & " WHERE 1 > 2")
                                CType(ClsDatos, EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(DsTabEst, "ENC")
                                For Each Col As DataColumn In DsTabEst.Tables("ENC").Columns
                                    ' The field's column name is kept in the `Tag`, while the
                                    ' `Text` holds its display header.
                                    If Col.ColumnName = Me.SINOImportationFieldNameTextEdit.Tag Then
                                        EsEncabezado = True
                                        Exit For
                                    End If
                                Next

                                If EsEncabezado Then
                                    NombreTablaCampoImportacion = info.HeaderTableName
                                Else
                                    ' A field that is not a header column is bound to the book's
                                    ' detail table.
                                    NombreTablaCampoImportacion = info.DetailTableName
                                End If
                            End If

                        End If

                        ' Looks for an existing book binding whose values match what the insert
                        ' below would write: `CLAVE` is "bookId-column" and `DESCRIP` is
                        ' "Binding-" plus the book name. Single quotes are doubled so names
                        ' containing quotes stay inside the SQL literals.
                        CType(ClsDatos2, EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & Replace(CStr(Me.SINOImportationBookTextEdit.Tag), "'", "''") & "-" & Replace(CStr(Me.SINOImportationFieldNameTextEdit.Tag), "'", "''") & "' AND DESCRIP = '" & "Binding-" & Replace(Me.SINOImportationBookTextEdit.Text, "'", "''") & "' AND TABNOM = '" & Replace(NombreTablaCampoImportacion, "'", "''") & "' AND CAMPO1 = '" & Replace(CStr(Me.SINOImportationFieldNameTextEdit.Tag), "'", "''") & "' AND HEADER1 = '" & Replace(Me.SINOImportationFieldNameTextEdit.Text, "'", "''") & "'")
                    Else
                        ' For an external source the book text itself serves as the table name,
                        ' and the display header is used for `CLAVE`, `CAMPO1` and `HEADER1`
                        ' alike.
                        NombreTablaCampoImportacion = Me.SINOImportationBookTextEdit.Text

                        CType(ClsDatos2, EVRERA.DataAccess.CLS_SQL_DATA).SetDataAdapter_("SELECT * FROM dbTAB_EST WHERE CLAVE = '" & "BV-" & Replace(Me.SINOImportationFieldNameTextEdit.Text, "'", "''") & "' AND DESCRIP = '" & "BookVirual-" & Replace(Me.SINOImportationBookTextEdit.Text, "'", "''") & "' AND TABNOM = '" & Replace(NombreTablaCampoImportacion, "'", "''") & "' AND CAMPO1 = '" & Replace(Me.SINOImportationFieldNameTextEdit.Text, "'", "''") & "' AND HEADER1 = '" & Replace(Me.SINOImportationFieldNameTextEdit.Text, "'", "''") & "'")

                    End If

                    ' Failures while saving the binding only warn the user. The rest of the
                    ' properties below are still copied to `Ctrl`.
                    Try
                        ' Rows are read or written only when a table name was resolved for the
                        ' import field.
                        If Not NombreTablaCampoImportacion.Trim = String.Empty Then

                            CType(ClsDatos2, EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(DsTabEst, "TabEst")
                            ' No matching binding exists, so one is inserted.
                            If DsTabEst.Tables("TabEst").Rows.Count = 0 Then
                                If Me.Servidor = "" Then
                                    Dim DRTabEst As DataRow = DsTabEst.Tables("TabEst").NewRow
                                    DRTabEst.Item("CLAVE") = Me.SINOImportationBookTextEdit.Tag & "-" & Me.SINOImportationFieldNameTextEdit.Tag
                                    DRTabEst.Item("DESCRIP") = "Binding-" & Me.SINOImportationBookTextEdit.Text
                                    DRTabEst.Item("TABNOM") = NombreTablaCampoImportacion
                                    DRTabEst.Item("CAMPO1") = Me.SINOImportationFieldNameTextEdit.Tag
                                    DRTabEst.Item("HEADER1") = Me.SINOImportationFieldNameTextEdit.Text
                                    DsTabEst.Tables("TabEst").Rows.Add(DRTabEst)
                                    ' `Update` sends the added row through the adapter set up by
                                    ' `SetDataAdapter_`.
                                    CType(ClsDatos2, EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Update(DsTabEst.Tables("TabEst"))
                                    ' The table is cleared and refilled with the same query so the
                                    ' `TAB_ID` assigned on insert can be read back.
                                    DsTabEst.Tables("TabEst").Clear()

                                    CType(ClsDatos2, EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(DsTabEst, "TabEst")
                                    ' If the refill returns several matching rows, the loop leaves
                                    ' the last row's `TAB_ID` in `Ctrl`.
                                    For Each DRTabEst In DsTabEst.Tables("TabEst").Rows
                                        Ctrl.Tabla_BNG = DRTabEst.Item("TAB_ID")
                                        Ctrl.Nombre_Campo_BNG = Me.SINOImportationFieldNameTextEdit.Tag
                                    Next
                                Else
                                    ' The external-source row also stores the connection fields,
                                    ' which the read branch uses to recognise this kind of
                                    ' binding.
                                    Dim DRTabEst As DataRow = DsTabEst.Tables("TabEst").NewRow
                                    DRTabEst.Item("CLAVE") = "BV-" & Me.SINOImportationFieldNameTextEdit.Text
                                    DRTabEst.Item("DESCRIP") = "BookVirual-" & Me.SINOImportationBookTextEdit.Text
                                    DRTabEst.Item("TABNOM") = NombreTablaCampoImportacion
                                    DRTabEst.Item("CAMPO1") = Me.SINOImportationFieldNameTextEdit.Text
                                    DRTabEst.Item("HEADER1") = Me.SINOImportationFieldNameTextEdit.Text

                                    DRTabEst.Item("SERVIDOR") = Me.Servidor
                                    DRTabEst.Item("BASEDATOS") = Me.BaseDatos
                                    DRTabEst.Item("USUARIO") = Me.Usuario
                                    DRTabEst.Item("PASSWORD") = Me.Password
                                    DRTabEst.Item("TIPOBD") = Me.TipoBD

                                    DsTabEst.Tables("TabEst").Rows.Add(DRTabEst)
                                    CType(ClsDatos2, EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Update(DsTabEst.Tables("TabEst"))
                                    DsTabEst.Tables("TabEst").Clear()

                                    CType(ClsDatos2, EVRERA.DataAccess.CLS_SQL_DATA).DataAdapter.Fill(DsTabEst, "TabEst")
                                    For Each DRTabEst In DsTabEst.Tables("TabEst").Rows
                                        Ctrl.Tabla_BNG = DRTabEst.Item("TAB_ID")
                                        Ctrl.Nombre_Campo_BNG = Me.SINOImportationFieldNameTextEdit.Text
                                    Next
                                End If
                            Else
                                ' An existing binding is reused, so saving the same choice twice
                                ' does not add duplicate rows.
                                Ctrl.Tabla_BNG = DsTabEst.Tables("TabEst").Rows(0).Item("TAB_ID")
                                Ctrl.Nombre_Campo_BNG = DsTabEst.Tables("TabEst").Rows(0).Item("CAMPO1")
                            End If

                        End If

                    Catch ex As Exception
                        MessageBox.Show("No es posible hacer la importación en este campo." & Chr(13) & Chr(10) & "La tabla regresa el siguiente mensaje: " & ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End Try


                Else
                    ' With no book chosen, the tag value, possibly empty, is copied straight into
                    ' `Tabla_BNG`.
                    Ctrl.Tabla_BNG = Me.SINOImportationBookTextEdit.Tag
                    Ctrl.Nombre_Campo_BNG = Me.SINOImportationFieldNameTextEdit.Text
                End If


                ' `RecorreCamposBase` runs only when the editor's `SelectedText` is not empty and
                ' differs from the trimmed `esCampoBase` already stored, so an unchanged selection
                ' does not trigger it.
                If Not String.IsNullOrEmpty(Me.SINOSearchFieldComboBoxEdit.SelectedText) AndAlso Not Trim(Ctrl.esCampoBase) = Me.SINOSearchFieldComboBoxEdit.SelectedText Then
                    Me.RecorreCamposBase(Me.SINOSearchFieldComboBoxEdit.Text, Ctrl, Me.SINOIsKeyFieldComboBoxEdit.Text)
                End If

                Ctrl.Descripcion = Me.txtDescripcionSINO.Text
                Ctrl.TabIndex = Me.SINOTabIndexSpinEdit.Text
                Ctrl.Es_Campo_Llave_BNG = Me.SINOIsKeyFieldComboBoxEdit.Text
                Ctrl.Oculto = Me.SINOHideComboBoxEdit.Text
                Ctrl.ActualizaChecka = Me.SINOactualizaCheckaComboBoxEdit.Text
                Ctrl.SoloLectura = Me.SINOReadOnlyComboBoxEdit.Text
                Ctrl.Nombre = Me.SINOFieldNameTextEdit.Text
                Ctrl.Documentacion = Me.SINODocumentationMemoEdit.Text.Trim
                Ctrl.ValidacionEspecial = Me.SINOSpecialValidationTextEdit.Text.Trim
                Ctrl.FuncionEspecial = Me.SINOSpecialFunctionTextEdit.Text.Trim
                Ctrl.FuncionAutomatica = Me.SINOIsAutomaticComboBoxEdit.Text
                ' `Boolean.ToString` writes "True" or "False", which the read branch maps back to
                ' the checkbox.
                Ctrl.DefValue = Me.SINODefaultValueCheckEdit.Checked.ToString

                Ctrl.FunctionInParameters = Me.SINOInParameterTextEdit.Text
                Ctrl.FunctionOutParameters = Me.SINOOutParametersTextEdit.Text

                ' "Si" in any letter case hides the control at once; any other value shows it, so
                ' the change appears without reloading.
                If String.Compare(Ctrl.Oculto, "Si", True) = 0 Then
                    Ctrl.OcultaControl()
                Else
                    Ctrl.MuestraControl()
                End If

            End If
        Catch ex As Exception
            ' `TargetSite` names the method that threw, which may be a called method rather than
            ' this sub.
            MessageBox.Show("Error en la función " & ex.TargetSite.Name & ": " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

End Class

End Namespace
