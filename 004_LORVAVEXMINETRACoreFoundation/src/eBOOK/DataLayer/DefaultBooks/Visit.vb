' Maps records of the "eVisit" book, which pair a user id with an IP address, to Visit objects.
' GetData(Id) reads the header-table row by num_doc and passes it to GetData(Row), which copies
' num_doc, IpAddress07 and UserId07 into the properties. Insert writes the two fields through
' Functions.InsertinBook. FindBy builds a query-by-example by comparing its argument against a new
' Visit. If the header table or the row is missing, GetData(Id) leaves the object unchanged and
' throws nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer

Namespace eBOOK.DataLayer.DefaultBooks

#Region "Visit"

    ''' <summary>
    ''' Catálogo de Visit.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Visit

#Region "Book Fields"

        ''' <summary>
        ''' Name of the Book to work with.
        ''' </summary>
        Public Const BookName As String = "eVisit"

        ''' <summary>
        ''' Column names in the book's header table; GetData, Insert and FindBy all look columns up
        ''' through them.
        ''' </summary>
        Public Shared UserField As String = "UserId07"
        Public Shared IPField As String = "IpAddress07"


#End Region

        Public Property Id As Integer
        Public Property UserId07 As Integer
        ''' <summary>
        ''' Initialized to "" so FindBy can call Trim on it, and so a new Visit supplies "" as the
        ''' baseline for comparison.
        ''' </summary>
        Public Property IpAddress07 As String = ""


        ''' <summary>
        ''' Leaves Id 0, UserId07 0 and IpAddress07 "", the defaults that FindBy compares against.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads from a row that has already been fetched, as FindBy does for each result row; no
        ''' query is run.
        ''' </summary>
        Public Sub New(Row As DataRow)
            GetData(Row)
        End Sub

        ''' <summary>
        ''' If the header name is Nothing or blank, or no row matches, nothing is loaded and no
        ''' exception is raised.
        ''' </summary>
        Protected Overridable Sub GetData(Id As Integer)

            ''' <summary>
            ''' Leyendo Datos desde la tabla utilizando el ID.
            ''' </summary>
            ''' <remarks></remarks>

            Try
                Dim Header As String = Functions.GetHeaderTableName(BookName)
                If Header IsNot Nothing AndAlso Header.Trim <> "" Then
                    Dim qry As String = String.Format("select * from {0} where num_doc = {1};", Header, Id)
                    Dim Tbl As DataTable = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(qry, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If Tbl IsNot Nothing AndAlso Tbl.Rows.Count > 0 Then
                        GetData(Tbl.Rows(0))
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("Currency.GetData: " & ex.Message)
                ' Rethrows the same exception object, so callers get the original exception type
                ' rather than a wrapped one.
                Throw ex
            End Try
        End Sub

        Protected Overridable Sub GetData(Row As DataRow)
            Try
                If Row IsNot Nothing Then
                    If Not IsDBNull(Row("num_doc")) Then
                        Id = CInt(Row("num_doc"))
                    End If
                    Me.IpAddress07 = Row.Item(IPField).ToString.Trim
                    ' A null UserId07 column becomes "", which CInt cannot parse; the resulting
                    ' error is rethrown with the "Visit.GetData: " prefix.
                    Me.UserId07 = CInt(Row.Item(UserField).ToString.Trim)
                Else
                    Throw New Exception("No recibí los parámetros correctamente.")
                End If

            Catch ex As Exception
                Dim msg As String = "Visit.GetData: " & ex.Message
                Console.WriteLine(msg)
                Throw New Exception(msg)

            End Try

        End Sub

#Region "Methods"

#Region "Insert"

        ''' <summary>
        ''' Sends only IpAddress07 and UserId07; num_doc is not sent. The result is whatever
        ''' Functions.InsertinBook returns.
        ''' </summary>
        Public Overridable Function Insert() As Integer
            ''' <summary>
            ''' Insertando Visit para autopopulación.
            ''' </summary>
            ''' <remarks></remarks>
            ''' <returns>ID de la tabla autopoulada.</returns>
            Try
                Dim Headers As New List(Of CLS_FieldValues)
                Headers.Add(New CLS_FieldValues(IPField, Me.IpAddress07, ModEnums.FieldType.Texto))
                Headers.Add(New CLS_FieldValues(UserField, CStr(Me.UserId07), ModEnums.FieldType.Numero))
                Return Functions.InsertinBook(BookName, Headers, Nothing)
            Catch ex As Exception
                ' Logs the message together with the name of the method that raised it, then
                ' rethrows the original exception.
                Console.WriteLine(String.Format("Visit.insert({1}): {0}", ex.Message, ex.TargetSite.Name))
                Throw ex
            End Try
        End Function

