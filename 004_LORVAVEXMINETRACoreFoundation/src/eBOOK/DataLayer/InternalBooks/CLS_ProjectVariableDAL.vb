' Maps project variable records between CLS_ProjectVariableInfo entities and the table behind the
' "iProjectVariables" book. Each record holds a program, section and variable name, plus typed
' clave, text, number, date and file values. Insert and Update turn an entity into a
' CLS_FieldValues list and hand it to the book helpers. The reads build SQL against the table name
' that GetHeaderTableName resolves, and pass each returned DataRow through the private
' GetProjectVariable mapper. Insert, Update and the three-name lookup use the instance
' ConnectionString, while the Id lookup, the full list and the delete read
' CONFIG.SystemConnectionString directly.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper

Namespace eBook.DataLayer.InternalBooks
#Region "CLS_ProjectVariableDAL"
    ''' <summary>
    ''' Esta clase utiliza acceso remoto y funciones generales.
    ''' </summary>
    Public Class CLS_ProjectVariableDAL

#Region "Miembros"

#Region "Conexion"
        ''' <summary>
        ''' Backing store for ConnectionString; it stays Nothing when the constructor finds no
        ''' configured system connection string.
        ''' </summary>
        Private m_ConnectionString As String
#End Region

#Region "Constantes Privadas de Generales"

        ''' <summary>
        ''' Nombre del sub libro.
        ''' </summary>
        ''' <remarks>
        ''' La literal solamente.
        ''' </remarks>
        Public Const BookName As String = "iProjectVariables"

        ''' <summary>
        ''' Used by Insert, Update and the name-based lookup only, so setting it after construction
        ''' leaves the methods that read CONFIG directly on the system connection.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

#End Region

#End Region

