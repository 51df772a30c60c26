' Manages suppliers stored in the "eSupplier" book: reads, searches and saves supplier records
' through a data-access object, and builds the book's default configuration records the first time
' they are needed. The connection string lives on the shared m_SupplierDAO field, and each read or
' search copies it onto a new data-access object made for that call. GetOrCreateDefaultIntegrador
' calls GetOrCreateDefaultSubset and ties the two records together. It also adds a tab that points
' to the "eSupplierUser" book, whose structure GetBookStructureSupplierUsers describes. Both book
' structures set the folio to start at 1 and record the current global user as the last user.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_SupplierBAL
        Inherits CLS_BaseDefaultBook
        ''' <summary>
        ''' Book name used to look up this book's Id, to name the book in GetBookStructure, and as
        ''' the value of the Book_Name override.
        ''' </summary>
        Public Const BookName As String = "eSupplier"

        ''' <summary>
        ''' Holds the connection string for the whole object, because the ConnectionString property
        ''' reads and writes through this field; Save replaces it with a new instance.
        ''' </summary>
        Private m_SupplierDAO As CLS_SupplierDAO
        ''' <summary>
        ''' Key of the default integrador record that GetOrCreateDefaultIntegrador searches for and,
        ''' when it is missing, creates.
        ''' </summary>
        Public Const m_DefaultIntegradorCode As String = "eIntegradorProveedores"
        ''' <summary>
        ''' Code of the default subset; GetOrCreateDefaultSubset uses it both to search and to
        ''' create.
        ''' </summary>
        Public Const m_DefaultSubsetCode As String = "eSubconjuntoProveedores"
        Public Const TemplateVersion As String = "4.1.5.9" 'Se usa para determinar la versión en código de un insert FINAL
        ''' <summary>
        ''' Has no backing field of its own, so setting it before any call is what gives every
        ''' method in this class its database.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_SupplierDAO.ConnectionString
            End Get
            Set(value As String)
                m_SupplierDAO.ConnectionString = value
            End Set
        End Property
        Public Sub New()
            ' Creating the DAO here is what lets ConnectionString be set right after construction
            ' without a null reference.
            m_SupplierDAO = New CLS_SupplierDAO()
        End Sub
        Public Function GetSupplier(ByVal Id As Integer) As CLS_SupplierInfo
            Dim Res As CLS_SupplierInfo
            ' A new DAO for each call, given the shared connection string, leaves m_SupplierDAO
            ' untouched by reads.
            Dim lSupplierDAO As New CLS_SupplierDAO
            lSupplierDAO.ConnectionString = ConnectionString
            Res = lSupplierDAO.GetEntityObject(Id)
            Return Res
        End Function

        ''' <summary>
        ''' Looks up one supplier by its RFC through the DAO; this method adds no checks of its own.
        ''' </summary>
        Public Function GetEntityObjectByRfc(ByVal Rfc As String) As CLS_SupplierInfo
            Dim Res As CLS_SupplierInfo
            Dim lSupplierDAO As New CLS_SupplierDAO
            lSupplierDAO.ConnectionString = ConnectionString
            Res = lSupplierDAO.GetEntityObjectByRfc(Rfc)
            Return Res
        End Function

        Public Function GetSuppliers() As List(Of CLS_SupplierInfo)
            Dim Res As List(Of CLS_SupplierInfo)
            Dim lSupplierDAO As New CLS_SupplierDAO
            lSupplierDAO.ConnectionString = ConnectionString
            Res = lSupplierDAO.GetEntityObjects()
            Return Res
        End Function

        ''' <summary>
        ''' Passes the id and the new observation text straight to the DAO and returns the integer
        ''' the DAO reports.
        ''' </summary>
        Public Function UpdateObservacion(ByVal id As Integer, ByVal observ As String) As Integer
            Dim ResultId As Integer
            Dim lSupplierDAO As New CLS_SupplierDAO
            lSupplierDAO.ConnectionString = ConnectionString
            ResultId = lSupplierDAO.UpdateObservacion(id, observ)
            Return ResultId
        End Function

        Public Function Save(ByVal SupplierInfo As CLS_SupplierInfo) As Integer
            Dim ResultId As Integer
            Try
                ' The connection string must be read before m_SupplierDAO is replaced on the next
                ' line, because the property getter reads from that field; reading it afterwards
                ' would return the new DAO's value instead.
                Dim lConnectionString As String = ConnectionString
                m_SupplierDAO = New CLS_SupplierDAO
                m_SupplierDAO.ConnectionString = lConnectionString
                ' An Id of 0 marks a record that is not yet stored, so it is inserted; any other
                ' Id updates the existing row. Either way the DAO's integer result is returned.
                If (SupplierInfo.Id = 0) Then
                    ResultId = m_SupplierDAO.Insert(SupplierInfo)
                Else
                    ResultId = m_SupplierDAO.Update(SupplierInfo)
                End If
                Return ResultId
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Searches with a DAO opened on this object's connection string.
        ''' </summary>
        Public Function FindBy(ByVal SupplierInfo As CLS_SupplierInfo) As List(Of CLS_SupplierInfo)
            'Esta cláusula solo intenta jalar a través de la clave
            'y el Id de la información.

            'Si decides buscar por cualquier otro campo, debes modificar esta función
            Dim Resl As List(Of CLS_SupplierInfo)
            Dim lSupplierDAO As New CLS_SupplierDAO
            lSupplierDAO.ConnectionString = ConnectionString
            Resl = lSupplierDAO.FindBy(SupplierInfo)
            Return Resl
        End Function
        ''' <summary>
        ''' Same search, but the DAO uses the caller's transaction and no connection string, so the
        ''' lookup takes part in that open transaction.
        ''' </summary>
        Public Function FindBy(ByVal SupplierInfo As CLS_SupplierInfo, ByVal Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_SupplierInfo)
            'Esta cláusula solo intenta jalar a través de la clave
            'y el Id de la información.

            'Si decides buscar por cualquier otro campo, debes modificar esta función
            Dim Resl As List(Of CLS_SupplierInfo)
            Dim lSupplierDAO As New CLS_SupplierDAO
            lSupplierDAO.Transaction = Transaction
            Resl = lSupplierDAO.FindBy(SupplierInfo)
            Return Resl
        End Function

        Public Function GetOrCreateDefaultSubset() As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
            Dim Res As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo = Nothing

            Dim lBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubSet()
            Dim SubSetInfoFound As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
            ' An existing subset with the default code is returned as found, without checking its
            ' settings.
            SubSetInfoFound = lBAL.GetSubSetConfiguration(m_DefaultSubsetCode)
            If SubSetInfoFound IsNot Nothing Then
                Res = SubSetInfoFound
            Else
                'Si no existe el Subconjunto se crea y se regresa
                'Se recupera el Id del Libro para ponerlo como fuente de datos
                'Se Guarda y se regresa el Objeto de Negocio

                Dim lBkBal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                ' The subset needs the book's Id as its data source. If the book is not
                ' registered, GetId gives 0 or less, nothing is created and the method returns
                ' Nothing.
                Dim BookId As Integer = lBkBal.GetId(BookName)
                If BookId > 0 Then
                    SubSetInfoFound = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo()
                    With SubSetInfoFound
                        .AllowEdit = True
                        .AllowNew = True
                        .Code = m_DefaultSubsetCode
                        .DisplayEmailButton = True
                        .DisplayExcelButton = True
                        .DisplayPreviewButton = True
                        .SourceId = BookId
                        .SourceType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.Documental
                        .Title = "Todos los Proveedores"
                    End With
                    ' The Id returned by Save is written back so callers, such as
                    ' GetOrCreateDefaultIntegrador, can link other records to it.
                    SubSetInfoFound.Id = lBAL.Save(SubSetInfoFound)
                    Res = SubSetInfoFound
                Else
                End If
            End If
            Return Res
        End Function
        Public Function GetOrCreateDefaultIntegrador() As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            Dim Res As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo = Nothing

            Dim lBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL()
            Dim ConfigInfoFound As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            ConfigInfoFound = lBAL.GetEntityObject(m_DefaultIntegradorCode)
            ' A record is reused as is only if it exists and has a positive Id. A record found
            ' with Id 0 drops into the creation branch, where it is filled in and saved rather
            ' than replaced.
            If ConfigInfoFound IsNot Nothing AndAlso ConfigInfoFound.Id > 0 Then
                Res = ConfigInfoFound
            Else
                'Necesita Libro de ayuda
                Dim lBkBal As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                ' As with the subset, nothing is created unless the "eSupplier" book exists;
                ' otherwise the method returns Nothing.
                Dim BookId As Integer = lBkBal.GetId(BookName)
                If BookId > 0 Then
                    If ConfigInfoFound Is Nothing Then
                        ConfigInfoFound = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo()
                    End If
                    With ConfigInfoFound
                        .BookId = BookId
                        .Clave = m_DefaultIntegradorCode
                        .Descripcion = "Integrador default del sistema para ver los Proveedores."
                        .Nombre = "Integrador Proveedores"
                        .UsarAgenda = True
                    End With
                    'Una Vez lleno el Objeto de Negocios, se debe generar el subconjunto
                    'de la misma manera, el subconjunto es invisible
                    ConfigInfoFound.Id = lBAL.Save(ConfigInfoFound)

                    Dim SubSetInfoFound As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubsetInfo
                    ' Gets the default subset, creating it if needed, so the integrador can be
                    ' linked to it by Id and title.
                    SubSetInfoFound = GetOrCreateDefaultSubset()
                    Dim lSubConjuntoIntegradorBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL()
                    Dim lSubConjuntoIntegradorInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo()
                    With lSubConjuntoIntegradorInfo
                        .IntegradorId = ConfigInfoFound.Id
                        .SubconjuntoId = SubSetInfoFound.Id
                        .SubconjuntoName = SubSetInfoFound.Title
                    End With
                    ' Link between the integrador and the subset is saved without first checking
                    ' whether one already exists.
                    lSubConjuntoIntegradorBal.Save(lSubConjuntoIntegradorInfo)

                    'Se creará la pestaña de la relacion para un User
                    Dim iBookIdUser As Integer = lBkBal.GetId("eSupplierUser")
                    If iBookIdUser > 0 Then
                        Dim lIntegradorTabBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorPestanasBAL()
                        Dim lTabInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo() With {
                            .BookId = iBookIdUser,
                            .IdConfiguracion = ConfigInfoFound.Id
                        }
                        ' Searches by this book Id and integrador Id, so the tab is created only
                        ' once for each pair; the same info object is then filled in and saved.
                        Dim lTabesInfo = lIntegradorTabBal.FindBy(lTabInfo)
                        If lTabesInfo Is Nothing OrElse lTabesInfo.Count <= 0 Then
                            With lTabInfo
                                .BookId = iBookIdUser
                                .IdConfiguracion = ConfigInfoFound.Id
                                ' OrderIndex 1 makes this the first tab of the integrador, and the
                                ' ePrincipal relation type marks it as the main relation.
                                .OrderIndex = 1
                                .PageDescription = "Pestaña de creación de contactos de los clientes."
                                .PageName = "Contactos"
                                .RelationFieldName = "ClientId"
                                .RelationType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorPestanasInfo.eRelationType.ePrincipal
                            End With
                            lIntegradorTabBal.Save(lTabInfo)
                        End If
                    End If

                    Res = ConfigInfoFound
                Else
                End If
            End If

            Return Res
        End Function
        ''' <summary>
        ''' Builds the description of the supplier book, from its book info and template, for the
        ''' caller to create or check the book; nothing is written to the database here.
        ''' </summary>
        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim Description As String = "Book para almacenar la configuración de los supplier."
                Dim lBookInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo()
                With lBookInfo
                    ' Both the initial and the current folio start at 1.
                    .ActualFolio = 1
                    .InitialFolio = 1
                    ' Takes the login of the global current user, so a user must be set before
                    ' this is called.
                    .LastUser = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
                    .Name = BookName
                    .Description = "Proveedores"
                    .Status = CLS_BookInfo.eStatus.eActivated
                End With

                Dim lTemplate As New CLS_Template()
                With lTemplate
                    .Description = "eClient"
                    .Fields = Client.ClientsFieldCollection()
                    ' This template version is a literal of its own and is separate from the
                    ' TemplateVersion constant.
                    .Version = "4.7.0.5"
                End With

                ' Any failure is written to the console and raised again as a new exception
                ' carrying the message text.
                Return New CLS_BookStructure(AssemblyName, lBookInfo, Description, lTemplate)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_SupplierBAL.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Builds the same kind of structure for the "eSupplierUser" book, from the end-user field
        ''' collection.
        ''' </summary>
        Public Function GetBookStructureSupplierUsers(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim Description As String = "Book para almacenar la configuración de usuarios de los supplier."
                Dim lBookInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo()
                With lBookInfo
                    .ActualFolio = 1
                    .InitialFolio = 1
                    .LastUser = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
                    .Name = "eSupplierUser"
                    .Description = "Usuarios Proveedores"
                    .Status = CLS_BookInfo.eStatus.eActivated
                End With

                Dim lTemplate As New CLS_Template()
                With lTemplate
                    .Description = "eEndUser"
                    .Fields = EndUser.EndUserFieldCollection()
                    .Version = "4.2.7.2"
                End With

                Return New CLS_BookStructure(AssemblyName, lBookInfo, Description, lTemplate)
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_SupplierBAL.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
        'Cuando se crea la estructura del book, verifica que estén los datos default
        Public Shared Function VerifyData() As Boolean
            Try

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_SuppliereBAL.VerifyData: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return False
        End Function
        Public Shared Function GetSupplierHelpConfiguration() As Integer
            Try

                Dim lBook As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Book()
                Dim SupplierInfoFound As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = lBook.GetBook(BookName)
                ' A book Id of 0 or less skips all help work, and the method ends at the Return
                ' Nothing below.
                If SupplierInfoFound.Id > 0 Then
                    Dim lHelpBal As New CLS_HELP()
                    Dim lHelpInfo As New CLS_TabEstInfo()
                    lHelpInfo.Description = "AYUDA-PROVEEDORES"
                    ' Finds help records by description only. If one or more exist, the first
                    ' one's Id is returned and nothing new is saved.
                    Dim lHelpInfos As List(Of CLS_TabEstInfo) = lHelpBal.FindBy(lHelpInfo)

                    If lHelpInfos IsNot Nothing AndAlso lHelpInfos.Count > 0 Then
                        Return lHelpInfos(0).Id
                    Else
                        lHelpInfo.Field1 = "Clave"
                        lHelpInfo.Field2 = "NombreComercial"
                        ' The help code joins "AF4-" and the book Id, so a book with Id 12 gives
                        ' "AF4-12". The help reads the book's header table and shows the Clave and
                        ' NombreComercial columns.
                        lHelpInfo.Code = String.Format("AF4-{0}", SupplierInfoFound.Id.ToString())
                        lHelpInfo.Header1 = "Clave"
                        lHelpInfo.Header2 = "NombreComercial"
                        lHelpInfo.TableName = SupplierInfoFound.HeaderTableName
                        Return lHelpBal.Save(lHelpInfo)
                    End If
                End If
                ' Nothing converted to Integer is 0, so callers get 0 when the book is missing.
                Return Nothing
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Returns the BookName constant.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property

        Public Overrides Sub VerifyHelpinFields()
            Try

            Catch ex As Exception
                Dim msg As String = String.Format("CLS_ProductCBAL.VerifyHelpinFields: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Sub
    End Class
End Namespace
