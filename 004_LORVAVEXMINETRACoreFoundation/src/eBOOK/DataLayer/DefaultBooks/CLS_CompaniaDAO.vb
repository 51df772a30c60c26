' Reads and writes one company-information record kept in a book table whose real name is looked
' up at run time by passing the prefix constant to CLS_MAESTRA.GetHeaderTableName. GetCompaniaInfo
' builds on GetCompaniaInfoAsTable and maps the first row with num_doc above zero into a
' CLS_CompaniaInfo. GetDocumentNumber returns that row's num_doc, or zero when there is none.
' Insert and Update send the same thirteen text columns to Functions.InsertinBook and
' Functions.UpdateinBook, and Update picks the row by the Id that GetCompaniaInfo filled from
' num_doc.
Imports LORVAVEX.EVRERA.DataAccess
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Namespace eBook.DataLayer.DefaultBooks
    Public Class CLS_CompaniaDAO
        Inherits CLS_BaseDataObject
        ''' <summary>
        ''' This is a book prefix, not a table name: the read methods turn it into the header table
        ''' name, and the schema, insert and update helpers receive it unchanged.
        ''' </summary>
        Public Const m_BookNamePrefix As String = "eFact_CompanyInfo"
        ''' <summary>
        ''' Returns Nothing when the table is missing or has no rows, and maps only row 0 even when
        ''' several rows qualify.
        ''' </summary>
        Public Function GetCompaniaInfo() As CLS_CompaniaInfo
            Try

                Dim dt As DataTable = GetCompaniaInfoAsTable()
                Dim row As DataRow
                Dim result As CLS_CompaniaInfo = Nothing
                If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                    row = dt.Rows(0)
                    result = New CLS_CompaniaInfo
                    ' num_doc is assigned as is, and this Id is the key Update later uses to find
                    ' the row.
                    result.Id = row("num_doc")
                    ' ToString turns a DBNull column into an empty string, so a null rfc reads
                    ' back as "" rather than failing.
                    result.Rfc = row("rfc").ToString
                    result.RazonSocial = row("razonSocial").ToString
                    ' The address fields are written into the existing DomicilioFical object, so
                    ' it must already exist once New CLS_CompaniaInfo returns.
                    result.DomicilioFical.Calle = row("calle").ToString
                    result.DomicilioFical.noExterior = row("noExterior").ToString
                    result.DomicilioFical.noInterior = row("noInterior").ToString
                    result.DomicilioFical.Colonia = row("colonia").ToString
                    result.DomicilioFical.Localidad = row("localidad").ToString
                    result.DomicilioFical.Municipio = row("municipio").ToString
                    result.DomicilioFical.Estado = row("estado").ToString
                    result.DomicilioFical.Pais = row("pais").ToString
                    result.DomicilioFical.CodigoPostal = row("codigoPostal").ToString
                    result.DomicilioFical.Referencia = row("referencia").ToString

                    result.Telefono = row("telefono").ToString
                End If
                Return result
            Catch ex As Exception
                ' The new exception keeps the original message, prefixed with the class and method
                ' name, but not the original exception object.
                Throw New Exception(String.Format("CLS_CompaniaDAO.GetCompaniaInfo: {0}", ex.Message))
            End Try
        End Function

        Public Function GetCompaniaInfoAsTable() As DataTable
            Try
                Dim sSQL As String
                Dim oDT As DataTable
                Dim bName As String
                Dim objMaester As New eBOOK.DataLayer.CLS_MAESTRA With {
                    .ConnectionString = Me.ConnectionString
                }
                ' Each call builds its own CLS_MAESTRA with this DAO's connection string to
                ' resolve the table name.
                bName = objMaester.GetHeaderTableName(m_BookNamePrefix)
                ' The resolved name is placed directly in the SQL text. The num_doc>0 filter
                ' leaves out rows with a zero or negative document number.
                sSQL = String.Format("select * from {0} where (num_doc>0);", bName)
                oDT = SqlHelper.ExecuteDatatable(sSQL, Me.ConnectionString)
                Return oDT
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        Public Function GetCompaniaTableSchema() As DataTable
            ' The schema comes from the prefix, without resolving the header table name first.
            Return Functions.getTableSchema(m_BookNamePrefix)
        End Function


        ''' <summary>
        ''' Returns zero when no record exists yet, so callers can tell whether to use Insert or
        ''' Update.
        ''' </summary>
        Public Function GetDocumentNumber() As Integer
            Dim result As Integer
            Dim objMaester As New eBOOK.DataLayer.CLS_MAESTRA With {
                .ConnectionString = Me.ConnectionString
            }
            Dim HeaderTableName As String = objMaester.GetHeaderTableName(m_BookNamePrefix)
            Dim sql As String
            ' Only the first matching num_doc is read, which matches the single row
            ' GetCompaniaInfo maps.
            sql = String.Format("select top 1 num_doc from {0} where num_Doc > 0;", HeaderTableName)
            Dim FieldValue As Object
            FieldValue = SqlHelper.ExecuteScalar(sql, Me.ConnectionString)
            ' A stored num_doc of 7 passes all three checks and is returned. A missing,
            ' non-numeric or zero value leaves result at its default of 0.
            If FieldValue IsNot Nothing AndAlso IsNumeric(FieldValue) AndAlso CInt(FieldValue) > 0 Then
                result = FieldValue
            Else
                'aun no se ha creado un registro
            End If
            Return result
        End Function

        ''' <summary>
        ''' Returns whatever Functions.InsertinBook returns for the new row. No Id is sent, so that
        ''' helper decides the num_doc.
        ''' </summary>
        Public Function Insert(CompaniaInfo As CLS_CompaniaInfo) As Integer
            Try
                Dim Result As Integer
                Dim FieldValues As New List(Of CLS_FieldValues)
                With CompaniaInfo
                    ' These column names and their order must stay in step with the Update list
                    ' and with the names GetCompaniaInfo reads back.
                    FieldValues.Add(New CLS_FieldValues("rfc", .Rfc, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("razonSocial", .RazonSocial, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("calle", .DomicilioFical.Calle, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("NoExterior", .DomicilioFical.noExterior, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("NoInterior", .DomicilioFical.noInterior, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("colonia", .DomicilioFical.Colonia, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("localidad", .DomicilioFical.Localidad, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("municipio", .DomicilioFical.Municipio, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("estado", .DomicilioFical.Estado, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("pais", .DomicilioFical.Pais, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("codigoPostal", .DomicilioFical.CodigoPostal, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("referencia", .DomicilioFical.Referencia, ModEnums.FieldType.Texto))

                    FieldValues.Add(New CLS_FieldValues("telefono", .Telefono, ModEnums.FieldType.Texto))
                End With

                Result = Functions.InsertinBook(m_BookNamePrefix, FieldValues, Nothing)
                Return Result
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Writes the same thirteen columns as Insert, so a field added to one list also belongs in
        ''' the other and in GetCompaniaInfo.
        ''' </summary>
        Public Function Update(CompaniaInfo As CLS_CompaniaInfo) As Integer
            Try
                Dim Result As Integer
                Dim FieldValues As New List(Of CLS_FieldValues)
                With CompaniaInfo
                    FieldValues.Add(New CLS_FieldValues("rfc", .Rfc, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("razonSocial", .RazonSocial, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("calle", .DomicilioFical.Calle, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("NoExterior", .DomicilioFical.noExterior, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("NoInterior", .DomicilioFical.noInterior, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("colonia", .DomicilioFical.Colonia, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("localidad", .DomicilioFical.Localidad, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("municipio", .DomicilioFical.Municipio, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("estado", .DomicilioFical.Estado, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("pais", .DomicilioFical.Pais, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("codigoPostal", .DomicilioFical.CodigoPostal, ModEnums.FieldType.Texto))
                    FieldValues.Add(New CLS_FieldValues("referencia", .DomicilioFical.Referencia, ModEnums.FieldType.Texto))

                    FieldValues.Add(New CLS_FieldValues("telefono", .Telefono, ModEnums.FieldType.Texto))


                End With

                ' CompaniaInfo.Id selects the row to change. It should come from GetCompaniaInfo
                ' or GetDocumentNumber, so that it matches an existing num_doc above zero.
                Result = Functions.UpdateinBook(m_BookNamePrefix, FieldValues, Nothing, CompaniaInfo.Id)
                Return Result
            Catch ex As Exception
                Throw ex
            End Try
        End Function

    End Class
End Namespace
