' Reads and writes worker records of the eTrabajador book and builds several reports over them and
' related catalogue books, sending SQL text through SqlHelper or SQL.SQLDisconectedSchema. The
' query methods mostly resolve a book name to its header table with CLS_MAESTRA.GetHeaderTableName
' or Functions.GetHeaderTableName, build the statement with String.Format or a StringBuilder, and
' either return a DataTable or map rows to CLS_ClientInfo through GetClient. Insert and Update
' instead pass a list of CLS_FieldValues to Functions.InsertinBook and UpdateinBook. The only
' state is the connection string, which the constructor takes from the global configuration or the
' caller assigns before any call. Each data method catches its errors, writes a prefixed message
' to the console and throws a new Exception carrying that message.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Front.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.EVRERA
Imports SQL = LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL

Namespace eBOOK.DataLayer.DefaultBooks

    ''' <summary>
    ''' Instances hold nothing but a connection string, so one object can serve any number of calls
    ''' in sequence; each call builds and sends its own statements and keeps no results between
    ''' calls.
    ''' </summary>
    Public Class CLS_TrabajadorDAL

#Region " Members "

        ''' <summary>
        ''' Book key for worker records: GetTrabajador, FindBy, GetSimpleHelpTable and
        ''' GetStatisticReport resolve it to a header table, while Insert, Update,
        ''' UpdateTrabajadorTree and GetSimpleTreeReport hand it to Functions. GetClientsByClave,
        ''' GetSimpleSearchTable and GetTrabajadorTreeProduction query eClient instead.
        ''' </summary>
        Public Const BookName As String = "eTrabajador"

        ''' <summary>
        ''' Stays Nothing when the global configuration supplies no connection string; every method
        ''' reads the property at call time, so it must hold a value before the first query.
        ''' </summary>
        Private m_ConnectionString As String
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal value As String)
                m_ConnectionString = value
            End Set
        End Property

#End Region

#Region " Constructors "

        ''' <summary>
        ''' Both checks are needed: reading SystemConnectionString on a missing CONFIG would raise a
        ''' NullReferenceException, and an empty value is not copied. In either case
        ''' ConnectionString is left Nothing for the caller to assign.
        ''' </summary>
        Public Sub New()
            If Not [GLOBAL].CONFIG Is Nothing Then
                If Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                    ConnectionString = [GLOBAL].CONFIG.SystemConnectionString
                End If
            End If
        End Sub

#End Region

