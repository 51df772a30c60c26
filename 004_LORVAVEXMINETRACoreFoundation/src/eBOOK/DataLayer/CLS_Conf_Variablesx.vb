' Maps rows of the dbconf_variablesx table onto objects and writes them back. The Id constructor
' calls GetVariable to fill the properties from one row. Insert and Update concatenate the current
' field values into SQL text, passing strings through sqlEscape, and Delete runs the statement
' built by GetDeleteScript. FindBy turns every property that differs from a fresh instance into an
' equality filter, then rebuilds each matching row through the Id constructor. Every query runs
' against CONFIG.SystemConnectionString, and each method writes failures to the console before
' throwing them on.
#Region "Options"

Option Strict On
Option Explicit On

#End Region

#Region "Imports"

Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.EVRERA.DataAccess.SqlHelper
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess

#End Region

#Region "Namespace"
Namespace eBOOK.DataLayer

#End Region

#Region "Class Definition"

    Public Class CLS_Conf_Variablesx

#Region "Class Local Variables"

        ''' <summary>
        ''' Zero in the integer fields and "" in the string fields are the values FindBy reads as
        ''' "no filter", so a criteria object can never search for a zero id or an empty text
        ''' column.
        ''' </summary>
        Private m_id As Integer
        ''' <summary>
        ''' String fields start as "" rather than Nothing, so the Trim and ToUpper calls in FindBy
        ''' and the sqlEscape calls in Insert and Update do not meet a null reference unless a
        ''' caller assigns Nothing.
        ''' </summary>
        Private m_Variable As String = ""
        Private m_Descripcion As String = ""
        Private m_Tipo_Dato As String = ""
        Private m_TablaDato As String = ""
        Private m_Campo As String = ""
        Private m_Comparativo As String = ""
        Private m_DefValue As String = ""
        Private m_Id_Conf As Integer
        Private m_HelpId As Integer
        Private m_EnvironmentVariable As Integer

#End Region

#Region "Class Public Properties"

        Public Property Id As Integer
            Get
                Return m_id
            End Get
            Set(value As Integer)
                m_id = value
            End Set
        End Property

        Public Property Variable As String
            Get
                Return m_Variable
            End Get
            Set(value As String)
                m_Variable = value
            End Set
        End Property

        Public Property Descripcion As String
            Get
                Return m_Descripcion
            End Get
            Set(value As String)
                m_Descripcion = value
            End Set
        End Property

        Public Property Tipo_Dato As String
            Get
                Return m_Tipo_Dato
            End Get
            Set(value As String)
                m_Tipo_Dato = value
            End Set
        End Property

        Public Property TablaDato As String
            Get
                Return m_TablaDato
            End Get
            Set(value As String)
                m_TablaDato = value
            End Set
        End Property

        Public Property Campo As String
            Get
                Return m_Campo
            End Get
            Set(value As String)
                m_Campo = value
            End Set
        End Property

        Public Property Comparativo As String
            Get
                Return m_Comparativo
            End Get
            Set(value As String)
                m_Comparativo = value
            End Set
        End Property

        Public Property DefValue As String
            Get
                Return m_DefValue
            End Get
            Set(value As String)
                m_DefValue = value
            End Set
        End Property

        Public Property Id_Conf As Integer
            Get
                Return m_Id_Conf
            End Get
            Set(value As Integer)
                m_Id_Conf = value
            End Set
        End Property

        Public Property HelpId As Integer
            Get
                Return m_HelpId
            End Get
            Set(value As Integer)
                m_HelpId = value
            End Set
        End Property

        Public Property EnvironmentVariable As Integer
            Get
                Return m_EnvironmentVariable
            End Get
            Set(value As Integer)
                m_EnvironmentVariable = value
            End Set
        End Property

#End Region

#Region "Constructors And Destructors"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the row with this id at construction time. An id of 0 or less throws from
        ''' GetVariable. An id with no matching row leaves every property at its default, including
        ''' Id = 0.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            GetVariable(Id)
        End Sub

