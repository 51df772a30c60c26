' Builds the design surface for a document configuration from the dataset dsConfDoc, reading its
' Datos, Claves and Numeros tables in that order. Rows whose TIPO_SEC is "E" become CLS_Controles
' placed on pages of tbcEncabezado. Every other row is queued in a local table and, once all three
' tables are read, becomes a CLS_TextBoxColumn in the grid dgDetalle. Each created field also
' appends its trimmed NOMBRE to dtNOMBRES. The shared counters id, idGrid, idLetra and idMaximo
' are reset on entry and advance as fields are created, so one call restarts the numbering from
' zero.
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Utilities
Imports LORVAVEX.MINETRA.WinForms.eBook.UserControls

Namespace eBook.Forms
    Partial Public Class xEBC100013

        ''' <summary>
        ''' Works in two passes. The first pass builds header controls at once and only records
        ''' detail fields in tabla. The second pass turns the recorded detail fields into grid
        ''' columns. Any exception is caught below and shown in a message box, and the controls,
        ''' columns and dtNOMBRES rows created before it stay in place.
        ''' </summary>
        Private Function CreaLabels() As Integer
            ' Holds one row per detail field. INDEX takes IDX_TAB, TIPO names the source table
            ' ("Texto" for Datos, "Clave" for Claves, "Numero" for Numeros), and IDTABLA keeps the
            ' row's key in that table so the second pass can find the row again.
            Dim tabla As New DataTable("TabDet")
            ' id numbers header controls and idGrid numbers grid columns. idLetra counts numeric
            ' fields of both kinds, and idMaximo counts every field. Example: two Datos header
            ' rows, one Numeros header row and one Claves detail row give controls with ID 0, 1
            ' and 2, leave idLetra at 1 and idMaximo at 3, and then give grid column 0 with
            ' idMaximo 3.
            id = 0
            idGrid = 0
            idLetra = 0
            idMaximo = 0
            ' Set to True whenever a row from any of the three tables is queued as a detail field.
            Dim checkBox As Boolean
            Try
                With tabla
                    .Columns.Add("INDEX", GetType(Integer))
                    .Columns.Add("TIPO", GetType(String))
                    .Columns.Add("IDTABLA", GetType(Integer))
                End With
                'DATOS--------------------------------------------------------DATOS     
                If dsConfDoc.Tables("Datos").Rows.Count Then
                    Dim row As DataRow
                    Dim col As DataColumn
                    ' The DBNull cleanup below writes into the rows of dsConfDoc itself. That is
                    ' why the second pass, which reads these same rows through Select, sees the
                    ' cleaned values too.
                    For Each row In dsConfDoc.Tables("Datos").Rows
                        For Each col In dsConfDoc.Tables("Datos").Columns
                            ' Replaces each DBNull: String columns get "", Date columns keep
                            ' DBNull, and columns of any other type get 0. After this, a DBNull
                            ' can remain only in a Date-typed column.
                            If row(col).Equals(DBNull.Value) Then
                                'DBNull
                                Dim t As System.Type = col.DataType

                                ' Type.GetType("System.String") gives the same Type object as
                                ' GetType(String), so this is a plain check for a string column.
                                If t.Equals(Type.GetType("System.String")) Then
                                    row(col) = ""
                                ElseIf Not t.Equals(GetType(Date)) Then
                                    row(col) = 0
                                End If
                            End If
                        Next
                        ' Compares without trimming, so only a value exactly equal to "E" makes a
                        ' header control. The Numeros loop instead trims and ignores case.
                        If row("TIPO_SEC") = "E" Then

                            ' Each header control is built with the form's esVista_ value, and
                            ' every property below is copied from the cleaned row.
                            Dim nueva As New CLS_Controles(esVista_)
                            With nueva
                                ' ID takes the running header count, and idMaximo takes the total
                                ' field count before this field adds to it.
                                .ID = id
                                .idMaximo = idMaximo

                                ' F_OBS picks the field kind: 1 is a date, 2 a file, 3 a yes/no
                                ' field, and anything else is text. A null F_OBS was turned into 0
                                ' above, so it becomes "Texto".
                                Select Case CInt(row("F_OBS"))
                                    Case 1
                                        .TipoCampo = "Fecha"
                                    Case 2
                                        .TipoCampo = "ARCHIVO"
                                    Case 3
                                        .TipoCampo = "SINO"
                                    Case Else
                                        .TipoCampo = "Texto"
                                End Select
                                ' Text values are trimmed as they are copied, so padding in the
                                ' stored configuration does not reach the control.
                                .Descripcion = row("DATO_GEN").ToString().Trim()
                                .Obligatorio = row("O_DATO")
                                .Configuracion = row("C_DATO")
                                .Campo_Padre = row("CMP_PADRE").ToString().Trim()
                                .Campo_Filtro = row("CMP_FILTRO").ToString().Trim()
                                .Tabla_BNG = row("TAB_BNG")
                                .Nombre_Campo_BNG = row("CMP_BINDING").ToString().Trim()
                                .Es_Campo_Llave_BNG = row("LLAVE")
                                .ID_Plantilla = row("PLANTILLA")
                                .Oculto = row("OCULTO")
                                .ActualizaChecka = row("ActualizaChecka").ToString().Trim()
                                .SoloLectura = row("SOLOLECTURA")
                                .Longitud = CInt(row("LONGITUD"))
                                .Width = CInt(row("WIDTH"))
                                .TabIndex = CInt(row("IDX_TAB"))
                                .ID_Datos = CInt(row("ID_DATO01"))
                                .Duplicado = row("UNICO")
                                .Multiple = row("MULTIPLE")
                                .esCampoBase = row("CMPBASE")
                                .Relacional = row("REL_DEF")
                                .Nombre = row("NOMBRE").ToString().Trim()
                                ' Every field, header or detail, adds one row with its trimmed
                                ' name to dtNOMBRES. No duplicate check happens here, so two
                                ' fields with the same NOMBRE give two rows.
                                Dim oDataRowNombre As DataRow = dtNOMBRES.NewRow

                                oDataRowNombre("NOMBRE") = Trim(row("NOMBRE")).ToString.Trim
                                dtNOMBRES.Rows.Add(oDataRowNombre)
                                .Documentacion = row("DOCUMENTACION").ToString().Trim()
                                .ValidacionEspecial = row("VALIDACIONESP").ToString().Trim()
                                .FuncionEspecial = row("FUNCIONESP").ToString().Trim()
                                .FuncionAutomatica = row("FUNCIONAUTOMATICA").ToString().Trim()
                                .DefValue = row("DEFVALUE").ToString().Trim()
                                'EB: 6507 HourType
                                If Not IsDBNull(row("HOURTYPE")) Then .HourType = CBool(row("HOURTYPE"))
                                ' IIf evaluates both branches. A missing multilinea value falls
                                ' back to 0, which CBool turns into False.
                                .Multilinea = CBool(IIf(Not IsDBNull(row("multilinea")), row("multilinea"), 0))
                                .FieldIsEmail = CInt(row("FIELD_IS_EMAIL"))

                                ' The position comes from COORD_X and COORD_Y. A value that CInt
                                ' cannot convert raises an exception, which is caught below and
                                ' stops the rest of the build.
                                Dim oPoint As New Point
                                oPoint.X = CInt(row("COORD_X"))
                                oPoint.Y = CInt(row("COORD_Y"))
                                ' The stored number is cast straight to the eVariable enum. No
                                ' range check is made here.
                                If Not IsDBNull(row("EnvironmentVariable")) Then .EnvironmentVariable = CType(row("EnvironmentVariable"), CLS_EnvironmentVariables.eVariable)
                                .DisplayFormat = row("DisplayFormat").ToString().Trim()
                                .FunctionInParameters = row("FunctionInParameters").ToString().Trim()
                                .FunctionOutParameters = row("FunctionOutParameters").ToString().Trim()

                                ' All header controls share the same three form handlers, so the
                                ' handlers must tell controls apart by the sender or its ID.
                                AddHandler .Mi_DobleClick, AddressOf Labels_Click
                                AddHandler .BorrarClick, AddressOf EventoBorrarEnc
                                AddHandler .SetCampoBase, AddressOf SetCampoBase2

                                ' A null PAGE_INDEX means the first tab page. If the index is past
                                ' the last page, the control is still built and counted but is
                                ' never added to any page. For example, PAGE_INDEX 3 with two
                                ' pages leaves the control unplaced.
                                Dim pageIndex As Integer = 0
                                If Not IsDBNull(row("PAGE_INDEX")) Then pageIndex = CInt(row("PAGE_INDEX"))
                                If Me.tbcEncabezado.TabPages.Count > pageIndex Then
                                    .addControl(Me.tbcEncabezado.TabPages(pageIndex), oPoint)
                                End If

                                ' The counters advance even when the control was not placed. This
                                ' keeps IDs in step with the number of rows read.
                                id += 1
                                idMaximo += 1
                            End With
                        Else
                            ' Detail fields are only recorded here. Their grid columns are built
                            ' after all three tables are read.
                            Dim drT As DataRow
                            drT = tabla.NewRow
                            drT("INDEX") = row("IDX_TAB")
                            drT("TIPO") = "Texto"
                            drT("IDTABLA") = row("ID_DATO01")
                            tabla.Rows.Add(drT)
                            checkBox = True
                        End If
                    Next
                End If
                'CLAVES--------------------------------------------------CLAVES
                If dsConfDoc.Tables("Claves").Rows.Count Then
                    Dim row As DataRow
                    Dim col As DataColumn
                    ' Same cleanup and split as Datos, applied to Claves rows.
                    For Each row In dsConfDoc.Tables("Claves").Rows
                        For Each col In dsConfDoc.Tables("Claves").Columns
                            If row(col).Equals(DBNull.Value) Then
                                Dim t As System.Type = col.DataType
                                If t.Equals(Type.GetType("System.String")) Then
                                    row(col) = ""
                                ElseIf Not t.Equals(GetType(Date)) Then
                                    row(col) = 0
                                End If
                            End If
                        Next
                        ' Exact comparison with "E", as in the Datos loop.
                        If row("TIPO_SEC") = "E" Then
                            Dim nueva As New CLS_Controles(esVista_)
                            With nueva
                                .ID = id
                                .idMaximo = idMaximo
                                ' Claves fields are always of kind "Clave". No F_OBS lookup is
                                ' made for them.
                                .TipoCampo = "Clave"
                                .Descripcion = row("CLAVE").Trim()
                                .Obligatorio = row("O_CLAVE")
                                .Configuracion = row("C_CLAVE")
                                ' Unlike in the Datos loop, these strings are copied without
                                ' trimming.
                                .Campo_Padre = row("CMP_PADRE")
                                .Campo_Filtro = row("CMP_FILTRO")
                                .Tabla_BNG = row("TAB_BNG")
                                .Nombre_Campo_BNG = row("CMP_BINDING")
                                .Es_Campo_Llave_BNG = row("LLAVE")
                                .ID_Plantilla = row("PLANTILLA")
                                .Oculto = row("OCULTO")
                                .ActualizaChecka = row("ActualizaChecka").ToString().Trim()
                                .SoloLectura = row("SOLOLECTURA")
                                .TabIndex = CInt(row("IDX_TAB"))
                                ' Password, TablaPassword and WebService are read only from Claves
                                ' rows.
                                .Password = row("PASSWORD")
                                .TablaPassword = row("TABPASSWORD")
                                .ID_Datos = row("ID_CVE02")
                                .WebService = row("WEBSERVICE")
                                .Duplicado = row("UNICO")
                                .esCampoBase = row("CMPBASE")
                                .Relacional = row("REL_DEF")
                                .Nombre = row("NOMBRE").ToString().Trim()
                                Dim oDataRowNombre As DataRow = dtNOMBRES.NewRow

                                oDataRowNombre("NOMBRE") = Trim(row("NOMBRE")).ToString.Trim
                                dtNOMBRES.Rows.Add(oDataRowNombre)
                                .Documentacion = row("DOCUMENTACION").ToString().Trim()
                                .DefValue = row("DEFVALUE").ToString().Trim()
                                .ValidacionEspecial = row("VALIDACIONESP").ToString().Trim()
                                .FuncionEspecial = row("FUNCIONESP").ToString().Trim()
                                .FuncionAutomatica = row("FUNCIONAUTOMATICA").ToString().Trim()
                                If Not IsDBNull(row("EnvironmentVariable")) Then .EnvironmentVariable = CType(row("EnvironmentVariable"), CLS_EnvironmentVariables.eVariable)
                                .DisplayFormat = row("DisplayFormat").ToString().Trim()
                                .FunctionInParameters = row("FunctionInParameters").ToString().Trim()
                                .FunctionOutParameters = row("FunctionOutParameters").ToString().Trim()
                                Dim oPoint As New Point
                                ' The coordinates are assigned without CInt and rely on implicit
                                ' conversion of the column value.
                                oPoint.X = row("COORD_X")
                                oPoint.Y = row("COORD_Y")
                                AddHandler .Mi_DobleClick, AddressOf Labels_Click
                                AddHandler .BorrarClick, AddressOf EventoBorrarEnc
                                AddHandler .SetCampoBase, AddressOf SetCampoBase2

                                Dim pageIndex As Integer = 0
                                If Not IsDBNull(row("PAGE_INDEX")) Then pageIndex = CInt(row("PAGE_INDEX"))
                                If Me.tbcEncabezado.TabPages.Count > pageIndex Then
                                    .addControl(Me.tbcEncabezado.TabPages(pageIndex), oPoint)
                                End If

                                ' idLetra is not advanced for Claves fields. It counts only
                                ' Numeros fields.
                                id += 1
                                idMaximo += 1
                            End With
                        Else
                            Dim drT As DataRow
                            drT = tabla.NewRow
                            drT("INDEX") = row("IDX_TAB")
                            drT("TIPO") = "Clave"
                            drT("IDTABLA") = row("ID_CVE02")
                            tabla.Rows.Add(drT)
                            checkBox = True
                        End If
                    Next
                End If
                'NUMEROS--------------------------------------------------NUMEROS
                If dsConfDoc.Tables("Numeros").Rows.Count Then
                    Dim row As DataRow
                    Dim col As DataColumn
                    For Each row In dsConfDoc.Tables("Numeros").Rows
                        For Each col In dsConfDoc.Tables("Numeros").Columns
                            If row(col).Equals(DBNull.Value) Then
                                Dim t As System.Type = col.DataType
                                If t.Equals(Type.GetType("System.String")) Then
                                    row(col) = ""
                                ElseIf Not t.Equals(GetType(Date)) Then
                                    row(col) = 0
                                End If
                            End If
                        Next
                        ' Trims the value and ignores case, so "e" or " E " also makes a header
                        ' control.
                        If String.Compare(row("TIPO_SEC").ToString().Trim(), "E", True) = 0 Then
                            Dim nueva As New CLS_Controles(esVista_)
                            With nueva
                                .ID = id
                                .idMaximo = idMaximo
                                .TipoCampo = "Numero"
                                .Descripcion = row("DATO_NUM").Trim()
                                .Obligatorio = row("O_NUM")
                                .Configuracion = row("C_NUM")
                                .Campo_Padre = row("CMP_PADRE")
                                .Campo_Filtro = row("CMP_FILTRO")
                                .Tabla_BNG = row("TAB_BNG")
                                .Nombre_Campo_BNG = row("CMP_BINDING")
                                .Es_Campo_Llave_BNG = row("LLAVE")
                                .ID_Plantilla = row("PLANTILLA")
                                .Oculto = row("OCULTO")
                                .ActualizaChecka = row("ActualizaChecka").ToString().Trim()
                                .SoloLectura = row("SOLOLECTURA")
                                .Duplicado = row("UNICO")
                                .Width = CInt(row("WIDTH"))
                                .TabIndex = CInt(row("IDX_TAB"))
                                ' Validacion, Formula, OrdenCalculo and Letra are read only from
                                ' Numeros rows.
                                .Validacion = row("VALIDA")
                                .ID_Datos = row("ID_NUM")
                                .Formula = row("FORMULA")

                                .OrdenCalculo = row("ORDENCALCULO")
                                .Letra = row("LETRA")
                                .esCampoBase = row("CMPBASE")
                                .Relacional = row("REL_DEF")
                                .Nombre = row("NOMBRE").ToString().Trim()
                                Dim oDataRowNombre As DataRow = dtNOMBRES.NewRow

                                oDataRowNombre("NOMBRE") = row("NOMBRE").ToString().Trim()
                                dtNOMBRES.Rows.Add(oDataRowNombre)
                                .Documentacion = row("DOCUMENTACION").ToString().Trim()
                                .ValidacionEspecial = row("VALIDACIONESP").ToString().Trim()
                                .FuncionEspecial = row("FUNCIONESP").ToString().Trim()
                                .FuncionAutomatica = row("FUNCIONAUTOMATICA").ToString().Trim()
                                ' LINKBOOK and USECOLOR are copied only when a value is present,
                                ' so the control keeps its defaults otherwise.
                                If Not IsDBNull(row("LINKBOOK")) Then .LinkToBook = CInt(row("LINKBOOK"))
                                ' Checks that the column exists first, because reading a column
                                ' the Numeros table lacks would raise an ArgumentException.
                                If dsConfDoc.Tables("Numeros").Columns.Contains("USECOLOR") AndAlso Not IsDBNull(row("USECOLOR")) Then .UseColor = CBool(row("USECOLOR"))
                                .LinkaVista = row("LINKVISTA")
                                .DefValue = row("DEFVALUE").ToString().Trim()
                                If Not IsDBNull(row("EnvironmentVariable")) Then .EnvironmentVariable = CType(row("EnvironmentVariable"), CLS_EnvironmentVariables.eVariable)
                                .DisplayFormat = row("DisplayFormat").ToString().Trim()
                                .FunctionInParameters = row("FunctionInParameters").ToString().Trim()
                                .FunctionOutParameters = row("FunctionOutParameters").ToString().Trim()

                                Dim oPoint As New Point
                                oPoint.X = row("COORD_X")
                                oPoint.Y = row("COORD_Y")
                                AddHandler .Mi_DobleClick, AddressOf Labels_Click
                                AddHandler .BorrarClick, AddressOf EventoBorrarEnc
                                AddHandler .SetCampoBase, AddressOf SetCampoBase2

                                Dim pageIndex As Integer = 0
                                If Not IsDBNull(row("PAGE_INDEX")) Then pageIndex = CInt(row("PAGE_INDEX"))
                                If Me.tbcEncabezado.TabPages.Count > pageIndex Then
                                    .addControl(Me.tbcEncabezado.TabPages(pageIndex), oPoint)
                                End If

                                id += 1
                                ' idLetra advances once per numeric field, whether it is a header
                                ' or a grid column.
                                idLetra += 1
                                idMaximo += 1
                            End With
                        Else
                            Dim drT As DataRow
                            drT = tabla.NewRow
                            drT("INDEX") = row("IDX_TAB")
                            drT("TIPO") = "Numero"
                            drT("IDTABLA") = row("ID_NUM")
                            tabla.Rows.Add(drT)
                            checkBox = True
                        End If
                    Next
                End If
                ' Keeps only queued rows with INDEX above -1, so a detail field with a negative
                ' tab index gets no grid column. A null IDX_TAB was turned into 0 above and is
                ' kept.
                Dim arrT() As DataRow = tabla.Select("INDEX > -1")
                For j As Integer = 0 To arrT.Length - 1
                    If arrT(j)("TIPO") = "Texto" Then
                        ' Finds the source row again by its key, placed straight into the filter
                        ' text. The first match is used.
                        Dim arr() As DataRow = dsConfDoc.Tables("Datos").Select("ID_DATO01 = " & arrT(j)("IDTABLA"))
                        ' The column added to tablaGrid is named after idGrid as text, for example
                        ' "0", so tablaGrid columns line up with the grid column IDs.
                        tablaGrid.Columns.Add(idGrid)
                        Dim c As New CLS_TextBoxColumn(esVista_)
                        c.ID = idGrid
                        c.idMaximo = idMaximo
                        ' Same F_OBS mapping as for header controls: 1 is Fecha, 2 ARCHIVO, 3
                        ' SINO, and anything else Texto.
                        If arr(0)("F_OBS") = 1 Then
                            c.TipoCampo = "Fecha"
                        ElseIf arr(0)("F_OBS") = 2 Then
                            c.TipoCampo = "ARCHIVO"
                        ElseIf arr(0)("F_OBS") = 3 Then
                            c.TipoCampo = "SINO"
                        Else
                            c.TipoCampo = "Texto"
                        End If
                        c.Descripcion = arr(0)("DATO_GEN").Trim()
                        c.Obligatorio = arr(0)("O_DATO")
                        c.Configuracion = arr(0)("C_DATO")
                        c.Campo_Padre = arr(0)("CMP_PADRE")
                        c.Campo_Filtro = arr(0)("CMP_FILTRO")
                        c.Tabla_BNG = arr(0)("TAB_BNG")
                        c.Nombre_Campo_BNG = arr(0)("CMP_BINDING")
                        c.Es_Campo_Llave_BNG = arr(0)("LLAVE")
                        c.ID_Plantilla = arr(0)("PLANTILLA")
                        c.Oculto = arr(0)("OCULTO")
                        c.SoloLectura = arr(0)("SOLOLECTURA")
                        c.Longitud = CInt(arr(0)("LONGITUD"))
                        c.Width = CInt(arr(0)("WIDTH"))
                        c.TabIndex = CInt(arr(0)("IDX_TAB"))
                        c.ID_Datos = CInt(arr(0)("ID_DATO01"))
                        ' NombreColumna is read from NOM_COL and is set only on grid columns, not
                        ' on header controls.
                        c.NombreColumna = arr(0)("NOM_COL")
                        c.Duplicado = arr(0)("UNICO")
                        c.Multiple = arr(0)("MULTIPLE")
                        c.Relacional = arr(0)("REL_DEF")
                        c.Nombre = arr(0)("NOMBRE").ToString().Trim()
                        Dim drD As DataRow
                        drD = dtNOMBRES.NewRow
                        drD("NOMBRE") = arr(0)("NOMBRE").ToString().Trim()
                        dtNOMBRES.Rows.Add(drD)
                        c.Documentacion = arr(0)("DOCUMENTACION").ToString().Trim()
                        c.ValidacionEspecial = arr(0)("VALIDACIONESP").ToString().Trim()
                        c.FuncionEspecial = arr(0)("FUNCIONESP").ToString().Trim()
                        c.FuncionAutomatica = arr(0)("FUNCIONAUTOMATICA").ToString().Trim()
                        c.DefValue = arr(0)("DEFVALUE").ToString().Trim()

                        'EB: 6507 HourType
                        If Not IsDBNull(arr(0)("HOURTYPE")) Then c.HourType = CBool(arr(0)("HOURTYPE"))

                        If Not IsDBNull(arr(0)("EnvironmentVariable")) Then c.EnvironmentVariable = CType(arr(0)("EnvironmentVariable"), CLS_EnvironmentVariables.eVariable)
                        c.DisplayFormat = arr(0)("DisplayFormat").ToString().Trim()
                        c.FunctionInParameters = arr(0)("FunctionInParameters").ToString().Trim()
                        c.FunctionOutParameters = arr(0)("FunctionOutParameters").ToString().Trim()

                        ' Grid columns get EventoBorrarDet instead of EventoBorrarEnc. They get no
                        ' double-click or SetCampoBase handlers.
                        AddHandler c.BorrarClick, AddressOf EventoBorrarDet

                        ' addColumn is given both the grid and the tab control, so a column can
                        ' refer to the header area as well.
                        c.addColumn(Me.dgDetalle, Me.tbcEncabezado)
                        Me.TableStyle1.GridColumnStyles.Add(c)
                        ' Clearing and then re-adding keeps TableStyle1 as the only style on
                        ' dgDetalle, and the style is never added twice after it gains a new
                        ' column.
                        Me.dgDetalle.TableStyles.Clear()
                        Me.dgDetalle.TableStyles.Add(Me.TableStyle1)
                        ' Only idGrid and idMaximo advance here. id keeps counting header controls
                        ' alone.
                        idGrid += 1
                        idMaximo += 1
                    ElseIf arrT(j)("TIPO") = "Clave" Then
                        ' Same lookup for Claves, by ID_CVE02.
                        Dim arr() As DataRow = dsConfDoc.Tables("Claves").Select("ID_CVE02 = " & arrT(j)("IDTABLA"))
                        tablaGrid.Columns.Add(idGrid)
                        Dim c As New CLS_TextBoxColumn(esVista_)
                        c.ID = idGrid
                        c.idMaximo = idMaximo
                        c.TipoCampo = "Clave"
                        c.Descripcion = arr(0)("CLAVE").Trim()
                        c.Obligatorio = arr(0)("O_CLAVE")
                        c.Configuracion = arr(0)("C_CLAVE")
                        c.Campo_Padre = arr(0)("CMP_PADRE")
                        c.Campo_Filtro = arr(0)("CMP_FILTRO")
                        c.Tabla_BNG = arr(0)("TAB_BNG")
                        c.Nombre_Campo_BNG = arr(0)("CMP_BINDING")
                        c.Es_Campo_Llave_BNG = arr(0)("LLAVE")
                        c.ID_Plantilla = arr(0)("PLANTILLA")
                        c.Oculto = arr(0)("OCULTO")
                        c.SoloLectura = arr(0)("SOLOLECTURA")
                        c.TabIndex = CInt(arr(0)("IDX_TAB"))
                        c.Password = arr(0)("PASSWORD")
                        c.TablaPassword = arr(0)("TABPASSWORD")
                        c.ID_Datos = arr(0)("ID_CVE02")
                        c.NombreColumna = arr(0)("NOM_COL")
                        c.WebService = arr(0)("WEBSERVICE")
                        c.Duplicado = arr(0)("UNICO")
                        c.Relacional = arr(0)("REL_DEF")
                        ' Nombre is assigned without trimming, while the dtNOMBRES row below gets
                        ' the trimmed name.
                        c.Nombre = arr(0)("NOMBRE")
                        Dim drD As DataRow
                        drD = dtNOMBRES.NewRow
                        drD("NOMBRE") = Trim(arr(0)("NOMBRE"))
                        dtNOMBRES.Rows.Add(drD)
                        ' Documentacion and the special-function fields are copied as stored,
                        ' without the trimming used for Datos columns.
                        c.Documentacion = arr(0)("DOCUMENTACION")
                        c.ValidacionEspecial = arr(0)("VALIDACIONESP")
                        c.FuncionEspecial = arr(0)("FUNCIONESP")
                        c.FuncionAutomatica = arr(0)("FUNCIONAUTOMATICA")
                        c.DefValue = arr(0)("DEFVALUE").ToString().Trim()
                        If Not IsDBNull(arr(0)("EnvironmentVariable")) Then c.EnvironmentVariable = CType(arr(0)("EnvironmentVariable"), CLS_EnvironmentVariables.eVariable)
                        c.DisplayFormat = arr(0)("DisplayFormat").ToString().Trim()
                        c.FunctionInParameters = arr(0)("FunctionInParameters").ToString().Trim()
                        c.FunctionOutParameters = arr(0)("FunctionOutParameters").ToString().Trim()

                        AddHandler c.BorrarClick, AddressOf EventoBorrarDet

                        c.addColumn(Me.dgDetalle, Me.tbcEncabezado)
                        Me.TableStyle1.GridColumnStyles.Add(c)
                        Me.dgDetalle.TableStyles.Clear()
                        Me.dgDetalle.TableStyles.Add(Me.TableStyle1)
                        idGrid += 1
                        idMaximo += 1
                    ElseIf arrT(j)("TIPO") = "Numero" Then
                        ' Same lookup for Numeros, by ID_NUM.
                        Dim arr() As DataRow = dsConfDoc.Tables("Numeros").Select("ID_NUM = " & arrT(j)("IDTABLA"))
                        tablaGrid.Columns.Add(idGrid)
                        Dim c As New CLS_TextBoxColumn(esVista_)
                        c.ID = idGrid
                        c.idMaximo = idMaximo
                        c.TipoCampo = "Numero"
                        c.Descripcion = arr(0)("DATO_NUM").Trim()
                        c.Obligatorio = arr(0)("O_NUM")
                        c.Configuracion = arr(0)("C_NUM")
                        c.Campo_Padre = arr(0)("CMP_PADRE")
                        c.Campo_Filtro = arr(0)("CMP_FILTRO")
                        c.Tabla_BNG = arr(0)("TAB_BNG")
                        c.Nombre_Campo_BNG = arr(0)("CMP_BINDING")
                        c.Es_Campo_Llave_BNG = arr(0)("LLAVE")
                        c.ID_Plantilla = arr(0)("PLANTILLA")
                        c.Oculto = arr(0)("OCULTO")
                        c.SoloLectura = arr(0)("SOLOLECTURA")
                        c.Duplicado = arr(0)("UNICO")
                        c.TabIndex = CInt(arr(0)("IDX_TAB"))
                        c.Validacion = arr(0)("VALIDA")
                        c.ID_Datos = arr(0)("ID_NUM")
                        c.NombreColumna = arr(0)("NOM_COL")
                        c.Formula = arr(0)("FORMULA")
                        c.OrdenCalculo = arr(0)("ORDENCALCULO")
                        c.Letra = arr(0)("LETRA")
                        c.Relacional = arr(0)("REL_DEF")
                        c.Nombre = arr(0)("NOMBRE")
                        Dim drD As DataRow
                        drD = dtNOMBRES.NewRow
                        drD("NOMBRE") = Trim(arr(0)("NOMBRE"))
                        dtNOMBRES.Rows.Add(drD)
                        c.Documentacion = arr(0)("DOCUMENTACION")
                        c.ValidacionEspecial = arr(0)("VALIDACIONESP")
                        c.FuncionEspecial = arr(0)("FUNCIONESP")
                        c.FuncionAutomatica = arr(0)("FUNCIONAUTOMATICA")
                        If Not IsDBNull(arr(0)("LINKBOOK")) Then c.LinkToBook = CInt(arr(0)("LINKBOOK"))
                        ' Here the presence check compares against DBNull.Value instead of calling
                        ' IsDBNull. It has the same effect.
                        If dsConfDoc.Tables("Numeros").Columns.Contains("USECOLOR") AndAlso arr(0)("USECOLOR") IsNot DBNull.Value Then c.UseColor = CBool(arr(0)("USECOLOR"))
                        c.LinkaVista = arr(0)("LINKVISTA")
                        c.DefValue = arr(0)("DEFVALUE").ToString().Trim()
                        ' Totalizable is set only on numeric grid columns. A null value was
                        ' cleaned to 0 above, so it becomes False.
                        c.Totalizable = CBool(arr(0)("TOTALIZABLE"))
                        If Not IsDBNull(arr(0)("EnvironmentVariable")) Then c.EnvironmentVariable = CType(arr(0)("EnvironmentVariable"), CLS_EnvironmentVariables.eVariable)
                        c.DisplayFormat = arr(0)("DisplayFormat").ToString().Trim()
                        c.FunctionInParameters = arr(0)("FunctionInParameters").ToString().Trim()
                        c.FunctionOutParameters = arr(0)("FunctionOutParameters").ToString().Trim()

                        AddHandler c.BorrarClick, AddressOf EventoBorrarDet

                        c.addColumn(Me.dgDetalle, Me.tbcEncabezado)
                        Me.TableStyle1.GridColumnStyles.Add(c)
                        Me.dgDetalle.TableStyles.Clear()
                        Me.dgDetalle.TableStyles.Add(Me.TableStyle1)
                        idGrid += 1
                        ' idLetra is shared with the header pass, so numeric grid columns continue
                        ' the count started by numeric header controls.
                        idLetra += 1
                        idMaximo += 1
                    End If
                Next
            Catch ex As Exception
                ' Reports the method that raised the error, through TargetSite, together with the
                ' exception message. Nothing is rolled back.
                MessageBox.Show(String.Format("Error en la función frmConfig_Doc_II.CreaLabels({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Function
    End Class

End Namespace