#Region " Shared Methods "

        ''' <summary>
        ''' Fetches one worker by num_doc and maps the first matching row with GetClient; further
        ''' matching rows are ignored. For Id = 42 the text sent is select * from &lt;header&gt;
        ''' where num_doc = 42. A missing row raises an exception that the Catch rewraps with the
        ''' Client.GetEntityObject prefix, while a missing header table only shows a message box and
        ''' returns Nothing, so callers must handle both outcomes.
        ''' </summary>
        Public Function GetTrabajador(ByVal Id As Long) As CLS_ClientInfo
            Dim Client As CLS_ClientInfo = Nothing

            Try
                ' The new CLS_MAESTRA is given this instance's connection string, so the header
                ' lookup uses the same connection string as the query that follows.
                Dim oMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim sHeader As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(sHeader) Then
                    ' The Long id is formatted straight into the text as a number, so it needs no
                    ' quoting.
                    Dim qry As String = String.Format("select * from {0} where num_doc = {1}", sHeader, Id)
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(qry, Me.ConnectionString)

                    ' A Nothing result and an empty table are treated alike and both lead to the
                    ' not-found exception.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        Client = GetClient(dt.Rows(0))
                    Else
                        Throw New Exception("No encontré el registro deseado")
                    End If
                Else
                    ' This branch does not throw, which makes GetTrabajador the one method here
                    ' that reports a missing header through the user interface and then returns
                    ' Nothing.
                    MessageBox.Show(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                ' The caught exception is replaced by a new one holding the prefixed message, so
                ' callers always receive a plain Exception whatever the original type was.
                Dim sMessage As String = String.Format("Client.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

            Return Client
        End Function

        ''' <summary>
        ''' Maps one header-table row to a CLS_ClientInfo. Text columns go through ToString.Trim,
        ''' which turns DBNull into an empty string; numeric and enum columns are assigned only when
        ''' not DBNull, otherwise the new object's defaults remain. The row must contain every
        ''' column named here, because indexing a DataRow by an absent name throws. GetTrabajador
        ''' and FindBy both depend on this mapping, so column changes belong here.
        ''' </summary>
        Public Function GetClient(ByVal Row As DataRow) As CLS_ClientInfo
            Dim oAuxInfo As CLS_ClientInfo = Nothing

            Try
                If Not Row Is Nothing Then
                    oAuxInfo = New CLS_ClientInfo
                    With oAuxInfo
                        .Calle = Row("Calle").ToString.Trim
                        .Clave = Row("Clave").ToString.Trim

                        ' CodigoPostal is cast rather than trimmed, so any padding stored in the
                        ' column is kept, unlike the other text columns.
                        If Not IsDBNull(Row("CodigoPostal")) Then .CodigoPostal = CType(Row("CodigoPostal"), String)

                        .Colonia = Row("Colonia").ToString.Trim
                        ' CType to Integer throws an OverflowException for a stored value outside
                        ' the Integer range; the Catch below rewraps it with the GetClient prefix.
                        If Not IsDBNull(Row("CoreBusinessId")) Then .CoreBusinessId = CType(Row("CoreBusinessId"), Integer)
                        .Email = Row("Email").ToString.Trim
                        .Estado = Row("Estado").ToString.Trim
                        If Not IsDBNull(Row("ExecutiveId")) Then .ExecutiveId = CType(Row("ExecutiveId"), Integer)
                        ' The ParentId column fills EmpresaPadre, the same column that Insert,
                        ' Update and UpdateTrabajadorTree write.
                        If Not IsDBNull(Row("ParentId")) Then .EmpresaPadre = CType(Row("ParentId"), Integer)
                        ' num_doc becomes Id as an Integer, although GetTrabajador takes the key
                        ' as a Long.
                        If Not IsDBNull(Row("num_doc")) Then .Id = CType(Row("num_doc"), Integer)
                        If Not IsDBNull(Row("IdEstado")) Then .IdEstado = CType(Row("IdEstado"), Integer)
                        ' Only a value equal to 1 sets IsActive to True; 0, DBNull or any other
                        ' value leaves whatever the new object started with. Insert and Update
                        ' write the flag back as 1 or 0.
                        If Not IsDBNull(Row("IsActive")) Then
                            If Row("IsActive") = 1 Then
                                .IsActive = True
                            End If
                        End If
                        .Localidad = Row("Localidad").ToString.Trim
                        If Not IsDBNull(Row("MarketSegmentId")) Then .MarketSegmentId = CType(Row("MarketSegmentId"), Integer)
                        .Municipio = Row("Municipio").ToString.Trim
                        .NoExterior = Row("NoExterior").ToString.Trim
                        .NoInterior = Row("NoInterior").ToString.Trim
                        .NombreComercial = Row("NombreComercial").ToString.Trim
                        .Pais = Row("Pais").ToString.Trim
                        .RazonSocial = Row("RazonSocial").ToString.Trim
                        .Referencia = Row("Referencia").ToString.Trim
                        .RFC = Row("RFC").ToString.Trim

                        ' The stored number is cast directly to the eRFCType enum; a number with
                        ' no matching member still converts without an error.
                        If Not IsDBNull(Row("RFCType")) Then .RFCType = CType(Row("RFCType"), CLS_ClientInfo.eRFCType)
                        If Not IsDBNull(Row("StatusId")) Then .StatusId = CType(Row("StatusId"), Integer)

                        .Web = Row("Web").ToString.Trim
                        .Observaciones = Row("Observaciones").ToString.Trim

                        ' DiasCredito is read here but is not among the fields that Insert and
                        ' Update send.
                        If Not IsDBNull(Row("DiasCredito")) Then .DiasCredito = CType(Row("DiasCredito"), Integer)

                    End With
                Else
                    ' A Nothing row throws, so on a normal return the result is always a filled
                    ' object.
                    Throw New Exception("No recibí el parámetro para inicializar el objeto Client")
                End If
            Catch ex As Exception
                ' When called from FindBy this prefix is nested inside FindBy's own, giving
                ' CLS_ClientDAL.FindBy: CLS_ClientDAL.GetClient: followed by the original message.
                Dim sMessage As String = String.Format("CLS_ClientDAL.GetClient: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

            Return oAuxInfo
        End Function

        ''' <summary>
        ''' Flattens the client into an ordered list of column name, value and field type entries
        ''' and lets Functions.InsertinBook write a row of the eTrabajador book, returning its
        ''' Integer result unchanged. Id is not in the list, so the new key is left to InsertinBook.
        ''' Column names must match the header table exactly, and each value is tagged Texto or
        ''' Numero.
        ''' </summary>
        Public Function Insert(ByVal Client As CLS_ClientInfo) As Integer
            Try
                If Not Client Is Nothing Then
                    With Client
                        Dim oFieldValues As New List(Of CLS_FieldValues)

                        With Client
                            oFieldValues.Add(New CLS_FieldValues("Calle", .Calle, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Clave", .Clave, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("CodigoPostal", .CodigoPostal, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Colonia", .Colonia, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("CoreBusinessId", .CoreBusinessId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Email", .Email, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Estado", .Estado, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("ExecutiveId", .ExecutiveId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("ParentId", .EmpresaPadre, ModEnums.FieldType.Numero))
                            ' IsActive is sent as 1 or 0, matching the = 1 test in GetClient and
                            ' in the help and tree queries; IIf evaluates both branches, which
                            ' does no harm here since both are constants.
                            oFieldValues.Add(New CLS_FieldValues("IsActive", CStr(IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Localidad", .Localidad, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("MarketSegmentId", .MarketSegmentId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Municipio", .Municipio, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("NoExterior", .NoExterior, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("NoInterior", .NoInterior, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("NombreComercial", .NombreComercial, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Pais", .Pais, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("RazonSocial", .RazonSocial, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Referencia", .Referencia, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("RFC", .RFC, ModEnums.FieldType.Texto))
                            ' The enum is stored through its Integer value, which GetClient casts
                            ' back to eRFCType.
                            oFieldValues.Add(New CLS_FieldValues("RFCType", CInt(.RFCType), ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("StatusId", .StatusId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Web", .Web, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Observaciones", .Observaciones, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("IdEstado", .IdEstado, ModEnums.FieldType.Numero))
                        End With

                        ' The third argument is passed as Nothing; whatever InsertinBook returns
                        ' becomes this method's result.
                        Return Functions.InsertinBook(BookName, oFieldValues, Nothing, Me.ConnectionString)
                    End With
                Else
                    ' A Nothing client is an error and surfaces with the Client.Insert prefix.
                    Throw New Exception("No recibí el parámetro de cliente.")
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("Client.Insert: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Sends the same columns as Insert plus num_doc, and passes Id separately to
        ''' Functions.UpdateinBook as the key of the row to change. Every listed column is
        ''' overwritten, so a client should be loaded through GetClient, edited and passed back
        ''' whole; properties left at their defaults are written as those defaults.
        ''' </summary>
        Public Function Update(ByVal Client As CLS_ClientInfo) As Integer
            Try
                If Not Client Is Nothing Then
                    With Client
                        Dim oFieldValues As New List(Of CLS_FieldValues)

                        With Client
                            ' num_doc is placed first in the field list and is also passed as the
                            ' key argument to UpdateinBook.
                            oFieldValues.Add(New CLS_FieldValues("num_doc", .Id, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Calle", .Calle, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Clave", .Clave, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("CodigoPostal", .CodigoPostal, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Colonia", .Colonia, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("CoreBusinessId", .CoreBusinessId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Email", .Email, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Estado", .Estado, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("ExecutiveId", .ExecutiveId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("ParentId", .EmpresaPadre, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("IsActive", CStr(IIf(.IsActive, 1, 0)), ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Localidad", .Localidad, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("MarketSegmentId", .MarketSegmentId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Municipio", .Municipio, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("NoExterior", .NoExterior, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("NoInterior", .NoInterior, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("NombreComercial", .NombreComercial, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Pais", .Pais, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("RazonSocial", .RazonSocial, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Referencia", .Referencia, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("RFC", .RFC, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("RFCType", CInt(.RFCType), ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("StatusId", .StatusId, ModEnums.FieldType.Numero))
                            oFieldValues.Add(New CLS_FieldValues("Web", .Web, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("Observaciones", .Observaciones, ModEnums.FieldType.Texto))
                            oFieldValues.Add(New CLS_FieldValues("IdEstado", .IdEstado, ModEnums.FieldType.Numero))
                        End With

                        ' The client's Id selects the target row; the Integer result of
                        ' UpdateinBook is returned unchanged.
                        Return Functions.UpdateinBook(BookName, oFieldValues, Nothing, .Id, Me.ConnectionString)
                    End With
                Else
                    Throw New Exception("No recibí el parámetro de cliente.")
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("Client.Update: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Query by example: each property of Client that differs from a freshly constructed
        ''' CLS_ClientInfo adds an equality condition, joined with and, and num_doc &gt; 0 always
        ''' closes the list. For Calle = "Centro" and Id = 7 the where part is Calle = 'Centro' and
        ''' num_doc = 7 and num_doc &gt; 0. Results are ordered by NombreComercial and mapped by
        ''' GetClient; when nothing matches the method returns Nothing rather than an empty list.
        ''' </summary>
        Public Function FindBy(ByVal Client As CLS_ClientInfo) As List(Of CLS_ClientInfo)
            Dim oAtuhors As List(Of CLS_ClientInfo) = Nothing

            Try
                If Not Client Is Nothing Then
                    Dim oMaestra As New CLS_MAESTRA With {.ConnectionString = Connectionstring}
                    Dim sHeader As String = oMaestra.GetHeaderTableName(BookName)

                    If Not String.IsNullOrEmpty(sHeader) Then
                        Dim sb As New StringBuilder
                        ' oEmpty supplies the default of every property; a property equal to its
                        ' default counts as not filtered, so a value equal to the default cannot
                        ' be searched for. Text properties on both objects must be non-Nothing,
                        ' since Trim is called on each.
                        Dim oEmpty As New CLS_ClientInfo

                        'AQUI SE TIENEN QUE DEFINIR LOS CRITERIOS DE BUSQUEDA.

                        With Client

                            'Street
                            If .Calle.Trim.ToUpper <> oEmpty.Calle.Trim.ToUpper Then
                                ' The separator is added only once the builder already holds a
                                ' condition, so the first condition has no leading and; every
                                ' block below repeats this pattern.
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                ' Text properties are compared after Trim and ToUpper to decide
                                ' whether to filter, but the clause uses the untrimmed value,
                                ' escaped with ModFunciones.sqlEscape and placed between single
                                ' quotes.
                                sb.AppendFormat("{0} = '{1}'", "Calle", ModFunciones.sqlEscape(.Calle))
                            End If

                            'Code
                            If .Clave.Trim.ToUpper <> oEmpty.Clave.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Clave", ModFunciones.sqlEscape(.Clave))
                            End If

                            'ZipCode
                            If .CodigoPostal <> oEmpty.CodigoPostal Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                ' CodigoPostal is escaped by doubling single quotes with Replace
                                ' rather than sqlEscape, and its comparison with the default uses
                                ' neither Trim nor ToUpper.
                                sb.AppendFormat("{0} = '{1}'", "CodigoPostal", Replace(.CodigoPostal, "'", "''"))
                            End If

                            'Town
                            If .Colonia.Trim.ToUpper <> oEmpty.Colonia.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Colonia", ModFunciones.sqlEscape(.Colonia))
                            End If

                            'ParentId
                            If .EmpresaPadre <> oEmpty.EmpresaPadre Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                ' ParentId, num_doc, RFCType and StatusId are written as bare
                                ' numbers, whereas IdEstado, CoreBusinessId, ExecutiveId and
                                ' MarketSegmentId are written inside quotes.
                                sb.AppendFormat("{0} = {1}", "ParentId", .EmpresaPadre)
                            End If

                            'State (text)
                            If .Estado.Trim.ToUpper <> oEmpty.Estado.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Estado", ModFunciones.sqlEscape(.Estado))
                            End If

                            'Id
                            If .Id <> oEmpty.Id Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("num_doc = {0}", .Id)
                            End If

                            'IdEstado
                            If .IdEstado <> oEmpty.IdEstado Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "IdEstado", .IdEstado)
                            End If

                            'Locality
                            If .Localidad.Trim.ToUpper <> oEmpty.Localidad.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Localidad", ModFunciones.sqlEscape(.Localidad))
                            End If

                            'Village
                            If .Municipio.Trim.ToUpper <> oEmpty.Municipio.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Municipio", ModFunciones.sqlEscape(.Municipio))
                            End If

                            'NoExterior
                            If .NoExterior.Trim.ToUpper <> oEmpty.NoExterior.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "NoExterior", ModFunciones.sqlEscape(.NoExterior))
                            End If

                            'NoInterior
                            If .NoInterior.Trim.ToUpper <> oEmpty.NoInterior.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "NoInterior", ModFunciones.sqlEscape(.NoInterior))
                            End If

                            'NombreComercial
                            If .NombreComercial.Trim.ToUpper <> oEmpty.NombreComercial.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "NombreComercial", ModFunciones.sqlEscape(.NombreComercial))
                            End If

                            'Pais
                            If .Pais.Trim.ToUpper <> oEmpty.Pais.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Pais", ModFunciones.sqlEscape(.Pais))
                            End If

                            'RazonSocial
                            If .RazonSocial.Trim.ToUpper <> oEmpty.RazonSocial.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "RazonSocial", ModFunciones.sqlEscape(.RazonSocial))
                            End If

                            'Referencia
                            If .Referencia.Trim.ToUpper <> oEmpty.Referencia.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Referencia", ModFunciones.sqlEscape(.Referencia))
                            End If

                            'RFC
                            If .RFC.Trim.ToUpper <> oEmpty.RFC.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "RFC", ModFunciones.sqlEscape(.RFC))
                            End If

                            'RFCType
                            If .RFCType <> oEmpty.RFCType Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                ' The enum is compared through its Integer value, the same value
                                ' that Insert and Update store.
                                sb.AppendFormat("{0} = {1}", "RFCType", CInt(.RFCType))
                            End If

                            'StatusId
                            If .StatusId <> oEmpty.StatusId Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = {1}", "StatusId", .StatusId)
                            End If

                            'Web
                            If .Web.Trim.ToUpper <> oEmpty.Web.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Web", ModFunciones.sqlEscape(.Web))
                            End If

                            'CoreBusinessId
                            If .CoreBusinessId <> oEmpty.CoreBusinessId Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "CoreBusinessId", .CoreBusinessId)
                            End If

                            'ExecutiveId
                            If .ExecutiveId <> oEmpty.ExecutiveId Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "ExecutiveId", .ExecutiveId)
                            End If

                            'MarketSegmentId
                            If .MarketSegmentId <> oEmpty.MarketSegmentId Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "MarketSegmentId", .MarketSegmentId)
                            End If

                            'Email
                            If .Email.Trim.ToUpper <> oEmpty.Email.Trim.ToUpper Then
                                If sb.ToString.Trim <> "" Then
                                    sb.Append(" and ")
                                End If

                                sb.AppendFormat("{0} = '{1}'", "Email", ModFunciones.sqlEscape(.Email))
                            End If
                        End With

                        ' num_doc > 0 is appended in every case, so with no filled property the
                        ' statement still has a valid where clause and returns every row with a
                        ' positive key.
                        If sb.ToString.Trim <> "" Then
                            sb.Append(" and ")
                        End If

                        sb.Append("num_doc > 0")

                        ' The finished text has the form select * from <header> where <conditions>
                        ' ORDER BY NombreComercial, and the list keeps that order.
                        Dim qry As String = String.Format("select * from {0} where {1} ORDER BY {2}", sHeader, sb.ToString, "NombreComercial")
                        Dim dt As DataTable = SQL.SQLDisconectedSchema.ExecuteDatatable(qry, Me.ConnectionString)

                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            Dim oList As New List(Of CLS_ClientInfo)

                            For Each row As DataRow In dt.Rows
                                If Not IsDBNull(row("num_doc")) Then
                                    ' Any GetClient failure in this loop stops the whole search,
                                    ' so one unmappable row yields no list at all.
                                    oList.Add(GetClient(row))
                                End If
                            Next

                            Return oList
                        End If
                    Else
                        ' Unlike GetTrabajador, a missing header table is reported here as an
                        ' exception.
                        Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                    End If
                Else
                    Throw New Exception("No recibí una referencia de la clase Clients.")
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_ClientDAL.FindBy: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

            ' Reached only when the query returns no rows; oAtuhors is never assigned, so the
            ' result is Nothing.
            Return oAtuhors
        End Function

        ''' <summary>
        ''' Returns a lookup table of active workers with three columns, id, RFC and Name, taken
        ''' from num_doc, RFC and NombreComercial and limited to num_doc &gt; 0 and IsActive = 1. No
        ''' order by is given, so rows arrive in whatever order the server returns them. A missing
        ''' header table throws.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Dim dt As DataTable = Nothing

            Try
                Dim oMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim sHeader As String = oMaestra.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(sHeader) Then
                    Dim sb As New StringBuilder
                    sb.Append(String.Format("select {0} as id, {1} as RFC, ", "num_doc", "RFC"))
                    sb.Append(String.Format("{0} as Name from {1} ", "NombreComercial", sHeader))
                    ' The trailing semicolon ends the single statement; IsActive = 1 matches the 1
                    ' or 0 written by Insert and Update.
                    sb.Append(String.Format("where {0} > 0 and {1} = 1;", "num_doc", "IsActive"))

                    Return SQL.SQLDisconectedSchema.ExecuteDatatable(sb.ToString, Me.ConnectionString)
                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("Client.GetSimpleHelpTable: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Looks up rows by claveCliente in the table named eClient directly, without resolving a
        ''' header through the book catalogue and without BookName. Single quotes in clave are
        ''' doubled before it goes into the literal, so A'1 becomes 'A''1'. Only rows with num_doc
        ''' &gt; 0 are returned, with the columns num_doc, RFC, NombreComercial, claveCliente and
        ''' clave.
        ''' </summary>
        Public Function GetClientsByClave(ByVal clave As String) As DataTable
            Dim dt As DataTable = Nothing

            Try
                Dim sQuery As String = "SELECT num_doc, RFC, NombreComercial, claveCliente, clave FROM eClient "
                sQuery = sQuery + "WHERE claveCliente='" + Replace(clave, "'", "''") + "' and num_Doc >0"
                dt = SQL.SQLDisconectedSchema.ExecuteDatatable(sQuery, Me.ConnectionString)

            Catch ex As Exception
                Dim sMessage As String = String.Format("Client.GetClientsByClave: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
            ' The helper's table is returned as is, so an unknown clave gives whatever empty
            ' result the helper produces rather than an exception.
            Return dt

        End Function


        ''' <summary>
        ''' Rewrites ParentId for many workers in one batch. Each row must carry id and parentid
        ''' columns, both converted with Convert.ToInt64, so a DBNull or non-numeric value throws
        ''' before anything is sent. For rows {id 5, parentid 2} and {id 6, parentid 0} the text is
        ''' update &lt;header&gt; set ParentId = 2 where num_doc = 5;update &lt;header&gt; set
        ''' ParentId = 0 where num_doc = 6; executed by one ExecuteNonQuery.
        ''' </summary>
        Public Function UpdateTrabajadorTree(ByVal Rows() As DataRow) As Boolean
            Try
                If Not Rows Is Nothing Then
                    ' An empty array skips the database entirely yet still returns True; only a
                    ' Nothing array is treated as an error.
                    If Rows.Length > 0 Then
                        Dim qry As New StringBuilder
                        Dim parentColumn As String = "ParentId"

                        For Each row As DataRow In Rows
                            ' Functions.GetHeaderTableName is called again for every row inside
                            ' the loop rather than once before it.
                            qry.Append(String.Format("update {0} set {1} = {2} ", Functions.GetHeaderTableName(BookName), parentColumn, Convert.ToInt64(row("parentid"))))
                            qry.Append(String.Format("where num_doc = {0};", Convert.ToInt64(row("id"))))
                        Next

                        SqlHelper.ExecuteNonQuery(qry.ToString, Me.ConnectionString)
                    End If

                    ' True is the only result that is not an exception; any failure surfaces with
                    ' the CLS_ClientDAL.UpdateClientTree prefix.
                    Return True
                Else
                    Throw New Exception("No recibí los parámetros necesarios para actualizar la tabla de clientes.")
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_ClientDAL.UpdateClientTree: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Builds a filtered search over the eClient book joined with core business, executive,
        ''' segment, status, country and state catalogues. An argument filters only when set:
        ''' strings when non-empty, ids when greater than zero. For ComercialName "Sol" and StatusId
        ''' 3 the where part is emp.NombreComercial like '%Sol%' and emp.StatusId = '3' and
        ''' emp.num_doc &gt; 0 order by emp.NombreComercial; and the columns returned are those
        ''' listed in the select below.
        ''' </summary>
        Public Function GetSimpleSearchTable(ByVal ComercialName As String, ByVal RFC As String,
                                             ByVal Code As String, ByVal CoreBusinessId As Integer,
                                             ByVal ExecutiveId As Integer, ByVal MarketSegmentId As Integer,
                                             ByVal StatusId As Integer, ByVal ContactName As String,
                                             ByVal CountryId As Integer, ByVal StateId As Integer,
                                             ByVal Phone As String, ByVal CampainId As Integer) As DataTable
            Try
                Dim oMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                ' Nine header names are resolved up front; the If below tests five of them, and
                ' SegHeader, StaHeader, CouHeader and campDetail are used as returned.
                Dim EmpHeader As String = oMaestra.GetHeaderTableName("eClient")
                Dim ConHeader As String = oMaestra.GetHeaderTableName("eEndUser")
                Dim BusHeader As String = oMaestra.GetHeaderTableName("iCRM_CoreBusiness")
                Dim EjeHeader As String = oMaestra.GetHeaderTableName("TabPass_Sistema")
                Dim SegHeader As String = oMaestra.GetHeaderTableName("iCRM_Segment")
                Dim StaHeader As String = oMaestra.GetHeaderTableName("iCRM_Status")
                Dim CouHeader As String = oMaestra.GetHeaderTableName("eCountry")
                Dim EstHeader As String = oMaestra.GetHeaderTableName("eEstate")
                Dim campDetail As String = oMaestra.GetHeaderTableName("iCRM_CampainDetail")

                ' Any of the five checked names being empty stops the search with one generic
                ' exception, without saying which book is missing.
                If Not String.IsNullOrEmpty(EmpHeader) AndAlso Not String.IsNullOrEmpty(ConHeader) AndAlso
                    Not String.IsNullOrEmpty(BusHeader) AndAlso Not String.IsNullOrEmpty(EjeHeader) AndAlso
                    Not String.IsNullOrEmpty(EstHeader) Then
                    Dim oWhere As New StringBuilder

                    ' Each filter block adds and only after the first condition, the same pattern
                    ' FindBy uses.
                    If Not String.IsNullOrEmpty(ComercialName) Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        ' NombreComercial, RFC and Telefono use contains matching with like
                        ' '%value%', while Clave below requires an exact match.
                        oWhere.AppendFormat("emp.{0} like '%{1}%'", "NombreComercial", ModFunciones.sqlEscape(ComercialName))
                    End If

                    If Not String.IsNullOrEmpty(RFC) Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} like '%{1}%'", "RFC", ModFunciones.sqlEscape(RFC))
                    End If

                    If Not String.IsNullOrEmpty(Code) Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} = '{1}'", "Clave", ModFunciones.sqlEscape(Code))
                    End If

                    ' Zero or a negative id means no filter; a positive id is compared as a quoted
                    ' literal.
                    If CoreBusinessId > 0 Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} = '{1}'", "CoreBusinessId", CoreBusinessId)
                    End If

                    If ExecutiveId > 0 Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} = '{1}'", "ExecutiveId", ExecutiveId)
                    End If

                    If MarketSegmentId > 0 Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} = '{1}'", "MarketSegmentId", MarketSegmentId)
                    End If

                    If StatusId > 0 Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} = '{1}'", "StatusId", StatusId)
                    End If

                    If Not String.IsNullOrEmpty(ContactName) Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        ' A contact filter keeps workers whose num_doc appears as ClientId in a
                        ' row of the eEndUser header whose Name contains the text and whose own
                        ' num_doc is positive.
                        oWhere.Append(String.Format("emp.{0} in ", "num_doc"))
                        oWhere.Append(String.Format("(select con.{0} from {1} con ", "ClientId", ConHeader))
                        oWhere.Append(String.Format("where con.{0} like '%{1}%' and con.{2} > 0)", "Name", ModFunciones.sqlEscape(ContactName), "num_doc"))
                    End If

                    If CountryId > 0 Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} = '{1}'", "IdPais", CountryId)
                    End If

                    If StateId > 0 Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        oWhere.AppendFormat("emp.{0} = '{1}'", "IdEstado", StateId)
                    End If

                    If Not String.IsNullOrEmpty(Phone) Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        ' Phone is escaped with PROCNASA.Funciones.sqlEscape, whereas the other
                        ' text filters use ModFunciones.sqlEscape.
                        oWhere.AppendFormat("emp.{0} like '%{1}%'", "Telefono", PROCNASA.Funciones.sqlEscape(Phone))
                    End If

                    If CampainId > 0 Then
                        If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                            oWhere.Append(" and ")
                        End If

                        ' A campaign filter keeps workers listed by CompanyId in campaign detail
                        ' rows with this CampainId and a positive num_doc; the id is written
                        ' unquoted.
                        oWhere.Append(String.Format("emp.{0} in (select campain.{1} from {2} campain ", "num_doc", "CompanyId", campDetail))
                        oWhere.Append(String.Format("where campain.{0} = {1} and campain.{2} > 0)", "CampainId", CampainId, "num_doc"))
                    End If

                    If Not String.IsNullOrEmpty(oWhere.ToString.Trim) Then
                        oWhere.Append(" and ")
                    End If

                    ' The closing condition and the order by are part of oWhere, so the where
                    ' clause also ends the statement; with no filters it is just emp.num_doc > 0
                    ' order by emp.NombreComercial;.
                    oWhere.Append(String.Format("emp.{0} > 0 order by emp.{1};", "num_doc", "NombreComercial"))

                    Dim sb As New StringBuilder
                    sb.Append(String.Format("select emp.{0}, emp.{1}, ", "num_doc", "Clave"))
                    sb.Append(String.Format("emp.{0}, ", "NombreComercial"))
                    sb.Append(String.Format("emp.{0}, g.{1}, ", "RFC", "CoreBusiness"))
                    ' The state and country name columns come from State.NameField and
                    ' Country.NameField rather than literal column names.
                    sb.Append(String.Format("e.nombrepw, est.{0}, ", State.NameField))
                    sb.Append(String.Format("country.{0} as Country, ", Country.NameField))
                    sb.Append(String.Format("seg.{0} as MarketSegment, ", "Name"))
                    sb.Append(String.Format("status.{0} as Status ", "Name"))
                    sb.Append(String.Format("from {0} emp ", EmpHeader))
                    ' Every join is left outer, so a worker with no matching catalogue row is
                    ' still returned, with nulls in those columns.
                    sb.Append(String.Format("left outer join {0} g on emp.{1} = g.num_doc ", BusHeader, "CoreBusinessId"))
                    ' Executives are matched on tabpass_id, whereas the other catalogues are
                    ' matched on num_doc.
                    sb.Append(String.Format("left outer join {0} e on emp.{1} = e.tabpass_id ", EjeHeader, "ExecutiveId"))
                    sb.Append(String.Format("left outer join {0} seg on emp.{1} = seg.{2} ", SegHeader, "MarketSegmentId", "num_doc"))
                    sb.Append(String.Format("left outer join {0} status on emp.{1} = status.{2} ", StaHeader, "StatusId", "num_doc"))
                    sb.Append(String.Format("left outer join {0} country on emp.{1} = country.num_doc ", CouHeader, "IdPais"))
                    sb.Append(String.Format("left outer join {0} est on emp.{1} = est.num_doc ", EstHeader, "IdEstado"))
                    sb.Append(String.Format("where {0}", oWhere.ToString))

                    Return SqlHelper.ExecuteDatatable(sb.ToString, Me.ConnectionString)
                Else
                    Throw New Exception("No tengo las tablas necesarias para realizar esta consulta.")
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_ClientDAL.GetSimpleSearchTable: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Gets client tree production.
        ''' </summary>
        Public Function GetTrabajadorTreeProduction(ByVal HotelId As Integer, ByVal InitialDate As Date, ByVal FinalDate As Date) As DataTable
            ' Sends one T-SQL batch that fills a temporary #Report table, selects from it and
            ' drops it. The first insert gives one row per client of the eClient book with summed
            ' ctosdia and tarifadia from the statistics book named by gc.FR240010BookId, matched
            ' on 'F' plus the client's Clave against cveestda6. The second insert adds one
            ' catch-all row for statistic rows that match no client. Only the final select returns
            ' rows, ordered by Description.
            Try
                Dim Sql As New StringBuilder
                ' The general configuration is read only to learn which book holds the statistic
                ' rows.
                Dim gc As CLS_GeneralConfigInfo = CLS_GeneralConfigDAL.GetEntityObject
                Dim hotelWhere As New StringBuilder
                ' A HotelId of zero or less drops the hotel condition, so statistics of every
                ' hotel are summed.
                If HotelId > 0 Then
                    hotelWhere.Append(String.Format("and est.hotelid = {0} ", HotelId))
                End If
                ' Both sides are cut to whole days on the server with dateadd(dd, datediff(dd, 0,
                ' fecha), 0), so BETWEEN includes any time on the final date. The dates are
                ' formatted as MM/dd/yyyy, where the slash in a .NET custom format stands for the
                ' current culture's date separator, and the server parses the literal under its
                ' own date settings.
                hotelWhere.Append(String.Format("and dateadd(dd, datediff(dd, 0, est.fecha), 0) between '{0}' and '{1}'", Format(InitialDate, "MM/dd/yyyy"), Format(FinalDate, "MM/dd/yyyy")))

                Dim oMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim CliHeader As String = oMaestra.GetHeaderTableName("eClient")
                Dim EstHeader As String = oMaestra.GetHeaderTableName(gc.FR240010BookId)
                Dim SisHeader As String = oMaestra.GetHeaderTableName("TabPass_Sistema")

                ' The column order here fixes the order of values in both insert select statements
                ' that follow: Id, ParentId, Code, Description, Rooms, Rate, Executive.
                Sql.AppendLine("create table #Report(Id int, ParentId int, Code nvarchar(10), [Description] nvarchar(100), Rooms int, Rate decimal, Executive int)")
                Sql.AppendLine("-- Inserto la producción de empresas corporativas...")
                Sql.AppendLine("insert into #Report")
                Sql.AppendLine(String.Format("select emp.{0}, emp.{1}, emp.{2}, ", "num_doc", "ParentId", "Clave"))
                Sql.AppendLine(String.Format("emp.{0}, isnull(sum(est.ctosdia), 0), isnull(sum(est.tarifadia), 0), emp.ejecutiva", "NombreComercial"))
                Sql.AppendLine(String.Format("from {0} emp", CliHeader))
                ' The hotel and date conditions sit in the ON clause rather than a WHERE, so
                ' clients without statistics in range are kept, and isnull turns their sums into
                ' 0.
                Sql.AppendLine(String.Format("left outer join {0} est on ('F' + emp.{1} = est.cveestda6 {2})", EstHeader, "Clave", hotelWhere.ToString))
                Sql.AppendLine(String.Format("left outer join {0} ej on (emp.{1} = ej.num_doc)", SisHeader, "ejecutiva"))
                Sql.AppendLine("where emp.num_doc > 0")
                ' Grouping by every non-aggregated client column yields one report row for each
                ' combination of those columns, which is one per client when num_doc is unique.
                Sql.AppendLine(String.Format("group by emp.num_doc, emp.{0}, emp.{1}, emp.{2}, emp.ejecutiva", "ParentId", "Clave", "NombreComercial"))
                Sql.AppendLine("-- Inserto la producción de empresas que no están en el catálogo corporativo...")
                Sql.AppendLine("insert into #Report")
                ' The catch-all row uses the fixed values shown for Id, ParentId, Code,
                ' Description and Executive; its sums have no isnull, so they are NULL when no
                ' unmatched statistic row exists.
                Sql.AppendLine("select 99999999, 0, 'ZZZZ', '--OTRAS EMPRESAS--', sum(est.ctosdia), sum(est.tarifadia), 0")
                Sql.AppendLine(String.Format("from {0} est ", EstHeader))
                Sql.AppendLine(String.Format("left outer join {0} emp on est.cveestda6 = 'F' + emp.{1} ", CliHeader, "Clave"))
                ' emp.num_doc Is null after the left join keeps statistic rows whose cveestda6
                ' matched no client; here the hotel and date conditions are applied in the WHERE.
                Sql.AppendLine(String.Format("where emp.num_doc Is null {0}", hotelWhere.ToString))
                Sql.AppendLine("select * from #Report order by [Description]")
                ' Dropping the temporary table in the same batch lets a later successful call on
                ' the same session create #Report again.
                Sql.AppendLine("drop table #Report;")

                Return SqlHelper.ExecuteDatatable(Sql.ToString, Me.ConnectionString)
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_ClientDAL.GetClientTreeProduction: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Returns every active worker with a positive num_doc as a flat parent-child list with
        ''' columns id, parentid, code, description, ejecutivo, rfc, giro and estado, ordered by
        ''' NombreComercial. The id and parentid names match what UpdateTrabajadorTree reads from
        ''' each row, so rows of this table can be passed back there. Only the executive header is
        ''' checked; when it is empty the method returns Nothing without an error.
        ''' </summary>
        Public Function GetSimpleTreeReport() As DataTable
            Dim dt As DataTable = Nothing

            Try
                Dim oMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                Dim eje As String = "TabPass_Sistema"
                Dim sHeader As String = oMaestra.GetHeaderTableName(eje)

                If Not String.IsNullOrEmpty(sHeader) Then
                    Dim sb As New StringBuilder
                    ' convert(bigint, ...) makes id and parentid Int64 columns, in line with the
                    ' Convert.ToInt64 calls in UpdateTrabajadorTree.
                    sb.AppendLine(String.Format("select convert(bigint, emp.{0}) as id, ", "num_doc"))
                    sb.AppendLine(String.Format("convert(bigint, emp.{0}) as parentid, ", "ParentId"))
                    sb.AppendLine(String.Format("emp.{0} as code, ", "Clave"))
                    sb.AppendLine(String.Format("emp.{0} as [description], ", "NombreComercial"))
                    sb.AppendLine(String.Format("ej.{0} as ejecutivo, ", "nombrepw"))
                    sb.AppendLine(String.Format("emp.{0} as rfc, ", "RFC"))
                    sb.AppendLine(String.Format("g.{0} as giro, ", "CoreBusiness"))
                    sb.AppendLine(String.Format("e.{0} as estado ", State.NameField))
                    ' The worker, core business and state headers are resolved through
                    ' Functions.GetHeaderTableName, which is not given this instance's connection
                    ' string, unlike the executive header resolved above.
                    sb.AppendLine(String.Format("from {0} emp ", Functions.GetHeaderTableName(BookName)))
                    sb.AppendLine(String.Format("left outer join {0} ej on (emp.{1} = ej.{2}) ", sHeader, "ExecutiveId", "tabpass_id"))
                    sb.AppendLine(String.Format("left outer join {0} g on emp.{1} = g.{2} ", Functions.GetHeaderTableName("iCRM_CoreBusiness"), "CoreBusinessId", "num_doc"))
                    sb.AppendLine(String.Format("left outer join {0} e on emp.{1} = e.{2} ", Functions.GetHeaderTableName("eEstate"), "IdEstado", "num_doc"))
                    sb.AppendLine(String.Format("where emp.{0} > 0 and emp.{1} = 1 order by emp.{2};", "num_doc", "IsActive", "NombreComercial"))

                    Return SqlHelper.ExecuteDatatable(sb.ToString, Me.ConnectionString)
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_ClientDAL.GetSimpleTreeReport: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try

            Return dt
        End Function

        ''' <summary>
        ''' Gets the Statistic Report of eClient.
        ''' </summary>
        Public Function GetStatisticReport(ByVal CloseDate As Date, ByVal HotelId As Integer,
                                           ByVal StatCode1 As String, ByVal StatCode2 As String) As DataTable
            ' Requires StatCode1 and a general configuration with Id > 0, and reports one hotel
            ' for the month of CloseDate. The position of StatCode1 among the hotel's configured
            ' codes picks which cveestdaN column of the statistics book carries the key; rows are
            ' grouped by Grupal, hotel, parent client, client and executive, with day columns
            ' limited to CloseDate and month columns summed over the whole month. Each missing
            ' prerequisite throws its own message under the CLS_StatisticReports prefix.
            Try
                If Not String.IsNullOrEmpty(StatCode1) Then
                    Dim gc As CLS_GeneralConfigInfo = CLS_GeneralConfigDAL.GetEntityObject()

                    ' gc.Id > 0 is the test for a completed general configuration; otherwise the
                    ' outer Else throws.
                    If gc.Id > 0 Then
                        ' The three configurable books come from the general configuration, while
                        ' the hotel, worker and executive books are fixed names.
                        Dim oMaestra As New CLS_MAESTRA With {.ConnectionString = Me.ConnectionString}
                        Dim Tab As String = oMaestra.GetHeaderTableName(gc.TabConfBookId)
                        Dim Est As String = oMaestra.GetHeaderTableName(gc.FR240010BookId)
                        Dim TabEsta As String = oMaestra.GetHeaderTableName(gc.Tab_EstBookId)
                        Dim hotTable As String = oMaestra.GetHeaderTableName("CRM_Hotels")
                        Dim EmpHeader As String = oMaestra.GetHeaderTableName(BookName)
                        Dim sisHeader As String = oMaestra.GetHeaderTableName("TabPass_Sistema")

                        ' Only the configuration, statistic and estimate books are checked. The other
                        ' header tables are used as returned.
                        If Not String.IsNullOrEmpty(Tab) AndAlso Not String.IsNullOrEmpty(Est) AndAlso Not String.IsNullOrEmpty(TabEsta) Then
                            Dim estNum1 As Object
                            ' estNum2 starts at 0 so that, without StatCode2, the > 0 test below
                            ' leaves codigo2 empty.
                            Dim estNum2 As Object = 0
                            ' Counting the hotel's codes that sort at or below StatCode1 gives its
                            ' ordinal position: if 4 codes satisfy [cvetab] <= StatCode1 the count
                            ' is 4 and the column used is cveestda4. The comparison is between
                            ' strings under the column's collation, so the position follows that
                            ' sort order.
                            Dim sql As String = String.Format("select count([cvetab]) from {0} where [cvetab] <= '{1}' and hotelid = {2}", Tab, Replace(StatCode1, "'", "''"), HotelId)
                            estNum1 = SqlHelper.ExecuteScalar(sql, Me.ConnectionString)

                            ' StatCode2 is optional; when given, its position is found with the
                            ' same count.
                            If Not String.IsNullOrEmpty(StatCode2) Then
                                sql = String.Format("select count([cvetab]) from {0} where [cvetab] <= '{1}' and hotelid = {2}", Tab, Replace(StatCode2, "'", "''"), HotelId)
                                estNum2 = SqlHelper.ExecuteScalar(sql, Me.ConnectionString)
                            End If

                            ' A count of 0 means no configured code of the hotel sorts at or below
                            ' StatCode1, and the report is refused with its own message.
                            If Not estNum1 Is Nothing AndAlso IsNumeric(estNum1) AndAlso CType(estNum1, Integer) > 0 Then
                                Dim codigo1 As String = String.Format("cveestda{0}", estNum1)
                                Dim codigo2 As String = ""

                                If Not estNum2 Is Nothing AndAlso IsNumeric(estNum2) AndAlso CType(estNum2, Integer) > 0 Then
                                    codigo2 = String.Format("cveestda{0}", estNum2)
                                End If

                                ' stat1 is the qualified column, with a trailing space, that the
                                ' join below compares with typtab + clave.
                                Dim stat1 As String = String.Format("{0}.{1} ", Est, codigo1)
                                Dim stat_1 As String = ""
                                Dim grp As New StringBuilder(String.Format("{0} as Clave", stat1))
                                Dim group_by As New StringBuilder(String.Format("{0}.{1} ", Est, codigo1))

                                If Not String.IsNullOrEmpty(codigo2) Then
                                    stat_1 = String.Format("{0}.{1} ", Est, codigo2)
                                    grp.Append(String.Format(", {0} as Clave2", stat_1))
                                    group_by.Append(String.Format(", {0}.{1}", Est, codigo2))
                                End If

                                Dim sbQuery As New StringBuilder
                                sbQuery.AppendLine(String.Format("SELECT {0}.Grupal, {1}.Name, ", TabEsta, hotTable))
                                ' Statistic rows whose client cannot be found are labelled
                                ' 'EMPRESAS LOCALES' instead of a name.
                                sbQuery.AppendLine(String.Format("isnull(Clientes.NombreComercial, 'EMPRESAS LOCALES') as Clave, {0}.nombrepw, ParentClient.NombreComercial, ", sisHeader))
                                ' Day columns use case to count only rows whose date, cut to the
                                ' day, equals CloseDate; other rows of the month add 0. CtosProDia
                                ' takes the max rather than the sum.
                                sbQuery.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.NoPerdia, 0) else 0 end) as NoPerdia, ", Est, Format(CloseDate, "MM/dd/yyyy")))
                                sbQuery.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.CtosDia, 0) else 0 end) as CtosDia, ", Est, Format(CloseDate, "MM/dd/yyyy")))
                                sbQuery.AppendLine(String.Format("max(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.CtosProDia, 0) else 0 end) as CtosProDia, ", Est, Format(CloseDate, "MM/dd/yyyy")))
                                sbQuery.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.EntraDia, 0) else 0 end) as EntraDia, ", Est, Format(CloseDate, "MM/dd/yyyy")))
                                sbQuery.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.TarifaDia, 0) else 0 end) as TarifaDia, ", Est, Format(CloseDate, "MM/dd/yyyy")))
                                ' Month columns sum every row kept by the where clause, which
                                ' limits rows to CloseDate's month and year and to the given
                                ' hotel.
                                sbQuery.AppendLine(String.Format("sum({0}.NoPerdia) as NoPerMes, ", Est))
                                sbQuery.AppendLine(String.Format("sum({0}.Ctosdia) as CtosMes, ", Est))
                                sbQuery.AppendLine(String.Format("sum({0}.CtosProdia) as CtosProMes, ", Est))
                                sbQuery.AppendLine(String.Format("sum({0}.Entradia) as EntraMes, ", Est))
                                sbQuery.AppendLine(String.Format("sum({0}.Tarifadia) as TarifaMes ", Est))
                                sbQuery.AppendLine(String.Format("from {0} ", Est))
                                sbQuery.AppendLine(String.Format("left outer join {0} ", TabEsta))
                                ' Estimate rows are matched on typtab concatenated with clave
                                ' against the chosen cveestdaN value of each statistic row, for
                                ' the same hotel.
                                sbQuery.AppendLine(String.Format("on ({0}.typtab + {0}.clave = {1} and {0}.hotelid = {2})", TabEsta, stat1, HotelId))
                                sbQuery.AppendLine(String.Format("left outer join {0} ", hotTable))
                                sbQuery.AppendLine(String.Format("on ({0}.hotelid = {1}.num_doc)", Est, hotTable))
                                sbQuery.AppendLine(String.Format("left outer join {0} Clientes ", EmpHeader))
                                ' Clients are reached through the clave of the matched estimate
                                ' row, then the executive by executiveId and the parent client by
                                ' ParentId; every join is left outer, so unmatched statistic rows
                                ' still count.
                                sbQuery.AppendLine(String.Format("on ({0}.clave = Clientes.clave)", TabEsta))
                                sbQuery.AppendLine(String.Format("left outer join {0} ", sisHeader))
                                sbQuery.AppendLine(String.Format("on (Clientes.executiveId = {0}.tabpass_id)", sisHeader))
                                sbQuery.AppendLine(String.Format("left outer join {0} ParentClient", EmpHeader))
                                sbQuery.AppendLine("on (Clientes.ParentId = ParentClient.num_doc)")
                                ' month() and year() receive CloseDate as a MM/dd/yyyy string
                                ' literal, which the server converts under its date settings.
                                sbQuery.AppendLine(String.Format("where month({0}.fecha) = month('{1}') and year({0}.fecha) = year('{1}') ", Est, Format(CloseDate, "MM/dd/yyyy")))
                                sbQuery.AppendLine(String.Format("and {0}.hotelid = {1} ", Est, HotelId))
                                ' The group by omits the statistic key columns themselves, so all
                                ' codes sharing the same grouping values collapse into one row.
                                sbQuery.AppendLine(String.Format("group by {0}.Grupal, {2}.Name, ParentClient.NombreComercial, Clientes.NombreComercial, {1}.nombrepw ", TabEsta, sisHeader, hotTable))

                                Return SqlHelper.ExecuteDatatable(sbQuery.ToString, Me.ConnectionString)
                            Else
                                Throw New Exception("No fue posible encontrar la clave estadística especificada.")
                            End If
                        Else
                            ' Thrown only when one of the three checked header names is empty.
                            Throw New Exception("No ha completado la configuración de books en la configuración general de variables del front.")
                        End If
                    Else
                        Throw New Exception("Primero debe completar la configuración general de variables del front.")
                    End If
                Else
                    Throw New Exception("Debe especificar la clave estadística para genera el reporte.")
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_StatisticReports.GetStatisticReport: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

#End Region

    End Class

End Namespace
