' Loads one template's field definitions from three configuration tables and turns every row into
' a CLS_ListViewItem added to lsvCampos. The three result sets share one DataSet and are read
' through the same data adapter in daConfig, whose select text is swapped before each Fill. Rows
' become text-style fields first, then key ("Clave") fields, then numeric ("Numero") fields, so
' items reach the list in that order. Each item also receives the id and idMaximo values, and a
' flag that is True for text rows and esVista_ for the other two kinds.
Imports LORVAVEX.MINETRA.WinForms.eBOOK
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.WinForms.eCORE

Namespace eBook.Forms
Partial Public Class xEBC100013


#Region "Declaraciones"
#End Region

#Region "Funciones"

    ''' <summary>
    ''' Builds the field list for the template whose CVE_DOC equals numeroPlantilla. Nothing here
    ''' clears lsvCampos, so each call adds its items after whatever the list already holds. A
    ''' number with no matching rows gives three empty tables and adds nothing.
    ''' </summary>
    Private Sub CamposPlantilla(ByVal numeroPlantilla As Integer)
        ' A fresh DataSet per call, so the "Textos", "Claves" and "Numeros" tables are created
        ' anew by the Fill calls below rather than reusing rows from an earlier template.
        Dim dsConfigura As New DataSet("CamposPlantilla")
        Dim drDatos As DataRow
        Dim itmxDatos As CLS_ListViewItem

        Try
            ' The same SelectCommand is reused for all three queries. Each CommandText must be set
            ' before its own Fill, or that Fill would rerun the previous query into the wrong
            ' named table.
            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbDOC_GRL01 WHERE CVE_DOC = " & numeroPlantilla
            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dsConfigura, "Textos")

            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbDOC_CVE02 WHERE CVE_DOC = " & numeroPlantilla
            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dsConfigura, "Claves")

            CType(daConfig, CLS_SQL_DATA).DataAdapter.SelectCommand.CommandText = "SELECT * FROM dbDOC_NUM03 WHERE CVE_DOC = " & numeroPlantilla
            CType(daConfig, CLS_SQL_DATA).DataAdapter.Fill(dsConfigura, "Numeros")

            ' Three independent loops follow, one per table. They run in text, key, numeric order,
            ' and that order is the order the items are handed to addItem.
            If dsConfigura.Tables("Textos").Rows.Count <> 0 Then
                For Each drDatos In dsConfigura.Tables("Textos").Rows
                    ' Text rows always pass True to the constructor, while the key and numeric
                    ' loops pass esVista_ instead.
                    itmxDatos = New CLS_ListViewItem(True)
                    itmxDatos.ID = id
                    itmxDatos.idMaximo = idMaximo
                    ' F_OBS picks the field type: 1 gives "Fecha", 2 "ARCHIVO", 3 "SINO", and any
                    ' other value falls through to "Texto". For example, a row with F_OBS = 2 is
                    ' listed as "ARCHIVO", while 0 or 7 both end up as "Texto".
                    If drDatos("F_OBS") = 1 Then
                        itmxDatos.TipoCampo = "Fecha"
                    ElseIf drDatos("F_OBS") = 2 Then
                        itmxDatos.TipoCampo = "ARCHIVO"
                    ElseIf drDatos("F_OBS") = 3 Then
                        itmxDatos.TipoCampo = "SINO"
                    Else
                        itmxDatos.TipoCampo = "Texto"
                    End If

                    ' Every column is copied only when it is not DBNull. A null column leaves that
                    ' property at whatever value the CLS_ListViewItem constructor gave it. In this
                    ' loop the string columns TIPO_SEC, DATO_GEN, CMP_PADRE, CMP_FILTRO and
                    ' CMP_BINDING are trimmed.
                    If Not IsDBNull(drDatos("TIPO_SEC")) Then itmxDatos.TipoSec = drDatos("TIPO_SEC").Trim
                    If Not IsDBNull(drDatos("DATO_GEN")) Then itmxDatos.Descripcion = drDatos("DATO_GEN").Trim
                    If Not IsDBNull(drDatos("O_DATO")) Then itmxDatos.Obligatorio = drDatos("O_DATO")
                    If Not IsDBNull(drDatos("C_DATO")) Then itmxDatos.Configuracion = drDatos("C_DATO")
                    If Not IsDBNull(drDatos("CMP_PADRE")) Then itmxDatos.Campo_Padre = drDatos("CMP_PADRE").Trim
                    If Not IsDBNull(drDatos("CMP_FILTRO")) Then itmxDatos.Campo_Filtro = drDatos("CMP_FILTRO").Trim
                    If Not IsDBNull(drDatos("TAB_BNG")) Then itmxDatos.Tabla_BNG = drDatos("TAB_BNG")
                    If Not IsDBNull(drDatos("CMP_BINDING")) Then itmxDatos.Nombre_Campo_BNG = drDatos("CMP_BINDING").Trim
                    If Not IsDBNull(drDatos("LLAVE")) Then itmxDatos.Es_Campo_Llave_BNG = drDatos("LLAVE")
                    If Not IsDBNull(drDatos("PLANTILLA")) Then itmxDatos.ID_Plantilla = drDatos("PLANTILLA")
                    ' Every item, in all three loops, starts not hidden and with ID_Datos = 0,
                    ' whatever the row holds.
                    itmxDatos.Oculto = "No"
                    If Not IsDBNull(drDatos("SOLOLECTURA")) Then itmxDatos.SoloLectura = drDatos("SOLOLECTURA")
                    If Not IsDBNull(drDatos("LONGITUD")) Then itmxDatos.Longitud = drDatos("LONGITUD")
                    If Not IsDBNull(drDatos("WIDTH")) Then itmxDatos.Width = drDatos("WIDTH")
                    If Not IsDBNull(drDatos("IDX_TAB")) Then itmxDatos.TabIndex = drDatos("IDX_TAB")
                    itmxDatos.ID_Datos = 0
                    If Not IsDBNull(drDatos("UNICO")) Then itmxDatos.Duplicado = drDatos("UNICO")
                    If Not IsDBNull(drDatos("MULTIPLE")) Then itmxDatos.Multiple = drDatos("MULTIPLE")
                    If Not IsDBNull(drDatos("CMPBASE")) Then itmxDatos.EsCampoBase = drDatos("CMPBASE")
                    If Not IsDBNull(drDatos("REL_DEF")) Then itmxDatos.Relacional = drDatos("REL_DEF")
                    If Not IsDBNull(drDatos("NOMBRE")) Then itmxDatos.Nombre = drDatos("NOMBRE")
                    If Not IsDBNull(drDatos("DOCUMENTACION")) Then itmxDatos.Documentacion = drDatos("DOCUMENTACION")
                    If Not IsDBNull(drDatos("VALIDACIONESP")) Then itmxDatos.ValidacionEspecial = drDatos("VALIDACIONESP")
                    If Not IsDBNull(drDatos("FUNCIONESP")) Then itmxDatos.FuncionEspecial = drDatos("FUNCIONESP")
                    If Not IsDBNull(drDatos("FUNCIONAUTOMATICA")) Then itmxDatos.FuncionAutomatica = drDatos("FUNCIONAUTOMATICA")
                    If Not IsDBNull(drDatos("multilinea")) Then itmxDatos.Multilinea = drDatos("multilinea")
                    If Not IsDBNull(drDatos("hourtype")) Then itmxDatos.HourType = drDatos("hourtype")
                    If Not IsDBNull(drDatos("FIELD_IS_EMAIL")) Then itmxDatos.FieldIsEmail = drDatos("FIELD_IS_EMAIL")
                    ' Only text rows carry LONGITUD, WIDTH, MULTIPLE, multilinea, hourtype and
                    ' FIELD_IS_EMAIL. Reading any of these by name would throw if the table lacked
                    ' the column, and the catch below would then stop the whole load.
                    itmxDatos.addItem(lsvCampos)
                Next
            End If

            If dsConfigura.Tables("Claves").Rows.Count <> 0 Then
                For Each drDatos In dsConfigura.Tables("Claves").Rows
                    itmxDatos = New CLS_ListViewItem(esVista_)
                    itmxDatos.ID = id
                    itmxDatos.idMaximo = idMaximo
                    itmxDatos.TipoCampo = "Clave"
                    If Not IsDBNull(drDatos("TIPO_SEC")) Then itmxDatos.TipoSec = drDatos("TIPO_SEC").Trim
                    ' The key table stores its caption, required flag and configuration in CLAVE,
                    ' O_CLAVE and C_CLAVE, which feed the same properties that DATO_GEN, O_DATO
                    ' and C_DATO feed for text rows.
                    If Not IsDBNull(drDatos("CLAVE")) Then itmxDatos.Descripcion = drDatos("CLAVE").Trim
                    If Not IsDBNull(drDatos("O_CLAVE")) Then itmxDatos.Obligatorio = drDatos("O_CLAVE")
                    If Not IsDBNull(drDatos("C_CLAVE")) Then itmxDatos.Configuracion = drDatos("C_CLAVE")
                    ' Unlike the text loop, CMP_PADRE, CMP_FILTRO and CMP_BINDING are copied here
                    ' without Trim, so any padding stored in the key table stays in the item.
                    If Not IsDBNull(drDatos("CMP_PADRE")) Then itmxDatos.Campo_Padre = drDatos("CMP_PADRE")
                    If Not IsDBNull(drDatos("CMP_FILTRO")) Then itmxDatos.Campo_Filtro = drDatos("CMP_FILTRO")
                    If Not IsDBNull(drDatos("TAB_BNG")) Then itmxDatos.Tabla_BNG = drDatos("TAB_BNG")
                    If Not IsDBNull(drDatos("CMP_BINDING")) Then itmxDatos.Nombre_Campo_BNG = drDatos("CMP_BINDING")
                    If Not IsDBNull(drDatos("LLAVE")) Then itmxDatos.Es_Campo_Llave_BNG = drDatos("LLAVE")
                    If Not IsDBNull(drDatos("PLANTILLA")) Then itmxDatos.ID_Plantilla = drDatos("PLANTILLA")
                    itmxDatos.Oculto = "No"
                    If Not IsDBNull(drDatos("SOLOLECTURA")) Then itmxDatos.SoloLectura = drDatos("SOLOLECTURA")
                    If Not IsDBNull(drDatos("IDX_TAB")) Then itmxDatos.TabIndex = drDatos("IDX_TAB")
                    ' PASSWORD, TABPASSWORD and WEBSERVICE are read only for key rows. Text and
                    ' numeric items never get these properties set by this method.
                    If Not IsDBNull(drDatos("PASSWORD")) Then itmxDatos.Password = drDatos("PASSWORD")
                    If Not IsDBNull(drDatos("TABPASSWORD")) Then itmxDatos.TablaPassword = drDatos("TABPASSWORD")
                    itmxDatos.ID_Datos = 0
                    If Not IsDBNull(drDatos("WEBSERVICE")) Then itmxDatos.WebService = drDatos("WEBSERVICE")
                    If Not IsDBNull(drDatos("UNICO")) Then itmxDatos.Duplicado = drDatos("UNICO")
                    If Not IsDBNull(drDatos("CMPBASE")) Then itmxDatos.EsCampoBase = drDatos("CMPBASE")
                    If Not IsDBNull(drDatos("REL_DEF")) Then itmxDatos.Relacional = drDatos("REL_DEF")
                    If Not IsDBNull(drDatos("NOMBRE")) Then itmxDatos.Nombre = drDatos("NOMBRE")
                    If Not IsDBNull(drDatos("DOCUMENTACION")) Then itmxDatos.Documentacion = drDatos("DOCUMENTACION")
                    If Not IsDBNull(drDatos("VALIDACIONESP")) Then itmxDatos.ValidacionEspecial = drDatos("VALIDACIONESP")
                    If Not IsDBNull(drDatos("FUNCIONESP")) Then itmxDatos.FuncionEspecial = drDatos("FUNCIONESP")
                    If Not IsDBNull(drDatos("FUNCIONAUTOMATICA")) Then itmxDatos.FuncionAutomatica = drDatos("FUNCIONAUTOMATICA")
                    itmxDatos.addItem(lsvCampos)
                Next
            End If

            If dsConfigura.Tables("Numeros").Rows.Count <> 0 Then
                For Each drDatos In dsConfigura.Tables("Numeros").Rows
                    ' Numeric rows get type "Numero" and take their caption, required flag and
                    ' configuration from DATO_NUM, O_NUM and C_NUM.
                    itmxDatos = New CLS_ListViewItem(esVista_)
                    itmxDatos.ID = id
                    itmxDatos.idMaximo = idMaximo
                    itmxDatos.TipoCampo = "Numero"
                    If Not IsDBNull(drDatos("TIPO_SEC")) Then itmxDatos.TipoSec = drDatos("TIPO_SEC").Trim
                    If Not IsDBNull(drDatos("DATO_NUM")) Then itmxDatos.Descripcion = drDatos("DATO_NUM").Trim
                    If Not IsDBNull(drDatos("O_NUM")) Then itmxDatos.Obligatorio = drDatos("O_NUM")
                    If Not IsDBNull(drDatos("C_NUM")) Then itmxDatos.Configuracion = drDatos("C_NUM")
                    If Not IsDBNull(drDatos("CMP_PADRE")) Then itmxDatos.Campo_Padre = drDatos("CMP_PADRE")
                    If Not IsDBNull(drDatos("CMP_FILTRO")) Then itmxDatos.Campo_Filtro = drDatos("CMP_FILTRO")
                    If Not IsDBNull(drDatos("TAB_BNG")) Then itmxDatos.Tabla_BNG = drDatos("TAB_BNG")
                    If Not IsDBNull(drDatos("CMP_BINDING")) Then itmxDatos.Nombre_Campo_BNG = drDatos("CMP_BINDING")
                    If Not IsDBNull(drDatos("LLAVE")) Then itmxDatos.Es_Campo_Llave_BNG = drDatos("LLAVE")
                    If Not IsDBNull(drDatos("PLANTILLA")) Then itmxDatos.ID_Plantilla = drDatos("PLANTILLA")
                    itmxDatos.Oculto = "No"
                    If Not IsDBNull(drDatos("SOLOLECTURA")) Then itmxDatos.SoloLectura = drDatos("SOLOLECTURA")
                    If Not IsDBNull(drDatos("UNICO")) Then itmxDatos.Duplicado = drDatos("UNICO")
                    If Not IsDBNull(drDatos("IDX_TAB")) Then itmxDatos.TabIndex = drDatos("IDX_TAB")
                    ' VALIDA, FORMULA, ORDENCALCULO, LETRA, LINKVISTA and LINKBOOK are specific to
                    ' numeric rows. As in the key loop, the parent, filter and binding names are
                    ' not trimmed.
                    If Not IsDBNull(drDatos("VALIDA")) Then itmxDatos.Validacion = drDatos("VALIDA")
                    itmxDatos.ID_Datos = 0
                    If Not IsDBNull(drDatos("FORMULA")) Then itmxDatos.Formula = drDatos("FORMULA")
                    If Not IsDBNull(drDatos("ORDENCALCULO")) Then itmxDatos.OrdenCalculo = drDatos("ORDENCALCULO")
                    If Not IsDBNull(drDatos("LETRA")) Then itmxDatos.Letra = drDatos("LETRA")
                    If Not IsDBNull(drDatos("CMPBASE")) Then itmxDatos.EsCampoBase = drDatos("CMPBASE")
                    If Not IsDBNull(drDatos("REL_DEF")) Then itmxDatos.Relacional = drDatos("REL_DEF")
                    If Not IsDBNull(drDatos("NOMBRE")) Then itmxDatos.Nombre = drDatos("NOMBRE")
                    If Not IsDBNull(drDatos("DOCUMENTACION")) Then itmxDatos.Documentacion = drDatos("DOCUMENTACION")
                    If Not IsDBNull(drDatos("VALIDACIONESP")) Then itmxDatos.ValidacionEspecial = drDatos("VALIDACIONESP")
                    If Not IsDBNull(drDatos("FUNCIONESP")) Then itmxDatos.FuncionEspecial = drDatos("FUNCIONESP")
                    If Not IsDBNull(drDatos("FUNCIONAUTOMATICA")) Then itmxDatos.FuncionAutomatica = drDatos("FUNCIONAUTOMATICA")
                    If Not IsDBNull(drDatos("LINKVISTA")) Then itmxDatos.LinkaVista = drDatos("LINKVISTA")
                    If Not IsDBNull(drDatos("LINKBOOK")) Then itmxDatos.LinkToBook = drDatos("LINKBOOK")
                    ' USECOLOR is the only column checked for existence before it is read. A
                    ' numeric table without it still loads, and UseColor keeps its constructor
                    ' value, whereas indexing a missing column by name would throw.
                    If dsConfigura.Tables("Numeros").Columns.Contains("USECOLOR") Then
                        If Not IsDBNull(drDatos("USECOLOR")) Then itmxDatos.UseColor = drDatos("USECOLOR")
                    End If
                    ' An item is handed to lsvCampos only after all its properties are set, so a
                    ' failure while reading a row adds nothing for that row. Rows already added
                    ' stay in the list.
                    itmxDatos.addItem(lsvCampos)
                Next
            End If

        Catch ex As Exception
            ' Any failure from the queries or from reading a row ends the whole load. The method
            ' then shows the failing method's name and the message instead of passing the
            ' exception to the caller, and items added before the failure remain in lsvCampos.
            MessageBox.Show(String.Format("Error en la función {0}: {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class

End Namespace
