' Maps one row of the dbSess_Vars_Cat table, identified by the pair module_name and var_name, to
' an object whose six fields mirror the table columns. The two-argument constructor loads a row
' through getSessVarsCat, while Insert, Update and Delete write the current field values back with
' text SQL and return the count reported by @@rowcount, or -1 when an exception is caught. The
' shared findBy turns the fields of a sample object into a WHERE filter and then builds a fully
' loaded object for each matching key, issuing one extra query per row. Text values are passed
' through sqlEscape and dates through a fixed invariant format before they are placed in the SQL.
Imports LORVAVEX.EVRERA

Namespace Welravia.DataLayer
    Public Class CLS_SESS_VARS_CAT
        Dim m_module_name As String = ""
        Dim m_var_name As String = ""
        Dim m_var_desc As String = ""
        Dim m_var_type As String = ""
        ''' <summary>
        ''' Defaults to the current date with a midnight time, so an object that is never loaded or
        ''' assigned carries that value into Insert, and findBy relies on this default when it
        ''' decides whether to filter by date.
        ''' </summary>
        Dim m_create_date As Date = Today
        Dim m_var_mode As String = ""

        ''' <summary>
        ''' Esta propiedad obtiene o establece el nombre del módulo al cual pertenece la variable.
        ''' </summary>
        Public Property Module_Name() As String
            Get
                Return m_module_name
            End Get
            Set(ByVal value As String)
                m_module_name = value
            End Set
        End Property

        ''' <summary>
        ''' Esta propiedad obtiene o establece el nombre de la variable.
        ''' </summary>
        Public Property Var_Name() As String
            Get
                Return m_var_name
            End Get
            Set(ByVal value As String)
                m_var_name = value
            End Set
        End Property

        ''' <summary>
        ''' Esta propiedad obtiene o establece la descripción de la variable.
        ''' </summary>
        Public Property Var_Desc() As String
            Get
                Return m_var_desc
            End Get
            Set(ByVal value As String)
                m_var_desc = value
            End Set
        End Property

        ''' <summary>
        ''' Esta propiedad obtiene o establece el tipo de variable.
        ''' </summary>
        Public Property Var_Type() As String
            Get
                Return m_var_type
            End Get
            Set(ByVal value As String)
                m_var_type = value
            End Set
        End Property

        ''' <summary>
        ''' Esta propiedad obtiene o establece la fecha de creación de la variable 
        ''' </summary>
        Public Property Create_Date() As Date
            Get
                Return m_create_date
            End Get
            Set(ByVal value As Date)
                m_create_date = value
            End Set
        End Property

        ''' <summary>
        ''' Esta propiedad obtiene o establece el modo de la variable, identificando si es built-in o custom.
        ''' </summary>
        Public Property Var_Mode() As String
            Get
                Return m_var_mode
            End Get
            Set(ByVal value As String)
                m_var_mode = value
            End Set
        End Property

        ''' <summary>
        ''' Este constructor genera crea un objeto sin inicializarlo.
        ''' </summary>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' Este constructor crea el objeto y los inicializa, de acuerdo al identificador que se está pasando.
        ''' </summary>
        ''' <param name="Module_Name">Nombre del Módulo</param>
        ''' <param name="Var_Name">Nombre de la Variable</param>
        Public Sub New(ByVal Module_Name As String, ByVal Var_Name As String)
            ' Fills the fields from the database. If no row matches, every field keeps its
            ' default, with empty strings and today's date. A query failure propagates out of the
            ' constructor because getSessVarsCat rethrows it.
            getSessVarsCat(Module_Name, Var_Name)
        End Sub

        ''' <summary>
        ''' Esta función registra un nuevo valor en la base de datos. El valor anterior, no es eliminado.
        ''' </summary>
        Public Function Insert() As Integer
            Try
                ' Every text value goes through sqlEscape before being quoted. The date is written
                ' as a yyyyMMdd HH:mm:ss string under the invariant culture, so the SQL text does
                ' not depend on the thread culture. The trailing select makes the batch return the
                ' number of inserted rows as a scalar.
                Dim insertQuery As String = "insert into dbSess_Vars_Cat " & _
                    "(module_name, var_name, var_desc, var_type, create_date, var_mode) " & _
                    "values ('" & PROCNASA.Funciones.sqlEscape(m_module_name) & "', '" & PROCNASA.Funciones.sqlEscape(m_var_name) & "', '" & PROCNASA.Funciones.sqlEscape(m_var_desc) & "', '" & PROCNASA.Funciones.sqlEscape(m_var_type) & "', '" & m_create_date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', '" & PROCNASA.Funciones.sqlEscape(m_var_mode) & "'); " & _
                    "select @@rowcount as Insertados"

                ' CInt converts the scalar from the trailing select. It is normally 1 for a
                ' single-row insert.
                Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(insertQuery, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString))
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESS_VARS_CAT.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
                ' -1 signals failure to callers, as distinct from 0, which would mean the
                ' statement ran but affected no rows.
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Esta función actualiza el objeto CLS_SESS_VARS_CAT
        ''' </summary>
        ''' <returns>Entero, que representa el número de registros actualizados.</returns>
        Public Function Update() As Integer
            Try
                ' The WHERE clause uses the same m_module_name and m_var_name that are being
                ' assigned, so the key columns are written with their own values. Only the row
                ' already holding the current key pair is touched. The trailing select returns how
                ' many rows changed: 0 when the key pair does not exist, -1 when an exception is
                ' caught.
                Dim updateQuery As String = "update dbSess_Vars_Cat set module_name = '" & PROCNASA.Funciones.sqlEscape(m_module_name) & "', " & _
                    "var_name = '" & PROCNASA.Funciones.sqlEscape(m_var_name) & "', var_desc = '" & PROCNASA.Funciones.sqlEscape(m_var_desc) & "', " & _
                    "var_type = '" & PROCNASA.Funciones.sqlEscape(m_var_type) & "', create_date = '" & m_create_date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', var_mode = '" & PROCNASA.Funciones.sqlEscape(m_var_mode) & "' " & _
                    "where module_name = '" & PROCNASA.Funciones.sqlEscape(m_module_name) & "' and var_name = '" & PROCNASA.Funciones.sqlEscape(m_var_name) & "'; " & _
                    "select @@rowcount as Modificados;"

                Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(updateQuery, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString))
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESS_VARS_CAT.Update(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Esta función elimina un objeto CLS_SESS_VARS_CAT 
        ''' </summary>
        ''' <returns>Entero, que representa el número de registros eliminados.</returns>
        Public Function Delete() As Integer
            Try
                ' Deletes by the key pair only, ignoring the other fields. The trailing @@rowcount
                ' is 0 when nothing matched.
                Dim deleteQuery As String = "delete dbSess_Vars_Cat where module_name = '" & PROCNASA.Funciones.sqlEscape(m_module_name) & "' and var_name = '" & PROCNASA.Funciones.sqlEscape(m_var_name) & "'; " & _
                    "select @@rowcount as Modificados;"

                Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(deleteQuery, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString))
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESS_VARS_CAT.Delete(" & ex.TargetSite.Name & "): " & ex.Message)
                Return -1
            End Try
        End Function

        ''' <summary>
        ''' Este método obtiene la información de la base de datos a partir del identificador del objeto
        ''' </summary>
        ''' <param name="Module_Name">Módulo Catálogo de Variables.</param>
        ''' <param name="Var_Name">Nombre de la Variable</param>
        Private Sub getSessVarsCat(ByVal Module_Name As String, ByVal Var_Name As String)
            Try
                ' Looks up by the key pair. If several rows share it, only the first returned row
                ' is used.
                Dim findQuery As String = "select * from dbSess_Vars_Cat " & _
                    "where module_name = '" & PROCNASA.Funciones.sqlEscape(Module_Name) & "' and var_name = '" & PROCNASA.Funciones.sqlEscape(Var_Name) & "';"

                Dim datos As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(findQuery, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

                ' A Nothing table or an empty result leaves every field at its previous value.
                If Not datos Is Nothing Then
                    If datos.Rows.Count > 0 Then
                        m_module_name = datos.Rows(0)("module_name").ToString.Trim
                        m_var_name = datos.Rows(0)("var_name").ToString.Trim
                        m_var_desc = datos.Rows(0)("var_desc").ToString.Trim
                        m_var_type = datos.Rows(0)("var_type").ToString.Trim
                        ' Create_date is copied only when it is not DBNull, so a null column keeps
                        ' the default date instead of failing in CDate.
                        If Not IsDBNull(datos.Rows(0)("create_date")) Then m_create_date = CDate(datos.Rows(0)("create_date"))
                        m_var_mode = datos.Rows(0)("var_mode").ToString.Trim
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_TASKLIST_HDR.getTaskList(" & ex.TargetSite.Name & "): " & ex.Message)
                ' Unlike the public methods, this rethrows after logging, so a failed load
                ' surfaces to the constructor's caller.
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' Treats Var as a query-by-example: every field that differs from a fresh object's default
        ''' becomes an equality condition joined with "and". For example, if only Module_Name is
        ''' "SALES" and Var_Name is "X", the filter becomes " where module_name = 'SALES' and
        ''' var_name = 'X'". If no field differs, all rows are returned, ordered by module and name.
        ''' Returns Nothing when Var is Nothing, when no rows match, or when any exception occurs.
        ''' </summary>
        Public Shared Function findBy(ByVal Var As CLS_SESS_VARS_CAT) As CLS_SESS_VARS_CAT()
            Dim filter As String = ""
            Dim findList As CLS_SESS_VARS_CAT() = Nothing
            Try

                If Not Var Is Nothing Then
                    ' A fresh instance supplies the default values (empty strings and today's
                    ' date) that mean "no condition" for each field.
                    Dim refValue As New CLS_SESS_VARS_CAT
                    If Not Var.Create_Date = refValue.Create_Date Then
                        If filter.Trim = String.Empty Then
                            filter += "create_date = '" & Var.Create_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        Else
                            filter += " and create_date = '" & Var.Create_Date.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                        End If
                    End If

                    ' String fields are compared trimmed and case-insensitively against the empty
                    ' default, so a value of only spaces adds no condition. When a condition is
                    ' added, the untrimmed value is what gets escaped into the SQL.
                    If Not Var.Module_Name.Trim.ToUpper = refValue.Module_Name.Trim.ToUpper Then
                        If filter.Trim = String.Empty Then
                            filter += "module_name = '" & PROCNASA.Funciones.sqlEscape(Var.Module_Name) & "'"
                        Else
                            filter += " and module_name = '" & PROCNASA.Funciones.sqlEscape(Var.Module_Name) & "'"
                        End If
                    End If

                    If Not Var.Var_Desc.Trim.ToUpper = refValue.Var_Desc.Trim.ToUpper Then
                        If filter.Trim = String.Empty Then
                            filter += "var_desc = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Desc) & "'"
                        Else
                            filter += " and var_desc = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Desc) & "'"
                        End If
                    End If

                    If Not Var.Var_Mode.Trim.ToUpper = refValue.Var_Mode.Trim.ToUpper Then
                        If filter.Trim = String.Empty Then
                            filter += "var_mode = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Mode) & "'"
                        Else
                            filter += " and var_mode = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Mode) & "'"
                        End If
                    End If

                    If Not Var.Var_Name.Trim.ToUpper = refValue.Var_Name.Trim.ToUpper Then
                        If filter.Trim = String.Empty Then
                            filter += "var_name = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Name) & "'"
                        Else
                            filter += " and var_name = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Name) & "'"
                        End If
                    End If

                    If Not Var.Var_Type.Trim.ToUpper = refValue.Var_Type.Trim.ToUpper Then
                        If filter.Trim = String.Empty Then
                            filter += "var_type = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Type) & "'"
                        Else
                            filter += " and var_type = '" & PROCNASA.Funciones.sqlEscape(Var.Var_Type) & "'"
                        End If
                    End If

                    ' The where keyword is prefixed only when at least one condition was
                    ' collected, so an empty filter yields a query with no WHERE clause.
                    If Not filter.Trim = String.Empty Then
                        filter = " where " & filter
                    End If

                    ' Only the key columns are selected here, because each object is later loaded
                    ' in full by its own constructor query.
                    Dim findQuery As String = "select module_name, var_name from dbSess_Vars_Cat " & filter & " order by module_name, var_name"

                    Dim datos As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(findQuery, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

                    If Not datos Is Nothing Then
                        If datos.Rows.Count > 0 Then
                            ' ReDim to -1 creates a zero-length array. ReDim Preserve to
                            ' findList.Length then grows it by one per row, keeping earlier
                            ' elements. For example, a length of 0 becomes 1 and a length of 1
                            ' becomes 2.
                            ReDim findList(-1)
                            For Each fila As DataRow In datos.Rows
                                ReDim Preserve findList(findList.Length)
                                ' Each element runs getSessVarsCat with the trimmed key. If any of
                                ' those loads throws, the catch below discards the partial list
                                ' and the function returns Nothing.
                                findList(findList.Length - 1) = New CLS_SESS_VARS_CAT(fila("module_name").ToString.Trim(), fila("var_name").ToString.Trim())
                            Next

                            Return findList

                        End If
                    End If
                Else
                    ' A Nothing argument is reported on the console and the function falls through
                    ' to return Nothing.
                    Console.WriteLine("El objeto que se recibió no contiene referencia a objeto Sess_Vars_Cat")
                End If


            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_SESS_VARS_CAT.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
            End Try
            ' Reached for a Nothing argument, an empty or Nothing result table, and any caught
            ' exception. Callers cannot tell these cases apart from the return value.
            Return Nothing
        End Function


    End Class
End Namespace
