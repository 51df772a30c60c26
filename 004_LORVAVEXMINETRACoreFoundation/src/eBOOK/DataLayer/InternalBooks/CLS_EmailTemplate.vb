' Reads and writes email template records stored in the book named by BookName. Each read asks
' CLS_MAESTRA for the book's header table name, builds a SQL select over that table and runs it
' through SqlHelper.ExecuteDatatable. Each matching row is turned into a CLS_EmailTemplateInfo by
' the protected row mapper. Inserts and updates build no SQL here: they pack the template's
' columns into a list of CLS_FieldValues and pass it to Functions.InsertinBook or
' Functions.UpdateinBook. ConnectionString is the only state the methods share, and every method
' except GetSimpleHelpTable writes failures to the console before rethrowing.
Option Explicit On

Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.DataLayer.InternalBooks

Public Class CLS_EmailTemplate
    ''' <summary>
    ''' Nombre del libro de Plantillas de Correo Electrónico.
    ''' </summary>
    Public Const BookName As String = "EmailTemplate_Sist"

#Region "Propiedades"
    ''' <summary>
    ''' Stays Nothing unless the constructor or a caller assigns it.
    ''' </summary>
    Private m_ConnectionString As String
    Public Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConnectionString = Value
        End Set
    End Property
#End Region

    Public Sub New()
        ' The system connection string is copied only when the global config exists and its string
        ' is non-empty. Otherwise ConnectionString stays Nothing until a caller sets it.
        If [GLOBAL].CONFIG IsNot Nothing AndAlso (Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString)) Then _
            ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
    End Sub

