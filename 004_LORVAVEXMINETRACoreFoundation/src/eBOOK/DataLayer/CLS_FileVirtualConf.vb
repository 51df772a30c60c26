Imports System.Data
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer

    ''' <summary>
    ''' Holds one row of dbfilevirtualconf. The shared FindBy treats the default values of these
    ''' fields as "not set", so the field defaults are part of its search rules.
    ''' </summary>
    Public Class CLS_FileVirtualConf
#Region " VARIABLES LOCALES "
        Private m_Id As Integer
        Private m_Cve_Bloq As Integer
        Private m_Id_Doc As Integer
        Private m_Hoja_Trabajo As String = ""
        Private m_Des_Bloq As String = ""
        ''' <summary>
        ''' The default is the moment of construction. A new instance that is inserted without
        ''' setting Ult_Import stores the current date.
        ''' </summary>
        Private m_Ult_Import As Date = Now
        Private m_Ult_Archivo As String = ""
        Private m_Inc_Col As String = ""
        Private m_Nom_Col As String = ""
        Private m_Tip_Col As String = ""
        Private m_Key_Col As String = ""
        Private m_Org_Col As String = ""
#End Region

#Region " PROPIEDADES PUBLICAS "
        ''' <summary>
        ''' Identificador de la CONFIGURACION
        ''' </summary>
        ''' <value>Entero</value>
        ''' <returns>El identificador de conf</returns>
        Public Property Id() As Integer
            Get
                Return Me.m_Id
            End Get
            Set(ByVal value As Integer)
                Me.m_Id = value
            End Set
        End Property
        ''' <summary>
        ''' Identificador de Bloq
        ''' </summary>
        ''' <value>Entero</value>
        ''' <returns>El identificador de bloq <see cref="CLS_Block"/></returns>
        Public Property Cve_Bloq() As Integer
            Get
                Return Me.m_Cve_Bloq
            End Get
            Set(ByVal value As Integer)
                Me.m_Cve_Bloq = value
            End Set
        End Property
        ''' <summary>
        ''' Clave del documento <see cref="CLS_File"/>
        ''' </summary>
        ''' <value>Entero</value>
        ''' <returns>El identificador del documento</returns>
        Public Property Id_Doc() As Integer
            Get
                Return Me.m_Id_Doc
            End Get
            Set(ByVal value As Integer)
                Me.m_Id_Doc = value
            End Set
        End Property
        ''' <summary>
        ''' Hoja de trabajo al que hace referencia la configuracion, sobre la configuracion
        ''' de la columna seleccionada
        ''' </summary>
        ''' <value>Cadena de caracteres</value>
        ''' <returns>El nombre que identifica si la configuracion corresponde a parametros 
        ''' de la columna o a todas las columnas de la tabla o vista</returns>
        ''' <remarks>Puede tomar el valor PARAM para los parametros de columna y TABLA para
        ''' la configuracion de la tabla o vista</remarks>
        Public Property Hoja_Trabajo() As String
            Get
                Return Me.m_Hoja_Trabajo
            End Get
            Set(ByVal value As String)
                Me.m_Hoja_Trabajo = value
            End Set
        End Property
        ''' <summary>
        ''' Descripcion de la configuracion 
        ''' </summary>
        ''' <value>CAdena de caracteres</value>
        ''' <returns>Una cadena que describe la configuracion</returns>
        Public Property Des_Bloq() As String
            Get
                Return Me.m_Des_Bloq
            End Get
            Set(ByVal value As String)
                Me.m_Des_Bloq = value
            End Set
        End Property
        ''' <summary>
        ''' Fecha y hora en la que se actualizo la configuracion por ultima vez
        ''' </summary>
        ''' <value>Fecha y hora</value>
        ''' <returns>La fecha y hora cuando se actualizo la configuracion por ultima vez</returns>
        Public Property Ult_Import() As Date
            Get
                Return Me.m_Ult_Import
            End Get
            Set(ByVal value As Date)
                Me.m_Ult_Import = value
            End Set
        End Property
        ''' <summary>
        ''' Clave del archivo 
        ''' </summary>
        ''' <value>Cadena de caracteres</value>
        ''' <returns>Clave del archivo</returns>
        Public Property Ult_Archivo() As String
            Get
                Return Me.m_Ult_Archivo
            End Get
            Set(ByVal value As String)
                Me.m_Ult_Archivo = value
            End Set
        End Property
        ''' <summary>
        ''' Incluir
        ''' </summary>
        ''' <value>Cadena de caracteres</value>
        ''' <returns>Instrucciones HTML para el campo cuando se captura</returns>
        Public Property Inc_Col() As String
            Get
                Return Me.m_Inc_Col
            End Get
            Set(ByVal value As String)
                Me.m_Inc_Col = value
            End Set
        End Property
        ''' <summary>
        ''' Nombre de columna
        ''' </summary>
        ''' <value>Cadena de caracteres</value>
        ''' <returns>Nombre del campo</returns>
        Public Property Nom_Col() As String
            Get
                Return Me.m_Nom_Col
            End Get
            Set(ByVal value As String)
                Me.m_Nom_Col = value
            End Set
        End Property
        ''' <summary>
        ''' Tipo de columna
        ''' </summary>
        ''' <value>Cadena de caracteres</value>
        ''' <returns>Tipo de dato del campo</returns>
        Public Property Tip_Col() As String
            Get
                Return Me.m_Tip_Col
            End Get
            Set(ByVal value As String)
                Me.m_Tip_Col = value
            End Set
        End Property
        ''' <summary>
        ''' Clave de columna
        ''' </summary>
        ''' <value>Cadena de caracteres</value>
        ''' <returns>Clave del campo</returns>
        Public Property Key_Col() As String
            Get
                Return Me.m_Key_Col
            End Get
            Set(ByVal value As String)
                Me.m_Key_Col = value
            End Set
        End Property
        ''' <summary>
        ''' Origen de columna
        ''' </summary>
        ''' <value>Cadena de caracteres</value>
        ''' <returns>Origen de la columna</returns>
        Public Property Org_Col() As String
            Get
                Return Me.m_Org_Col
            End Get
            Set(ByVal value As String)
                Me.m_Org_Col = value
            End Set
        End Property
