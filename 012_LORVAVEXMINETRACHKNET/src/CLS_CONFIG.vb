' Keeps SQL Server tables in line with table descriptions, and builds field-definition INSERT text
' and book data from stored tables. For each description table, VerificaEstructuraEBook and
' VerificaEstructuraWelravia create the table if it is missing, or find the columns that are not
' yet in the database. AlterTable turns those new columns into rows that carry their type and
' NULL/DEFAULT text. The database verification on the project object runs only when no new columns
' were gathered. Errors are shown in message boxes instead of being thrown, so each step goes on
' after a failure. The GLOBAL module holds the shared config, data object and user that these
' methods read.
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.CLASSES
Imports LORVAVEX.EVRERA.BusinessLayer
Imports Microsoft.VisualBasic
Imports LORVAVEX.EVRERA


Friend Module Mod_FUNCIONES

    ''' <summary>
    ''' Returns the next capital letter in ASCII order and wraps to "A" after "Z". For example, "C"
    ''' is 67, so it returns 68, which is "D". "Y" gives "Z", while "Z", lowercase letters and other
    ''' characters give "A". An empty string makes Asc throw, and the catch also returns "A".
    ''' </summary>
    Private Function getNextLetter(ByVal currentLetter As String) As String
        Try
            Dim asciiCode As Integer = Asc(currentLetter)
            If asciiCode >= 65 And asciiCode <= 89 Then
                Return Chr(asciiCode + 1)
            Else
                Return "A"
            End If
        Catch ex As Exception
            Return "A"
        End Try
    End Function

    ''' <summary>
    ''' Overload that passes "No" as ReadOnlyField, so the field is stored as not read-only.
    ''' </summary>
    Private Function getFieldInsert(ByVal columnName As String, ByVal columnType As String, ByVal templateCode As Integer, _
                                    ByVal Xcoord As Integer, ByVal Ycoord As Integer, ByVal fieldTabOrder As Integer, _
                                    ByVal defaultFieldWidth As Integer, ByVal fieldLetter As String, _
                                    ByVal calcOrder As Integer, _
                                    ByVal HeaderOrDetail As String) As String
        Return getFieldInsert(columnName, columnType, templateCode, _
                              Xcoord, Ycoord, fieldTabOrder, _
                              defaultFieldWidth, fieldLetter, calcOrder, HeaderOrDetail, "No")
    End Function

    ''' <summary>
    ''' Builds one INSERT statement for a field row, and the target table depends on columnType.
    ''' "Clave" goes to dbDOC_CVE02, "Texto" and "Fecha" go to dbDOC_GRL01, and "Numero" goes to
    ''' dbDOC_NUM03. Any other type returns an empty string. Each statement ends in a semicolon, so
    ''' callers can join several into one batch. columnName is written both as the key column and as
    ''' NOMBRE.
    ''' </summary>
    Private Function getFieldInsert(ByVal columnName As String, ByVal columnType As String, ByVal templateCode As Integer, _
                                    ByVal Xcoord As Integer, ByVal Ycoord As Integer, ByVal fieldTabOrder As Integer, _
                                    ByVal defaultFieldWidth As Integer, ByVal fieldLetter As String, _
                                    ByVal calcOrder As Integer, _
                                    ByVal HeaderOrDetail As String, ByVal ReadOnlyField As String) As String

        Dim fieldInsert_ As String = ""
        ' HeaderOrDetail is stored in TIPO_SEC, and templateCode is stored in CVE_DOC.
        If columnType = "Clave" Then
            fieldInsert_ = fieldInsert_ & "INSERT INTO dbDOC_CVE02 (CVE_DOC, CLAVE, C_CLAVE, O_CLAVE, COORD_X, COORD_Y," & _
                                          "TIPO_SEC, IDX_TAB, WIDTH, NOM_COL, CMP_PADRE, CMP_FILTRO," & _
                                          "PLANTILLA, CMP_BINDING, LLAVE, TAB_BNG, PASSWORD, OCULTO," & _
                                          "TABPASSWORD, WEBSERVICE, UNICO, SOLOLECTURA, CMPBASE, REL_DEF, NOMBRE, DOCUMENTACION, VALIDACIONESP, FUNCIONESP, FUNCIONAUTOMATICA, DEFVALUE)" & _
                                          "VALUES (" & CStr(templateCode) & ", '" & columnName & "', 0, '0'," & CStr(Xcoord) & "," & CStr(Ycoord) & ",'" & HeaderOrDetail & "', " & CStr(fieldTabOrder) & "," & CStr(defaultFieldWidth) & ", null,null,0,0, '', '', 0, 'No', 'No',0, ''," & _
                                          "0,'" & ReadOnlyField & "',0,0,'" & columnName & "','','','','No','');"
        End If
        ' Text and date fields share a table and differ only in the F_OBS flag (0 or 1) and in
        ' LONGITUD (500 or 1000).
        If columnType = "Texto" Then
            fieldInsert_ = fieldInsert_ & "INSERT INTO dbDOC_GRL01 (CVE_DOC, DATO_GEN, F_OBS, C_DATO, O_DATO, COORD_X, COORD_Y, TIPO_SEC, LONGITUD, IDX_TAB, WIDTH, NOM_COL, CMP_PADRE, CMP_FILTRO, PLANTILLA, CMP_BINDING, LLAVE, TAB_BNG, OCULTO, UNICO, MULTIPLE, SOLOLECTURA, CMPBASE, REL_DEF, NOMBRE, DOCUMENTACION, VALIDACIONESP, FUNCIONESP, FUNCIONAUTOMATICA, DEFVALUE)" & _
                                          "VALUES (" & CStr(templateCode) & ", '" & columnName & "',0,0,'0'," & CStr(Xcoord) & "," & CStr(Ycoord) & ",'" & HeaderOrDetail & "',500," & CStr(fieldTabOrder) & "," & CStr(defaultFieldWidth) & ",'','',''," & _
                                          "0,'','No',0,'No','0','0','" & ReadOnlyField & "', '0', '0','" & columnName & "','','','','No','');"
        End If
        If columnType = "Fecha" Then
            fieldInsert_ = fieldInsert_ & "INSERT INTO dbDOC_GRL01 (CVE_DOC, DATO_GEN, F_OBS, C_DATO, O_DATO, COORD_X, COORD_Y, TIPO_SEC, LONGITUD, IDX_TAB, WIDTH, NOM_COL, CMP_PADRE, CMP_FILTRO, PLANTILLA, CMP_BINDING, LLAVE, TAB_BNG, OCULTO, UNICO, MULTIPLE, SOLOLECTURA, CMPBASE, REL_DEF, NOMBRE, DOCUMENTACION, VALIDACIONESP, FUNCIONESP, FUNCIONAUTOMATICA, DEFVALUE)" & _
                                          "VALUES (" & CStr(templateCode) & ", '" & columnName & "',1,0,'0'," & CStr(Xcoord) & "," & CStr(Ycoord) & ",'" & HeaderOrDetail & "',1000," & CStr(fieldTabOrder) & "," & CStr(defaultFieldWidth) & ",'','',''," & _
                                          "0,'','No',0,'No','0','0','" & ReadOnlyField & "', '0', '0','" & columnName & "','','','','No','');"
        End If
        ' Only numeric fields use fieldLetter (LETRA) and calcOrder (ORDENCALCULO), so the other
        ' types ignore both arguments.
        If columnType = "Numero" Then
            fieldInsert_ = fieldInsert_ & "INSERT INTO dbDOC_NUM03 (CVE_DOC, DATO_NUM, O_NUM, C_NUM, COORD_X, COORD_Y, TIPO_SEC, IDX_TAB, WIDTH, NOM_COL, VALIDA, CMP_PADRE, CMP_FILTRO, PLANTILLA, CMP_BINDING, LLAVE, TAB_BNG, OCULTO, FORMULA, LETRA, ORDENCALCULO, SOLOLECTURA, CMPBASE, REL_DEF, NOMBRE, DOCUMENTACION, VALIDACIONESP, FUNCIONESP, FUNCIONAUTOMATICA, LINKVISTA, DEFVALUE)" & _
                                          "VALUES (" & CStr(templateCode) & ", '" & columnName & "', 0, '0'," & CStr(Xcoord) & "," & CStr(Ycoord) & ",'" & HeaderOrDetail & "'," & CStr(fieldTabOrder) & "," & CStr(defaultFieldWidth) & ", null, '', '','',0,'','No',0,'No','','" & fieldLetter & "'," & CStr(calcOrder) & _
                                          ",'" & ReadOnlyField & "',0,0,'" & columnName & "','','','','No',0,'');"
        End If
        Return fieldInsert_

    End Function

    ''' <summary>
    ''' Sets the PROCNASA globals to this module's config and to the user loaded by login before it
    ''' runs the internal book structure check. The check therefore runs with those values in place.
    ''' </summary>
    Public Sub genInternalBooks()
        Try
            PROCNASA.[GLOBAL].CONFIG = gCONFIG
            PROCNASA.[GLOBAL].gUsuario = PROCNASA.CLASSES.CLS_USUARIO.GetUsuaurioByLogin_("LORVAVEX")
            Dim BusinessInstance As New CoreFoundation.eBook.BusinessLayer.CLS_InternalBook_StructVerification
            BusinessInstance.ExecuteBookVerification()
        Catch ex As Exception
            ' The message names the method where the exception was raised, taken from TargetSite,
            ' so the failing step can be found.
            MessageBox.Show(String.Format("GenInternalBooks({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    <System.Obsolete("You MUST not use this routine any more. Use the new one instead.")> _
    Private Sub fillTabPassBook(ByVal tableName As String, ByVal bookCode As Integer, ByVal insertFields As String)
        Dim daPass As New CLS_DATA(gCONFIG.CONN_STRING_PASS)
        Dim dtGet As New DataTable
        Try
            Dim sqlQuery As String = "select * from dbTabPass order by id;"
            daPass.SetDataAdapter_(sqlQuery)
            daPass.DataAdapter.Fill(dtGet)
            CoreFoundation.eBook.ModFunciones.insertTabPassBook(dtGet, tableName, bookCode)
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar fillTabPassBook: " & ex.Message, "Aviso")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as fillTabPassBook, but it reads dbTabPuess and hands the rows to
    ''' insertTabPuessBook.
    ''' </summary>
    Private Sub fillTabPuessBook(ByVal tableName As String, ByVal bookCode As Integer, ByVal insertFields As String)
        Dim daPass As New CLS_DATA(gCONFIG.CONN_STRING_PASS)
        Dim dtGet As New DataTable
        Try
            Dim sqlQuery As String = "select * from dbTabPuess order by id;"
            daPass.SetDataAdapter_(sqlQuery)
            daPass.DataAdapter.Fill(dtGet)
            CoreFoundation.eBook.ModFunciones.insertTabPuessBook(dtGet, tableName, bookCode)
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar fillTabPuessBook: " & ex.Message, "Aviso")
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as fillTabPassBook, but it reads dbGroups and hands the rows to insertGroupsBook.
    ''' </summary>
    Private Sub fillGroupsBook(ByVal tableName As String, ByVal bookCode As Integer, ByVal insertFields As String)
        Dim daPass As New CLS_DATA(gCONFIG.CONN_STRING_PASS)
        Dim dtGet As New DataTable
        Try
            Dim sqlQuery As String = "select * from dbGroups order by id;"
            daPass.SetDataAdapter_(sqlQuery)
            daPass.DataAdapter.Fill(dtGet)
            CoreFoundation.eBook.ModFunciones.insertGroupsBook(dtGet, tableName, bookCode)
        Catch ex As Exception
            MessageBox.Show("Error al ejecutar fillGroupsBook: " & ex.Message, "Aviso")
        End Try
    End Sub

    ''' <summary>
    ''' Works through every table description in the eBook structure against the system connection.
    ''' It then runs the eBook database verification only when no new columns were found.
    ''' </summary>
    Sub VerificaEstructuraEBook()
        Dim dsStruct As DataSet
        Dim dtNews As DataTable
        Dim dtAcumulado As DataTable = Nothing
        Dim CurrentConnectionString As String = gCONFIG.SystemConnectionString
        dsStruct = CoreFoundation.eBook.CLS_EBOOKSTRUCT.getTableStruct()
        If Not dsStruct Is Nothing AndAlso dsStruct.Tables.Count > 0 Then
            For Each dtStructure As DataTable In dsStruct.Tables
                ' UpdateStructura returns Nothing when it has just created the table or when it
                ' fails. It returns only the not-yet-present columns when the table already
                ' exists.
                dtNews = UpdateStructura(dtStructure, CurrentConnectionString)
                ' AlterTable turns Nothing into an empty table with no columns, so a table that
                ' was just created adds nothing to the total.
                dtNews = AlterTable(dtNews)
                If Not dtNews Is Nothing AndAlso dtNews.Rows.Count > 0 Then
                    If dtAcumulado Is Nothing Then
                        ' The first non-empty result is copied so that it sets the column layout.
                        ' Later results are imported row by row into that same layout.
                        dtAcumulado = dtNews.Copy
                    Else
                        For Each dr As DataRow In dtNews.Rows
                            dtAcumulado.ImportRow(dr)
                        Next
                    End If
                End If
            Next
        End If

        Dim currentProject = New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project

        ' When new columns were gathered, the method ends here with no further call. Verification
        ' runs only when every table already matched its description.
        If Not dtAcumulado Is Nothing AndAlso dtAcumulado.Rows.Count > 0 Then
        Else
            currentProject.EbookDatabaseVerification(CurrentConnectionString)
        End If

    End Sub