#End Region

#Region "Class Private Methods"

        ''' <summary>
        ''' Reads the row with select *, so the column names used below must exist in
        ''' dbconf_variablesx or the indexer throws.
        ''' </summary>
        Private Sub GetVariable(ByVal Id As Integer)
            Try
                ' Ids of 0 or less are rejected, because 0 is also the default meaning "unset".
                If Id > 0 Then
                    Dim strSQL As String = "select * from dbconf_variablesx where id = " & Id
                    Dim dtVariable As DataTable = ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                    ' When no row matches, nothing is assigned and no error is raised, so callers
                    ' cannot tell a missing row from an empty one except by Id staying 0.
                    If Not dtVariable Is Nothing AndAlso dtVariable.Rows.Count > 0 Then
                        Dim dr As DataRow = dtVariable.Rows(0)

                        ' String columns go through ToString, which turns a DBNull into "", so
                        ' null text columns load as empty strings without a check.
                        Campo = dr("campo").ToString.Trim
                        Comparativo = dr("Comparativo").ToString.Trim.Trim
                        DefValue = dr("Defvalue").ToString.Trim
                        Descripcion = dr("descripcion").ToString.Trim
                        ' Me is needed because the parameter named Id hides the property. The
                        ' integer columns are guarded against DBNull because CType on a DBNull
                        ' would throw.
                        If Not IsDBNull(dr("id")) Then Me.Id = CType(dr("id"), Integer)
                        If Not IsDBNull(dr("id_conf")) Then Id_Conf = CType(dr("id_conf"), Integer)
                        If Not IsDBNull(dr("helpid")) Then HelpId = CType(dr("helpid"), Integer)
                        TablaDato = dr("tabladato").ToString.Trim
                        Tipo_Dato = dr("tipo_dato").ToString.Trim
                        Variable = dr("variable").ToString.Trim
                        If Not IsDBNull(dr("EnvironmentVariable")) Then EnvironmentVariable = CType(dr("EnvironmentVariable"), Integer)
                    End If
                Else
                    Throw New Exception("No recibí correctamente el parámetro de Id")
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_CONF_VARIABLESX.GetVariable: " & ex.Message)
                Throw ex
            End Try
        End Sub

#End Region