#Region "Constructor"
        ''' <summary>
        ''' Copies the system connection string only when CONFIG exists and its string is non-empty;
        ''' otherwise callers must set ConnectionString before calling Insert, Update or the name
        ''' lookup.
        ''' </summary>
        Public Sub New()
            If CONFIG Is Nothing = False AndAlso String.IsNullOrEmpty(CONFIG.SystemConnectionString) = False Then
                Me.ConnectionString = CONFIG.SystemConnectionString.ToString
            End If
        End Sub
#End Region

#Region "Agregar registro"
        ''' <summary>
        ''' Builds one field entry per column, in the same order Update uses, and returns whatever
        ''' InsertinBook returns, typed as Int16.
        ''' </summary>
        Public Function Insert(ByVal ProjectVariableInfo As eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo) As Int16
            Dim ListFields As New List(Of CLS_FieldValues)
            With ProjectVariableInfo

                ListFields.Add(New CLS_FieldValues("ProgramName", .ProgramName, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("SectionName", .SectionName, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("VariableName", .VariableName, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("VariableType", .VariableType, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("ValueType", .ValueType, FieldType.Texto))
                ' ClaveValue is the only field tagged FieldType.Clave; all other fields are Texto
                ' except the number and the date.
                ListFields.Add(New CLS_FieldValues("ClaveValue", .ClaveValue, FieldType.Clave))
                ListFields.Add(New CLS_FieldValues("TextoValue", .TextoValue, FieldType.Texto))
                ' The number travels as a string, and CStr follows the current culture, so 2.5 may
                ' become "2,5" on a Spanish locale.
                ListFields.Add(New CLS_FieldValues("NumeroValue", CStr(.NumeroValue), FieldType.Numero))
                ' Dates on or before 1 January 1990, including an unset Date such as 1/1/0001, are
                ' left out of the list entirely, so no FechaValue field is sent for them.
                If .FechaValue > #1/1/1990# Then
                    ListFields.Add(New CLS_FieldValues("FechaValue", CStr(.FechaValue), FieldType.Fecha))
                End If
                ListFields.Add(New CLS_FieldValues("FileValue", .FileValue, FieldType.Texto))
            End With

            'Devuelvo el id que se guardo en la base de datos
            Return InsertinBook(BookName, ListFields, Nothing, ConnectionString)
        End Function
#End Region

#Region "Actualizar Registro"

        ''' <summary>
        ''' Sends the same field list as Insert and addresses the record by the absolute value of
        ''' Id, so an entity with Id -12 updates record 12.
        ''' </summary>
        Public Function Update(ByVal ProjectVariableInfo As eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo) As Long

            Dim ListFields As New List(Of CLS_FieldValues)
            With ProjectVariableInfo
                ListFields.Add(New CLS_FieldValues("ProgramName", .ProgramName, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("SectionName", .SectionName, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("VariableName", .VariableName, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("VariableType", .VariableType, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("ValueType", .ValueType, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("ClaveValue", .ClaveValue, FieldType.Clave))
                ListFields.Add(New CLS_FieldValues("TextoValue", .TextoValue, FieldType.Texto))
                ListFields.Add(New CLS_FieldValues("NumeroValue", CStr(.NumeroValue), FieldType.Numero))
                If .FechaValue > #1/1/1990# Then
                    ListFields.Add(New CLS_FieldValues("FechaValue", CStr(.FechaValue), FieldType.Fecha))
                End If
                ListFields.Add(New CLS_FieldValues("FileValue", .FileValue, FieldType.Texto))

                'Actualizo el registro.
                Return UpdateinBook(BookName, ListFields, Nothing, Math.Abs(.Id), ConnectionString)
            End With
        End Function
#End Region

#Region "Obtener datos"

        ''' <summary>
        ''' Shared by the Id lookup, the name lookup and the full list. Text columns are trimmed,
        ''' and DBNull becomes an empty string through ToString. A null Num_doc, NumeroValue or
        ''' FechaValue leaves the entity's default value in place.
        ''' </summary>
        Private Function GetProjectVariable(ByVal Row As DataRow) As eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo

            Try
                ' A Nothing row raises an exception here, which the catch below rewraps with this
                ' method's name.
                If Row Is Nothing = False Then

                    Dim ProjectVariableINFO As New eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo
                    With ProjectVariableINFO
                        If IsDBNull(Row("Num_doc")) = False Then .Id = CInt(Row("Num_doc"))
                        .ProgramName = Row("ProgramName").ToString().Trim()
                        .SectionName = Row("SectionName").ToString().Trim()
                        .VariableName = Row("VariableName").ToString().Trim()
                        .VariableType = Row("VariableType").ToString().Trim()
                        .ValueType = Row("ValueType").ToString().Trim()
                        .ClaveValue = Row("ClaveValue").ToString().Trim()
                        .TextoValue = Row("TextoValue").ToString().Trim()
                        If IsDBNull(Row("NumeroValue")) = False Then .NumeroValue = CDbl(Row("NumeroValue"))
                        If IsDBNull(Row("FechaValue")) = False Then .FechaValue = CDate(Row("FechaValue"))
                        .FileValue = Row("FileValue").ToString.Trim()
                    End With

                    Return ProjectVariableINFO

                Else
                    'No recibi un DataRow
                    Throw New Exception("No recibí un registro de datos para poder cargar el campo.")
                End If

            Catch ex As Exception
                ' The rethrown exception carries only the message text. Public callers wrap it
                ' again, so a mapping failure in the full list surfaces as "Error en
                ' GetAllProjectVariables(): CLS_ProjectVariableDAL.GetProjectVariable: ...".
                Dim sError As String = String.Format("CLS_ProjectVariableDAL.GetProjectVariable: {0}", ex.Message)
                Console.WriteLine(sError)
                Throw New Exception(sError)
            End Try

        End Function

        ''' <summary>
        ''' Obtiene todas las Variables del Proyecto.
        ''' </summary>
        Public Function GetAllProjectVariables() As List(Of eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo)
            Try

                'Monto el query de busqueda
                Dim TableName As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
                ' Every column is selected because the mapper reads each field by column name.
                Dim sSQL As String = "select * from " & TableName

                'Monto el dataset con la información.
                Dim dataExplorer As DataTable = ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                ' A missing or empty table returns Nothing rather than an empty list, so callers
                ' must test for Nothing before iterating.
                If dataExplorer IsNot Nothing AndAlso dataExplorer.Rows.Count > 0 Then
                    Dim ListVariables As New List(Of eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo)

                    ' Any row that fails to map aborts the whole read; no partial list is
                    ' returned.
                    For Each Row As DataRow In dataExplorer.Rows
                        ListVariables.Add(GetProjectVariable(Row))
                    Next

                    Return ListVariables

                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Dim sError As String = String.Format("Error en GetAllProjectVariables(): {0}", ex.Message)
                Throw New Exception(sError)
            End Try
        End Function

        Public Function GetProjectVariable(ByVal Id As Int16) As eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo
            Try

                'Monto el query de busqueda
                Dim TableName As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
                ' The numeric Id is inserted unquoted, so Id 7 produces "select * from <table>
                ' where Num_doc = 7".
                Dim sSQL As String = String.Format("select * from {0} where {1} = {2}", TableName, "Num_doc", Id)

                'Monto el dataset con la información.
                Dim dataExplorer As DataTable = ExecuteDatatable(sSQL, CONFIG.SystemConnectionString)
                If dataExplorer IsNot Nothing AndAlso dataExplorer.Rows.Count > 0 Then
                    ' If several rows share the Id, only the first one returned is mapped.
                    Return GetProjectVariable(dataExplorer.Rows(0))
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Dim sError As String = String.Format("Error en GetProjectVariable: {0}", ex.Message)
                Throw New Exception(sError)
            End Try
        End Function

        Public Function GetProjectVariable(ByVal ProgramName As String, ByVal SectionName As String, ByVal VariableName As String) As eBook.EntityObjects.InternalBooks.CLS_ProjectVariableInfo
            Try

                'Monto el query de busqueda
                Dim TableName As String = GetHeaderTableName(BookName, ConnectionString)
                ' Each name is compared as a quoted literal after EscapeSqlText. A Nothing name is
                ' formatted as an empty string, which gives a comparison against ''.
                Dim sSQL As String = String.Format("select * from {0} where {1} = '{2}' AND {3} = '{4}' AND {5} = '{6}'", _
                                                   TableName, "ProgramName", EscapeSqlText(ProgramName), "SectionName", EscapeSqlText(SectionName), "VariableName", EscapeSqlText(VariableName))

                'Monto el dataset con la información.
                Dim dataExplorer As DataTable = ExecuteDatatable(sSQL, ConnectionString)
                If dataExplorer IsNot Nothing AndAlso dataExplorer.Rows.Count > 0 Then

                    ' Only the first matching row is mapped when more than one row has the same
                    ' three names.
                    Return GetProjectVariable(dataExplorer.Rows(0))
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                Dim sError As String = String.Format("Error en GetProjectVariable: {0}", ex.Message)
                Throw New Exception(sError)
            End Try
        End Function

        Public Function DeleteProjectVariable(ByVal Id As Integer) As Boolean
            Try
                'Monto el query de busqueda
                Dim TableName As String = GetHeaderTableName(BookName, CONFIG.SystemConnectionString)
                ' The trailing select @@RowCount makes the scalar equal to the number of deleted
                ' rows, so an Id with no record gives 0 and the method returns False.
                Dim sSQL As String = String.Format("delete {0} where {1} = {2}; select @@RowCount;", TableName, "Num_doc", Id)

                'Monto el dataset con la información.
                Return CInt(ExecuteScalar(sSQL, CONFIG.SystemConnectionString)) > 0

            Catch ex As Exception
                Dim sError As String = String.Format("Error en DeleteProjectVariable: {0}", ex.Message)
                Throw New Exception(sError)
            End Try
        End Function

        ''' <summary>
        ''' Doubles each single quote so the value stays inside its quoted literal, for example
        ''' Rock'n becomes Rock''n; Nothing is returned unchanged.
        ''' </summary>
        Private Shared Function EscapeSqlText(ByVal Value As String) As String
            If Value Is Nothing Then Return Value
            Return Value.Replace("'", "''")
        End Function

#End Region

    End Class
#End Region

End Namespace
