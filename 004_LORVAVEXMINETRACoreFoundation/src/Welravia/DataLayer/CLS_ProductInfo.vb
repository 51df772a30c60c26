' Reads and writes dbProductInfo rows that hold a WelraviaVersion value, mapping them to
' EntityObjects.CLS_ProductInfo through SqlHelper and the connection string taken from
' [GLOBAL].CONFIG. The public GetEntityObject picks the top row by WelraviaVersion and passes it
' to the private DataRow overload. Insert and Update each send one batch whose final select
' supplies the returned integer. Each of the four query methods logs failures to the console and
' rethrows them as a new Exception with a name prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Text
Imports System.Data.Common
Imports LORVAVEX.EVRERA

Namespace Welravia.DataLayer

    ''' <summary>
    ''' Because this class is itself named CLS_ProductInfo, the entity type has to be written with
    ''' the EntityObjects qualifier throughout.
    ''' </summary>
    Public Class CLS_ProductInfo
        Private m_ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the configured string only when it is non-empty; there is no constructor that takes
        ''' a string, so otherwise the ConnectionString property must be set before any query.
        ''' </summary>
        Public Sub New()
            If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.WelraviaConnectionString) Then
                m_ConnectionString = [GLOBAL].CONFIG.WelraviaConnectionString
            End If
        End Sub

        ''' <summary>
        ''' Returns Nothing only if an exception is thrown, and then the Catch rethrows, so a normal
        ''' return always carries an object.
        ''' </summary>
        Public Function GetEntityObject() As EntityObjects.CLS_ProductInfo
            Dim retVal As EntityObjects.CLS_ProductInfo = Nothing
            Try
                ' Sorting by WelraviaVersion descending with top 1 returns only the highest value
                ' under the column's own SQL ordering.
                Dim Sql As String = String.Format("select top 1 * from dbProductInfo order by {0} desc;", "WelraviaVersion")
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(Sql, ConnectionString)
                ' An empty table yields an object whose WelraviaVersion is "" rather than Nothing,
                ' so callers can read the version without a null check.
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    retVal = GetEntityObject(dt.Rows(0))
                Else
                    retVal = New EntityObjects.CLS_ProductInfo
                    With retVal
                        .WelraviaVersion = String.Empty
                    End With
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Welravia.EntityObjects.CLS_ProductInfo.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try

            Return retVal
        End Function

        ''' <summary>
        ''' Unlike the EXEC02 mapper, a Nothing row gives an empty object instead of an exception; a
        ''' DBNull Id keeps its default, and a DBNull version becomes "" through ToString.
        ''' </summary>
        Private Function GetEntityObject(ByVal Row As DataRow) As EntityObjects.CLS_ProductInfo
            Try
                Dim retVal As New EntityObjects.CLS_ProductInfo
                If Row IsNot Nothing Then
                    With retVal
                        If Not IsDBNull(Row("Id")) Then .Id = CType(Row("Id"), Long)
                        .WelraviaVersion = Row("WelraviaVersion").ToString.Trim
                    End With
                End If
                Return retVal
            Catch ex As Exception
                Dim msg As String = String.Format("Welravia.EntityObjects.CLS_ProductInfo.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function Insert(ByVal ProductInfo As EntityObjects.CLS_ProductInfo) As Integer
            Try
                If ProductInfo IsNot Nothing Then
                    With ProductInfo
                        Dim Sql As New StringBuilder
                        Sql.Append(String.Format("insert into dbProductInfo({0}) ", "WelraviaVersion"))
                        Sql.Append(String.Format("values('{0}'); ", Funciones.sqlEscape(.WelraviaVersion)))
                        Sql.Append("select @@identity as id")
                        Return CType(SqlHelper.ExecuteScalar(Sql.ToString, ConnectionString), Integer)
                    End With
                Else
                    Throw New Exception("No recibí el parámetro.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Welravia.EntityObjects.CLS_ProductInfo.Insert: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        Public Function Update(ByVal ProductInfo As EntityObjects.CLS_ProductInfo) As Integer
            Try
                If ProductInfo IsNot Nothing Then
                    With ProductInfo
                        Dim Sql As New StringBuilder
                        Sql.Append(String.Format("update dbProductInfo set {0} = '{1}' ", "WelraviaVersion", Funciones.sqlEscape(.WelraviaVersion)))
                        Sql.Append(String.Format("where {0} = {1}; select @@rowcount as modified;", "Id", .Id))
                        Return CType(SqlHelper.ExecuteScalar(Sql.ToString, ConnectionString), Integer)
                    End With
                Else
                    Throw New Exception("No recibí el parámetro.")
                End If
            Catch ex As Exception
                Dim msg As String = String.Format("Welravia.EntityObjects.CLS_ProductInfo.Update: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

    End Class

End Namespace
