' Reads and writes client records of the eClient book and builds several reports that join the
' client table with user, state, segment, status, hotel and production tables. The physical table
' is found at run time through CLS_MAESTRA.GetHeaderTableName. Lookups build a SQL string, run it
' through SqlHelper or a caller's transaction, and pass each DataRow to GetClient(Row), which
' turns columns into a CLS_ClientInfo. Insert and Update go the other way, flattening a
' CLS_ClientInfo into CLS_FieldValues entries for InsertinBook and UpdateinBook. Apart from the
' transactional FindBy, instance methods use the shared ConnectionString, which must be set before
' any call.
Imports System.Text
Imports System.Windows.Forms
Imports LORVAVEX.CORESERVICES.DataLayer.QueryUtilities.Common
Imports LORVAVEX.CORESERVICES.DataLayer.QueryUtilities.SchemaFactory
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports LORVAVEX.MINETRA.CoreFoundation.Front
Imports LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Front.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks


Namespace eBOOK.DataLayer.DefaultBooks
''' <summary>
''' Data-access class for the client book. Its only instance state is the connection string. Each
''' method builds its own CLS_MAESTRA to resolve table names, so calls share nothing else and can be
''' made in any order once ConnectionString is set.
''' </summary>
Public Class CLS_ClientDAL


#Region " Variables "

    ''' <summary>
    ''' Book name handed to GetHeaderTableName to find the client header table. GetClientsByClave
    ''' and ClientExists do not use it: they name the eClient table directly in their SQL, so those
    ''' two always read that literal table whatever the book maps to.
    ''' </summary>
    Public Const BookName As String = "eClient"

    ''' <summary>
    ''' Backing field for ConnectionString. It stays Nothing when the constructor finds no usable
    ''' global setting, and every instance query then receives Nothing as its connection string
    ''' until a caller assigns one.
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
    ''' Seeds ConnectionString from the global configuration's SystemConnectionString so a plain New
    ''' is ready to query when the application has already loaded its configuration.
    ''' </summary>
    Sub New()
        ' Both checks matter: the global configuration object may not exist yet, and an empty
        ' string is not copied. In either case the property is left unset, so a caller can still
        ' assign it after construction.
        If PROCNASA.GLOBAL.CONFIG IsNot Nothing Then
            If Not String.IsNullOrEmpty(PROCNASA.GLOBAL.CONFIG.SystemConnectionString) Then
                Me.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            End If
        End If
    End Sub

#End Region

#Region " Get Methods "

    ''' <summary>
    ''' Loads one client by its num_doc key. The header table name is resolved first. If it cannot
    ''' be resolved, a message box is shown and the function returns Nothing without throwing. If
    ''' the query returns no row, the function throws. Example: Id 42 builds "select * from
    ''' &lt;table&gt; where num_doc = 42", and only the first returned row is mapped.
    ''' </summary>
    Public Function GetClient(ByVal Id As Long) As CLS_ClientInfo

        ' This default is what the caller receives on the message-box path, where no Return or
        ' Throw runs.
        GetClient = Nothing

        Try
            ' The catalog object gets the same connection string on the next line, so the table
            ' name is resolved from the same database the query then runs against.
            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString
            Dim HeaderTable As String = book.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTable) Then

                ' The key is formatted as a bare number, so the comparison is numeric. Unlike most
                ' queries here, this one has no num_doc > 0 filter, so any stored key can be
                ' loaded.
                Dim Query As String = String.Format("select * from {0} where num_doc = {1}", _
                                                    HeaderTable, Id)

                Dim tblClients As DataTable = SqlHelper.ExecuteDatatable(Query, _
                                                                         Me.ConnectionString)

                ' A Nothing table and an empty table are treated the same, as "not found".
                If tblClients IsNot Nothing AndAlso tblClients.Rows.Count > 0 Then

                    ' Mapping is delegated to the DataRow overload. An exception from there
                    ' arrives already prefixed with "CLS_ClientDAL.GetClient: " and is prefixed a
                    ' second time by this method's Catch.
                    Return GetClient(tblClients.Rows.Item(0))

                Else
                    ' This is thrown inside the Try, so the caller sees it wrapped as
                    ' "Client.GetEntityObject: " followed by this text.
                    Throw New Exception("No encontré el registro deseado")
                End If
            Else
                Dim msg As String = String.Format("No encontré la tabla de encabezado del book {0}", BookName)
                ' MessageBox.Show is modal, so this data-layer call waits until a user dismisses
                ' the dialog before the method returns Nothing.
                MessageBox.Show(msg)
            End If


        Catch ex As Exception
            ' The caller receives a plain Exception carrying only this prefixed message; the
            ' original exception object is not attached. The same text is also written to the
            ' console.
            Dim msg As String = String.Format("Client.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Returns every client with a positive num_doc, each mapped through GetClient(Row). The result
    ''' starts as an empty list, so a query with no rows gives an empty list, not Nothing. An
    ''' unresolved header table shows a message box and also returns the empty list.
    ''' </summary>
    Public Function GetClients() As List(Of CLS_ClientInfo)

        ' Because the function name is assigned an empty list here, the non-throwing paths never
        ' return Nothing.
        GetClients = New List(Of CLS_ClientInfo)

        Try

            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString
            Dim HeaderTable As String = book.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTable) Then

                ' The num_doc > 0 filter appears in most queries in this class. It excludes rows
                ' whose key is zero, negative or null, because a null comparison is not true in
                ' SQL.
                Dim Query As String = String.Format("select * from {0} where num_doc > 0", _
                                                    HeaderTable)

                Dim tblClients As DataTable = SqlHelper.ExecuteDatatable(Query, _
                                                                         Me.ConnectionString)

                If tblClients IsNot Nothing AndAlso tblClients.Rows.Count > 0 Then

                    ' No null check on num_doc is needed here because the SQL filter already
                    ' excludes null keys. A single row that fails to map aborts the whole call.
                    For Each myRow As DataRow In tblClients.Rows
                        GetClients.Add(GetClient(myRow))
                    Next
                End If
            Else
                Dim msg As String = String.Format("No encontré la tabla de encabezado del book {0}", BookName)
                MessageBox.Show(msg)
            End If


        Catch ex As Exception
            Dim msg As String = String.Format("Client.GetClients: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Looks a client up by RFC text instead of by key. Single quotes in the value are doubled so
    ''' it stays inside the quoted literal: an RFC of O'X becomes 'O''X'. When several clients share
    ''' an RFC, only the first row returned is mapped. With no ORDER BY, which row comes first is up
    ''' to the database.
    ''' </summary>
    Public Function GetClient(ByVal RFC As String) As CLS_ClientInfo

        GetClient = Nothing

        Try
            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString
            Dim HeaderTable As String = book.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTable) Then

                ' The RFC column name comes from CLS_ClientInfo.RFCField. The key filter is added
                ' after it, so rows with a non-positive num_doc never match.
                Dim Query As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0", _
                                                    HeaderTable, _
                                                    CLS_ClientInfo.RFCField, _
                                                    Replace(RFC, "'", "''"))

                Dim tblClients As DataTable = SqlHelper.ExecuteDatatable(Query, _
                                                                         Me.ConnectionString)

                If tblClients IsNot Nothing AndAlso tblClients.Rows.Count > 0 Then

                    Return GetClient(tblClients.Rows.Item(0))

                Else
                    ' Wrapped by the Catch below into "Client.GetEntityObject: " plus this text,
                    ' the same prefix used by the key overload.
                    Throw New Exception("No encontré el registro deseado")
                End If
            Else
                Dim msg As String = String.Format("No encontré la tabla de encabezado del book {0}", BookName)
                ' As in the key overload, an unresolved header table shows a dialog and the
                ' function returns its initial Nothing.
                MessageBox.Show(msg)
            End If


        Catch ex As Exception
            Dim msg As String = String.Format("Client.GetEntityObject: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try


    End Function

    ''' <summary>
    ''' Maps one header-table row onto a new CLS_ClientInfo. Every lookup and finder in this class
    ''' uses it. The row must contain every column read below; otherwise Row.Item throws and the
    ''' error is rewrapped. Narrow result sets such as GetSimpleHelpTable's cannot be mapped here. A
    ''' Nothing row throws instead of returning Nothing.
    ''' </summary>
    Public Function GetClient(ByVal Row As DataRow) As CLS_ClientInfo

        GetClient = Nothing

        Try

            If Row IsNot Nothing Then

                Dim myClient As New CLS_ClientInfo

                With myClient

                    ' Text columns read through ToString.Trim need no null check: DBNull converts
                    ' to an empty string. A null street becomes an empty string, and leading and
                    ' trailing blanks are removed.
                    .Calle = Row.Item(CLS_ClientInfo.CalleField).ToString.Trim
                    .Clave = Row.Item(CLS_ClientInfo.ClaveField).ToString.Trim
                    ' Nullable columns are guarded with IsDBNull. When the column is null the
                    ' property keeps the default CLS_ClientInfo gives it, which is also the value
                    ' FindBy reads as "no filter".
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.CodigoPostalField)) Then
                        ' CodigoPostal is copied with CStr and is not trimmed, unlike the text
                        ' columns around it.
                        .CodigoPostal = CStr(Row.Item(CLS_ClientInfo.CodigoPostalField))
                    End If
                    .Colonia = Row.Item(CLS_ClientInfo.ColoniaField).ToString.Trim
                    ' CInt narrows the stored number to Integer. The same pattern repeats for the
                    ' other numeric ids below.
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.CoreBusinessIdField)) Then
                        .CoreBusinessId = CInt(Row.Item(CLS_ClientInfo.CoreBusinessIdField))
                    End If

                    .Email = Row.Item(CLS_ClientInfo.EmailField).ToString.Trim
                    .Estado = Row.Item(CLS_ClientInfo.EstadoField).ToString.Trim
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.ExecutiveIdField)) Then
                        .ExecutiveId = CInt(Row.Item(CLS_ClientInfo.ExecutiveIdField))
                    End If
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.EmpresaPadreField)) Then
                        .EmpresaPadre = CInt(Row.Item(CLS_ClientInfo.EmpresaPadreField))
                    End If

                    ' num_doc is read by its literal name, not through a CLS_ClientInfo constant.
                    ' It fills Id, which Update later sends back as the key.
                    If Not IsDBNull(Row.Item("num_doc")) Then
                        .Id = CInt(Row.Item("num_doc"))
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.IdEstadoField)) Then
                        .IdEstado = CInt(Row.Item(CLS_ClientInfo.IdEstadoField))
                    End If

                    ' IsActive becomes True only when the column equals 1. Null, 0 or any other
                    ' value leave the default, and Insert and Update write the flag back as 1 or
                    ' 0.
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.IsActiveField)) Then
                        If Row.Item(CLS_ClientInfo.IsActiveField) = 1 Then
                            .IsActive = True
                        End If
                    End If
                    .Localidad = Row.Item(CLS_ClientInfo.LocalidadField).ToString.Trim
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.MarketSegmentIdField)) Then
                        .MarketSegmentId = CInt(Row.Item(CLS_ClientInfo.MarketSegmentIdField))
                    End If
                    .Municipio = Row.Item(CLS_ClientInfo.MunicipioField).ToString.Trim
                    .NoExterior = Row.Item(CLS_ClientInfo.NoExteriorField).ToString.Trim
                    .NoInterior = Row.Item(CLS_ClientInfo.NoInteriorField).ToString.Trim
                    .NombreComercial = Row.Item(CLS_ClientInfo.NombreComercialField).ToString.Trim
                    .Pais = Row.Item(CLS_ClientInfo.PaisField).ToString.Trim
                    .RazonSocial = Row.Item(CLS_ClientInfo.RazonSocialField).ToString.Trim
                    .Referencia = Row.Item(CLS_ClientInfo.ReferenciaField).ToString.Trim
                    .RFC = Row.Item(CLS_ClientInfo.RFCField).ToString.Trim
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.RFCTypeField)) Then
                        ' The stored integer is converted with CInt and then cast to eRFCType. An
                        ' enum cast in VB does not check that a matching member exists, so any
                        ' stored number is accepted and kept as the enum's value.
                        .RFCType = CType(CInt(Row.Item(CLS_ClientInfo.RFCTypeField)), CLS_ClientInfo.eRFCType)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.StatusIdField)) Then
                        .StatusId = CInt(Row.Item(CLS_ClientInfo.StatusIdField))
                    End If
                    ' Web, like the other plain text columns, becomes an empty string when null.
                    .Web = Row.Item(CLS_ClientInfo.WebField).ToString.Trim
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.ObservacionesField)) Then
                        ' Observaciones is guarded and also trimmed, so a null keeps the default
                        ' while a stored value loses its outer blanks.
                        .Observaciones = Row.Item(CLS_ClientInfo.ObservacionesField).ToString.Trim
                    End If

                    ' DiasCredito has two guards. After the null check, a blank or whitespace-only
                    ' value is skipped, so CInt is never given an empty string it could not
                    ' convert.
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.DiasCreditoField)) Then
                        If Not String.IsNullOrEmpty(Row.Item(CLS_ClientInfo.DiasCreditoField).ToString.Trim) Then
                            .DiasCredito = CInt(Row.Item(CLS_ClientInfo.DiasCreditoField))
                        End If
                    End If
                    ' Telefono, Fax and Telefono2 are copied with CStr and keep any surrounding
                    ' blanks.
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.TelefonoField)) Then
                        .Telefono = CStr(Row.Item(CLS_ClientInfo.TelefonoField))
                    End If
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.FaxField)) Then
                        .Fax = CStr(Row.Item(CLS_ClientInfo.FaxField))
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.IdPaisField)) Then
                        .IdPais = CInt(Row.Item(CLS_ClientInfo.IdPaisField))
                    End If
                    If Not IsDBNull(Row.Item(CLS_ClientInfo.Telefono2Field)) Then
                        .Telefono2 = CStr(Row.Item(CLS_ClientInfo.Telefono2Field))
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.ControlInternoField)) Then
                        ' CType to String works like CStr here. The optional text columns from
                        ' here down are copied untrimmed when present and left at their defaults
                        ' when null.
                        .ControlInterno = CType(Row.Item(CLS_ClientInfo.ControlInternoField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.DescDepartamentoField)) Then
                        .DescDepartamento = CType(Row.Item(CLS_ClientInfo.DescDepartamentoField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.DepartamentoField)) Then
                        .Departamento = CType(Row.Item(CLS_ClientInfo.DepartamentoField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.DescCtaContableField)) Then
                        .DescCtaContable = CType(Row.Item(CLS_ClientInfo.DescCtaContableField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.ClaveClienteField)) Then
                        .ClaveCliente = CType(Row.Item(CLS_ClientInfo.ClaveClienteField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.ClaveproveedorField)) Then
                        .ClaveProveedor = CType(Row.Item(CLS_ClientInfo.ClaveproveedorField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.CveCtaContableField)) Then
                        .CveCtaContable = CType(Row.Item(CLS_ClientInfo.CveCtaContableField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.cxpFormaPagoField)) Then
                        .cxpFormaPago = CType(Row.Item(CLS_ClientInfo.cxpFormaPagoField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.CtaDestSATField)) Then
                        .CtaDestSAT = CType(Row.Item(CLS_ClientInfo.CtaDestSATField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.BancoDestNalSATField)) Then
                        .BancoDestNalSAT = CType(Row.Item(CLS_ClientInfo.BancoDestNalSATField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.BancoDestExtranjeroSATField)) Then
                        .BancoDestExtranjeroSAT = CType(Row.Item(CLS_ClientInfo.BancoDestExtranjeroSATField), String)
                    End If

                    ' NumCtaPago uses the ToString.Trim path instead of a null guard, so a null
                    ' becomes an empty string rather than keeping the default.
                    .NumCtaPago = Row.Item(CLS_ClientInfo.NumCtaPagoField).ToString.Trim

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.ValidaCtaContableField)) Then
                        ' ValidaCtaContable is held as an Integer. Insert and Update send it back
                        ' as text tagged FieldType.SiNo.
                        .ValidaCtaContable = CType(Row.Item(CLS_ClientInfo.ValidaCtaContableField), Integer)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.GrupoField)) Then
                        .Grupo = CType(Row.Item(CLS_ClientInfo.GrupoField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.CveFlujoPagosClientesField)) Then
                        .CveFlujoPagosClientes = CType(Row.Item(CLS_ClientInfo.CveFlujoPagosClientesField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.CveFlujoPagosProvField)) Then
                        .CveFlujoPagosProv = CType(Row.Item(CLS_ClientInfo.CveFlujoPagosProvField), String)
                    End If

                    If Not IsDBNull(Row.Item(CLS_ClientInfo.ValInternaField)) Then
                        .ValInterna = CType(Row.Item(CLS_ClientInfo.ValInternaField), String)
                    End If

                End With

                ' Returned from inside the Try; an exception from any earlier column read skips
                ' this and goes to the Catch.
                Return myClient
            Else
                ' Raised inside the Try, so the caller sees "CLS_ClientDAL.GetClient: " before
                ' this text.
                Throw New Exception("No recibí el parámetro para inicializar el objeto Client")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_ClientDAL.GetClient: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Function

