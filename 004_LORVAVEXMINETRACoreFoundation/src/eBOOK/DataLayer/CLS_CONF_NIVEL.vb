' Holds one row of the dbconf_nivel table, keyed by idtablero, and looks such rows up by example.
' The parameterless constructor gives empty strings and zero or False values. The Id constructor
' fills the fields from the database through LoadObject. FindBy compares a filled criteria object
' with a fresh default instance to pick the columns to filter on, and it reads the matching ids in
' orden order. It then builds each result through the Id constructor, so every match costs one
' further query.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.EVRERA.Funciones
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema
Imports LORVAVEX.EVRERA

Namespace eBOOK.DataLayer
Public Class CLS_CONF_NIVEL
    ''' <summary>
    ''' Fields keep these initial values when LoadObject finds no row or a column is DBNull. The
    ''' strings start as empty text rather than Nothing, and FindBy relies on these defaults to tell
    ''' which criteria were set.
    ''' </summary>
    Private m_IdTablero As Integer
    Private m_Columna As String = ""

    Private m_Col_Descri As String = ""
    Private m_Tipo As String = ""

    Private m_Orden As Integer

    Private m_Tablero As Integer
    Private m_Estatus As String = ""

    Private m_Ocultar As Boolean
    Private m_ShowPercentage As Boolean

    Public Property IdTablero As Integer
        Get
            Return m_IdTablero
        End Get
        Set(ByVal value As Integer)
            m_IdTablero = value
        End Set
    End Property

    Public Property Columna As String
        Get
            Return m_Columna
        End Get
        Set(ByVal value As String)
            m_Columna = value
        End Set
    End Property

    Public Property Col_Descri As String
        Get
            Return m_Col_Descri
        End Get
        Set(ByVal value As String)
            m_Col_Descri = value
        End Set
    End Property

    Public Property Tipo As String
        Get
            Return m_Tipo
        End Get
        Set(ByVal value As String)
            m_Tipo = value
        End Set
    End Property

    Public Property Orden As Integer
        Get
            Return m_Orden
        End Get
        Set(ByVal value As Integer)
            m_Orden = value
        End Set
    End Property

    Public Property Tablero As Integer
        Get
            Return m_Tablero
        End Get
        Set(ByVal value As Integer)
            m_Tablero = value
        End Set
    End Property

    Public Property Estatus As String
        Get
            Return m_Estatus
        End Get
        Set(ByVal value As String)
            m_Estatus = value
        End Set
    End Property

    Public Property Ocultar As Boolean
        Get
            Return m_Ocultar
        End Get
        Set(ByVal value As Boolean)
            m_Ocultar = value
        End Set
    End Property

    Public Property ShowPercentage As Boolean
        Get
            Return m_ShowPercentage
        End Get
        Set(ByVal value As Boolean)
            m_ShowPercentage = value
        End Set
    End Property
    Public Sub New()

    End Sub


    ''' <summary>
    ''' Loads the row whose idtablero equals Id. If none exists, no exception is raised and the
    ''' object stays at its defaults, the same as a new empty instance.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        LoadObject(Id)
    End Sub

    Private Sub LoadObject(ByVal Id As Integer)
        Try
            Dim Consult As String = "select * from dbconf_nivel where idtablero = " & Id & ";"
            Dim dt = ExecuteDatatable(Consult, Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                ' Only the first returned row is read. Text columns are taken through ToString, so
                ' a DBNull becomes an empty string instead of failing.
                With dt.Rows(0)
                    If Not IsDBNull(.Item("idtablero")) Then m_IdTablero = CInt(.Item("idtablero"))
                    m_Columna = .Item("columna").ToString.Trim
                    m_Col_Descri = .Item("col_descri").ToString.Trim
                    ' Tipo is upper-cased but not trimmed, unlike the other text columns, so any
                    ' surrounding spaces in the stored value are kept.
                    m_Tipo = .Item("tipo").ToString.ToUpper
                    If Not IsDBNull(.Item("orden")) Then m_Orden = CInt(.Item("orden"))
                    If Not IsDBNull(.Item("tablero")) Then m_Tablero = CInt(.Item("tablero"))
                    m_Estatus = .Item("estatus").ToString.Trim
                    ' A null value leaves the flag False.
                    If Not IsDBNull(.Item("ocultar")) Then m_Ocultar = CBool(.Item("ocultar"))
                    If Not IsDBNull(.Item("showpercentage")) Then m_ShowPercentage = CBool(.Item("showpercentage"))
                End With
            End If
        Catch ex As Exception
            Dim msg As String = "CLS_CONF_NIVEL.LoadObject: " & ex.Message
            Console.WriteLine(msg)
            Throw New System.Exception(msg)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty list, when nothing matches. A property counts as a criterion
    ''' only when it differs from its default. Text is compared trimmed and case-insensitively with
    ''' an empty string, and numbers are compared with 0. So blank or whitespace-only text and zero
    ''' values are never searched for, and Ocultar and ShowPercentage never filter.
    ''' </summary>
    Public Shared Function FindBy(ByVal ColumnCfg As CLS_CONF_NIVEL) As List(Of CLS_CONF_NIVEL)
        Dim FindByClause As String = ""
        Dim Collection As List(Of CLS_CONF_NIVEL) = Nothing

        Try
            If ColumnCfg IsNot Nothing Then
                Dim DefaultInstance As New CLS_CONF_NIVEL
                With ColumnCfg
                    ' Each set criterion adds a condition, joined to earlier ones with "and". Text
                    ' is trimmed, passed through sqlEscape and quoted, and numbers are written
                    ' bare. Conditions follow the fixed order col_descri, columna, estatus,
                    ' idtablero, orden, tablero, tipo. For example, Columna "X" with Orden 2 gives
                    ' columna = 'X' and orden = 2.
                    If .Col_Descri.Trim.ToUpper <> DefaultInstance.Col_Descri.Trim.ToUpper Then
                        If FindByClause.Trim = "" Then
                            FindByClause += "col_descri = '" & sqlEscape(.Col_Descri.Trim) & "'"
                        Else
                            FindByClause += " and col_descri = '" & sqlEscape(.Col_Descri.Trim) & "'"
                        End If
                    End If
                    If .Columna.Trim.ToUpper <> DefaultInstance.Columna.Trim.ToUpper Then
                        If FindByClause.Trim = "" Then
                            FindByClause += "columna = '" & sqlEscape(.Columna.Trim) & "'"
                        Else
                            FindByClause += " and columna = '" & sqlEscape(.Columna.Trim) & "'"
                        End If
                    End If
                    If .Estatus.Trim.ToUpper <> DefaultInstance.Estatus.Trim.ToUpper Then
                        If FindByClause.Trim = "" Then
                            FindByClause += "estatus = '" & sqlEscape(.Estatus.Trim) & "'"
                        Else
                            FindByClause += " and estatus = '" & sqlEscape(.Estatus.Trim) & "'"
                        End If
                    End If
                    If .IdTablero <> DefaultInstance.IdTablero Then
                        If FindByClause.Trim = "" Then
                            FindByClause += "idtablero = " & .IdTablero
                        Else
                            FindByClause += " and idtablero = " & .IdTablero
                        End If
                    End If
                    If .Orden <> DefaultInstance.Orden Then
                        If FindByClause.Trim = "" Then
                            FindByClause += "orden = " & .Orden
                        Else
                            FindByClause += " and orden = " & .Orden
                        End If
                    End If
                    If .Tablero <> DefaultInstance.Tablero Then
                        If FindByClause.Trim = "" Then
                            FindByClause += "tablero = " & .Tablero
                        Else
                            FindByClause += " and tablero = " & .Tablero
                        End If
                    End If
                    If .Tipo.Trim.ToUpper <> DefaultInstance.Tipo.Trim.ToUpper Then
                        If FindByClause.Trim = "" Then
                            FindByClause += "tipo = '" & sqlEscape(.Tipo.Trim) & "'"
                        Else
                            FindByClause += " and tipo = '" & sqlEscape(.Tipo.Trim) & "'"
                        End If
                    End If

                    ' The where keyword is added only when at least one condition was built, so a
                    ' criteria object left at its defaults selects every row.
                    If FindByClause.Trim <> String.Empty Then FindByClause = " where " & FindByClause

                    ' Only idtablero is read here. The full row is loaded by the constructor in
                    ' the loop below, and the list keeps this query's orden ordering.
                    Dim Consult As String = "select idtablero from dbConf_nivel " & FindByClause & " order by orden;"
                    Dim dt = ExecuteDatatable(Consult, Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Collection = New List(Of CLS_CONF_NIVEL)
                        For Each dr As DataRow In dt.Rows
                            ' Rows with a null idtablero are skipped, so the list can be shorter
                            ' than the result set.
                            If Not IsDBNull(dr.Item("idtablero")) Then
                                Collection.Add(New CLS_CONF_NIVEL(CInt(dr.Item("idtablero"))))
                            End If
                        Next
                        Return Collection
                    End If
                End With
            Else
                ' The catch below logs this to the console and rethrows the same exception object.
                Throw New Exception("No recibí una referencia al objecto Conf_Variablex")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_CONF_NIVEL.FindBy: " & ex.Message)
            Throw ex
        End Try
    End Function
End Class
End Namespace