#Region "NO TOCAR"

    ''' <summary>
    ''' Same flow as VerificaEstructuraEBook, but it uses the Welravia connection and structure.
    ''' </summary>
    Sub VerificaEstructuraWelravia()
        ' Same steps as VerificaEstructuraEBook, using the Welravia connection string and
        ' structure.
        Dim dsStruct As DataSet
        Dim dtNews As DataTable
        Dim dtAcumulado As DataTable = Nothing
        Dim CurrentConnectionString As String = gCONFIG.WelraviaConnectionString
        dsStruct = CoreFoundation.Welravia.CLS_TableStruct.getTableStruct()
        If Not dsStruct Is Nothing AndAlso dsStruct.Tables.Count > 0 Then
            For Each dtStructure As DataTable In dsStruct.Tables
                dtNews = UpdateStructura(dtStructure, CurrentConnectionString)
                dtNews = AlterTable(dtNews)
                If Not dtNews Is Nothing AndAlso dtNews.Rows.Count > 0 Then
                    If dtAcumulado Is Nothing Then
                        dtAcumulado = dtNews.Copy
                    Else
                        For Each dr As DataRow In dtNews.Rows
                            dtAcumulado.ImportRow(dr)
                        Next
                    End If
                End If
            Next
        End If

        Dim currentProject = New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project

        ' As in the eBook flow, WelraviaDatabaseVerification runs only when no new columns were
        ' found in any table.
        If Not dtAcumulado Is Nothing AndAlso dtAcumulado.Rows.Count > 0 Then
        Else
            currentProject.WelraviaDatabaseVerification(CurrentConnectionString)
        End If

    End Sub

    ''' <summary>
    ''' Chooses between creating the table and comparing its columns. Only the compare branch sets
    ''' dtResult. If getExisteTabla fails, it returns False, so this method then tries to create the
    ''' table.
    ''' </summary>
    Private Function UpdateStructura(ByVal dt As DataTable, ByVal CurrentConnectionString As String) As DataTable
        Dim dtResult As DataTable = Nothing
        Try
            If Not getExisteTabla(dt, CurrentConnectionString) Then
                CreateTableSQL2000(dt, CurrentConnectionString)
            Else
                dtResult = getModificaciones(dt, CurrentConnectionString)
            End If
            Return dtResult
        Catch ex As Exception
            MessageBox.Show("UpdateStructura : " & ex.Message)
            ' Exit Function inside a Function returns Nothing here, which the callers treat as no
            ' new columns.
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Builds a single CREATE TABLE statement from the description rows, using the campo, tipo,
    ''' IDENTITY and null columns. An identity column becomes the clustered primary key, and if more
    ''' than one row has IDENTITY set, the last one is used. For example, the rows id int identity
    ''' and name varchar(50) null give "CREATE TABLE dbo.[T] ([id] int IDENTITY(1,1) NOT NULL,[name]
    ''' varchar(50) NULL,CONSTRAINT [PK_T] PRIMARY KEY CLUSTERED ([id] Asc) ... ) ON [PRIMARY]".
    ''' </summary>
    Private Sub CreateTable(ByVal dt As DataTable, ByVal CurrentConnectionString As String)
        Dim FilasAfectadas As Integer
        Dim CAMPOS As String
        Dim llavePrimaria As String
        Dim DrofDTActual As DataRow
        Dim Conexion As SqlClient.SqlConnection = Nothing
        Dim Comando As SqlClient.SqlCommand = Nothing
        Try
            llavePrimaria = ""
            CAMPOS = "CREATE TABLE dbo.[" & dt.TableName & "] ("
            For Each DrofDTActual In dt.Rows
                CAMPOS = CAMPOS & "[" & DrofDTActual("campo") & "]" & " "
                CAMPOS = CAMPOS & DrofDTActual("tipo") & " "
                CAMPOS = CAMPOS & IIf(DrofDTActual("IDENTITY"), "IDENTITY(1,1) ", "")
                ' A false value in the "null" column marks the column NOT NULL, and a true value
                ' marks it NULL.
                CAMPOS = CAMPOS & IIf(Not DrofDTActual("null"), "NOT NULL", "NULL")
                ' Every column ends with a comma. That comma separates it from the next column or
                ' from the constraint clause, and when there is no key it is removed below.
                CAMPOS = CAMPOS & ","
                If DrofDTActual("IDENTITY") Then
                    llavePrimaria = "CONSTRAINT [PK_" & dt.TableName & "] PRIMARY KEY CLUSTERED ([" & DrofDTActual("campo") & "] Asc) " & _
                                          "WITH (IGNORE_DUP_KEY = OFF) ON [PRIMARY]"
                End If
            Next
            If llavePrimaria.Trim <> String.Empty Then
                CAMPOS = CAMPOS & llavePrimaria & ") ON [PRIMARY]"
            Else
                ' With no primary key, the comma after the last column is cut off before the
                ' parenthesis is closed.
                CAMPOS = Mid(CAMPOS, 1, Len(CAMPOS) - 1) & ")"
            End If
            Conexion = New SqlClient.SqlConnection(CurrentConnectionString)
            Conexion.Open()
            Comando = New SqlClient.SqlCommand()
            Comando.Connection = Conexion
            Comando.CommandType = CommandType.Text
            Comando.CommandText = CAMPOS
            FilasAfectadas = Comando.ExecuteNonQuery
        Catch ex As Exception
            MessageBox.Show("CreateTable : " & ex.Message)
            Exit Sub
        Finally
            If Not Conexion Is Nothing Then Conexion.Close()
            If Not Comando Is Nothing Then Comando.Dispose()
            If Not Conexion Is Nothing Then Conexion.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the table in one batch with three parts: the CREATE TABLE, an ALTER TABLE that adds
    ''' the clustered primary key with FILLFACTOR 90, and any initial queries. Rows with an empty
    ''' campo are not columns; they only supply initQuery text, which runs after the table exists in
    ''' the same ExecuteNonQuery.
    ''' </summary>
    Private Sub CreateTableSQL2000(ByVal dt As DataTable, ByVal CurrentConnectionString As String)
        Dim FilasAfectadas As Integer
        Dim CAMPOS As String = ""
        Dim CAMPO As String = ""
        Dim llavePrimaria As String
        Dim DrofDTActual As DataRow
        Dim Conexion As SqlClient.SqlConnection = Nothing
        Dim Comando As SqlClient.SqlCommand = Nothing
        Dim initQueries As String = ""
        Try
            llavePrimaria = ""
            For Each DrofDTActual In dt.Rows
                If DrofDTActual("campo").ToString.Length > 0 Then
                    CAMPO = "[" & DrofDTActual("campo") & "]" & " " & _
                            DrofDTActual("tipo") & " " & _
                            IIf(DrofDTActual("IDENTITY"), "IDENTITY(1,1) ", "") &
                            IIf(Not DrofDTActual("null"), "NOT NULL", "NULL")
                    ' A comma is added only once CAMPOS already has text, so the column list never
                    ' starts with a separator.
                    CAMPOS = CAMPOS & IIf(CAMPOS.Trim <> String.Empty, "," & CAMPO, CAMPO)
                    If DrofDTActual("IDENTITY") Then
                        ' If more than one row is an identity column, the key is built on the last
                        ' one, because each match overwrites llavePrimaria.
                        llavePrimaria = "ALTER TABLE [" & dt.TableName & "] " & _
                                        "ADD CONSTRAINT [PK_" & dt.TableName & "] PRIMARY KEY CLUSTERED ([" & DrofDTActual("campo").ToString.Trim & "]) " & _
                                        "WITH FILLFACTOR = 90 ON [PRIMARY] ; "
                    End If
                Else
                    ' Initial queries are joined in row order with no separator. Each one must
                    ' therefore end its own statement, for example with a semicolon.
                    initQueries = initQueries & DrofDTActual("initQuery").ToString.Trim
                End If

            Next
            ' The order is CREATE, then the key, then the initial queries. The ALTER and any seed
            ' statements depend on the table already existing.
            CAMPOS = "CREATE TABLE dbo.[" & dt.TableName & "] (" & CAMPOS & ") ON [PRIMARY] ; " & IIf(llavePrimaria.Trim <> String.Empty, llavePrimaria, "") & initQueries
            Conexion = New SqlClient.SqlConnection(CurrentConnectionString)
            Conexion.Open()
            Comando = New SqlClient.SqlCommand()
            Comando.Connection = Conexion
            Comando.CommandType = CommandType.Text
            Comando.CommandText = CAMPOS
            FilasAfectadas = Comando.ExecuteNonQuery

        Catch ex As Exception
            MessageBox.Show("CreateTableSQL2000 : " & ex.Message)
            Exit Sub
        Finally
            If Not Conexion Is Nothing Then Conexion.Close()
            If Not Comando Is Nothing Then Comando.Dispose()
            If Not Conexion Is Nothing Then Conexion.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Finds which described columns are missing from the existing table. It sets the description
    ''' row's "nuevo" flag to False for each column the database already has, so the passed-in table
    ''' is changed. It then returns a copy of the rows still flagged. On error it shows the message
    ''' and returns Nothing.
    ''' </summary>
    Private Function getModificaciones(ByVal dt As DataTable, ByVal CurrentConnectionString As String) As DataTable
        Dim Conexion As SqlClient.SqlConnection = Nothing
        Dim Comando As SqlClient.SqlCommand = Nothing
        Dim DAeditado As SqlClient.SqlDataAdapter = Nothing
        Dim resultDataTable As DataTable = Nothing
        Try
            Dim DTactual As DataTable
            Dim DtTemp As DataTable
            Dim BDTActual As DataTable
            Dim DRofDTTemp As DataRow
            Dim ColumnTemp As DataColumn
            DTactual = dt
            DtTemp = New DataTable
            ' Clone copies only the layout, so the result holds the same columns as the
            ' description with none of its rows.
            BDTActual = dt.Clone
            BDTActual.TableName = dt.TableName
            Conexion = New SqlClient.SqlConnection(CurrentConnectionString)
            Conexion.Open()
            ' The condition 1 > 2 is never true, so the query returns no rows, and FillSchema
            ' reads only the column layout of the real table. Any ] in the table name is doubled
            ' so the name stays inside its brackets.
            Comando = New SqlClient.SqlCommand("select * from [" & DTactual.TableName.Replace("]", "]]") & "] where 1 > 2", Conexion)
            DAeditado = New SqlClient.SqlDataAdapter(Comando)
            DAeditado.FillSchema(DtTemp, SchemaType.Mapped)
            For Each ColumnTemp In DtTemp.Columns
                ' Matches each existing database column to the description row with the same campo
                ' value. Database columns that the description lacks are ignored.
                Dim dr As DataRow() = DTactual.Select("campo='" & ColumnTemp.ColumnName & "'")
                If dr.Length > 0 Then
                    dr(0)("nuevo") = False
                End If
            Next
            BDTActual.Clear()
            For Each DRofDTTemp In DTactual.Rows
                ' Rows not matched above keep whatever "nuevo" value the description gave them.
                ' Only rows where it is still true are returned as new.
                If DRofDTTemp("nuevo") Then
                    BDTActual.ImportRow(DRofDTTemp)
                End If
            Next
            resultDataTable = BDTActual
        Catch ex As Exception
            MessageBox.Show("getModificaciones : " & ex.Message)
        Finally
            If Not Conexion Is Nothing Then Conexion.Close()
            If Not Comando Is Nothing Then Comando.Dispose()
            If Not DAeditado Is Nothing Then DAeditado.Dispose()
            If Not Conexion Is Nothing Then Conexion.Dispose()
        End Try
        Return resultDataTable
    End Function

    ''' <summary>
    ''' Checks information_schema by table name only, so a table of that name in any schema counts
    ''' as existing. The name is passed as a parameter. The query returns 1 or 0, which is converted
    ''' to Boolean.
    ''' </summary>
    Private Function getExisteTabla(ByVal dt As DataTable, ByVal CurrentConnectionString As String) As Boolean
        Dim Conexion As SqlClient.SqlConnection = Nothing
        Dim Comando As SqlClient.SqlCommand = Nothing
        Try
            Dim result As Boolean
            Dim Query As String = "if exists(select table_name from information_schema.tables where table_name = @tableName) select 1 else select 0;"
            Conexion = New SqlClient.SqlConnection(CurrentConnectionString)
            Conexion.Open()
            Comando = New SqlClient.SqlCommand()
            Comando.Connection = Conexion
            Comando.CommandType = CommandType.Text
            Comando.CommandText = Query
            Comando.Parameters.AddWithValue("@tableName", dt.TableName)
            result = Comando.ExecuteScalar()
            Return result
        Catch ex As Exception
            MessageBox.Show("getExisteTabla : " & ex.Message)
            ' Exit Function in a Boolean function returns False, so a failed check looks like a
            ' missing table.
            Exit Function
        Finally
            If Not Conexion Is Nothing Then Conexion.Close()
            If Not Comando Is Nothing Then Comando.Dispose()
            If Not Conexion Is Nothing Then Conexion.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Turns each new-column row into a row of tabla, campo, tipo, infextra and llenar, so that
    ''' many tables can be gathered into one list. For example, default "0" with null False gives
    ''' infextra " DEFAULT (0) NOT NULL", and an empty default with null True gives " NULL". A
    ''' Nothing input returns an empty table with no columns. An exception shows a message, and the
    ''' function then returns Nothing.
    ''' </summary>
    Private Function AlterTable(ByVal dt As DataTable) As DataTable
        Dim resultTable As DataTable = New DataTable
        Try
            Dim drBaseDatos As DataRow
            If Not dt Is Nothing Then
                resultTable.Columns.Add("tabla", GetType(String))
                resultTable.Columns.Add("campo", GetType(String))
                resultTable.Columns.Add("tipo", GetType(String))
                resultTable.Columns.Add("infextra", GetType(String))
                resultTable.Columns.Add("llenar", GetType(String))
                For Each drBaseDatos In dt.Rows
                    Dim newResultRow As DataRow = resultTable.NewRow()
                    newResultRow("tabla") = dt.TableName
                    newResultRow("campo") = drBaseDatos("campo").ToString.Trim
                    newResultRow("tipo") = drBaseDatos("tipo").ToString.Trim
                    ' IIf evaluates both branches, but both read the same fields. The only effect
                    ' is that each column value is converted to text twice.
                    newResultRow("infextra") = IIf(drBaseDatos("default").ToString.Trim <> String.Empty, " DEFAULT (" & drBaseDatos("default").ToString.Trim & ")", "") & IIf(drBaseDatos("null"), " NULL", " NOT NULL")
                    ' The row's initQuery text is carried in llenar so it can be used to fill the
                    ' column once it has been added.
                    newResultRow("llenar") = drBaseDatos("initQuery").ToString.Trim
                    resultTable.Rows.Add(newResultRow)
                Next
            End If
            Return resultTable
        Catch e As Exception
            MessageBox.Show("Error en la función AlterTable(" & e.TargetSite.Name & "): " & e.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

End Module

Friend Module [GLOBAL]
    ''' <summary>
    ''' Shared configuration built at module start-up. The methods above read its connection
    ''' strings, and genInternalBooks copies it into the PROCNASA globals.
    ''' </summary>
    Public gCONFIG As New CLS_Config99("Lorvavex")
    ''' <summary>
    ''' Data-access object created with no connection string; the fill methods above create their
    ''' own CLS_DATA with a connection string.
    ''' </summary>
    Public daConfig As New CLS_DATA()
    Public gUSUARIO As New CLS_USUARIO
    ''' <summary>
    ''' Stays Nothing until some code assigns it, so readers must check it before use.
    ''' </summary>
    Public gClient As CoreFoundation.CHK_NET.EntityObjects.CLS_ClientInfo
    Public gCHECA As Boolean = False
    ''' <summary>
    ''' Default system name "WELRAVIA", kept as a plain string that other code can change.
    ''' </summary>
    Public gSISTEMA As String = "WELRAVIA"
    Public defaultServer As String = "www.updates-server.example"
    ''' <summary>
    ''' Integer flag that starts at 0 until it is set elsewhere.
    ''' </summary>
    Public isMasterLicense As Integer
End Module
