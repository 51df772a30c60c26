' Reads, inserts, updates and clears the field capture configuration rows of the
' dbCONF_CAPTURAScampos book, and maps each row to a CLS_PolicyFieldConfigInfo. Reads and clears
' run raw SQL on the book's header table, using the connection string taken from CONFIG at
' construction. Insert and Update go through the Functions book helpers instead. The sign of
' num_doc acts as an active marker: GetFieldsConfiguration returns only rows above zero,
' ClearFields negates them, and Update addresses records by the absolute value of Id.
Option Strict Off
Imports System.Linq
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.DataLayer.InternalBooks
Public Class CLS_PolicyFieldConfigDAL

    Public Const BookName As String = "dbCONF_CAPTURAScampos"
    Public Property ConnectionString As String

    Sub New()
        ' If CONFIG is missing or its connection string is empty, ConnectionString stays Nothing
        ' until a caller sets it, and the SQL in GetFieldsConfiguration and ClearFields runs with
        ' that value.
        If CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
            ConnectionString = CONFIG.SystemConnectionString
        End If
    End Sub

    ''' <summary>
    ''' Función para crear objetos de configuración de captura de acuerdos normativos
    ''' </summary>
    Private Function GetFieldConfig(ByVal Row As DataRow) As CLS_PolicyFieldConfigInfo
        Try
            If Row IsNot Nothing Then
                Dim l_FieldConfig As New CLS_PolicyFieldConfigInfo
                With l_FieldConfig
                    ' ConfigurationId and Id keep their defaults when their column is DBNull,
                    ' while the text columns become empty strings because DBNull.ToString returns
                    ' an empty string.
                    If Not IsDBNull(Row("IdCaptura")) Then .ConfigurationId = CType(Row("IdCaptura"), Integer)
                    .FieldName = Row("NombreCampo").ToString.Trim
                    .FieldType = Row("TipoCampo").ToString.Trim
                    .SectionType = Row("Seccion").ToString.Trim

                    ' Any value other than the trimmed text 1, including DBNull, 0 or True, leaves
                    ' the flag at its default.
                    If Row("IsCargo").ToString.Trim = "1" Then .IsCharge = True
                    If Row("IsAbono").ToString.Trim = "1" Then .IsCredit = True
                    If Row("IsGrupo").ToString.Trim = "1" Then .IsGroup = True
                    If Row("IsIdCaptura").ToString.Trim = "1" Then .IsIdCaptura = True
                    If Not IsDBNull(Row("Num_doc")) Then .Id = CType(Row("Num_doc"), Integer)
                End With
                Return l_FieldConfig
            Else
                Throw New Exception("No recibí un registro de datos para poder cargar el campo.")
            End If

        Catch ex As Exception
            ' The error is written to the console and rethrown as a plain Exception that carries
            ' only the prefixed message, so callers see neither the original exception type nor
            ' its inner exception.
            Dim Message As String = String.Format("CLS_PolicyDAL.GetFieldConfig: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    Public Function GetFieldsConfiguration(ByVal ConfigurationId As String) As List(Of CLS_PolicyFieldConfigInfo)
        Try
            ' ConfigurationId is a String compared with a number under Option Strict Off, so it is
            ' converted at run time. A non-numeric value raises a conversion error that the Catch
            ' rewraps, and a value of zero or less returns Nothing instead of a list.
            If ConfigurationId > 0 Then
                Dim p_HeaderTable As String = Functions.GetHeaderTableName(BookName)

                ' The num_doc > 0 filter skips rows that ClearFields has negated; for example,
                ' with rows 3 and -5 for capture 12, only row 3 is returned.
                Dim l_SqlQuery As String = String.Format("select * from {0} where {1} = {2} AND num_doc >0;", p_HeaderTable, "IdCaptura", ConfigurationId)
                Dim l_FieldsTable As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(l_SqlQuery, ConnectionString)
                Dim l_ListOfFields As New List(Of CLS_PolicyFieldConfigInfo)

                ' An empty or missing table gives an empty list, not Nothing.
                If l_FieldsTable IsNot Nothing AndAlso l_FieldsTable.Rows.Count > 0 Then
                    For Each l_Row As DataRow In l_FieldsTable.Rows
                        l_ListOfFields.Add(GetFieldConfig(l_Row))
                    Next
                End If

                Return l_ListOfFields
            End If
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_PolicyDAL.GetFieldsConfiguration: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

    ''' <summary>
    ''' Función para crear la configuración de campos del documento de acuerdos normativos
    ''' </summary>
    Public Function Insert(ByVal PolicyFieldConfigInfo As CLS_PolicyFieldConfigInfo) As Integer
        ' Num_doc is not sent, so the record number is left to InsertinBook, whose return value is
        ' passed straight back.
        Dim p_FieldValues As New List(Of CLS_FieldValues)

        With PolicyFieldConfigInfo
            p_FieldValues.Add(
                            New CLS_FieldValues("IdCaptura", .ConfigurationId, FieldType.Numero))
            p_FieldValues.Add(
                            New CLS_FieldValues("NombreCampo", .FieldName, FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("TipoCampo", .FieldType, FieldType.Texto))
            ' Flags are sent as 1 or 0 under the text type so that GetFieldConfig can read them
            ' back by comparing with the string 1.
            p_FieldValues.Add(
                            New CLS_FieldValues("IsCargo", IIf(.IsCharge, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("IsAbono", IIf(.IsCredit, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("IsGrupo", IIf(.IsGroup, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("IsIdCaptura", IIf(.IsIdCaptura, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("Seccion", .SectionType, FieldType.Texto))
        End With

        Return Functions.InsertinBook(BookName, p_FieldValues, Nothing)
    End Function

    ''' <summary>
    ''' Función para actualizar la configuración del campo de la política.
    ''' </summary>
    Public Function Update(ByVal PolicyFieldConfigInfo As CLS_PolicyFieldConfigInfo) As Long
        Dim p_FieldValues As New List(Of CLS_FieldValues)

        With PolicyFieldConfigInfo
            p_FieldValues.Add(
                            New CLS_FieldValues("IdCaptura", .ConfigurationId, FieldType.Numero))
            p_FieldValues.Add(
                            New CLS_FieldValues("NombreCampo", .FieldName, FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("TipoCampo", .FieldType, FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("IsCargo", IIf(.IsCharge, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("IsAbono", IIf(.IsCredit, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("IsGrupo", IIf(.IsGroup, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("IsIdCaptura", IIf(.IsIdCaptura, 1, 0), FieldType.Texto))
            p_FieldValues.Add(
                            New CLS_FieldValues("Seccion", .SectionType, FieldType.Texto))
            ' Unlike Insert, Num_doc is sent, with the sign it has in Id.
            p_FieldValues.Add(
                            New CLS_FieldValues("Num_doc", .Id, FieldType.Numero))
            ' The record is addressed by the absolute value of Id, so a row negated by
            ' ClearFields, with Id -7, is still found as record 7.
            Return Functions.UpdateinBook(BookName, p_FieldValues, Nothing, Math.Abs(.Id))
        End With
    End Function

    Public Function ClearFields(ByVal ConfigurationId As Integer) As Boolean
        Try
            Dim p_HeaderTable As String = Functions.GetHeaderTableName(BookName)

            ' Clearing negates num_doc instead of deleting the rows, which hides them from
            ' GetFieldsConfiguration. Only positive rows are touched, so repeated calls do not
            ' flip a row back: 3 becomes -3 once and stays -3.
            Dim p_Query As String = String.Format("update {0} set num_doc = num_doc * (-1) where {1} = {2} AND num_doc>0;", p_HeaderTable, "IdCaptura", ConfigurationId)
            PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(p_Query, ConnectionString)

            ' Returns True whenever the statement runs without error, even when no row matched; a
            ' failure throws instead of returning False.
            Return True
        Catch ex As Exception
            Dim Message As String = String.Format("CLS_PolicyFieldConfigDAL.ClearFields: {0}", ex.Message)
            Console.WriteLine(Message)
            Throw New Exception(Message)
        End Try
    End Function

End Class
End Namespace
