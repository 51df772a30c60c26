' Turns a list of simple column comparisons into the text of a SQL WHERE condition. Each
' CLS_GENERAL_FILTER holds one comparison (column, comparator, value) plus the connector that ties
' it to the comparison before it. getSQLFilterString renders a single comparison, and the shared
' SQLFilterString chains the rendered pieces in array order. A comparison with a missing part
' renders as empty text and is dropped from the chain, so the whole result can be an empty string.
Imports LORVAVEX.EVRERA.Funciones

Namespace Common.DataLayer
Public Class CLS_GENERAL_FILTER

    Public Enum JoinFilterOperator
        JoinFilter_AND = 0
        JoinFilter_OR = 1
    End Enum

    Public Enum Comparators
        Comparator_Equals = 0
        Comparator_Like = 1
        Comparator_Diferent = 2
        Comparator_MoreThan = 3
        Comparator_MoreEqualsThan = 4
        Comparator_LessThan = 5
        Comparator_LessEqualsThan = 6
    End Enum

    ''' <summary>
    ''' Join and comparator are stored as Integer although the constructor takes the enums, so the
    ''' setters accept any number; a negative value in either makes the filter render as nothing.
    ''' </summary>
    Private m_JoinFilter As Integer
    Private m_FieldName As String
    Private m_Comparator As Integer
    Private m_Value As String

#Region "Propiedades"
    Public Property JoinFilter As Integer
        Get
            Return m_JoinFilter
        End Get
        Set(value As Integer)
            m_JoinFilter = value
        End Set
    End Property

    Public Property FieldName As String
        Get
            Return m_FieldName
        End Get
        Set(value As String)
            m_FieldName = value
        End Set
    End Property

    Public Property Comparator As Integer
        Get
            Return m_Comparator
        End Get
        Set(value As Integer)
            m_Comparator = value
        End Set
    End Property

    Public Property FieldValue As String
        Get
            Return m_Value
        End Get
        Set(value As String)
            m_Value = value
        End Set
    End Property

#End Region 'Propiedades

#Region "Constructores"

    Public Sub New(JoinFilter As JoinFilterOperator, FieldName As String, Comparator As Comparators, FieldValue As String)

        m_JoinFilter = JoinFilter
        m_FieldName = FieldName
        m_Comparator = Comparator
        m_Value = FieldValue

    End Sub

#End Region 'Constructores

#Region "Métodos"
    ''' <summary>
    ''' Filters are joined left to right with the connector of the later filter, so the first
    ''' filter's own connector is never used. No parentheses are added, so SQL's usual precedence of
    ''' AND over OR applies. Example: (AND, A, Equals, x) then (OR, B, Like, y) gives A = '…' or B
    ''' LIKE '…', with each value as returned by sqlEscape. A Nothing or empty array gives an empty
    ''' string, and so does any exception, which is only written to the console.
    ''' </summary>
    Shared Function SQLFilterString(filters() As CLS_GENERAL_FILTER) As String

        Dim SQLRESULT As String = ""
        Dim sqlTemp As String = ""
        Dim sqlJoinFilters As String = ""
        SQLFilterString = ""

        Try
            If Not filters Is Nothing AndAlso filters.Length > 0 Then


                For Each filtro In filters
                    If Not filtro Is Nothing AndAlso filtro.JoinFilter >= 0 Then
                        sqlTemp = filtro.getSQLFilterString
                        If Not sqlTemp Is Nothing AndAlso sqlTemp.Trim <> "" Then
                            Select Case filtro.JoinFilter
                                Case JoinFilterOperator.JoinFilter_AND
                                    sqlJoinFilters = " and "
                                Case JoinFilterOperator.JoinFilter_OR
                                    sqlJoinFilters = " or "
                                ' Connector values above 1 fall back to and.
                                Case Else
                                    sqlJoinFilters = " and "
                            End Select
                            SQLRESULT &= IIf(SQLRESULT.Trim = "", sqlTemp, sqlJoinFilters & sqlTemp)
                        End If
                    End If
                Next

            End If


            Return SQLRESULT

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_GENERAL_FILTER.SQLFilterString(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try

    End Function

    Public Function getSQLFilterString() As String

        Dim SQLOP As String = ""
        Dim SQLUNION As String = ""

        getSQLFilterString = ""

        Try

            ' Renders nothing unless connector and comparator are not negative and both name and
            ' value hold non-blank text; a value of only spaces counts as missing, so a filter
            ' cannot compare against an empty string.
            If m_JoinFilter >= 0 AndAlso Not m_FieldName Is Nothing AndAlso m_FieldName.Trim <> "" AndAlso m_Comparator >= 0 AndAlso Not m_Value Is Nothing AndAlso m_Value.Trim <> "" Then


                Select Case m_Comparator
                    Case Comparators.Comparator_Equals
                        SQLUNION = " = "
                    Case Comparators.Comparator_Like
                        SQLUNION = " LIKE "
                    Case Comparators.Comparator_Diferent
                        SQLUNION = " <> "
                    Case Comparators.Comparator_MoreThan
                        SQLUNION = " > "
                    Case Comparators.Comparator_MoreEqualsThan
                        SQLUNION = " >= "
                    Case Comparators.Comparator_LessThan
                        SQLUNION = " < "
                    Case Comparators.Comparator_LessEqualsThan
                        SQLUNION = " <= "
                End Select
                ' The value is always written as a quoted literal after sqlEscape, also for the
                ' greater and less comparators, while the field name goes in exactly as given.
                SQLOP = String.Format("{0}{1}'{2}'", m_FieldName, SQLUNION, sqlEscape(m_Value))
            End If

            getSQLFilterString = SQLOP

        Catch ex As Exception
            Console.WriteLine(String.Format("Error en la función CLS_GENERAL_FILTER.getSQLFilterString({0}): {1}", ex.TargetSite.Name, ex.Message))
        End Try

    End Function
#End Region 'Métodos
End Class
End Namespace