#End Region

#Region " Commands "

    ''' <summary>
    ''' Flattens a client into column/value pairs for InsertinBook and returns whatever that routine
    ''' returns. Each value is passed as a string plus a FieldType tag (Texto, Numero, Clave or
    ''' SiNo). Numbers and the enum go through CStr, and IsActive becomes 1 or 0 through IIf. Id and
    ''' num_doc are not in the list. Example: IsActive True is sent as the text 1 under
    ''' FieldType.Numero.
    ''' </summary>
    Public Function Insert(ByVal Client As CLS_ClientInfo) As Integer

        Try
            If Client IsNot Nothing Then

                With Client
                    ' Each entry pairs a column constant with the property GetClient(Row) reads
                    ' back from that column. Adding a column needs an entry here, one in Update
                    ' and one in the mapper.
                    Dim FieldValues As New List(Of CLS_FieldValues)

                    With Client
                        ' The outer and inner With blocks both refer to Client, so the dotted
                        ' members below all read the argument.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CalleField, .Calle, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ClaveField, .Clave, FieldType.Texto))
                        ' CodigoPostal is already text and is passed without CStr, but it is
                        ' tagged Numero like the integer ids.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CodigoPostalField, .CodigoPostal, FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ColoniaField, .Colonia, FieldType.Texto))
                        ' CStr turns integer ids into their decimal text; a default id goes
                        ' through the same way and is stored like any other value.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CoreBusinessIdField, CStr(.CoreBusinessId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.EmailField, .Email, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.EstadoField, .Estado, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ExecutiveIdField, CStr(.ExecutiveId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.EmpresaPadreField, CStr(.EmpresaPadre), FieldType.Numero))
                        ' IIf returns Object, so CStr turns the boxed 1 or 0 into the text stored
                        ' in the flag column.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.IsActiveField, CStr(IIf(.IsActive, 1, 0)), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.LocalidadField, .Localidad, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.MarketSegmentIdField, CStr(.MarketSegmentId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.MunicipioField, .Municipio, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NoExteriorField, .NoExterior, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NoInteriorField, .NoInterior, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NombreComercialField, .NombreComercial, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.PaisField, .Pais, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.RazonSocialField, .RazonSocial, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ReferenciaField, .Referencia, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.RFCField, .RFC, FieldType.Texto))
                        ' CStr of an enum gives its numeric value as text, not the member name.
                        ' This matches the integer GetClient(Row) reads back.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.RFCTypeField, CStr(.RFCType), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.StatusIdField, CStr(.StatusId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.WebField, .Web, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ObservacionesField, .Observaciones, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.IdEstadoField, CStr(.IdEstado), FieldType.Numero))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DiasCreditoField, CStr(.DiasCredito), FieldType.Numero))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.TelefonoField, .Telefono, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.FaxField, .Fax, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.IdPaisField, CStr(.IdPais), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.Telefono2Field, .Telefono2, FieldType.Texto))

                        ' ControlInterno, CveCtaContable, cxpFormaPago and NumCtaPago are tagged
                        ' Clave instead of Texto. In this method the tag is the only difference
                        ' between them and the other text columns.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ControlInternoField, .ControlInterno, FieldType.Clave))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DescDepartamentoField, .DescDepartamento, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DepartamentoField, .Departamento, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DescCtaContableField, .DescCtaContable, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ClaveClienteField, .ClaveCliente, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ClaveproveedorField, .ClaveProveedor, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CveCtaContableField, .CveCtaContable, FieldType.Clave))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.cxpFormaPagoField, .cxpFormaPago, FieldType.Clave))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CtaDestSATField, .CtaDestSAT, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.BancoDestNalSATField, .BancoDestNalSAT, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.BancoDestExtranjeroSATField, .BancoDestExtranjeroSAT, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NumCtaPagoField, .NumCtaPago, FieldType.Clave))
                        ' ValidaCtaContable is an Integer converted with CStr and tagged SiNo.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ValidaCtaContableField, CStr(.ValidaCtaContable), FieldType.SiNo))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.GrupoField, .Grupo, FieldType.Texto))
                        ' The two payment-flow keys are text properties tagged SiNo, the same tag
                        ' used for the integer ValidaCtaContable.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CveFlujoPagosClientesField, .CveFlujoPagosClientes, FieldType.SiNo))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CveFlujoPagosProvField, .CveFlujoPagosProv, FieldType.SiNo))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ValInternaField, .ValInterna, FieldType.Texto))
                    End With

                    ' The third argument is Nothing. The connection string is passed explicitly,
                    ' so the insert goes to the same database the reads use.
                    Return InsertinBook(BookName, FieldValues, Nothing, Me.ConnectionString)

                End With
            Else
                ' A Nothing client is rejected here. The Catch below then turns it into
                ' "Client.Insert: " plus this text.
                Throw New Exception("No recibí el parámetro de cliente.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Client.Insert: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try


    End Function

    ''' <summary>
    ''' Sends the same field list as Insert, with num_doc added first, and gives UpdateinBook the Id
    ''' widened to Long as the key. Every mapped column is included, so the object should be fully
    ''' loaded, for example through GetClient, before it is edited and passed here.
    ''' </summary>
    Public Function Update(ByVal Client As CLS_ClientInfo) As Integer

        Try
            If Client IsNot Nothing Then

                With Client
                    Dim FieldValues As New List(Of CLS_FieldValues)

                    With Client
                        ' num_doc is in the field list and is also passed as the separate key
                        ' argument in the UpdateinBook call.
                        FieldValues.Add(New CLS_FieldValues("num_doc", CStr(.Id), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CalleField, .Calle, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ClaveField, .Clave, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CodigoPostalField, .CodigoPostal, FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ColoniaField, .Colonia, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CoreBusinessIdField, CStr(.CoreBusinessId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.EmailField, .Email, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.EstadoField, .Estado, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ExecutiveIdField, CStr(.ExecutiveId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.EmpresaPadreField, CStr(.EmpresaPadre), FieldType.Numero))
                        ' IsActive is sent as 1 or 0, the same encoding GetClient(Row) checks for
                        ' when it reads the flag back.
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.IsActiveField, CStr(IIf(.IsActive, 1, 0)), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.LocalidadField, .Localidad, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.MarketSegmentIdField, CStr(.MarketSegmentId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.MunicipioField, .Municipio, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NoExteriorField, .NoExterior, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NoInteriorField, .NoInterior, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NombreComercialField, .NombreComercial, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.PaisField, .Pais, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.RazonSocialField, .RazonSocial, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ReferenciaField, .Referencia, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.RFCField, .RFC, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.RFCTypeField, CStr(.RFCType), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.StatusIdField, CStr(.StatusId), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.WebField, .Web, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ObservacionesField, .Observaciones, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.IdEstadoField, CStr(.IdEstado), FieldType.Numero))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DiasCreditoField, CStr(.DiasCredito), FieldType.Numero))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.TelefonoField, .Telefono, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.FaxField, .Fax, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.IdPaisField, CStr(.IdPais), FieldType.Numero))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.Telefono2Field, .Telefono2, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ControlInternoField, .ControlInterno, FieldType.Clave))


                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DescDepartamentoField, .DescDepartamento, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DepartamentoField, .Departamento, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.DescCtaContableField, .DescCtaContable, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ClaveClienteField, .ClaveCliente, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ClaveproveedorField, .ClaveProveedor, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CveCtaContableField, .CveCtaContable, FieldType.Clave))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.cxpFormaPagoField, .cxpFormaPago, FieldType.Clave))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CtaDestSATField, .CtaDestSAT, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.BancoDestNalSATField, .BancoDestNalSAT, FieldType.Texto))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.BancoDestExtranjeroSATField, .BancoDestExtranjeroSAT, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.NumCtaPagoField, .NumCtaPago, FieldType.Clave))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ValidaCtaContableField, CStr(.ValidaCtaContable), FieldType.SiNo))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.GrupoField, .Grupo, FieldType.Texto))

                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CveFlujoPagosClientesField, .CveFlujoPagosClientes, FieldType.SiNo))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.CveFlujoPagosProvField, .CveFlujoPagosProv, FieldType.SiNo))
                        FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ValInternaField, .ValInterna, FieldType.Texto))

                    End With


                    ' The Long conversion matches the key parameter of UpdateinBook; the value
                    ' comes from the Integer Id.
                    Return UpdateinBook(BookName, FieldValues, Nothing, CType(.Id, Long), Me.ConnectionString)
                End With
            Else
                ' A Nothing argument becomes "Client.Update: " plus this text after the Catch.
                Throw New Exception("No recibí el parámetro de cliente.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("Client.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try


    End Function

    ''' <summary>
    ''' Writes only the observations text for the client whose key is id, sending a one-entry field
    ''' list. The key travels only as the Long argument, not as a field. Errors carry the same
    ''' "Client.Update: " prefix as Update.
    ''' </summary>
    Public Function UpdateObservacion(ByVal id As Integer, ByVal observ As String) As Integer

        Try
            Dim FieldValues As New List(Of CLS_FieldValues)

            FieldValues.Add(New CLS_FieldValues(CLS_ClientInfo.ObservacionesField, observ, FieldType.Texto))

            ' The Integer id is widened to Long to match UpdateinBook's key parameter.
            Return UpdateinBook(BookName, FieldValues, Nothing, CType(id, Long), Me.ConnectionString)

        Catch ex As Exception
            Dim msg As String = String.Format("Client.Update: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function


#End Region

#Region " Finders "

    ''' <summary>
    ''' Query by example. Each property of Client that differs from a freshly constructed
    ''' CLS_ClientInfo becomes an equality condition, the conditions are joined with and, and
    ''' num_doc &gt; 0 is always appended. Returns the mapped clients, or Nothing when no row
    ''' matches. Example: a probe with only RFC X and StatusId 3 set gives "&lt;RFC column&gt; = 'X'
    ''' and &lt;status column&gt; = 3 and num_doc &gt; 0".
    ''' </summary>
    Public Function FindBy(ByVal Client As CLS_ClientInfo) As List(Of CLS_ClientInfo)

        ' Nothing is the result whenever no row matches, because only the non-empty branch below
        ' assigns a list.
        FindBy = Nothing

        Try
            If Client IsNot Nothing Then

                Dim book As New CLS_MAESTRA
                book.ConnectionString = Me.ConnectionString
                Dim HeaderTable As String = book.GetHeaderTableName(BookName)

                If Not String.IsNullOrEmpty(HeaderTable) Then

                    Dim SQL As New StringBuilder
                    ' defValues holds the defaults that mean "no filter". A property set on
                    ' purpose to its default value therefore cannot be searched for.
                    Dim defValues As New CLS_ClientInfo

                    With Client

                        ' Strings are compared trimmed and upper-cased, so a value that differs
                        ' from the default only in case or blanks adds no condition. When it does
                        ' differ, the untrimmed value goes through sqlEscape and is compared with
                        ' =.
                        If .Calle.Trim.ToUpper <> defValues.Calle.Trim.ToUpper Then
                            ' The separator test checks the text built so far, so only conditions
                            ' after the first get a leading and. The same test repeats before
                            ' every condition.
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CalleField, _
                                             sqlEscape(.Calle))
                        End If

                        If .Clave.Trim.ToUpper <> defValues.Clave.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ClaveField, _
                                             sqlEscape(.Clave))
                        End If

                        If .CodigoPostal <> defValues.CodigoPostal Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CodigoPostalField, _
                                             sqlEscape(.CodigoPostal))
                        End If

                        If .Colonia.Trim.ToUpper <> defValues.Colonia.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ColoniaField, _
                                             sqlEscape(.Colonia))
                        End If

                        ' EmpresaPadre, StatusId, RFCType and Id are written as bare numbers.
                        ' IdEstado, CoreBusinessId, ExecutiveId and MarketSegmentId below are
                        ' written inside quotes.
                        If .EmpresaPadre <> defValues.EmpresaPadre Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = {1}", CLS_ClientInfo.EmpresaPadreField, .EmpresaPadre)
                        End If

                        If .Estado.Trim.ToUpper <> defValues.Estado.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.EstadoField, _
                                             sqlEscape(.Estado))
                        End If

                        ' Setting Id on the probe narrows the search to that single num_doc key.
                        If .Id <> defValues.Id Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("num_doc = {0}", .Id)
                        End If

                        ' A non-default IdEstado adds a quoted comparison; its value is not
                        ' escaped because it is numeric.
                        If .IdEstado <> defValues.IdEstado Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.IdEstadoField, _
                                             .IdEstado)
                        End If

                        If .Localidad.Trim.ToUpper <> defValues.Localidad.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.LocalidadField, _
                                             sqlEscape(.Localidad))
                        End If

                        If .Municipio.Trim.ToUpper <> defValues.Municipio.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.MunicipioField, _
                                             sqlEscape(.Municipio))
                        End If

                        If .NoExterior.Trim.ToUpper <> defValues.NoExterior.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.NoExteriorField, _
                                             sqlEscape(.NoExterior))
                        End If

                        If .NoInterior.Trim.ToUpper <> defValues.NoInterior.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.NoInteriorField, _
                                             sqlEscape(.NoInterior))
                        End If

                        If .NombreComercial.Trim.ToUpper <> defValues.NombreComercial.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.NombreComercialField, _
                                             sqlEscape(.NombreComercial))
                        End If

                        If .Pais.Trim.ToUpper <> defValues.Pais.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.PaisField, _
                                             sqlEscape(.Pais))
                        End If

                        If .RazonSocial.Trim.ToUpper <> defValues.RazonSocial.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.RazonSocialField, _
                                             sqlEscape(.RazonSocial))
                        End If

                        If .Referencia.Trim.ToUpper <> defValues.Referencia.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ReferenciaField, _
                                             sqlEscape(.Referencia))
                        End If

                        If .RFC.Trim.ToUpper <> defValues.RFC.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.RFCField, _
                                             sqlEscape(.RFC))
                        End If

                        If .RFCType <> defValues.RFCType Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            ' CInt makes AppendFormat write the enum's number. Formatting the enum
                            ' directly would write its member name.
                            SQL.AppendFormat("{0} = {1}", CLS_ClientInfo.RFCTypeField, CInt(.RFCType))
                        End If

                        If .StatusId <> defValues.StatusId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = {1}", CLS_ClientInfo.StatusIdField, .StatusId)
                        End If

                        If .Web.Trim.ToUpper <> defValues.Web.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.WebField, _
                                             sqlEscape(.Web))
                        End If

                        ' CoreBusinessId, ExecutiveId and MarketSegmentId each filter only when
                        ' they differ from the default instance's value.
                        If .CoreBusinessId <> defValues.CoreBusinessId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CoreBusinessIdField, .CoreBusinessId)
                        End If

                        If .ExecutiveId <> defValues.ExecutiveId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ExecutiveIdField, .ExecutiveId)
                        End If

                        If .MarketSegmentId <> defValues.MarketSegmentId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.MarketSegmentIdField, .MarketSegmentId)
                        End If

                        If .Email.Trim.ToUpper <> defValues.Email.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.EmailField, _
                                             sqlEscape(.Email))
                        End If

                        ' CveCtaContable is the last field considered. Properties such as
                        ' Telefono, Fax and Observaciones cannot be used as filters through this
                        ' method.
                        If .CveCtaContable.Trim.ToUpper <> defValues.CveCtaContable.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CveCtaContableField, _
                                             sqlEscape(.CveCtaContable))
                        End If

                    End With

                    ' The key filter is appended last. An all-default probe therefore produces
                    ' just num_doc > 0 and returns every client.
                    If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                    SQL.Append("num_doc > 0")

                    Dim Query As String = String.Format("select * from {0} where {1}", _
                                                        HeaderTable, SQL.ToString)

                    ' Runs on the instance connection string through SqlHelper, unlike the
                    ' transactional overload below.
                    Dim tblClients As DataTable = SqlHelper.ExecuteDatatable(Query, _
                                                                             Me.ConnectionString)

                    If tblClients IsNot Nothing AndAlso tblClients.Rows.Count > 0 Then
                        Dim list As New List(Of CLS_ClientInfo)

                        For Each myRow As DataRow In tblClients.Rows
                            ' Rows with a null num_doc are skipped, although the SQL filter
                            ' already keeps them out.
                            If Not IsDBNull(myRow.Item("num_doc")) Then
                                list.Add(GetClient(myRow))
                            End If
                        Next

                        ' A list is returned only when rows came back. Otherwise control falls out
                        ' of the If, and FindBy keeps its initial Nothing.
                        Return list
                    End If

                Else
                    ' Unlike GetClient, an unresolved header table throws here instead of showing
                    ' a dialog.
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Else
                Throw New Exception("No recibí una referencia de la clase Clients.")
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_ClientDAL.FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function


    ''' <summary>
    ''' Uses the same probe logic as the other FindBy, but the table-name lookup receives
    ''' Transaction and the query runs through Transaction.ExecuteDatable instead of SqlHelper.
    ''' Results are ordered by NombreComercial. ConnectionString plays no part. Transaction is
    ''' dereferenced for the query, so it must not be Nothing. Like the other overload, it returns
    ''' Nothing when no row matches.
    ''' </summary>
    Public Function FindBy(ByVal Client As CLS_ClientInfo, _
                           ByVal Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_ClientInfo)

        FindBy = Nothing

        Try
            If Client IsNot Nothing Then

                Dim book As New CLS_MAESTRA
                ' No ConnectionString is set on this CLS_MAESTRA; the overload that takes
                ' Transaction resolves the table name instead.
                Dim HeaderTable As String = book.GetHeaderTableName(BookName, Transaction)

                If Not String.IsNullOrEmpty(HeaderTable) Then

                    Dim SQL As New StringBuilder
                    Dim defValues As New CLS_ClientInfo

                    With Client

                        ' The conditions below match the other overload one for one; a new
                        ' searchable field must be added to both.
                        If .Calle.Trim.ToUpper <> defValues.Calle.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CalleField, _
                                             sqlEscape(.Calle))
                        End If

                        If .Clave.Trim.ToUpper <> defValues.Clave.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ClaveField, _
                                             sqlEscape(.Clave))
                        End If

                        If .CodigoPostal <> defValues.CodigoPostal Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CodigoPostalField, _
                                             sqlEscape(.CodigoPostal))
                        End If

                        If .Colonia.Trim.ToUpper <> defValues.Colonia.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ColoniaField, _
                                             sqlEscape(.Colonia))
                        End If

                        If .EmpresaPadre <> defValues.EmpresaPadre Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = {1}", CLS_ClientInfo.EmpresaPadreField, .EmpresaPadre)
                        End If

                        If .Estado.Trim.ToUpper <> defValues.Estado.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.EstadoField, _
                                             sqlEscape(.Estado))
                        End If

                        If .Id <> defValues.Id Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("num_doc = {0}", .Id)
                        End If

                        If .IdEstado <> defValues.IdEstado Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.IdEstadoField, _
                                             .IdEstado)
                        End If

                        If .Localidad.Trim.ToUpper <> defValues.Localidad.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.LocalidadField, _
                                             sqlEscape(.Localidad))
                        End If

                        If .Municipio.Trim.ToUpper <> defValues.Municipio.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.MunicipioField, _
                                             sqlEscape(.Municipio))
                        End If

                        If .NoExterior.Trim.ToUpper <> defValues.NoExterior.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.NoExteriorField, _
                                             sqlEscape(.NoExterior))
                        End If

                        If .NoInterior.Trim.ToUpper <> defValues.NoInterior.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.NoInteriorField, _
                                             sqlEscape(.NoInterior))
                        End If

                        If .NombreComercial.Trim.ToUpper <> defValues.NombreComercial.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.NombreComercialField, _
                                             sqlEscape(.NombreComercial))
                        End If

                        If .Pais.Trim.ToUpper <> defValues.Pais.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.PaisField, _
                                             sqlEscape(.Pais))
                        End If

                        If .RazonSocial.Trim.ToUpper <> defValues.RazonSocial.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.RazonSocialField, _
                                             sqlEscape(.RazonSocial))
                        End If

                        If .Referencia.Trim.ToUpper <> defValues.Referencia.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ReferenciaField, _
                                             sqlEscape(.Referencia))
                        End If

                        If .RFC.Trim.ToUpper <> defValues.RFC.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.RFCField, _
                                             sqlEscape(.RFC))
                        End If

                        If .RFCType <> defValues.RFCType Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = {1}", CLS_ClientInfo.RFCTypeField, CInt(.RFCType))
                        End If

                        If .StatusId <> defValues.StatusId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = {1}", CLS_ClientInfo.StatusIdField, .StatusId)
                        End If

                        If .Web.Trim.ToUpper <> defValues.Web.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.WebField, _
                                             sqlEscape(.Web))
                        End If

                        If .CoreBusinessId <> defValues.CoreBusinessId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CoreBusinessIdField, .CoreBusinessId)
                        End If

                        If .ExecutiveId <> defValues.ExecutiveId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.ExecutiveIdField, .ExecutiveId)
                        End If

                        If .MarketSegmentId <> defValues.MarketSegmentId Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.MarketSegmentIdField, .MarketSegmentId)
                        End If

                        If .Email.Trim.ToUpper <> defValues.Email.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.EmailField, _
                                             sqlEscape(.Email))
                        End If
                        If .CveCtaContable.Trim.ToUpper <> defValues.CveCtaContable.Trim.ToUpper Then
                            If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                            SQL.AppendFormat("{0} = '{1}'", CLS_ClientInfo.CveCtaContableField, _
                                             sqlEscape(.CveCtaContable))
                        End If

                    End With

                    ' As in the other overload, an all-default probe leaves only num_doc > 0 in
                    ' the where clause.
                    If SQL.ToString.Trim <> "" Then SQL.Append(" and ")
                    SQL.Append("num_doc > 0")

                    ' ORDER BY uses the literal column name NombreComercial, not the field
                    ' constant.
                    Dim Query As String = String.Format("select * from {0} where {1} ORDER BY {2}",
                                                        HeaderTable, SQL.ToString, "NombreComercial")

                    ' Any error from the transactional call is caught below and rethrown with the
                    ' "CLS_ClientDAL.FindBy: " prefix.
                    Dim tblClients As DataTable = Transaction.ExecuteDatable(Query)

                    If tblClients IsNot Nothing AndAlso tblClients.Rows.Count > 0 Then
                        Dim list As New List(Of CLS_ClientInfo)

                        For Each myRow As DataRow In tblClients.Rows
                            If Not IsDBNull(myRow.Item("num_doc")) Then
                                list.Add(GetClient(myRow))
                            End If
                        Next

                        Return list
                    End If

                Else
                    Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
                End If

            Else
                Throw New Exception("No recibí una referencia de la clase Clients.")
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_ClientDAL.FindBy: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region


#Region " Migración Resorts "

    ''' <summary>
    ''' Returns a three-column table (id, RFC, Name) of active clients with positive keys. An
    ''' unresolved header table throws here, whereas GetClient shows a message box. The rows lack
    ''' the other client columns, so they cannot be passed to GetClient(Row).
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable

        GetSimpleHelpTable = Nothing

        Try

            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString
            Dim HeaderTable As String = book.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTable) Then

                ' Ahora realizamos la consulta....
                Dim sql As New StringBuilder
                ' Assembled text: select <key> as id, <RFC> as RFC, <trade name> as Name from
                ' <table> where <key> > 0 and <active flag> = 1;
                sql.Append(String.Format("select {0} as id, {1} as RFC, ", _
                           CLS_ClientInfo.NumDocField, _
                           CLS_ClientInfo.RFCField))
                sql.Append(String.Format("{0} as Name from {1} ", _
                           CLS_ClientInfo.NombreComercialField, _
                           HeaderTable))
                ' Only clients whose active flag equals 1 are listed, the same value Insert and
                ' Update write for IsActive True.
                sql.Append(String.Format("where {0} > 0 and {1} = 1;", _
                           CLS_ClientInfo.NumDocField, _
                           CLS_ClientInfo.IsActiveField))

                ' Runs through SQLDisconectedSchema.ExecuteDatatable instead of SqlHelper.
                Return SQLDisconectedSchema.ExecuteDatatable(sql.ToString, Me.ConnectionString)

            Else
                Throw New Exception(String.Format("No encontré la tabla de encabezado del book {0}", BookName))
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("Client.GetSimpleHelpTable: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function


#End Region
    ''' <summary>
    ''' Returns num_doc, RFC, NombreComercial, claveCliente and clave for clients whose claveCliente
    ''' equals the argument exactly. The table is named eClient in the SQL instead of being resolved
    ''' through BookName.
    ''' </summary>
    Public Function GetClientsByClave(ByVal clave As String) As DataTable

        GetClientsByClave = Nothing

        Try
            ' Ahora realizamos la consulta....
            Dim sql As String = "SELECT num_doc, RFC, NombreComercial, claveCliente, clave FROM eClient "
            ' Quotes in clave are doubled so the value stays inside the literal; a clave of A'B is
            ' compared as 'A''B'.
            sql = sql & "WHERE claveCliente='" & Replace(clave, "'", "''") & "' and num_Doc >0"

            Return SQLDisconectedSchema.ExecuteDatatable(sql, Me.ConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("Client.GetClientsByClave: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#Region " --- Experimental Functions --- "

    ''' <summary>
    ''' Sends an if exists batch that selects 1 when a client with a positive key has the given RFC,
    ''' and 0 otherwise. A result that is Nothing, DBNull, non-numeric or anything but 1 counts as
    ''' False. There is no Try block, so database errors reach the caller unwrapped.
    ''' </summary>
    Public Function ClientExists(ByVal RFC As String) As Boolean
        ' Example: an RFC of A'B produces "... and RFC = 'A''B') select 1; else Select 0;", so the
        ' server always answers with a single scalar.
        Dim Query As String = String.Format("if exists(select rfc from eclient where num_doc > 0 and RFC = '{0}') select 1; else Select 0;", _
                                            Replace(RFC, "'", "''"))
        Dim result As Object = SqlHelper.ExecuteScalar(Query, Me.ConnectionString)

        If result IsNot Nothing AndAlso Not IsDBNull(result) AndAlso IsNumeric(result) AndAlso CInt(result) = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rewrites the EmpresaPadre column of many clients in one batch. Each row must carry id and
    ''' parentid columns, the names GetSimpleTreeReport returns. Example: rows (id 5, parentid 2)
    ''' and (id 7, parentid 0) become two update statements, setting the column to 2 for num_doc 5
    ''' and to 0 for num_doc 7. An empty array returns True without touching the database; Nothing
    ''' throws.
    ''' </summary>
    Public Function UpdateClientTree(ByVal Rows() As DataRow) As Boolean

        Try
            If Rows IsNot Nothing Then

                If Rows.Length > 0 Then
                    Dim sql As New StringBuilder
                    ' Only the parent column is written; every other column of each client is left
                    ' as it is.
                    Dim FieldName As String = CLS_ClientInfo.EmpresaPadreField

                    For Each Row As DataRow In Rows
                        ' The table name is looked up again for each row through the
                        ' GetHeaderTableName in scope, not through a CLS_MAESTRA instance. Row
                        ' values are formatted in without quotes, so they must be numeric.
                        sql.Append(String.Format("update {0} set {1} = {2} ", _
                                   GetHeaderTableName(BookName), FieldName, Row.Item("parentid")))
                        sql.Append(String.Format("where num_doc = {0};", _
                                                 Row.Item("id")))
                    Next

                    ' All statements go in one ExecuteNonQuery call. True is returned only when
                    ' that call throws nothing; the affected-row count is not checked.
                    SqlHelper.ExecuteNonQuery(sql.ToString, Me.ConnectionString)
                End If

                Return True
            Else
                Throw New Exception("No recibí los parámetros necesarios para actualizar la tabla de clientes.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_ClientDAL.UpdateClientTree: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Search-screen query. Each filter adds a condition only when it is non-empty (strings) or
    ''' greater than zero (integers), so empty and zero mean "any". Trade name, RFC, contact and
    ''' phone match substrings with like; code matches exactly. Contact and campaign filters become
    ''' subqueries that return client keys. Lookups are joined with left outer joins, and results
    ''' are sorted by trade name.
    ''' </summary>
    Public Function GetSimpleSearchTable(ByVal ComercialName As String, _
                                         ByVal RFC As String, _
                                         ByVal Code As String, _
                                         ByVal CoreBusinessId As Integer, _
                                         ByVal ExecutiveId As Integer, _
                                         ByVal MarketSegmentId As Integer, _
                                         ByVal StatusId As Integer, _
                                         ByVal ContactName As String, _
                                         ByVal CountryId As Integer, _
                                         ByVal StateId As Integer, _
                                         ByVal Phone As String, _
                                         ByVal CampainId As Integer) As DataTable

        Try
            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString

            ' Nine table names are resolved up front. The check below covers the client, end-user,
            ' core-business, user and state tables.
            Dim ClientsTableName As String = book.GetHeaderTableName(BookName)
            Dim eClientEndUserTableName As String = book.GetHeaderTableName(CLS_EndUserDAL.BookName)
            Dim eClientCoreBusinessTableName As String = book.GetHeaderTableName(CRM.DataLayer.CLS_CoreBusiness_DAL.BookName)
            Dim eSysUserTableName As String = book.GetHeaderTableName(ABCP.EntityObjects.CLS_UserInfo.BookName)
            Dim eMarketSegmentTableName As String = book.GetHeaderTableName(CRM.DataLayer.CLS_MarketSegmentDAL.BookName)
            Dim eClientStatusTableName As String = book.GetHeaderTableName(CRM.DataLayer.CLS_StatusDAL.BookName)
            Dim eClientCountryTableName As String = book.GetHeaderTableName(Country.BookName)
            Dim eClientEstateTableName As String = book.GetHeaderTableName(State.BookName)
            Dim CampainDetailTableName As String = book.GetHeaderTableName(CRM.DataLayer.CLS_CampainDetailDAL.BookName)

            If Not String.IsNullOrEmpty(ClientsTableName) AndAlso _
               Not String.IsNullOrEmpty(eClientEndUserTableName) AndAlso _
               Not String.IsNullOrEmpty(eClientCoreBusinessTableName) AndAlso _
               Not String.IsNullOrEmpty(eSysUserTableName) AndAlso _
                Not String.IsNullOrEmpty(eClientEstateTableName) Then

                ' sqlWhere collects conditions on alias emp, the client table. The separator test
                ' keeps and from coming before the first condition.
                Dim sqlWhere As New StringBuilder

                If Not String.IsNullOrEmpty(ComercialName) Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    ' Example: ComercialName Hotel with RFC AB gives emp.<trade name> like
                    ' '%Hotel%' and emp.<RFC> like '%AB%'. sqlEscape is applied to each text
                    ' before it is placed inside the pattern.
                    sqlWhere.AppendFormat("emp.{0} like '%{1}%'", _
                                          CLS_ClientInfo.NombreComercialField, sqlEscape(ComercialName))
                End If

                If Not String.IsNullOrEmpty(RFC) Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} like '%{1}%'", _
                                          CLS_ClientInfo.RFCField, sqlEscape(RFC))
                End If

                If Not String.IsNullOrEmpty(Code) Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    ' The code filter uses = rather than like, so only an exact code matches.
                    sqlWhere.AppendFormat("emp.{0} = '{1}'", _
                                          CLS_ClientInfo.ClaveField, sqlEscape(Code))
                End If

                ' Integer filters are skipped at 0 or below and are otherwise written inside
                ' quotes.
                If CoreBusinessId > 0 Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} = '{1}'", _
                                          CLS_ClientInfo.CoreBusinessIdField, CoreBusinessId)
                End If

                If ExecutiveId > 0 Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} = '{1}'", _
                                          CLS_ClientInfo.ExecutiveIdField, ExecutiveId)
                End If

                If MarketSegmentId > 0 Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} = '{1}'", _
                                          CLS_ClientInfo.MarketSegmentIdField, MarketSegmentId)
                End If

                If StatusId > 0 Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} = '{1}'", _
                                          CLS_ClientInfo.StatusIdField, StatusId)
                End If

                If Not String.IsNullOrEmpty(ContactName) Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    ' Contact filter: the client key must appear among the ClientId values of end
                    ' users whose name contains the text and whose own Id is positive.
                    sqlWhere.Append(String.Format("emp.{0} in ", CLS_ClientInfo.NumDocField))
                    sqlWhere.Append(String.Format("(select con.{0} from {1} con ", _
                                                  CLS_EmployeeUserInfo.FieldName.ClientId, eClientEndUserTableName))
                    sqlWhere.Append(String.Format("where con.{0} like '%{1}%' and con.{2} > 0)", _
                                                  CLS_EmployeeUserInfo.FieldName.Name, sqlEscape(ContactName), _
                                                  CLS_EmployeeUserInfo.FieldName.Id))
                End If

                If CountryId > 0 Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} = '{1}'", _
                                          CLS_ClientInfo.IdPaisField, CountryId)
                End If

                If StateId > 0 Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} = '{1}'", _
                                          CLS_ClientInfo.IdEstadoField, StateId)
                End If

                If Not String.IsNullOrEmpty(Phone) Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    sqlWhere.AppendFormat("emp.{0} like '%{1}%'", _
                                          CLS_ClientInfo.TelefonoField, PROCNASA.Funciones.sqlEscape(Phone))
                End If

                If CampainId > 0 Then
                    If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                    ' Campaign filter: the client key must appear as the company of a
                    ' positive-keyed campaign detail row that belongs to the given campaign.
                    sqlWhere.Append(String.Format("emp.{0} in (select campain.{1} from {2} campain ", _
                                                  CLS_ClientInfo.NumDocField, CRM.EntityObjects.CLS_CampainDetailInfo.FieldName.Company, CampainDetailTableName))
                    sqlWhere.Append(String.Format("where campain.{0} = {1} and campain.{2} > 0)", _
                                                  CRM.EntityObjects.CLS_CampainDetailInfo.FieldName.Campain, CampainId, CRM.EntityObjects.CLS_CampainDetailInfo.FieldName.IdField))
                End If


                If Not String.IsNullOrEmpty(sqlWhere.ToString.Trim) Then sqlWhere.Append(" and ")
                ' The ORDER BY and the closing semicolon are appended inside the where text, so
                ' they end up at the very end of the statement built below. Any condition appended
                ' after this line would land after the ORDER BY.
                sqlWhere.Append(String.Format("emp.{0} > 0 order by emp.{1};", _
                                                     CLS_ClientInfo.NumDocField, CLS_ClientInfo.NombreComercialField))


                Dim sql As New StringBuilder
                ' Selected columns: key, code, trade name, RFC, the core-business name, the
                ' executive's nombrepw, the state name, and country, segment and status names
                ' under fixed aliases.
                sql.Append(String.Format("select emp.{0}, emp.{1}, ", _
                                         CLS_ClientInfo.NumDocField, _
                                         CLS_ClientInfo.ClaveField))
                sql.Append(String.Format("emp.{0}, ", CLS_ClientInfo.NombreComercialField))
                sql.Append(String.Format("emp.{0}, g.{1}, ", CLS_ClientInfo.RFCField, CRM.EntityObjects.CLS_CoreBusiness_Info.Field_CoreBusiness))
                sql.Append(String.Format("e.nombrepw, est.{0}, ", State.NameField))
                sql.Append(String.Format("country.{0} as Country, ", Country.NameField))
                sql.Append(String.Format("seg.{0} as MarketSegment, ", "Name"))
                sql.Append(String.Format("status.{0} as Status ", "Name"))
                sql.Append(String.Format("from {0} emp ", ClientsTableName))

                ' Each lookup is a left outer join on an id column of emp. A zero or unmatched id
                ' gives nulls in the joined columns and does not drop the client.
                sql.Append(String.Format("left outer join {0} g on emp.{1} = g.num_doc ", _
                                         eClientCoreBusinessTableName, CLS_ClientInfo.CoreBusinessIdField))
                ' The executive is matched on the user table's tabpass_id column, not on num_doc.
                sql.Append(String.Format("left outer join {0} e on emp.{1} = e.tabpass_id ", _
                                         eSysUserTableName, CLS_ClientInfo.ExecutiveIdField))

                sql.Append(String.Format("left outer join {0} seg on emp.{1} = seg.{2} ", _
                                         eMarketSegmentTableName, CLS_ClientInfo.MarketSegmentIdField, _
                                         "num_doc"))

                sql.Append(String.Format("left outer join {0} status on emp.{1} = status.{2} ", _
                                         eClientStatusTableName, CLS_ClientInfo.StatusIdField, _
                                         "num_doc"))
                sql.Append(String.Format("left outer join {0} country on emp.{1} = country.num_doc ", _
                                         eClientCountryTableName, CLS_ClientInfo.IdPaisField))
                sql.Append(String.Format("left outer join {0} est on emp.{1} = est.num_doc ", _
                                         eClientEstateTableName, CLS_ClientInfo.IdEstadoField))

                ' With no filters the where text reduces to emp.<key> > 0 plus the ordering, which
                ' lists every client with a positive key.
                sql.Append(String.Format("where {0}", sqlWhere.ToString))

                Return SqlHelper.ExecuteDatatable(sql.ToString, Me.ConnectionString)
            Else
                Throw New Exception("No tengo las tablas necesarias para realizar esta consulta.")
            End If
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_ClientDAL.GetSimpleSearchTable: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Builds one T-SQL batch. It fills a temporary #Report table with per-client room and rate
    ''' totals from the production book for a date range, adds one catch-all row for production that
    ''' matches no client, returns the rows ordered by description, and drops the table. Everything
    ''' runs in a single ExecuteDatatable call, so the temporary table exists only within that
    ''' batch.
    ''' </summary>
    Public Function GetClientTreeProduction(ByVal HotelId As Integer, _
                                            ByVal InitialDate As Date, _
                                            ByVal FinalDate As Date) As DataTable

        Try

            Dim sql As New StringBuilder

            ' The general configuration supplies FR240010BookId, the book whose header table holds
            ' the production rows read below.
            Dim config As CLS_GeneralConfigInfo = CLS_GeneralConfigDAL.GetEntityObject

            Dim subsql As New StringBuilder
            ' Each subsql piece starts with and so it can follow an existing condition, both
            ' inside the first join and after the where of the second insert. A HotelId of 0 or
            ' less adds no hotel filter.
            If HotelId > 0 Then subsql.Append(String.Format("and est.hotelid = {0} ", HotelId))
            ' dateadd(dd, datediff(dd, 0, x), 0) removes the time of day, so between covers the
            ' whole first and last days. The bounds are written month/day/year, so the server must
            ' read dates in that order.
            subsql.Append(String.Format("and dateadd(dd, datediff(dd, 0, est.fecha), 0) between '{0}' and '{1}'", _
                                        Format(InitialDate, "MM/dd/yyyy"), Format(FinalDate, "MM/dd/yyyy")))

            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString

            Dim clientstable As String = book.GetHeaderTableName(BookName)
            Dim prodtable As String = book.GetHeaderTableName(config.FR240010BookId)
            Dim systable As String = book.GetHeaderTableName(ABCP.EntityObjects.CLS_UserInfo.BookName)

            ' #Report columns are Id, ParentId, Code, Description, Rooms, Rate and Executive. Both
            ' inserts supply values positionally in this order.
            sql.AppendLine("create table #Report(Id int, ParentId int, Code nvarchar(10), [Description] nvarchar(100), Rooms int, Rate money, Executive int)")
            sql.AppendLine("-- Inserto la producción de empresas corporativas...")
            sql.AppendLine("insert into #Report")
            sql.AppendLine(String.Format("select emp.{0}, emp.{1}, emp.{2}, ", CLS_ClientInfo.NumDocField, _
                                                                              CLS_ClientInfo.EmpresaPadreField, _
                                                                              CLS_ClientInfo.ClaveField))
            sql.AppendLine(String.Format("emp.{0}, isnull(sum(est.ctosdia), 0), isnull(sum(est.tarifadia), 0), emp.ejecutiva", _
                                         CLS_ClientInfo.NombreComercialField))
            sql.AppendLine(String.Format("from {0} emp", clientstable))
            ' The filters sit in the join condition, not in the where, so a client with no
            ' production in range still gets a row, and isnull turns its empty sums into 0. A
            ' production row belongs to a client when its cveestda6 equals F followed by the
            ' client's code.
            sql.AppendLine(String.Format("left outer join {0} est on ('F' + emp.{1} = est.cveestda6 {2})", _
                                         prodtable, CLS_ClientInfo.ClaveField, subsql.ToString))
            sql.AppendLine(String.Format("left outer join {0} ej on (emp.{1} = ej.num_doc)", _
                                         systable, "ejecutiva"))

            sql.AppendLine("where emp.num_doc > 0")
            ' Grouping by the client columns gives one row per client, with summed ctosdia as
            ' Rooms and summed tarifadia as Rate.
            sql.AppendLine(String.Format("group by emp.num_doc, emp.{0}, emp.{1}, emp.{2}, emp.ejecutiva", _
                                         CLS_ClientInfo.EmpresaPadreField, _
                                         CLS_ClientInfo.ClaveField, _
                                         CLS_ClientInfo.NombreComercialField))

            sql.AppendLine("-- Inserto la producción de empresas que no están en el catálogo corporativo...")
            sql.AppendLine("insert into #Report")
            ' Catch-all row: a fixed Id, ParentId 0 and fixed code and description literals,
            ' carrying the totals of production rows whose key matched no client.
            sql.AppendLine("select 99999999, 0, 'ZZZZ', '--OTRAS EMPRESAS--', sum(est.ctosdia), sum(est.tarifadia), 0")
            sql.AppendLine(String.Format("from {0} est ", prodtable))
            sql.AppendLine(String.Format("left outer join {0} emp on est.cveestda6 = 'F' + emp.{1} ", _
                                         clientstable, CLS_ClientInfo.ClaveField))
            ' emp.num_doc being null after the left join marks the production rows that matched no
            ' client. The same hotel and date filters then apply.
            sql.AppendLine(String.Format("where emp.num_doc Is null {0}", subsql.ToString))
            ' This is the only select that returns rows in the batch, so it supplies the
            ' DataTable. The drop that follows removes the temporary table within the same call.
            sql.AppendLine("select * from #Report order by [Description]")
            sql.AppendLine("drop table #Report;")

            Return SqlHelper.ExecuteDatatable(sql.ToString, Me.ConnectionString)
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_ClientDAL.GetClientTreeProduction: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Lists active clients with positive keys: id and parentid as bigint, plus code, description,
    ''' executive name, RFC, core business and state, ordered by trade name. The id and parentid
    ''' names match what UpdateClientTree reads. When the user table cannot be resolved, the method
    ''' returns Nothing without an error.
    ''' </summary>
    Public Function GetSimpleTreeReport() As DataTable

        ' Stays Nothing when the If below is not entered, since that branch has no Else.
        GetSimpleTreeReport = Nothing

        Try

            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString
            Dim bookId As String = ABCP.EntityObjects.CLS_UserInfo.BookName
            Dim SysUserTable As String = book.GetHeaderTableName(bookId)

            If Not String.IsNullOrEmpty(SysUserTable) Then

                Dim sql As New StringBuilder
                ' Converting to bigint gives both key columns the same 64-bit type in the returned
                ' DataTable.
                sql.AppendLine(String.Format("select convert(bigint, emp.{0}) as id, ", CLS_ClientInfo.NumDocField))
                sql.AppendLine(String.Format("convert(bigint, emp.{0}) as parentid, ", CLS_ClientInfo.EmpresaPadreField))
                sql.AppendLine(String.Format("emp.{0} as code, ", CLS_ClientInfo.ClaveField))
                sql.AppendLine(String.Format("emp.{0} as [description], ", CLS_ClientInfo.NombreComercialField))
                sql.AppendLine(String.Format("ej.{0} as ejecutivo, ", ABCP.EntityObjects.CLS_UserInfo.NamePwField))
                sql.AppendLine(String.Format("emp.{0} as rfc, ", CLS_ClientInfo.RFCField))
                sql.AppendLine(String.Format("g.{0} as giro, ", CRM.EntityObjects.CLS_CoreBusiness_Info.Field_CoreBusiness))
                sql.AppendLine(String.Format("e.{0} as estado ", State.NameField))
                ' The client, core-business and state table names come from the GetHeaderTableName
                ' in scope, not from book. Only the user table is checked for emptiness before
                ' use.
                sql.AppendLine(String.Format("from {0} emp ", GetHeaderTableName(BookName)))
                ' The executive is joined on the user table's tabpass_id field; clients without a
                ' matching user keep a null executive name.
                sql.AppendLine(String.Format("left outer join {0} ej on (emp.{1} = ej.{2}) ", _
                                             SysUserTable, CLS_ClientInfo.ExecutiveIdField, _
                                             ABCP.EntityObjects.CLS_UserInfo.TabpassIdField))
                sql.AppendLine(String.Format("left outer join {0} g on emp.{1} = g.{2} ", _
                                             GetHeaderTableName(CRM.DataLayer.CLS_CoreBusiness_DAL.BookName), _
                                             CLS_ClientInfo.CoreBusinessIdField, _
                                             CRM.EntityObjects.CLS_CoreBusiness_Info.Field_Id))
                sql.AppendLine(String.Format("left outer join {0} e on emp.{1} = e.{2} ", _
                                             GetHeaderTableName(State.BookName), _
                                             CLS_ClientInfo.IdEstadoField, "num_doc"))

                ' Only clients whose active flag is 1 and whose key is positive are listed.
                sql.AppendLine(String.Format("where emp.{0} > 0 and emp.{1} = 1 order by emp.{2};", _
                                             CLS_ClientInfo.NumDocField, CLS_ClientInfo.IsActiveField, _
                                             CLS_ClientInfo.NombreComercialField))

                Return SqlHelper.ExecuteDatatable(sql.ToString, ConnectionString)

            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_ClientDAL.GetSimpleTreeReport: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

    ''' <summary>
    ''' Produces a per-client statistics summary for one hotel: daily figures for CloseDate and
    ''' accumulated figures for that date's month. StatCode1 decides which cveestda column links
    ''' production rows to statistics entries. Preconditions are checked in order: StatCode1
    ''' present, general configuration saved (Id above 0), configuration, production and statistics
    ''' tables resolvable, and StatCode1 found. Each failure throws its own message.
    ''' </summary>
    Public Function GetStatisticReport(ByVal CloseDate As Date, _
                                       ByVal HotelId As Integer, _
                                       ByVal StatCode1 As String, _
                                       ByVal StatCode2 As String) As DataTable

        Try
            If Not String.IsNullOrEmpty(StatCode1) Then

                ' The configuration provides the book ids of the statistics configuration,
                ' production and statistics tables.
                Dim config As CLS_GeneralConfigInfo = CLS_GeneralConfigDAL.GetEntityObject

                ' An Id of 0 or less is taken to mean the general configuration has not been saved
                ' yet.
                If config.Id > 0 Then

                    Dim book As New CLS_MAESTRA
                    book.ConnectionString = Me.ConnectionString
                    Dim tabconftable As String = book.GetHeaderTableName(config.TabConfBookId)
                    Dim prodtable As String = book.GetHeaderTableName(config.FR240010BookId)
                    Dim statstable As String = book.GetHeaderTableName(config.Tab_EstBookId)
                    Dim hotelstable As String = book.GetHeaderTableName(CRM.DataLayer.CLS_HotelDAL.BookName)
                    Dim clientstable As String = book.GetHeaderTableName(BookName)
                    Dim systable As String = book.GetHeaderTableName(ABCP.EntityObjects.CLS_UserInfo.BookName)


                    ' Only these three table names are checked; the hotel, client and user tables
                    ' are used as resolved.
                    If Not String.IsNullOrEmpty(tabconftable) AndAlso Not String.IsNullOrEmpty(prodtable) AndAlso Not String.IsNullOrEmpty(statstable) Then

                        Dim Level1 As Object
                        Dim Level2 As Object = 0
                        Dim sql As String

                        ' Lo primero será obtener el valor real de cada clave estadística (árbol) asignada en el catalogo
                        ' de huespedes..
                        sql = String.Format("select count([cvetab]) from {0} where [cvetab] <= '{1}' and hotelid = {2}", _
                                            tabconftable, Replace(StatCode1, "'", "''"), HotelId)
                        ' Level1 counts this hotel's configured codes that sort at or below
                        ' StatCode1, which gives the code's position in that ordering. Example: if
                        ' the hotel's codes are A, B and C and StatCode1 is B, the count is 2 and
                        ' the link column becomes cveestda2. The ordering follows the database's
                        ' string comparison.
                        Level1 = SqlHelper.ExecuteScalar(sql, Me.ConnectionString)
                        If Not String.IsNullOrEmpty(StatCode2) Then
                            sql = String.Format("select count([cvetab]) from {0} where [cvetab] <= '{1}' and hotelid = {2}", _
                                                tabconftable, Replace(StatCode2, "'", "''"), HotelId)
                            ' Level2 keeps its initial 0 when StatCode2 is empty, and ClaveEst2
                            ' then stays empty below.
                            Level2 = SqlHelper.ExecuteScalar(sql, Me.ConnectionString)
                        End If

                        ' A count of 0 means no configured code sorts at or below StatCode1 for
                        ' that hotel, and the report stops with an error.
                        If (Level1 IsNot Nothing AndAlso IsNumeric(Level1) AndAlso CInt(Level1) > 0) Then

                            ' Definimos las claves estadisticas...
                            Dim ClaveEst1 As String = String.Format("cveestda{0}", Level1)
                            ' Stays empty unless a second code was given and found.
                            Dim ClaveEst2 As String = ""
                            If (Level2 IsNot Nothing AndAlso IsNumeric(Level2) AndAlso CInt(Level2) > 0) Then ClaveEst2 = String.Format("cveestda{0}", Level2)

                            ' CampoClave is the table-qualified link column, with a trailing
                            ' space. The statistics join compares it with typtab + clave.
                            Dim CampoClave As String = String.Format("{0}.{1} ", prodtable, ClaveEst1)
                            Dim CampoClave2 As String = ""
                            Dim sqlFields As New StringBuilder(String.Format("{0} as Clave", CampoClave))
                            Dim sqlgroup As New StringBuilder(String.Format("{0}.{1} ", prodtable, ClaveEst1))
                            If Not String.IsNullOrEmpty(ClaveEst2) Then
                                CampoClave2 = String.Format("{0}.{1} ", prodtable, ClaveEst2)
                                sqlFields.Append(String.Format(", {0} as Clave2", CampoClave2))
                                sqlgroup.Append(String.Format(", {0}.{1}", prodtable, ClaveEst2))
                            End If

                            Dim sqlbase As New StringBuilder
                            sqlbase.AppendLine(String.Format("SELECT {0}.Grupal, {1}.Name, ", statstable, hotelstable))
                            ' Production rows with no matching client are labelled EMPRESAS
                            ' LOCALES through isnull, and they group together under that label.
                            sqlbase.AppendLine(String.Format("isnull(Clientes.NombreComercial, 'EMPRESAS LOCALES') as Clave, {0}.nombrepw, ParentClient.NombreComercial, ", systable))
                            ' Daily columns: each CASE keeps a value only for rows whose date,
                            ' with the time removed, equals CloseDate, so the sums give that
                            ' single day's totals. CtosProDia uses max instead of sum.
                            sqlbase.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.NoPerdia, 0) else 0 end) as NoPerdia, ", _
                                                             prodtable, Format(CloseDate, "MM/dd/yyyy")))
                            sqlbase.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.CtosDia, 0) else 0 end) as CtosDia, ", _
                                                             prodtable, Format(CloseDate, "MM/dd/yyyy")))
                            sqlbase.AppendLine(String.Format("max(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.CtosProDia, 0) else 0 end) as CtosProDia, ", _
                                                             prodtable, Format(CloseDate, "MM/dd/yyyy")))
                            sqlbase.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.EntraDia, 0) else 0 end) as EntraDia, ", _
                                                             prodtable, Format(CloseDate, "MM/dd/yyyy")))
                            sqlbase.AppendLine(String.Format("sum(case when dateadd(dd, datediff(dd, 0, {0}.fecha), 0) = '{1}' then isnull({0}.TarifaDia, 0) else 0 end) as TarifaDia, ", _
                                                             prodtable, Format(CloseDate, "MM/dd/yyyy")))

                            ' Información Acumulada
                            sqlbase.AppendLine(String.Format("sum({0}.NoPerdia) as NoPerMes, ", prodtable))
                            ' Monthly columns sum over every row the where clause keeps: the whole
                            ' month and year of CloseDate for this hotel.
                            sqlbase.AppendLine(String.Format("sum({0}.Ctosdia) as CtosMes, ", prodtable))
                            sqlbase.AppendLine(String.Format("sum({0}.CtosProdia) as CtosProMes, ", prodtable))
                            sqlbase.AppendLine(String.Format("sum({0}.Entradia) as EntraMes, ", prodtable))
                            sqlbase.AppendLine(String.Format("sum({0}.Tarifadia) as TarifaMes ", prodtable))


                            sqlbase.AppendLine(String.Format("from {0} ", prodtable))
                            sqlbase.AppendLine(String.Format("left outer join {0} ", statstable))
                            ' A statistics entry matches when its typtab followed by its clave
                            ' equals the production row's link column and it belongs to the same
                            ' hotel.
                            sqlbase.AppendLine(String.Format("on ({0}.typtab + {0}.clave = {1} and {0}.hotelid = {2})", _
                                                             statstable, CampoClave, HotelId))

                            sqlbase.AppendLine(String.Format("left outer join {0} ", hotelstable))
                            sqlbase.AppendLine(String.Format("on ({0}.hotelid = {1}.num_doc)", prodtable, hotelstable))

                            sqlbase.AppendLine(String.Format("left outer join {0} Clientes ", clientstable))
                            ' Clients are found through the statistics entry's clave. Their
                            ' executive and parent client are then joined through the client's
                            ' executiveId and ParentId.
                            sqlbase.AppendLine(String.Format("on ({0}.clave = Clientes.clave)", statstable))

                            sqlbase.AppendLine(String.Format("left outer join {0} ", systable))
                            sqlbase.AppendLine(String.Format("on (Clientes.executiveId = {0}.tabpass_id)", systable))

                            sqlbase.AppendLine(String.Format("left outer join {0} ParentClient", clientstable))
                            sqlbase.AppendLine("on (Clientes.ParentId = ParentClient.num_doc)")


                            ' The month and year of the formatted CloseDate bound the period. The
                            ' next line limits the rows to the requested hotel.
                            sqlbase.AppendLine(String.Format("where month({0}.fecha) = month('{1}') and year({0}.fecha) = year('{1}') ", _
                                                             prodtable, Format(CloseDate, "MM/dd/yyyy")))
                            sqlbase.AppendLine(String.Format("and {0}.hotelid = {1} ", prodtable, HotelId))

                            ' One output row per combination of group flag, hotel name, parent
                            ' name, client name and executive name.
                            sqlbase.AppendLine(String.Format("group by {0}.Grupal, {2}.Name, ParentClient.NombreComercial, Clientes.NombreComercial, {1}.nombrepw ", _
                                                             statstable, systable, hotelstable))

                            ' Seleccionamos los datos...
                            Return SqlHelper.ExecuteDatatable(sqlbase.ToString, Me.ConnectionString)

                        Else
                            Throw New Exception("No fue posible encontrar la clave estadística especificada.")
                        End If
                    Else
                        Throw New Exception("No ha completado la configuración de books en la configuración general de variables del front.")
                    End If
                Else
                    Throw New Exception("Primero debe completar la configuración general de variables del front.")
                End If
            Else
                Throw New Exception("Debe especificar la clave estadística para genera el reporte.")
            End If
        Catch ex As Exception
            ' Every precondition failure above is thrown inside this Try, so the caller receives
            ' it with this prefix.
            Dim msg As String = String.Format("CLS_StatisticReports.GetStatisticReport: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function

#End Region

#Region "cxc_En Ebook"
    ''' <summary>
    ''' Shared helper that needs no instance. It reads the connection string straight from the
    ''' global configuration, which must already be loaded because it is not checked for Nothing. It
    ''' returns every client with a positive key whose CveCtaContable is empty, '0' or null.
    ''' </summary>
    Public Shared Function cxc_ObtenClientesSinCuenta() As DataTable
        cxc_ObtenClientesSinCuenta = Nothing

        Try
            Dim book As New CLS_MAESTRA
            book.ConnectionString = PROCNASA.GLOBAL.CONFIG.SystemConnectionString
            Dim HeaderTable As String = book.GetHeaderTableName(BookName)
            ' Three states count as "no value" for CveCtaContable: an empty string, the literal
            ' '0', and null.
            Dim Query As String = "select * from " & HeaderTable & " where (CveCtaContable = '' or CveCtaContable = '0' or CveCtaContable is null) and num_doc >0;"
            ' Both the table-name lookup and this query use the global connection string, not any
            ' instance's ConnectionString.
            Dim Result As DataTable = SqlHelper.ExecuteDatatable(Query, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            cxc_ObtenClientesSinCuenta = Result
        Catch ex As Exception
            Dim msg As String = String.Format("CLS_PolicyDAL.GetPolicyInfo: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

    End Function
#End Region
#Region " Clientes "

    ''' <summary>
    ''' Returns a client only when both the RFC and the key match. Example: RFC X with ID 10 finds
    ''' nothing when num_doc 10 holds a different RFC, and the not-found error is rethrown with the
    ''' "Client.GetClient: " prefix.
    ''' </summary>
    Public Function GetClient(ByVal RFC As String, ByVal ID As Integer) As CLS_ClientInfo

        GetClient = Nothing

        Try
            Dim book As New CLS_MAESTRA
            book.ConnectionString = Me.ConnectionString
            Dim HeaderTable As String = book.GetHeaderTableName(BookName)

            If Not String.IsNullOrEmpty(HeaderTable) Then

                ' The RFC is escaped by doubling quotes. ID is an Integer here, unlike the Long
                ' key of GetClient(Id).
                Dim Query As String = String.Format("select * from {0} where {1} = '{2}' and num_doc > 0 and num_doc={3}", _
                                                    HeaderTable, _
                                                    CLS_ClientInfo.RFCField, _
                                                    Replace(RFC, "'", "''"), _
                                                    ID)

                Dim tblClients As DataTable = SqlHelper.ExecuteDatatable(Query, _
                                                                         Me.ConnectionString)

                If tblClients IsNot Nothing AndAlso tblClients.Rows.Count > 0 Then

                    Return GetClient(tblClients.Rows.Item(0))

                Else
                    Throw New Exception("No encontré el registro deseado")
                End If
            Else
                Dim msg As String = String.Format("No encontré la tabla de encabezado del book {0}", BookName)
                ' As in the other lookups, an unresolved header table shows a dialog and returns
                ' Nothing instead of throwing.
                MessageBox.Show(msg)
            End If


        Catch ex As Exception
            Dim msg As String = String.Format("Client.GetClient: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try


    End Function
#End Region

End Class

End Namespace