#Region "Métodos públicos"

    ''' <summary>
    ''' Devuelve los datos de una plantilla de email, con base en su Id.
    ''' </summary>
    ''' <param name="Id">Identificador numérico de la plantilla que desea recuperar.</param>
    ''' <returns>Los datos de la plantilla; de lo contrario, un valor nulo (nothing) y un mensaje de error.</returns>
    Public Function GetEmailTemplate(Id As Integer) As CLS_EmailTemplateInfo
        ' Stays Nothing when no row matches, so an unknown Id returns Nothing rather than
        ' throwing.
        Dim Config As CLS_EmailTemplateInfo = Nothing
        Try
            Dim M As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            ' The header table name is resolved again on every call and never cached on the
            ' instance.
            Dim HeaderTable As String = M.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderTable) Then
                ' Id is an Integer, so it can only add digits to the SQL. Because of the num_doc >
                ' 0 clause, an Id of zero or below always returns Nothing. For example, Id 5 on a
                ' header table T gives "select * from T where num_doc = 5 and num_doc > 0;".
                Dim SqlQ As String = String.Format("select * from {0} where num_doc = {1} and num_doc > 0;", HeaderTable, Id)
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(SqlQ, ConnectionString)
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    ' Only the first row is mapped, and any further matching rows are ignored.
                    Config = GetEmailTemplate(DT.Rows(0))
                End If

            Else
                ' This throw is caught by the Catch below, so the caller receives it again with
                ' the "GetData" prefix added.
                Throw New Exception("CLS_EMAILTEMPLATE.GetConfig: No encontre la tabla de encabezado.")
            End If
        Catch ex As Exception
            ' A new Exception is built from the message text alone, so the caller gets the
            ' prefixed message and not the original exception object.
            Dim mensaje As String = String.Format("CLS_EMAILTEMPLATE.GetData: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
        Return Config
    End Function

    ''' <summary>
    ''' Devuelve los datos de una plantilla de email, con base en su nombre.
    ''' </summary>
    ''' <param name="Name">Nombre de la plantilla que desea recuperar.</param>
    ''' <returns>Los datos de la plantilla; de lo contrario, un valor nulo (nothing) y un mensaje de error.</returns>
    Public Function GetEmailTemplate(Name As String) As CLS_EmailTemplateInfo
        Dim Config As CLS_EmailTemplateInfo = Nothing
        Try
            Dim M As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderTable As String = M.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderTable) Then
                ' The name passes through EscapeSql, so a name such as it's becomes 'it''s' inside
                ' the literal. A Nothing name is written as empty text, which makes the filter
                ' name = ''.
                Dim SqlQ As String = String.Format("select * from {0} where name = '{1}' and num_doc  > 0;", HeaderTable, EscapeSql(Name))
                Dim DT As DataTable = SqlHelper.ExecuteDatatable(SqlQ, ConnectionString)
                If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                    ' The same first-row rule as the Id lookup applies here.
                    Config = GetEmailTemplate(DT.Rows(0))
                End If
            Else
                Throw New Exception("CLS_EMAILTEMPLATE.GetConfig: No encontre la tabla de encabezado.")
            End If
        Catch ex As Exception
            Dim mensaje As String = String.Format("CLS_EMAILTEMPLATE.GetData: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
        Return Config
    End Function
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Shared by both single-record lookups and by FindBy. Being Overridable lets a subclass change
    ''' how every read maps a row. A text column holding DBNull maps to an empty string, because
    ''' DBNull.ToString gives empty text; Id and IdSec are only assigned when their columns are not
    ''' DBNull.
    ''' </summary>
    Protected Overridable Function GetEmailTemplate(ByVal Row As DataRow) As CLS_EmailTemplateInfo
        Try
            If Row IsNot Nothing Then
                Dim R As New CLS_EmailTemplateInfo
                With R
                    If Not IsDBNull(Row("num_doc")) Then .Id = Row("num_doc")
                    .Name = Row("name").ToString.Trim
                    .EmailSender = Row("emailsender").ToString.Trim
                    .DisplayName = Row("displayname").ToString.Trim
                    .Subject = Row("subject").ToString.Trim
                    .Body = Row("body").ToString.Trim
                    .ProgramSec = Row("ProgramSec").ToString.Trim
                    If Not IsDBNull(Row("IdSec")) Then .IdSec = Row("IdSec")
                    ' The flag is only ever set True here, and only when the column holds exactly
                    ' 1. Any other value leaves the property at the default set by
                    ' CLS_EmailTemplateInfo's constructor.
                    If Not IsDBNull(Row("SendViaWebService")) AndAlso
                       Row("SendViaWebService") = 1 Then .SendViaMinetraWebService = True
                End With
                Return R
            Else
                ' A Nothing row is rejected and then rewrapped by the Catch below, which adds its
                ' own prefix to the message.
                Throw New Exception("No recibí los parámetros correctamente.")
            End If
        Catch ex As Exception
            Dim mensaje As String = "CLS_DashBoard_ColumnConfiguration.Convert2DataObject: " & ex.Message
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Doubling each single quote keeps the value inside a quoted SQL literal, so a ' becomes ''. A
    ''' Nothing value returns Nothing, which String.Format then writes as empty text.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal Value As String) As String
        If Value Is Nothing Then Return Nothing
        Return Value.Replace("'", "''")
    End Function
#End Region

#Region "Insert and Update"
    ''' <summary>
    ''' Inserta los datos de una plantilla de correo electrónico en el libro "EmailTemplate_Sist".
    ''' </summary>
    ''' <param name="EmailTemplateInfo">Plantilla de correo electrónico que desea insertar.</param>
    ''' <returns>El Id de la plantilla de correo electrónico que se inserte.</returns>
    Public Function Insert(ByVal EmailTemplateInfo As CLS_EmailTemplateInfo) As Integer
        Try
            If EmailTemplateInfo IsNot Nothing Then
                ' The column names must match the header table's columns, since they are the same
                ' names the row mapper reads back.
                Dim Mfields As New List(Of CLS_FieldValues)
                With EmailTemplateInfo
                    Mfields.Add(New CLS_FieldValues("name", .Name, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("emailsender", .EmailSender, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("displayname", .DisplayName, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("subject", .Subject, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("body", .Body, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("ProgramSec", .ProgramSec, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("IdSec", .IdSec, ModEnums.FieldType.Numero))
                    ' The flag is stored as 1 or 0, which matches the row mapper's = 1 check, so
                    ' True and False both survive a round trip.
                    Mfields.Add(New CLS_FieldValues("SendViaWebservice", IIf(.SendViaMinetraWebService, 1, 0), ModEnums.FieldType.Numero))
                End With
                ' The result is whatever InsertinBook returns, which the summary describes as the
                ' new template's Id.
                Return Functions.InsertinBook(BookName, Mfields, Nothing, ConnectionString)
            Else
                Throw New Exception("No recibí la plantilla de email que desea insertar.")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_EMAILTEMPLATE.Insert: " & ex.Message)
            ' The exception is logged and then rethrown unchanged, without the wrapping the
            ' lookups use.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Actualiza la información de una plantilla de correo electrónico específica.
    ''' </summary>
    ''' <param name="EmailTemplateInfo">Plantilla de correo electrónico que desea actualizar.</param>
    ''' <returns>El Id de la plantilla de correo electrónico que se actualice.</returns>
    Public Function Update(ByVal EmailTemplateInfo As CLS_EmailTemplateInfo) As Integer
        Try
            If EmailTemplateInfo IsNot Nothing Then
                Dim Mfields As New List(Of CLS_FieldValues)
                With EmailTemplateInfo
                    ' num_doc is sent as a field and Id is also passed separately to UpdateinBook
                    ' as the record to update, so Id must identify an existing template.
                    Mfields.Add(New CLS_FieldValues("num_doc", .Id, ModEnums.FieldType.Numero))
                    Mfields.Add(New CLS_FieldValues("name", .Name, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("emailsender", .EmailSender, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("displayname", .DisplayName, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("subject", .Subject, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("body", .Body, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("ProgramSec", .ProgramSec, ModEnums.FieldType.Texto))
                    Mfields.Add(New CLS_FieldValues("IdSec", .IdSec, ModEnums.FieldType.Numero))
                    Mfields.Add(New CLS_FieldValues("SendViaWebservice", IIf(.SendViaMinetraWebService, 1, 0), ModEnums.FieldType.Numero))
                End With
                Return Functions.UpdateinBook(BookName, Mfields, Nothing, EmailTemplateInfo.Id, ConnectionString)
            Else
                Throw New Exception("No especificó la plantilla que desea actualizar.")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_EMAILTEMPLATE.Update: " & ex.Message)
            Throw ex
        End Try
    End Function
#End Region

#Region "Métodos de consulta"
    ''' <summary>
    ''' Busca plantillas de correos electrónicos en el libro "EmailTemplate_Sist", con base en la información suministrada en el parámetro.
    ''' </summary>
    ''' <returns>Lista de objetos de la plantilla de correo electrónico si la encuentra; de lo contrario, devuelve un valor nulo (nothing).</returns>
    Public Function FindBy(ByVal EmailTemplate As CLS_EmailTemplateInfo) As List(Of CLS_EmailTemplateInfo)
        Try
            Dim M As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderTable As String = M.GetHeaderTableName(BookName)
            ' Only properties that differ from a freshly constructed CLS_EmailTemplateInfo become
            ' filters. A default template therefore matches every row with num_doc > 0. For
            ' example, setting only Name to Welcome gives "select * from T where (num_doc > 0 and
            ' name = 'Welcome');".
            If EmailTemplate IsNot Nothing Then
                If Not String.IsNullOrEmpty(HeaderTable) Then
                    Dim DF As New CLS_EmailTemplateInfo()
                    Dim CriteriosBúsqueda As String = "num_doc > 0"
                    With EmailTemplate
                        ' String.Compare ignores case here, so a value that differs from the
                        ' default only in letter case adds no filter.
                        If String.Compare(.Body, DF.Body, True) <> 0 Then CriteriosBúsqueda &= String.Format(" and body = '{0}'", EscapeSql(.Body))
                        If String.Compare(.DisplayName, DF.DisplayName, True) <> 0 Then CriteriosBúsqueda &= String.Format(" and displayname = '{0}'", EscapeSql(.DisplayName))
                        If String.Compare(.EmailSender, DF.EmailSender, True) <> 0 Then CriteriosBúsqueda &= String.Format(" and emailsender = '{0}'", EscapeSql(.EmailSender))
                        ' Id is numeric and appended unquoted, unlike the text filters.
                        If .Id <> DF.Id Then CriteriosBúsqueda &= " and num_doc = " & .Id
                        If .Name.Trim.ToUpper <> DF.Name.Trim.ToUpper Then CriteriosBúsqueda &= String.Format(" and name = '{0}'", EscapeSql(.Name))
                        If String.Compare(.ProgramSec, DF.ProgramSec, True) <> 0 Then CriteriosBúsqueda &= String.Format(" and ProgramSec = '{0}'", EscapeSql(.ProgramSec))
                        If .IdSec <> DF.IdSec Then CriteriosBúsqueda &= String.Format(" and IdSec = '{0}'", .IdSec)
                        If .Subject.Trim.ToUpper <> DF.Subject.Trim.ToUpper Then CriteriosBúsqueda &= String.Format(" and subject = '{0}'", EscapeSql(.Subject))
                    End With
                    ' The accumulated conditions are wrapped in parentheses and the statement is
                    ' ended with a semicolon.
                    CriteriosBúsqueda = String.Format(" where ({0});", CriteriosBúsqueda)
                    Dim SQLQ As String = String.Format("select * from {0}{1}", HeaderTable, CriteriosBúsqueda)
                    Dim DT As DataTable = SqlHelper.ExecuteDatatable(SQLQ, ConnectionString)
                    If DT IsNot Nothing AndAlso DT.Rows.Count > 0 Then
                        Dim ListaEmailTemplate As New List(Of CLS_EmailTemplateInfo)
                        For Each Row As DataRow In DT.Rows
                            ' Rows whose num_doc is DBNull are skipped before mapping.
                            If Not IsDBNull(Row("num_doc")) Then ListaEmailTemplate.Add(GetEmailTemplate(Row))
                        Next
                        ' A list is returned only when at least one row matched. Otherwise
                        ' execution reaches the final Return Nothing rather than returning an
                        ' empty list.
                        Return ListaEmailTemplate
                    End If
                Else
                    Throw New Exception("CLS_EMAILTEMPLATE.FindBy: No pude encontrar la tabla de encabezado.")
                End If
            Else
                Throw New Exception("CLS_EMAILTEMPLATE.FindBy: No recibí los parámetros completos")
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_EMAILTEMPLATE.FindBy: " & ex.Message)
            Throw ex
        End Try
        ' Reached when the query returns no rows or a Nothing table.
        Return Nothing
    End Function

    ''' <summary>
    ''' Devuelve la tabla simple de ayuda con el listado de las plantillas de correos electrónicos.
    ''' </summary>
    ''' <returns>La tabla simple de ayuda del libro "EmailTemplate_Sist"; de lo contrario, devuelve un valor nulo (nothing) y un mensaje de error.</returns>
    Public Function GetSimpleHelpTable() As DataTable
        Dim DT As DataTable = Nothing
        Try
            Dim M As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim HeaderTable As String = M.GetHeaderTableName(BookName)
            If Not String.IsNullOrEmpty(HeaderTable) Then
                ' Only the num_doc and name columns are selected, giving a light list of
                ' templates.
                Dim Sql As String = String.Format("select num_doc, name from {0} where num_doc > 0;", HeaderTable)
                ' DT is only filled when the header table is found. Unlike the other lookups, an
                ' empty table name returns Nothing here instead of throwing.
                DT = SqlHelper.ExecuteDatatable(Sql, ConnectionString)
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_EMAILTEMPLATE.GetSimpleHelpTable: " & ex.Message)
            Throw ex
        End Try
        Return DT
    End Function
#End Region

End Class
End Namespace