#End Region

#Region " CONSTRUCTORES "
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Este constructor manda a llamar al procedimiento <see cref="GetData"/> para
        ''' obtener la informacion de la configuracion
        ''' </summary>
        ''' <param name="Id">Identificador de la configuracion </param>
        Public Sub New(ByVal Id As Integer)
            ' If no row has this id, the object keeps its defaults. Id then stays 0 and Ult_Import
            ' stays at construction time. No error is raised, so callers cannot tell a missing row
            ' from an empty one.
            GetData(Id)
        End Sub
#End Region

#Region " METODOS PRIVADOS "
        ''' <summary>
        ''' Obtien los datos de la configuracion 
        ''' </summary>
        ''' <param name="Id">Indentificador de la configuracion </param>
        Private Sub GetData(ByVal Id As Integer)
            Try

                Dim Dt As DataTable
                Dim Dr As DataRow
                Dim strSQL As String

                strSQL = "select * from dbfilevirtualconf where id = " & Id & ";"
                Dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                If Not Dt Is Nothing Then
                    If Dt.Rows.Count > 0 Then
                        Dr = Dt.Rows(0)
                        ' A null integer or date column leaves the field at its default. A null
                        ' text column becomes "" through ToString, so the string properties are
                        ' never Nothing after loading.
                        If Not IsDBNull(Dr("cve_bloq")) Then Cve_Bloq = Dr("cve_bloq")
                        Des_Bloq = Dr("des_bloq").ToString.Trim
                        Hoja_Trabajo = Dr("hoja_trabajo").ToString.Trim
                        ' Me.Id is needed because the parameter named Id hides the property.
                        ' Without Me, the value read from the row would go to the parameter and
                        ' the property would stay 0.
                        If Not IsDBNull(Dr("id")) Then Me.Id = Dr("id")
                        If Not IsDBNull(Dr("id_doc")) Then Id_Doc = Dr("id_doc")
                        Inc_Col = Dr("inc_col").ToString.Trim
                        Key_Col = Dr("key_col").ToString.Trim
                        Nom_Col = Dr("nom_col").ToString.Trim
                        Org_Col = Dr("org_col").ToString.Trim
                        Tip_Col = Dr("tip_col").ToString.Trim
                        Ult_Archivo = Dr("ult_archivo").ToString.Trim
                        If Not IsDBNull(Dr("ult_import")) Then Ult_Import = Dr("ult_import")
                    End If
                End If

            Catch ex As Exception
                Dim strError As String
                strError = "CLS_FileVirtualConf.GetData: " & ex.Message
                Console.WriteLine(strError)
                ' Callers always receive a plain Exception whose message starts with the class and
                ' method name. The original exception type is not passed on.
                Throw New Exception(strError)
            End Try
        End Sub
#End Region

#Region " METODOS PUBLICOS "
        ''' <summary>
        ''' Inserta la configuracion 
        ''' </summary>
        ''' <returns>Retorna la clave de identificacion de la asignacion (<see cref="CLS_FileVirtualConf"/>) o
        ''' pasa a la capa superior el error que genere la base de datos </returns>
        Public Function Insert() As Integer
            Try
                Dim strSQL As String
                Dim intId As Integer

                ' The script ends in ";" so the select runs in the same batch. @@identity gives
                ' the id generated by this insert, and that id is returned without being copied
                ' into Id.
                strSQL = GetInsertScript() & " select @@identity as id;"
                ' The scalar is converted to Integer implicitly. A failure in that conversion
                ' reaches the Catch like a database error.
                intId = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)

                Return intId

            Catch ex As Exception
                Dim strError As String
                strError = "CLS_FileVirtualConf.Insert: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function
        ''' <summary>
        ''' Genera el script de insercion de la configuracion 
        ''' </summary>
        ''' <returns>Cadena de caracteres con el script de insercion o envia a la capa
        ''' superior el error que produzca la base de datos
        ''' </returns>
        Public Function GetInsertScript() As String
            Try
                ' id is left out of the column list, so the database assigns it. Numbers are
                ' written without quotes and text goes through sqlEscape.
                GetInsertScript = "insert into dbfilevirtualconf " & _
                "(cve_bloq, id_doc, hoja_trabajo, des_bloq, ult_import, ult_archivo, " & _
                "inc_col, nom_col, tip_col, key_col, org_col) values(" & _
                Cve_Bloq & ", " & Id_Doc & ", '" & _
                PROCNASA.Funciones.sqlEscape(Hoja_Trabajo) & "', '" & _
                PROCNASA.Funciones.sqlEscape(Des_Bloq) & "', '" & _
                Format(Ult_Import, "MM/dd/yyyy HH:mm:ss") & "', '" & _
                PROCNASA.Funciones.sqlEscape(Ult_Archivo) & "', '" & _
                PROCNASA.Funciones.sqlEscape(Inc_Col) & "', '" & _
                PROCNASA.Funciones.sqlEscape(Nom_Col) & "', '" & _
                PROCNASA.Funciones.sqlEscape(Tip_Col) & "', '" & _
                PROCNASA.Funciones.sqlEscape(Key_Col) & "', '" & _
                PROCNASA.Funciones.sqlEscape(Org_Col) & "');"
            Catch ex As Exception
                Dim strError As String
                strError = "CLS_FileVirtualConf.GetInsertScritp: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function
        ''' <summary>
        ''' Genera el script de actualizacion de la configuracion 
        ''' </summary>
        ''' <returns>Cadena de caracteres que contiene el script o 
        ''' envia a la capa superior el error que genere la base de aatos
        ''' </returns>
        Public Function GetUpdateScript() As String
            Try
                ' Every column is overwritten with the current property values, including empty
                ' strings and default dates. A partially filled instance therefore blanks out the
                ' stored values.
                GetUpdateScript = "update dbfilevirtualconf set " & _
                    "cve_bloq = " & Cve_Bloq & ", " & _
                    "id_doc = " & Id_Doc & ", " & _
                    "hoja_trabajo = '" & PROCNASA.Funciones.sqlEscape(Hoja_Trabajo) & "', " & _
                    "des_bloq = '" & PROCNASA.Funciones.sqlEscape(Des_Bloq) & "', " & _
                    "ult_import = '" & Format(Ult_Import, "MM/dd/yyyy HH:mm:ss") & "', " & _
                    "ult_archivo = '" & PROCNASA.Funciones.sqlEscape(Ult_Archivo) & "', " & _
                    "inc_col = '" & PROCNASA.Funciones.sqlEscape(Inc_Col) & "', " & _
                    "nom_col = '" & PROCNASA.Funciones.sqlEscape(Nom_Col) & "', " & _
                    "tip_col = '" & PROCNASA.Funciones.sqlEscape(Tip_Col) & "', " & _
                    "key_col = '" & PROCNASA.Funciones.sqlEscape(Key_Col) & "', " & _
                    "org_col = '" & PROCNASA.Funciones.sqlEscape(Org_Col) & "' " & _
                    "where id = " & Math.Abs(Id) & ";"
            Catch ex As Exception
                Dim strError As String
                strError = "CLS_FileVirtualConf.GetUpdateScript: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function
        ''' <summary>
        ''' Actuliza la informacion de una configuracion 
        ''' </summary>
        ''' <returns>Envia un valor indicador de que se realizo la insercion o
        ''' envia a la capa superior el error generado por la base de datos
        ''' </returns>
        Public Function Update() As Integer
            Try
                Dim strSQL As String
                Dim intRows As Integer

                ' @@rowcount reports the rows changed by the update. A result of 0 means no row
                ' has that id, and no exception is raised in that case.
                strSQL = GetUpdateScript() & " select @@rowcount as modified;"
                intRows = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(strSQL, CONFIG.SystemConnectionString)

                Return intRows

            Catch ex As Exception
                Dim strError As String
                strError = "CLS_FileVirtualConf.Update: " & ex.Message
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function
#End Region

