' Serves the lookup lists called helps. Each help is a CLS_TabEstInfo record from dbTab_Est that
' names a source table (TableName), up to six columns (Field1 to Field6) and an optional template
' filter. The methods turn that record into SQL text and run it with SqlHelper against the
' inherited ConnectionString, returning a DataTable, a count or a flag. Most queries keep only
' rows with num_doc > 0 and sort by Field1. Looking up a help by id or name, and mapping rows to
' objects, is left to the base CLS_TAB_EST. GetBookRelations links helps to the books whose
' document fields point at them.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports LORVAVEX.EVRERA.Funciones

Namespace eBook.DataLayer
    ''' <summary>
    ''' Capa de datos para el manejo de la tabla de tablas estaticas (DBTab_Est) 
    ''' donde se manejará las ayudas. Hereda de la capa CLS_TAB_EST donde ya hay funcionalidades
    ''' necesarias.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_HELP
        Inherits CLS_TAB_EST

#Region "Metodos"
        ''' <summary>
        ''' Passes the id straight to the base GetTab_Est and adds no filtering of its own.
        ''' </summary>
        Public Function GetHelp(ByVal Id As Integer) As CLS_TabEstInfo
            Return GetTab_Est(Id)
        End Function

        ''' <summary>
        ''' Dado un nombre de ayuda, retorna el tabid almacenado
        ''' en dbTab_Est
        ''' 
        ''' </summary>
        ''' <param name="HelpName"></param>
        ''' <returns>0 o Tab_Id</returns>
        ''' <remarks></remarks>
        Public Function GetHelpId(ByVal HelpName As String) As Integer
            ' Hands the lookup to the base GetTab_Est_ overload that takes a string; per the
            ' summary, 0 comes back when no help has that name.
            Return MyBase.GetTab_Est_(HelpName)
        End Function

        ''' <summary>
        ''' Returns True when the help's table has a row whose Field1 equals sOption and whose
        ''' num_doc is above 0. When FilterId &gt; 0, the template filter's condition must also
        ''' match. A Nothing configuration throws instead of returning False.
        ''' </summary>
        Public Function ChkifExistsinHelp(ByVal Help As CLS_TabEstInfo, ByVal sOption As String) As Boolean
            If Not Help Is Nothing Then
                With Help
                    Dim Filter As String = ""
                    If Not Help Is Nothing Then
                        If Help.FilterId > 0 Then
                            ' Loads the template filter for a FilterId above zero. Its
                            ' FilterSelection text is added verbatim as one extra parenthesised
                            ' AND condition.
                            Dim oFilter As New CLS_TemplateFilters(Help.FilterId)
                            If Not oFilter Is Nothing Then
                                Filter = oFilter.FilterSelection
                            End If
                        End If

                    End If

                    ' Example: Field1 "CLAVE", TableName "T", sOption "X" and filter "A=1" give
                    ' "if exists(select [CLAVE] from T where [CLAVE] = 'X' AND (A=1) and num_doc >
                    ' 0) select 1; else select 0;". Field1 is bracketed but TableName is not.
                    Dim sqlStr As String = "if exists(select [" & .Field1 & "] from " & .TableName & " where [" & .Field1 & "] = '" & sqlEscape(sOption) & "' " & IIf(Filter.Trim <> String.Empty, "AND (" & Filter & ")", "")
                    sqlStr &= " and num_doc > 0) select 1; else select 0;"
                    ' The batch always selects exactly one value, 1 or 0, so the scalar converts
                    ' cleanly to Integer.
                    Dim Count As Integer = SqlHelper.ExecuteScalar(sqlStr, ConnectionString)

                    If Count = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                End With
            Else
                Throw New Exception("No recibí la configuración de la ayuda.")
            End If
        End Function

        ''' <summary>
        ''' Dada una configuración de ayuda, retorna un datatable
        ''' </summary>
        ''' <param name="HelpInfo"></param>
        ''' <param name="sFilter">where</param>
        ''' <returns>DataTable maestro detalle de la ayuda</returns>
        ''' <remarks></remarks>
        Public Function GetHelpTable(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As DataTable
            ' Returns every row whose num_doc is above 0, using the configured fields plus NUM_DOC
            ' and sorted by Field1. Any error, including a Nothing configuration, is rethrown by
            ' the Catch block.
            Dim oHelpData As DataTable = Nothing
            Try
                If Not HelpInfo Is Nothing Then
                    With HelpInfo
                        Dim fields_list As String = ""
                        ' Non-empty fields are joined in order from Field1 to Field6. The IIf adds
                        ' the ", " separator only once the list already has content.
                        If Not String.IsNullOrEmpty(.Field1) Then fields_list &= IIf(fields_list.Trim = "", .Field1, ", " & .Field1)
                        If Not String.IsNullOrEmpty(.Field2) Then fields_list &= IIf(fields_list.Trim = "", .Field2, ", " & .Field2)
                        If Not String.IsNullOrEmpty(.Field3) Then fields_list &= IIf(fields_list.Trim = "", .Field3, ", " & .Field3)
                        If Not String.IsNullOrEmpty(.Field4) Then fields_list &= IIf(fields_list.Trim = "", .Field4, ", " & .Field4)
                        If Not String.IsNullOrEmpty(.Field5) Then fields_list &= IIf(fields_list.Trim = "", .Field5, ", " & .Field5)
                        If Not String.IsNullOrEmpty(.Field6) Then fields_list &= IIf(fields_list.Trim = "", .Field6, ", " & .Field6)
                        ' Adds NUM_DOC at the front unless the text already contains it anywhere,
                        ' ignoring case. Example: "CLAVE, DESCRIP" becomes "NUM_DOC, CLAVE,
                        ' DESCRIP". A column whose name merely includes NUM_DOC also stops the
                        ' insert.
                        If InStr(fields_list.Trim.ToUpper, "NUM_DOC") <= 0 Then fields_list = String.Format("NUM_DOC, {0}", fields_list)
                        If fields_list.Trim <> "" Then

                            ' Wraps the caller's condition in parentheses so an OR inside it
                            ' cannot escape the num_doc test. Example: "a=1 or b=2" becomes "(a=1
                            ' or b=2) and num_doc > 0".
                            If Not sFilter Is Nothing AndAlso sFilter.Trim <> "" Then
                                sFilter = "(" & sFilter & ") and num_doc > 0"
                            Else
                                sFilter = "num_doc > 0"
                            End If

                            ' The field list is uppercased before use, while the table name and
                            ' sort column are inserted exactly as configured.
                            Dim sqlstr As String = String.Format("select {0} from {1} where {2} order by {3}", fields_list.Trim.ToUpper, .TableName, sFilter, .Field1)
                            Return SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)

                        End If
                    End With
                Else
                    Throw New Exception("No recibí los datos de la ayuda.")
                End If
            Catch ex As Exception
                ' Writes the prefixed message to the console, then throws a new plain Exception.
                ' The original exception type and stack are not attached as InnerException.
                Dim Message As String = String.Format("CLS_HELP.getHelpTable: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return oHelpData
        End Function

        ''' <summary>
        ''' Dada una configuración de ayuda, retorna la longitud de la tabla ayuda
        ''' </summary>
        ''' <param name="HelpInfo"></param>
        ''' <param name="sFilter">where</param>
        ''' <returns>longitud</returns>
        ''' <remarks></remarks>
        Public Function GetHelpTableLength(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As Integer
            ' Counts the non-null Field1 values (COUNT of a column skips NULLs) in rows that pass
            ' the caller's filter and have num_doc above 0. Returns 0 when Field1 is empty, and
            ' throws when the configuration is Nothing.
            If Not HelpInfo Is Nothing Then
                With HelpInfo
                    If Not String.IsNullOrEmpty(.Field1) Then
                        Dim fields_list As String = ""
                        ' fields_list is always empty at this point, so the result is simply
                        ' "count(Field1)". Example: Field1 "CLAVE" gives "count(CLAVE)".
                        fields_list &= IIf(fields_list.Trim = "", "count(" & .Field1 & ")", ", count(" & .Field1 & ")")
                        If fields_list.Trim <> "" Then

                            If Not sFilter Is Nothing AndAlso sFilter.Trim <> "" Then
                                sFilter = "(" & sFilter & ") and num_doc > 0"
                            Else
                                sFilter = "num_doc > 0"
                            End If

                            Dim sqlstr As String = "select " & fields_list & " from " & .TableName & " where " & sFilter
                            ' The scalar returned by the query is converted to the Integer return
                            ' type.
                            Return SqlHelper.ExecuteScalar(sqlstr, ConnectionString)
                        End If
                    End If

                End With
            Else
                Throw New Exception("No recibí la configuración del objeto ayuda.")
            End If
            Return 0
        End Function

        ''' <summary>
        ''' Returns the configured columns for every row of the table. The "1 &gt; 0" condition
        ''' always holds, so no num_doc restriction applies here. Returns Nothing when no field is
        ''' configured and throws on a Nothing configuration.
        ''' </summary>
        Public Function GetHelpTableSchema(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
            Dim oHelpData As DataTable = Nothing

            If Not HelpInfo Is Nothing Then
                With HelpInfo
                    Dim fields_list As String = ""
                    If Not String.IsNullOrEmpty(.Field1) Then fields_list &= IIf(fields_list.Trim = "", .Field1, ", " & .Field1)
                    If Not String.IsNullOrEmpty(.Field2) Then fields_list &= IIf(fields_list.Trim = "", .Field2, ", " & .Field2)
                    If Not String.IsNullOrEmpty(.Field3) Then fields_list &= IIf(fields_list.Trim = "", .Field3, ", " & .Field3)
                    If Not String.IsNullOrEmpty(.Field4) Then fields_list &= IIf(fields_list.Trim = "", .Field4, ", " & .Field4)
                    If Not String.IsNullOrEmpty(.Field5) Then fields_list &= IIf(fields_list.Trim = "", .Field5, ", " & .Field5)
                    If Not String.IsNullOrEmpty(.Field6) Then fields_list &= IIf(fields_list.Trim = "", .Field6, ", " & .Field6)
                    If fields_list.Trim <> "" Then
                        ' A where clause that is always true, keeping the SQL shape the same as in
                        ' the filtered methods.
                        Dim sFilter As String = "1 > 0"

                        Dim sqlstr As String = "select " & fields_list & " from " & .TableName & " where " & sFilter
                        Return SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)
                    End If
                End With
            Else
                Throw New Exception("No recibí la configuración de la ayuda.")
            End If
            Return oHelpData
        End Function

        ''' <summary>
        ''' Returns at most the first ten rows with num_doc above 0, sorted by Field1. Unlike
        ''' GetHelpTable, NUM_DOC is not added to the column list. Returns Nothing when no field is
        ''' configured.
        ''' </summary>
        Public Function GetTop10HelpTable(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
            If Not HelpInfo Is Nothing Then
                With HelpInfo
                    Dim fields_list As String = ""
                    If Not String.IsNullOrEmpty(.Field1) Then fields_list &= IIf(fields_list.Trim = "", .Field1, ", " & .Field1)
                    If Not String.IsNullOrEmpty(.Field2) Then fields_list &= IIf(fields_list.Trim = "", .Field2, ", " & .Field2)
                    If Not String.IsNullOrEmpty(.Field3) Then fields_list &= IIf(fields_list.Trim = "", .Field3, ", " & .Field3)
                    If Not String.IsNullOrEmpty(.Field4) Then fields_list &= IIf(fields_list.Trim = "", .Field4, ", " & .Field4)
                    If Not String.IsNullOrEmpty(.Field5) Then fields_list &= IIf(fields_list.Trim = "", .Field5, ", " & .Field5)
                    If Not String.IsNullOrEmpty(.Field6) Then fields_list &= IIf(fields_list.Trim = "", .Field6, ", " & .Field6)
                    If fields_list.Trim <> "" Then
                        Dim sFilter As String = " num_doc > 0"

                        Dim sqlstr As String = "select top 10 " & fields_list & " from " & .TableName & " where " & sFilter & " order by " & .Field1
                        Return SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)
                    End If
                End With
            Else
                Throw New Exception("No se recibí la configuración de la ayuda.")
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' Combines three lookups, each joining dbTAB_EST to one document-field table whose code
        ''' column equals TAB_ID: numeric (C_NUM), general (C_DATO) or key (C_CLAVE). It also joins
        ''' dbCONF_BLOQ through CVE_DOC. The comma joins filtered in WHERE act as inner joins, so
        ''' only fields that point at a help and belong to a configured book appear.
        ''' </summary>
        Public Function GetBookRelations() As DataTable
            Dim sqlStr As New System.Text.StringBuilder
            sqlStr.AppendLine("SELECT DBTAB_EST.TAB_ID AS HelpId, DBTAB_EST.TABNOM AS HelpTableName, DBTAB_EST.CAMPO1 AS HelpFieldName, DBDOC_NUM03.DATO_NUM AS MasterFieldDescription, DBDOC_NUM03.NOMBRE AS MasterFieldName, DBCONF_BLOQ.CVE_BLOQ AS MasterBookId FROM dbTAB_EST,dbDOC_NUM03, dbCONF_BLOQ WHERE dbDOC_NUM03.C_NUM=dbTAB_EST.TAB_ID AND dbDOC_NUM03.C_NUM > 0 AND dbDOC_NUM03.CVE_DOC = dbCONF_BLOQ.CVE_DOC")
            ' UNION takes its column names from the first select, so the NOMBRE aliases below
            ' still arrive as MasterFieldName. UNION also drops duplicate rows across the three
            ' parts.
            sqlStr.AppendLine("UNION")
            sqlStr.AppendLine("SELECT DBTAB_EST.TAB_ID AS HelpId, DBTAB_EST.TABNOM AS HelpTableName, DBTAB_EST.CAMPO1 AS HelpFieldName, DBDOC_GRL01.DATO_GEN AS MasterFieldDescription, DBDOC_GRL01.NOMBRE AS NOMBRE, DBCONF_BLOQ.CVE_BLOQ AS MasterBookId FROM dbTAB_EST,dbDOC_GRL01, dbCONF_BLOQ WHERE dbDOC_GRL01.C_DATO=dbTAB_EST.TAB_ID AND dbDOC_GRL01.C_DATO > 0 AND dbDOC_GRL01.CVE_DOC = dbCONF_BLOQ.CVE_DOC ")
            sqlStr.AppendLine("UNION")
            sqlStr.AppendLine("SELECT DBTAB_EST.TAB_ID AS HelpId, DBTAB_EST.TABNOM AS HelpTableName, DBTAB_EST.CAMPO1 AS HelpFieldName, DBDOC_CVE02.CLAVE AS MasterFieldDescription, DBDOC_CVE02.NOMBRE AS NOMBRE, DBCONF_BLOQ.CVE_BLOQ AS MasterBookId FROM dbTAB_EST,dbDOC_CVE02, dbCONF_BLOQ WHERE dbDOC_CVE02.C_CLAVE=dbTAB_EST.TAB_ID AND dbDOC_CVE02.C_CLAVE > 0 AND dbDOC_CVE02.CVE_DOC = dbCONF_BLOQ.CVE_DOC ")

            Return SqlHelper.ExecuteDatatable(sqlStr.ToString, ConnectionString)
        End Function
        ''' <summary>
        ''' Same three-part query, with each part also limited to books whose CVE_BLOQ equals
        ''' MasterBookId. Example: 7 adds "AND dbCONF_BLOQ.CVE_BLOQ = 7" to every select.
        ''' </summary>
        Public Function GetBookRelations(ByVal MasterBookId As Integer) As DataTable
            Dim sqlStr As New System.Text.StringBuilder
            sqlStr.AppendLine(String.Format("SELECT DBTAB_EST.TAB_ID AS HelpId, DBTAB_EST.TABNOM AS HelpTableName, DBTAB_EST.CAMPO1 AS HelpFieldName, DBDOC_NUM03.DATO_NUM AS MasterFieldDescription, DBDOC_NUM03.NOMBRE AS MasterFieldName, DBCONF_BLOQ.CVE_BLOQ AS MasterBookId FROM dbTAB_EST,dbDOC_NUM03, dbCONF_BLOQ WHERE dbDOC_NUM03.C_NUM=dbTAB_EST.TAB_ID AND dbDOC_NUM03.C_NUM > 0 AND dbDOC_NUM03.CVE_DOC = dbCONF_BLOQ.CVE_DOC AND dbCONF_BLOQ.CVE_BLOQ = {0}", MasterBookId))
            sqlStr.AppendLine("UNION")
            sqlStr.AppendLine(String.Format("SELECT DBTAB_EST.TAB_ID AS HelpId, DBTAB_EST.TABNOM AS HelpTableName, DBTAB_EST.CAMPO1 AS HelpFieldName, DBDOC_GRL01.DATO_GEN AS MasterFieldDescription, DBDOC_GRL01.NOMBRE AS NOMBRE, DBCONF_BLOQ.CVE_BLOQ AS MasterBookId FROM dbTAB_EST,dbDOC_GRL01, dbCONF_BLOQ WHERE dbDOC_GRL01.C_DATO=dbTAB_EST.TAB_ID AND dbDOC_GRL01.C_DATO > 0 AND dbDOC_GRL01.CVE_DOC = dbCONF_BLOQ.CVE_DOC AND dbCONF_BLOQ.CVE_BLOQ = {0}", MasterBookId))
            sqlStr.AppendLine("UNION")
            sqlStr.AppendLine(String.Format("SELECT DBTAB_EST.TAB_ID AS HelpId, DBTAB_EST.TABNOM AS HelpTableName, DBTAB_EST.CAMPO1 AS HelpFieldName, DBDOC_CVE02.CLAVE AS MasterFieldDescription, DBDOC_CVE02.NOMBRE AS NOMBRE, DBCONF_BLOQ.CVE_BLOQ AS MasterBookId FROM dbTAB_EST,dbDOC_CVE02, dbCONF_BLOQ WHERE dbDOC_CVE02.C_CLAVE=dbTAB_EST.TAB_ID AND dbDOC_CVE02.C_CLAVE > 0 AND dbDOC_CVE02.CVE_DOC = dbCONF_BLOQ.CVE_DOC AND dbCONF_BLOQ.CVE_BLOQ = {0}", MasterBookId))
            Return SqlHelper.ExecuteDatatable(sqlStr.ToString, ConnectionString)
        End Function

        ''' <summary>
        ''' Retorna los datos de la tabla estatica solicitada (dbTab_Est) con Help con la información
        ''' del filtro que se desea aplicar
        ''' </summary>
        ''' <param name="Help"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindBy(ByVal Help As CLS_TabEstInfo) As List(Of CLS_TabEstInfo)
            ' Builds a query by example. Each property of Help is compared with a freshly built
            ' CLS_TabEstInfo, and only properties that differ from those defaults add a condition.
            ' String comparisons ignore case.
            Dim Result As List(Of CLS_TabEstInfo) = Nothing
            If Not Help Is Nothing Then
                ' retorno los de activar
                Dim TabEst As New CLS_TabEstInfo
                Dim Where As String = "tab_id > 0"
                With Help
                    ' MultipleBookId and Id are placed as numbers; the string values below have
                    ' single quotes doubled before they are quoted.
                    If .MultipleBookId <> TabEst.MultipleBookId Then Where &= " and blqmulti = " & .MultipleBookId
                    If String.Compare(.Field1, TabEst.Field1, True) <> 0 Then Where &= " and campo1 = '" & Replace(.Field1, "'", "''") & "'"
                    If String.Compare(.Code, TabEst.Code, True) <> 0 Then Where &= " and clave = '" & Replace(.Code, "'", "''") & "'"
                    If String.Compare(.Description, TabEst.Description, True) <> 0 Then Where &= " and descrip = '" & Replace(.Description, "'", "''") & "'"
                    If String.Compare(.Header1, TabEst.Header1, True) <> 0 Then Where &= " and header1 = '" & Replace(.Header1, "'", "''") & "'"
                    If .Status <> TabEst.Status Then Where &= " and estatus = '" & IIf(.Status = CLS_TabEstInfo.eStatus.Activo, "A", "D") & "'"
                    If .Id <> TabEst.Id Then Where &= " and tab_id = " & .Id
                    If String.Compare(.TableName, TabEst.TableName, True) <> 0 Then Where &= " and tabnom = '" & Replace(.TableName, "'", "''") & "'"
                End With
                ' These conditions apply to every search on top of the built filter: only codes
                ' starting with AF4 and never a 'D' status, sorted by description.
                Where = " where " & Where & " and (clave like 'AF4%') and estatus <> 'D' order by descrip"
                Dim sqlstr As String = "select * from dbTab_Est " & Where
                Dim oDataTable As DataTable = SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)
                ' The list is created before the rows are checked, so a search with no matches
                ' returns an empty list rather than Nothing.
                Result = New List(Of CLS_TabEstInfo)
                If Not oDataTable Is Nothing AndAlso oDataTable.Rows.Count > 0 Then
                    For Each row As DataRow In oDataTable.Rows
                        ' Each row is turned into an object by the base class's row overload of
                        ' GetTab_Est.
                        Result.Add(MyBase.GetTab_Est(row))
                    Next
                End If
            Else
                Throw New Exception("El objeto Help no está inicializado.")
            End If
            Return Result
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Lists id and description for every help whose code starts with AF4, sorted by
            ' description. Unlike FindBy, rows with status 'D' are included.
            Dim sqlStr As String = "select tab_id as id, descrip as description from dbtab_est where clave like 'AF4%' order by descrip;"
            Return SqlHelper.ExecuteDatatable(sqlStr, ConnectionString)
        End Function

        ''' <summary>
        ''' Retorna todos los datos de la tabla estatica solicitada
        ''' </summary>
        ''' <param name="HelpInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAllHelpTable(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
            ' Returns every column of the help's table for rows with num_doc above 0, sorted by
            ' Field1. A Nothing configuration throws.
            Dim oHelpData As DataTable = Nothing

            If Not HelpInfo Is Nothing Then
                With HelpInfo
                    Dim sFilter = " num_doc > 0"

                    Dim sqlstr As String = "select * from " & .TableName & " where " & sFilter & " order by " & .Field1
                    Return SqlHelper.ExecuteDatatable(sqlstr, ConnectionString)
                End With
            Else
                Throw New Exception("No se recibí la configuración de la ayuda.")
            End If
        End Function
#End Region

    End Class
End Namespace
