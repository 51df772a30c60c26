Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.DataLayer

Public Class CLS_ModuleVariablesDAL
    Dim m_ConnectionString As String 'Cadena de Conexión para conectarse a la base de datos
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConnectionString = Value
        End Set
    End Property


#Region "Constructores"
    Public Sub New()

       End Sub

        Public Sub New(ModuleVariablesInfo As CLS_ModuleVariablesInfo)
            getSessVarsCat(ModuleVariablesInfo)
        End Sub
#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Agrega un nuevo registro a la base de datos de una variable global
    ''' </summary>
    ''' <param name="ModuleVariablesInfo">Objeto a Insertar</param>
    ''' <returns>Integer - Cantidad de registros insertados</returns>
    ''' <remarks>
    ''' 01/12/2004 - Creación de la función
    ''' 20/08/2008 - Se modifica para que se agregue a la nueva base de datos
    ''' </remarks>
    Public Function Insert(ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Dim query As String
        Dim resultado As Integer
        Try

            query = "insert into dbSess_Vars_Cat " & _
                                       "(module_name, var_name, var_desc, var_type, create_date, var_mode)" & _
                                       " values ('" & _
                                       sqlEscape(ModuleVariablesInfo.ModuleName) & "', '" & _
                                       sqlEscape(ModuleVariablesInfo.VariableName) & "', '" & _
                                       sqlEscape(ModuleVariablesInfo.Description) & "', '" & _
                                       sqlEscape(ModuleVariablesInfo.Type) & "', '" & _
                                       ModuleVariablesInfo.CreateDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', '" & _
                                       sqlEscape(ModuleVariablesInfo.Mode) & "'); select @@rowcount as Insertados"
         
            
            resultado = SqlHelper.ExecuteScalar(query, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_ModuleVariablesDAL.Insert(" & ex.TargetSite.Name & "): " & ex.Message)
            resultado = -1
        End Try
        Return resultado
    End Function
   
    ''' <summary>
    ''' Modifica un regsitro en la base de datos
    ''' </summary>
    ''' <param name="ModuleVariablesInfo">Objeto a modificar</param>
    ''' <returns>Cantidad de registros modificados</returns>
    ''' <remarks>
    ''' 01/12/2004 - Creación de la función
    ''' 20/08/2008 - Se modifica para que se agregue a la nueva base de datos
    ''' </remarks>
    Public Function Update(ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Dim query As String
        Dim resultado As Integer
        Try


            query = "update dbSess_Vars_Cat set " & _
                    "module_name = '" & sqlEscape(ModuleVariablesInfo.ModuleName) & "', " & _
                    "var_name = '" & sqlEscape(ModuleVariablesInfo.VariableName) & "', " & _
                    "var_desc = '" & sqlEscape(ModuleVariablesInfo.Description) & "', " & _
                    "var_type = '" & sqlEscape(ModuleVariablesInfo.Type) & "', " & _
                    "create_date = '" & ModuleVariablesInfo.CreateDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "', " & _
                    "var_mode = '" & sqlEscape(ModuleVariablesInfo.Mode) & "' " & _
                    "where module_name = '" & sqlEscape(ModuleVariablesInfo.ModuleName) & "' and " & _
                    "var_name = '" & sqlEscape(ModuleVariablesInfo.VariableName) & "'; select @@rowcount as Modificados;"
            resultado = SqlHelper.ExecuteScalar(query, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_ModuleVariablesDAL.Update(" & ex.TargetSite.Name & "): " & ex.Message)
            resultado = -1
        End Try
        Return resultado
    End Function

    ''' <summary>
    ''' Elimina un registro de la base de datos
    ''' </summary>
    ''' <param name="ModuleVarianlesInfo">Objeto a eliminar</param>
    ''' <returns>Cantidad de registros eliminados</returns>
    ''' <remarks>
    ''' 01/12/2004 - Creación de la función
    ''' 20/08/2008 - Se modifica para que se agregue a la nueva base de datos
    ''' </remarks>
    Public Function Delete(ModuleVarianlesInfo As CLS_ModuleVariablesInfo) As Integer
        Dim query As String
        Dim resultado As Integer
        Try

            query = "delete dbSess_Vars_Cat where " & _
                    "module_name = '" & sqlEscape(ModuleVarianlesInfo.ModuleName) & "' and " & _
                    "var_name = '" & sqlEscape(ModuleVarianlesInfo.VariableName) & "'; select @@rowcount as Modificados;"

            resultado = SqlHelper.ExecuteScalar(query, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_ModuleVariablesDAL.Delete(" & ex.TargetSite.Name & "): " & ex.Message)
            resultado = -1
        End Try
        Return resultado
    End Function

    Public Function  GetSimpleHelpTable() As DataTable
        Dim Tabla As DataTable = Nothing
        Dim Query As String
        Try
            ' Armar Consulta para la lista de temas principales
          
                Query = "SELECT MODULE_NAME, VAR_NAME FROM DBSESS_VARS_CAT"
            ' Crear Tabla con el resultado de la consulta
            Tabla = SQLHELPER.ExecuteDatatable(Query, ConnectionString)
        Catch ex As Exception
            Console.WriteLine("Cls_ModulesVariabelsDal.GetSimpleHelpTable: " & ex.Message)
            Throw ex
        End Try
        Return Tabla
    End Function

    Public Function GetSimpleHelpTable(ByVal OptionType As String) As DataTable
        Dim Tabla As DataTable = Nothing
        Dim Query As String
        Try
            ' Armar Consulta para la lista de temas principales
           
                Query = String.Format("SELECT MODULE_NAME, VAR_NAME FROM DBSESS_VARS_CAT WHERE MODULE_NAME = '{0}'", sqlEscape(OptionType))
            ' Crear Tabla con el resultado de la consulta
            Tabla = SQLHELPER.ExecuteDatatable(Query, ConnectionString)
        Catch ex As Exception
            Console.WriteLine("Cls_ModulesVariabelsDal.GetSimpleHelpTable: " & ex.Message)
            Throw ex
        End Try
        Return Tabla
    End Function

#End Region

#Region "Métodos Privados"


    ''' <summary>
    ''' Llena los datos del objeto a partir de la base de datos
    ''' </summary>
    ''' <param name="ModuleVariablesInfo">Objeto a llenar</param>
    ''' <remarks>
    ''' 01/12/2004 - Creación de la función
    ''' 20/08/2008 - Se modifica para que se agregue a la nueva base de datos
    ''' </remarks>
    Private Sub getSessVarsCat(ModuleVariablesInfo As CLS_ModuleVariablesInfo)
        Try
            Dim query As String
            Dim tabla As DataTable

            query = "select * from dbSess_Vars_Cat where module_name = '" & sqlEscape(ModuleVariablesInfo.ModuleName) & "' and var_name = '" & sqlEscape(ModuleVariablesInfo.VariableName) & "';"

            tabla = SqlHelper.ExecuteDatatable(query, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

            If Not tabla Is Nothing AndAlso tabla.Rows.Count > 0 Then
                ModuleVariablesInfo.ModuleName = tabla.Rows(0).Item("module_name").ToString.Trim
                ModuleVariablesInfo.VariableName = tabla.Rows(0).Item("var_name").ToString.Trim
                ModuleVariablesInfo.Description = tabla.Rows(0).Item("var_desc").ToString.Trim
                ModuleVariablesInfo.Type = tabla.Rows(0).Item("var_type").ToString.Trim
                If Not IsDBNull(tabla.Rows(0).Item("create_date")) Then ModuleVariablesInfo.CreateDate = tabla.Rows(0).Item("create_date")
                ModuleVariablesInfo.Mode = tabla.Rows(0).Item("var_mode").ToString.Trim
                
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_ModuleVariablesDAL.getTaskList(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Regresa los registros que cumplen con los datos específicos
    ''' </summary>
    ''' <param name="Var">Objeto con los criterios de búsqueda</param>
    ''' <returns>CLS_ModuleVariablesInfo() - Arreglo de objetos almacenados en la base de datos</returns>
    ''' <remarks>
    ''' 01/12/2004 - Creación de la función
    ''' 20/08/2008 - Se modifica para que se agregue a la nueva base de datos
    ''' </remarks>
    Public Function findBy(ByVal Var As CLS_ModuleVariablesInfo) As CLS_ModuleVariablesInfo()
        Dim query As String
        Dim where As String = ""
        Dim resultado As CLS_ModuleVariablesInfo() = Nothing
        Dim rVar As CLS_ModuleVariablesInfo()
        Dim aux As CLS_ModuleVariablesInfo
        Dim tabla As DataTable

        Try

            If Not Var Is Nothing Then
                aux = New CLS_ModuleVariablesInfo

                If Var.CreateDate <> aux.CreateDate Then
                    If where.Trim = String.Empty Then
                        where &= "create_date = '" & Var.CreateDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    Else
                        where &= " and create_date = '" & Var.CreateDate.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'"
                    End If
                End If

                If Var.ModuleName.Trim.ToUpper <> aux.ModuleName.Trim.ToUpper Then
                    If where.Trim = String.Empty Then
                        where &= "module_name = '" & sqlEscape(Var.ModuleName) & "'"
                    Else
                        where &= " and module_name = '" & sqlEscape(Var.ModuleName) & "'"
                    End If
                End If

                If Var.Description.Trim.ToUpper <> aux.Description.Trim.ToUpper Then
                    If where.Trim = String.Empty Then
                        where &= "var_desc = '" & sqlEscape(Var.Description) & "'"
                    Else
                        where &= " and var_desc = '" & sqlEscape(Var.Description) & "'"
                    End If
                End If

                If Var.Mode.Trim.ToUpper <> aux.Mode.Trim.ToUpper Then
                    If where.Trim = String.Empty Then
                        where &= "var_mode = '" & sqlEscape(Var.Mode) & "'"
                    Else
                        where &= " and var_mode = '" & sqlEscape(Var.Mode) & "'"
                    End If
                End If

                If Var.VariableName.Trim.ToUpper <> aux.VariableName.Trim.ToUpper Then
                    If where.Trim = String.Empty Then
                        where &= "var_name = '" & sqlEscape(Var.VariableName) & "'"
                    Else
                        where &= " and var_name = '" & sqlEscape(Var.VariableName) & "'"
                    End If
                End If

                If Var.Type.Trim.ToUpper <> aux.Type.Trim.ToUpper Then
                    If where.Trim = String.Empty Then
                        where &= "var_type = '" & sqlEscape(Var.Type) & "'"
                    Else
                        where &= " and var_type = '" & sqlEscape(Var.Type) & "'"
                    End If
                End If
       
                If where.Trim <> String.Empty Then where = " where " & where

                query = "select module_name, var_name from dbSess_Vars_Cat " & _
                where & " order by module_name, var_name"

                tabla = SqlHelper.ExecuteDatatable(query, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

                If Not tabla Is Nothing AndAlso tabla.Rows.Count > 0 Then
                    rVar = New CLS_ModuleVariablesInfo() {}

                    For Each row As DataRow In tabla.Rows
                        ReDim Preserve rVar(rVar.Length)
                        rVar(rVar.Length - 1) = New CLS_ModuleVariablesInfo
                        rVar(rVar.Length - 1).ModuleName = row.Item("module_name").ToString.Trim
                        rVar(rVar.Length - 1).VariableName = row.Item("var_name").ToString.Trim
                    Next
                    resultado = rVar
                End If

            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto ModuleVariablesInfo")
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_ModuleVariablesDAL.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
            Throw
        End Try
        Return resultado
    End Function

#End Region

 End Class
End Namespace
