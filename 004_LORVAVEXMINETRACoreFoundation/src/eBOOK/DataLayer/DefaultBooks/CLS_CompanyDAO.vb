' Reads and writes a company-information record kept in a "book" whose header table name is looked
' up at runtime from BookName. GetEntityObject() queries the first row with num_doc above zero and
' passes it to the private row mapper, which turns each trimmed column into a CLS_CompanyInfo
' property. Insert and Update build the same ordered list of text field/value pairs and hand it to
' the shared book functions; Update also passes the record's Id. GetDocumentNumber uses the same
' filter, so it returns the num_doc of the row GetEntityObject loads. Each method writes failures
' to the console before rethrowing.
Option Explicit On
Imports System.Data

Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common

Namespace eBOOK.DataLayer.DefaultBooks
Public Class CLS_CompanyDAO
    ''' <summary>
    ''' Key for this book in every call here: it resolves the header table for the queries and names
    ''' the book for InsertinBook and UpdateinBook.
    ''' </summary>
    Public Const BookName As String = "eFact_CompanyInfo"

    ''' <summary>
    ''' Maps one row to a CLS_CompanyInfo and returns Nothing when Row is Nothing. Every column is
    ''' read by name, so a renamed or missing column throws. A DBNull text column becomes an empty
    ''' string, because DBNull.ToString() gives "", and the Trim calls remove padding such as that
    ''' of fixed-width char columns.
    ''' </summary>
    Private Function GetEntityObject(ByVal Row As DataRow) As CLS_CompanyInfo
        Try
            Dim oResult As CLS_CompanyInfo = Nothing
            If Row IsNot Nothing Then
                oResult = New CLS_CompanyInfo With {
                    .Calle = Row("Calle").ToString().Trim(),
                    .CodigoPostal = Row("CodigoPostal").ToString().Trim(),
                    .Colonia = Row("Colonia").ToString().Trim(),
                    .Correo = Row("Correo").ToString().Trim(),
                    .Estado = Row("Estado").ToString().Trim(),
                    .Fax = Row("Fax").ToString().Trim
                }
                ' NUM_DOC is checked for DBNull first because CType(DBNull.Value, Integer) throws.
                ' When it is null, Id is left unset.
                If Not IsDBNull(Row("NUM_DOC")) Then oResult.Id = CType(Row("NUM_DOC"), Integer)
                oResult.Localidad = Row("Localidad").ToString().Trim()
                oResult.Municipio = Row("Municipio").ToString().Trim()
                oResult.NoExterior = Row("NoExterior").ToString().Trim()
                oResult.NoInterior = Row("NoInterior").ToString().Trim()
                oResult.NombreComercial = Row("NombreComercial").ToString().Trim()
                oResult.Pais = Row("Pais").ToString().Trim()
                oResult.RazonSocial = Row("RazonSocial").ToString().Trim()
                oResult.Referencia = Row("Referencia").ToString().Trim()
                oResult.RFC = Row("RFC").ToString().Trim()
                ' The "Telefono" column maps to Telefono1. Insert and Update write the same pair,
                ' so the round trip stays consistent.
                oResult.Telefono1 = Row("Telefono").ToString().Trim()
                oResult.Telefono2 = Row("Telefono2").ToString().Trim()
                oResult.Web = Row("Web").ToString().Trim()
            End If
            Return oResult
        Catch ex As Exception
            ' The caller gets a plain Exception carrying this prefix. When it is called from the
            ' public overload, the prefix appears twice, as in "CLS_CompanyDAO.GetEntityObject:
            ' CLS_CompanyDAO.GetEntityObject: ...".
            Dim msg As String = String.Format("CLS_CompanyDAO.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing, without throwing, when no header table is found for the book or when no row
    ''' has num_doc above zero.
    ''' </summary>
    Public Function GetEntityObject() As CLS_CompanyInfo
        Try
            Dim oResult As CLS_CompanyInfo = Nothing
            Dim sTableName As String = Functions.GetHeaderTableName(CLS_CompanyDAO.BookName)
            If Not String.IsNullOrEmpty(sTableName) Then
                ' Only the first qualifying row is read. Rows with num_doc of zero or less are
                ' never considered, so they never appear as the company record.
                Dim sql As String = String.Format("select top 1 * from {0} where num_doc > 0;", sTableName)
                Dim table As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)

                ' Both checks are needed: a missing table result and an empty one both leave
                ' oResult as Nothing.
                If table IsNot Nothing AndAlso table.Rows.Count > 0 Then
                    oResult = GetEntityObject(table.Rows(0))
                End If
            End If
            Return oResult
        Catch ex As Exception
            Dim msg As String = "CLS_CompanyDAO.GetEntityObject: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns whatever InsertinBook returns. Id is not part of the field list, so the stored
    ''' document number is set by the book layer, not by the caller. A Nothing argument throws
    ''' inside the Try and is rewrapped, giving "CompanyInfo.Insert: No recibí los parámetros...".
    ''' </summary>
    Public Function Insert(ByVal CompanyInfo As CLS_CompanyInfo) As Integer
        Try
            If CompanyInfo IsNot Nothing Then
                ' Field names must match the column names that the row mapper reads. Every field
                ' here is sent as Texto.
                Dim lstFieldValues As New List(Of CLS_FieldValues)
                With CompanyInfo
                    lstFieldValues.Add(New CLS_FieldValues("Calle", .Calle, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Colonia", .Colonia, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Fax", .Fax, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Localidad", .Localidad, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Municipio", .Municipio, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("NoExterior", .NoExterior, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("NoInterior", .NoInterior, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("NombreComercial", .NombreComercial, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("RazonSocial", .RazonSocial, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Referencia", .Referencia, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("RFC", .RFC, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Telefono", .Telefono1, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Telefono2", .Telefono2, FieldType.Texto))
                    ' CodigoPostal is sent as Texto, like the other fields, and is read back
                    ' as trimmed text. Update's list must stay identical to this one.
                    lstFieldValues.Add(New CLS_FieldValues("CodigoPostal", .CodigoPostal, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Estado", .Estado, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Correo", .Correo, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Pais", .Pais, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Web", .Web, FieldType.Texto))
                End With
                Return Functions.InsertinBook(CLS_CompanyDAO.BookName, lstFieldValues, Nothing)
            Else
                Throw New Exception("No recibí los parámetros para ejecutar esta función.")
            End If
        Catch ex As Exception
            Dim msg As String = "CompanyInfo.Insert: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Updates the record identified by CompanyInfo.Id. That value is filled from NUM_DOC when the
    ''' object comes from GetEntityObject, so an object built by hand needs its Id set, for example
    ''' from GetDocumentNumber.
    ''' </summary>
    Public Function Update(ByVal CompanyInfo As CLS_CompanyInfo) As Integer
        Try
            If CompanyInfo IsNot Nothing Then
                Dim lstFieldValues As New List(Of CLS_FieldValues)
                With CompanyInfo
                    lstFieldValues.Add(New CLS_FieldValues("Calle", .Calle, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Colonia", .Colonia, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Fax", .Fax, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Localidad", .Localidad, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Municipio", .Municipio, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("NoExterior", .NoExterior, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("NoInterior", .NoInterior, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("NombreComercial", .NombreComercial, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("RazonSocial", .RazonSocial, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Referencia", .Referencia, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("RFC", .RFC, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Telefono", .Telefono1, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Telefono2", .Telefono2, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("CodigoPostal", .CodigoPostal, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Estado", .Estado, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Correo", .Correo, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Pais", .Pais, FieldType.Texto))
                    lstFieldValues.Add(New CLS_FieldValues("Web", .Web, FieldType.Texto))
                    ' Returning from inside the With block passes UpdateinBook's result straight
                    ' to the caller. Any exception it raises is prefixed with "CompanyInfo.Update:
                    ' ".
                    Return Functions.UpdateinBook(CLS_CompanyDAO.BookName, lstFieldValues, Nothing, .Id)
                End With
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch ex As Exception
            Dim msg As String = "CompanyInfo.Update: " & ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same num_doc &gt; 0 filter as GetEntityObject. Unlike that method, it throws when
    ''' the book has no header table instead of returning an empty result.
    ''' </summary>
    Public Function GetDocumentNumber() As Integer
        Try
            Dim sTableName As String = Functions.GetHeaderTableName(CLS_CompanyDAO.BookName)
            If Not String.IsNullOrEmpty(sTableName) Then
                Dim sql As String = String.Format("select top 1 num_doc from {0} where num_doc > 0;", sTableName)
                Return CInt(PROCNASA.DataAccess.SqlHelper.ExecuteScalar(sql, PROCNASA.GLOBAL.CONFIG.SystemConnectionString))
            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", CLS_CompanyDAO.BookName))
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CompanyInformation.GetDocumentNumber: " & ex.Message)
            ' Rethrows the caught exception object itself, so callers see the original message
            ' without the prefix the other methods add.
            Throw ex
        End Try
    End Function
End Class
End Namespace