#Region "Class Public Methods"

        ''' <summary>
        ''' The Id property is not read here; the database assigns the key. The returned value is
        ''' not stored back into Id, so Update and Delete on this instance target id 0 unless the
        ''' caller sets Id to it.
        ''' </summary>
        Public Function Insert() As Integer
            Try
                ' The two statements run as one batch. SCOPE_IDENTITY returns the key generated by
                ' this insert, for example 42, which ExecuteScalar hands back and CType narrows to
                ' Integer.
                Dim strSQL As String = "insert into dbconf_variablesx (variable, descripcion, tipo_dato, tabladato, campo, comparativo, defvalue, id_conf, helpid, EnvironmentVariable) " & vbCrLf & _
                    "values('" & sqlEscape(m_Variable) & "', '" & sqlEscape(m_Descripcion) & "', " & _
                    "'" & sqlEscape(m_Tipo_Dato) & "', '" & sqlEscape(m_TablaDato) & "', '" & sqlEscape(m_Campo) & "', " & _
                    "'" & sqlEscape(m_Comparativo) & "', '" & sqlEscape(m_DefValue) & "', " & m_Id_Conf & ", " & m_HelpId & ", " & m_EnvironmentVariable & ");" & vbCrLf & _
                    "select SCOPE_IDENTITY() as Id;"
                Return CType(SQL.SQLDisconectedSchema.ExecuteScalar(strSQL, CONFIG.SystemConnectionString), Integer)
            Catch ex As Exception
                Console.WriteLine("CLS_CONF_VARIABLESX.Insert: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Writes every column except id from the current fields to the row whose id equals m_id.
        ''' With m_id at 0 the where clause matches no row that GetVariable could have loaded.
        ''' </summary>
        Public Function Update() As Integer
            Try
                ' Unlike Insert and Delete, this batch ends without a SELECT, so the returned
                ' number does not come from a result set in this statement.
                Dim strSQL As String = "update dbconf_variablesx set variable = '" & sqlEscape(m_Variable) & "', descripcion = '" & sqlEscape(m_Descripcion) & "', tipo_dato = '" & sqlEscape(m_Tipo_Dato) & "', tabladato = '" & sqlEscape(m_TablaDato) & "', campo = '" & sqlEscape(m_Campo) & "', comparativo = '" & sqlEscape(m_Comparativo) & "', defvalue = '" & sqlEscape(m_DefValue) & "', id_conf = " & m_Id_Conf & ", helpid = " & m_HelpId & ", EnvironmentVariable = " & m_EnvironmentVariable & " where id = " & m_id & ";"
                Return CType(SQL.SQLDisconectedSchema.ExecuteScalar(strSQL, CONFIG.SystemConnectionString), Integer)
            Catch ex As Exception
                Console.WriteLine("CLS_CONF_VARIABLESX.Update: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Being public, the statement text can be joined into a larger batch. The trailing "; "
        ''' lets Delete append another statement directly after it.
        ''' </summary>
        Public Function GetDeleteScript() As String
            Try
                Return "delete dbconf_variablesx where id = " & Me.Id & "; "
            Catch ex As Exception
                Dim tmpException As String = "CLS_CONF_VARIABLESX.GetDeleteScript: " & ex.Message
                Console.WriteLine(tmpException)
                Throw New Exception(tmpException)
            End Try
        End Function

        Public Function Delete() As Integer
            Try
                Dim strSQL As String = Me.GetDeleteScript & " select @@rowcount as Deleted; "
                Return CType(SQL.SQLDisconectedSchema.ExecuteScalar(strSQL, CONFIG.SystemConnectionString), Integer)
            Catch ex As Exception
                Dim tmpException As String = "CLS_Conf_Variablesx.Delete: " & ex.Message
                Console.WriteLine(tmpException)
                ' Unlike the other methods, this one wraps the failure in a new Exception carrying
                ' only the prefixed message, so callers see the base Exception type rather than
                ' the original one.
                Throw New Exception(tmpException)
            End Try
        End Function

        ''' <summary>
        ''' Used as query by example: only properties changed from a new instance's defaults become
        ''' conditions, joined with " and ".
        ''' </summary>
        Public Shared Function FindBy(ByVal Variable As CLS_Conf_Variablesx) As List(Of CLS_Conf_Variablesx)
            Dim strWhere As String = ""
            ' Stays Nothing when no row matches, so the function returns Nothing rather than an
            ' empty list, and callers must check for it.
            Dim lstResult As List(Of CLS_Conf_Variablesx) = Nothing

            Try
                If Not Variable Is Nothing Then
                    ' A fresh instance supplies the default value of each property, "" or 0, to
                    ' compare against.
                    Dim tmpVariable As New CLS_Conf_Variablesx
                    With Variable
                        ' Comparison is trimmed and case-insensitive, so a Campo of "  " counts as
                        ' unset, while "abc" versus "" adds "campo = 'abc'".
                        If .Campo.Trim.ToUpper <> tmpVariable.Campo.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere &= "campo = '" & sqlEscape(.Campo.Trim) & "'"
                            Else
                                strWhere &= " and campo = '" & sqlEscape(.Campo.Trim) & "'"
                            End If
                        End If
                        If .Comparativo.Trim.ToUpper <> tmpVariable.Comparativo.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere &= "comparativo = '" & sqlEscape(.Comparativo.Trim) & "'"
                            Else
                                strWhere &= " and comparativo = '" & sqlEscape(.Comparativo.Trim) & "'"
                            End If
                        End If
                        If .DefValue.Trim.ToUpper <> tmpVariable.DefValue.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere &= "defvalue = '" & sqlEscape(.DefValue.Trim) & "'"
                            Else
                                strWhere &= " and defvalue = '" & sqlEscape(.DefValue.Trim) & "'"
                            End If
                        End If
                        If .Descripcion.Trim.ToUpper <> tmpVariable.Descripcion.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere &= "descripcion = '" & sqlEscape(.Descripcion.Trim) & "'"
                            Else
                                strWhere &= " and descripcion = '" & sqlEscape(.Descripcion.Trim) & "'"
                            End If
                        End If
                        If .HelpId <> tmpVariable.HelpId Then
                            If strWhere.Trim = "" Then
                                strWhere &= "helpid = " & .HelpId
                            Else
                                strWhere &= " and helpid = " & .HelpId
                            End If
                        End If
                        ' Searching by Id here makes one query for the id and then a second query
                        ' for the row through the constructor.
                        If .Id <> tmpVariable.Id Then
                            If strWhere.Trim = "" Then
                                strWhere &= "id = " & .Id
                            Else
                                strWhere &= " and id = " & .Id
                            End If
                        End If
                        If .Id_Conf <> tmpVariable.Id_Conf Then
                            If strWhere.Trim = "" Then
                                strWhere &= "id_conf = " & .Id_Conf
                            Else
                                strWhere &= " and id_conf = " & .Id_Conf
                            End If
                        End If
                        ' Unlike Campo, Comparativo, DefValue and Descripcion, the values for
                        ' TablaDato, Tipo_Dato and Variable are written into the SQL without Trim,
                        ' although the test above compares trimmed text.
                        If .TablaDato.Trim.ToUpper <> tmpVariable.TablaDato.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere &= "tabladato = '" & sqlEscape(.TablaDato) & "'"
                            Else
                                strWhere &= " and tabladato = '" & sqlEscape(.TablaDato) & "'"
                            End If
                        End If
                        If .Tipo_Dato.Trim.ToUpper <> tmpVariable.Tipo_Dato.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere &= "tipo_dato = '" & sqlEscape(.Tipo_Dato) & "'"
                            Else
                                strWhere &= " and tipo_dato = '" & sqlEscape(.Tipo_Dato) & "'"
                            End If
                        End If
                        If .Variable.Trim.ToUpper <> tmpVariable.Variable.Trim.ToUpper Then
                            If strWhere.Trim = "" Then
                                strWhere &= "variable = '" & sqlEscape(.Variable) & "'"
                            Else
                                strWhere &= " and variable = '" & sqlEscape(.Variable) & "'"
                            End If
                        End If

                        ' With no condition set, no where clause is added and the query returns
                        ' every row's id. Example: Campo = "X" and Id_Conf = 5 give "select id
                        ' from dbConf_variablesx  where campo = 'X' and id_conf = 5".
                        If strWhere.Trim <> String.Empty Then strWhere = " where " & strWhere

                        Dim strSQL As String = "select id from dbConf_variablesx " & strWhere
                        Dim dtVariables As DataTable = ExecuteDatatable(strSQL, CONFIG.SystemConnectionString)
                        If Not dtVariables Is Nothing AndAlso dtVariables.Rows.Count > 0 Then
                            lstResult = New List(Of CLS_Conf_Variablesx)
                            For Each dr As DataRow In dtVariables.Rows
                                If Not IsDBNull(dr("id")) Then
                                    ' Each id is loaded through the Id constructor, so a result of
                                    ' n rows costs n further queries, one per row.
                                    lstResult.Add(New CLS_Conf_Variablesx(CType(dr("id"), Integer)))
                                End If
                            Next
                            Return lstResult
                        End If
                    End With
                Else
                    Throw New Exception("No recibí una referencia al objecto Conf_Variablex")
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_SucurOrders.GetBookId: " & ex.Message)
                Throw ex
            End Try
        End Function

#End Region

    End Class

#End Region

End Namespace