#End Region
#Region "FindBy"

        Public Shared Function FindBy(Visit As Visit) As List(Of Visit)
            ''' <summary>
            ''' Buscar visitas por los valores que difieren de los default.
            ''' </summary>
            ''' <param name="Visit"></param>
            ''' <returns></returns>
            ''' <remarks></remarks>

            Try

                If Visit IsNot Nothing Then
                    Dim Header As String = Functions.GetHeaderTableName(BookName)
                    Dim Wheres As New Text.StringBuilder
                    If Header IsNot Nothing AndAlso Header.Trim <> "" Then
                        Dim DefVisit As New Visit
                        With Visit
                            ' Id 0 adds no condition; any other value filters on num_doc without
                            ' quotes.
                            If Not .Id = DefVisit.Id Then
                                If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                                Wheres.AppendFormat("num_doc = {0}", .Id)
                            End If

                            If .IpAddress07.Trim.ToUpper <> DefVisit.IpAddress07.Trim.ToUpper Then
                                If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                                Wheres.AppendFormat("{0} = '{1}'", IPField, .IpAddress07.Replace("'", "''"))
                            End If

                            If Not .UserId07 = DefVisit.UserId07 Then
                                If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                                ' UserId07 is written unquoted, for example "UserId07 = 7".
                                Wheres.AppendFormat("{0} = {1}", UserField, .UserId07)
                            End If

                        End With

                        If Wheres.ToString.Trim <> "" Then Wheres.Append(" and ")
                        ' Always appended, so a Visit with only UserId07 = 7 produces "select *
                        ' from <header> where UserId07 = 7 and  num_doc > 0", and an all-default
                        ' Visit matches every row with a positive key.
                        Wheres.Append(" num_doc > 0")

                        ' String.Format calls the StringBuilder's ToString to insert the clause.
                        ' Unlike the Sucursal query, no trailing semicolon is added.
                        Dim qry As String = String.Format("select * from {0} where {1}", Header, Wheres)
                        Dim Tbl As DataTable = DataAccess.SQL.SQLDisconectedSchema.ExecuteDatatable(qry, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)

                        If Tbl IsNot Nothing AndAlso Tbl.Rows.Count > 0 Then
                            Dim Res As New List(Of Visit)
                            For Each Dr As DataRow In Tbl.Rows
                                If Not IsDBNull(Dr("num_doc")) Then
                                    Res.Add(New Visit(Dr))
                                End If
                            Next
                            Return Res
                        End If
                    Else
                        Throw New Exception("CLS_Visita00.FindBy: No encontré la tabla de encabezado")
                    End If
                Else
                    Throw New Exception("No encontré la relación de campos para este book.")
                End If

                ' Reached when the query returns no rows, so FindBy returns Nothing rather than an
                ' empty list.
                Return Nothing

            Catch ex As Exception
                Console.WriteLine("CLS_Visita00.FindBy: " & ex.Message)
                Throw ex
            End Try

        End Function

#End Region
#Region "GetAll"

#End Region

#End Region

    End Class

#End Region

End Namespace