#Region " METODOS SHARED "
        ''' <summary>
        ''' Obtiene una coleccion de configuraciones retornando todas las
        ''' configuraciones que coincidan con los parametros de búsqueda
        ''' </summary>
        ''' <param name="FileVirtualConf">Referencia al objeto de codiguraciones 
        ''' con los datos de las configuraciones que se requieren</param>
        ''' <returns>Una colección de <see cref="CLS_FileVirtualConf"/></returns>
        Public Shared Function FindBy(ByVal FileVirtualConf As CLS_FileVirtualConf) As List(Of CLS_FileVirtualConf)
            Dim strSQL As String
            Dim strWhere As String
            Dim Conf_Variables As List(Of CLS_FileVirtualConf)
            Dim DefConf_Variables As CLS_FileVirtualConf
            Dim Dt As DataTable
            strWhere = ""
            Conf_Variables = Nothing
            Try
                If Not FileVirtualConf Is Nothing Then
                    ' A fresh instance holds the defaults: 0 for the integers and "" for the
                    ' strings. Any field still equal to its default adds no filter, so a search
                    ' for cve_bloq = 0 or an empty column name cannot be expressed. Changing a
                    ' default in the field declarations changes which criteria FindBy applies.
                    DefConf_Variables = New CLS_FileVirtualConf
                    With FileVirtualConf

                        ' Only fields that differ from the default instance become criteria,
                        ' joined with "and". Ult_Import is never a criterion, because its default
                        ' is the current time.
                        If .Cve_Bloq <> DefConf_Variables.Cve_Bloq Then
                            ' The first criterion is added without "and" and later ones with it.
                            ' Each block must keep this test so the clause never starts with
                            ' "and".
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "cve_bloq = " & .Cve_Bloq
                            Else
                                strWhere = strWhere & " and cve_bloq = " & .Cve_Bloq
                            End If
                        End If
                        ' The comparison with the default ignores case and surrounding spaces.
                        ' des_bloq and hoja_trabajo are trimmed before they go into the filter.
                        ' The remaining text columns go in as given.
                        If .Des_Bloq.Trim.ToUpper <> DefConf_Variables.Des_Bloq.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "des_bloq = '" & PROCNASA.Funciones.sqlEscape(.Des_Bloq.Trim()) & "'"
                            Else
                                strWhere = strWhere & " and des_bloq = '" & PROCNASA.Funciones.sqlEscape(.Des_Bloq.Trim()) & "'"
                            End If
                        End If
                        If .Hoja_Trabajo.Trim.ToUpper <> DefConf_Variables.Hoja_Trabajo.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "hoja_trabajo = '" & PROCNASA.Funciones.sqlEscape(.Hoja_Trabajo.Trim()) & "'"
                            Else
                                strWhere = strWhere & " and hoja_trabajo = '" & PROCNASA.Funciones.sqlEscape(.Hoja_Trabajo.Trim()) & "'"
                            End If
                        End If
                        ' Me.Id is needed because the parameter named Id hides the property.
                        ' Without Me, the value read from the row would go to the parameter and
                        ' the property would stay 0.
                        If .Id <> DefConf_Variables.Id Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "id = " & .Id
                            Else
                                strWhere = strWhere & " and id = " & .Id
                            End If
                        End If
                        If .Id_Doc <> DefConf_Variables.Id_Doc Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "id_doc = " & .Id_Doc
                            Else
                                strWhere = strWhere & " and id_doc = " & .Id_Doc
                            End If
                        End If
                        If .Inc_Col.Trim.ToUpper <> DefConf_Variables.Inc_Col.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "inc_col = '" & PROCNASA.Funciones.sqlEscape(.Inc_Col) & "'"
                            Else
                                strWhere = strWhere & " and inc_col = '" & PROCNASA.Funciones.sqlEscape(.Inc_Col) & "'"
                            End If
                        End If
                        If .Key_Col.Trim.ToUpper <> DefConf_Variables.Key_Col.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "key_col = '" & PROCNASA.Funciones.sqlEscape(.Key_Col) & "'"
                            Else
                                strWhere = strWhere & " and key_col = '" & PROCNASA.Funciones.sqlEscape(.Key_Col) & "'"
                            End If
                        End If
                        If .Nom_Col.Trim.ToUpper <> DefConf_Variables.Nom_Col.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "nom_col = '" & PROCNASA.Funciones.sqlEscape(.Nom_Col) & "'"
                            Else
                                strWhere = strWhere & " and nom_col = '" & PROCNASA.Funciones.sqlEscape(.Nom_Col) & "'"
                            End If
                        End If
                        If .Org_Col.Trim.ToUpper <> DefConf_Variables.Org_Col.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "org_col = '" & PROCNASA.Funciones.sqlEscape(.Org_Col) & "'"
                            Else
                                strWhere = strWhere & " and org_col = '" & PROCNASA.Funciones.sqlEscape(.Org_Col) & "'"
                            End If
                        End If
                        If .Tip_Col.Trim.ToUpper <> DefConf_Variables.Tip_Col.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "tip_col = '" & PROCNASA.Funciones.sqlEscape(.Tip_Col) & "'"
                            Else
                                strWhere = strWhere & " and tip_col = '" & PROCNASA.Funciones.sqlEscape(.Tip_Col) & "'"
                            End If
                        End If
                        If .Ult_Archivo.Trim.ToUpper <> DefConf_Variables.Ult_Archivo.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere = strWhere & "ult_archivo = '" & PROCNASA.Funciones.sqlEscape(.Ult_Archivo) & "'"
                            Else
                                strWhere = strWhere & " and ult_archivo = '" & PROCNASA.Funciones.sqlEscape(.Ult_Archivo) & "'"
                            End If
                        End If
                        ' With no criteria set, there is no where clause and every row of the
                        ' table is returned.
                        If strWhere.Trim <> String.Empty Then
                            ' The leading space is needed because this is appended directly after
                            ' the table name.
                            strWhere = " where " & strWhere
                        End If

                        strSQL = "select id from dbfilevirtualconf " & strWhere
                        Dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                        If Not Dt Is Nothing Then
                            If Dt.Rows.Count > 0 Then
                                Conf_Variables = New List(Of CLS_FileVirtualConf)
                                ' Rows with a null id are skipped. Each match is loaded through
                                ' New(Id), which runs one more query per row. For example, 50
                                ' matches cost 51 queries.
                                For Each Dr As DataRow In Dt.Rows
                                    If Not IsDBNull(Dr("id")) Then Conf_Variables.Add(New CLS_FileVirtualConf(Dr("id")))
                                Next
                                ' When no row matches, or the table comes back empty, the function
                                ' ends without assigning FindBy and returns Nothing instead of an
                                ' empty list. Callers must test for Nothing.
                                FindBy = Conf_Variables
                                Exit Function
                            End If
                        End If

                    End With
                Else
                    ' A null argument is rejected rather than treated as "no criteria".
                    Throw New Exception("No recibí una referencia al objecto Conf_Variablex")
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_FileVirtualConf.FindBy: " & ex.Message)
                Throw ex
            End Try
        End Function

#End Region

    End Class
End Namespace
