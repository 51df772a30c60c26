Imports System.Collections.Generic
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBOOK.BusinessLayer


    ''' <summary>
    ''' Clase de negocios del Book
    ''' </summary>
    Public Class CLS_Book

        ''' <summary>
        ''' Capa de acceso a datos
        ''' </summary>
        Private BookDAL As CLS_Conf_Bloq

        ''' <summary>
        ''' Variable para almacenar la cadena de conexión
        ''' </summary>
        Private m_ConnectionString As String

        ''' <summary>
        ''' Constructor del Book
        ''' </summary>
        Sub New()
            If Not (LORVAVEX.EVRERA.[GLOBAL].CONFIG Is Nothing) Then
                m_ConnectionString = LORVAVEX.EVRERA.[GLOBAL].CONFIG.SystemConnectionString
            End If

            ' The connection string is read from the global configuration only when that
            ' configuration exists. Otherwise the data layer starts with Nothing until
            ' ConnectionString is assigned.
            BookDAL = New CLS_Conf_Bloq(m_ConnectionString)
        End Sub


        ''' <summary>
        ''' Cadena de conexión al origen de datos
        ''' </summary>
        ''' <value>Valor para esta propiedad</value>
        ''' <returns>Valor actual de la propiedad</returns>
        Public Property ConnectionString() As String
            Get
                Return m_ConnectionString
            End Get
            Set(ByVal Value As String)
                m_ConnectionString = Value
                ' This keeps the data layer on the same database as this object. Helpers created
                ' per call, such as CLS_MAESTRA and CLS_FileAttach, read the current value when
                ' they are built, so a change affects only later calls.
                If Not (BookDAL Is Nothing) Then
                    BookDAL.ConnectionString = m_ConnectionString
                End If
            End Set
        End Property

        ''' <summary>
        ''' Obtiene el objeto que contiene la información de un book en específico
        ''' </summary>
        ''' <param name="BookId">Cve del book</param>
        Public Function GetBook(ByVal BookId As Integer) As CLS_BookInfo
            Return BookDAL.GetBook(BookId)
        End Function

        ''' <summary>
        ''' This overload looks the book up by name instead of by Id.
        ''' </summary>
        Public Function GetBook(BookName As String) As CLS_BookInfo
            Return BookDAL.GetBook(BookName)
        End Function


        ''' <summary>
        ''' Efectúa la inserción o actualización de un book en la base de datos
        ''' dependiendo de la propiedad Id que posea el objeto que se pasa
        ''' como parámetro.
        ''' </summary>
        ''' <param name="BookInfo">Objeto de tipo CLS_BookInfo que se desea insertar o actualizar</param>
        ''' <returns>Cve del Book que se insertó o actualizó</returns>
        Public Function Save(ByVal BookInfo As eBook.EntityObjects.CLS_BookInfo) As Integer
            Try

                If Not (BookInfo Is Nothing) Then
                    With BookInfo
                        Dim Resultado As Int32 = 0
                        ' An Id of 0 marks a new book. Any other value, including a negative one,
                        ' goes to Update.
                        If BookInfo.Id = 0 Then

                            Resultado = BookDAL.Insert(BookInfo)
                            ' The value returned by Insert becomes the book's Id, so the caller's
                            ' object carries the new key after the call.
                            BookInfo.Id = Resultado

                        Else

                            ' The result of Update is not used; the existing Id is returned
                            ' unchanged.
                            Resultado = BookDAL.Update(BookInfo)


                        End If

                        Return BookInfo.Id
                    End With
                Else
                    Throw (New Exception("No ha especificado una referencia de objeto book."))
                End If

            Catch ex As Exception
                ' Every failure, including the missing-object case above, reaches the caller as a
                ' new Exception. Its message is prefixed with the method name, and only the
                ' original message is kept.
                Dim MsgError As String = String.Format("CLS_BOOK.Save: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try
        End Function


        ''' <summary>
        ''' Efectúa el borrado lógico de un book cambiando su estatus a N
        ''' </summary>
        ''' <param name="BookId">Cve del Book</param>
        ''' <returns>1 en caso de éxito</returns>
        Public Function DeleteLogic(ByVal BookId As Integer) As Integer
            Return BookDAL.DeleteLogic(BookId)
        End Function


        ''' <summary>
        ''' Obtiene el nombre del archivo de carátula relacionado con el book
        ''' </summary>
        ''' <param name="BookId">Cve del Book</param>
        ''' <returns>Cadena que contiene el nombre del archivo</returns>
        Public Function GetRelatedFileName(ByVal BookId As Integer) As String
            Try
                Dim TmpFileAttachDAL As New DataLayer.CLS_FileAttach() With {.ConnectionString = Me.ConnectionString}
                Dim TmpPattern As New eBook.EntityObjects.CLS_FileAttachInfo
                With TmpPattern
                    ' The search matches attachments registered under this program key together
                    ' with the book Id.
                    .ProgramSec = "dbCONF_BLOQ"
                    .IdSec = BookId
                End With

                Dim TmpFiles As List(Of EntityObjects.CLS_FileAttachInfo) = TmpFileAttachDAL.SimpleHelpFindBy(TmpPattern)
                If Not TmpFiles Is Nothing AndAlso TmpFiles.Count > 0 Then
                    ' Only the first match is used, and any directory part is stripped. For
                    ' example, a stored "docs\cover.pdf" yields "cover.pdf". When nothing matches,
                    ' an empty string is returned.
                    Return IO.Path.GetFileName(TmpFiles(0).FileName)
                Else
                    Return ""
                End If

            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_BOOK.getRelatedFileName: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try
        End Function

        ''' <summary>
        ''' Obtiene una descripción del tipo del book seleccionado, en base a las propiedades que posee
        ''' </summary>
        Public Function GetBookType(BookInfo As CLS_BookInfo) As String
            Try
                ' Later checks overwrite earlier ones, so precedence runs from IsForModule down to
                ' IsExcelBook. A book flagged both Excel and Virtual is reported as "Virtual".
                ' With no flag set the result is "Normal".
                Dim tmpType As String = "Normal"
                With BookInfo
                    If .IsExcelBook Then tmpType = "Imp. Excel"
                    If .IsInternalBook Then tmpType = "Interno"
                    If .IsWorkSpace Then tmpType = "Area de Trabajo"
                    If .IsVirtualBook Then tmpType = "Virtual"
                    If .isMonthlyBook Then tmpType = "Mensual"
                    If .IsForModule Then tmpType = "DeLosModulos"
                End With
                Return tmpType
            Catch ex As Exception
                ' Errors, such as a Nothing BookInfo, are logged and turned into an empty string
                ' instead of being thrown.
                Console.WriteLine("Error en la función CLS_TAB_EST.isHelpUsed(" & ex.TargetSite.Name & "): " & ex.Message)
                Return ""
            End Try
        End Function


        ''' <summary>
        ''' Crea las tablas del book
        ''' </summary>
        ''' <remarks>ID del book del cual crearemos sus estructuras</remarks>
        Public Function CreateNormalBookTables(ByVal BookInfo As CLS_BookInfo) As Integer
            Try
                If Not (BookInfo Is Nothing) Then
                    With BookInfo
                        ' Tables can be created only after the book has been saved and has a
                        ' positive Id.
                        If .Id > 0 Then

                            'Obtenemos el nombre de las tablas de encabezado y detalle
                            Dim HeaderTabName As String = IIf(Not String.IsNullOrEmpty(.HeaderTableName), .HeaderTableName, String.Format("dbENC{0}", .Id))
                            ' A blank configured name falls back to one built from the Id. For
                            ' example, book 42 gets dbENC42 and dbDET42.
                            Dim DetailTabName As String = IIf(Not String.IsNullOrEmpty(.DetailTableName), .DetailTableName, String.Format("dbDET{0}", .Id))

                            'Obtenemos la base de datos del acceso a datos del Book
                            Dim MasterDAL As New eBOOK.DataLayer.CLS_MAESTRA() With {.ConnectionString = m_ConnectionString}

                            'Creamos las tablas de encabezado y detalle desde el acceso a datos
                            'también les indicamos el TemplateId ya que entra en acción para el nuevo proceso de
                            'búsqueda de estructuras
                            Dim Resultado As Integer = MasterDAL.CreateTabEnc(HeaderTabName, .TemplateId)
                            ' The header table is created first, and the detail table only when
                            ' that succeeds. A negative result from either call becomes an
                            ' exception. If the detail step fails, the header table stays in
                            ' place, because nothing here removes it.
                            If Resultado >= 0 Then
                                'Creamos la tabla de detalle
                                Resultado = MasterDAL.CreateTabDet(DetailTabName, .TemplateId)

                                'Si se creó correctamente, retornamos el valor, si no,
                                'lanzamos una excepción
                                If Resultado >= 0 Then
                                    ' The detail table's result is returned; the header result is
                                    ' not passed on.
                                    Return Resultado
                                Else
                                    Throw New Exception("No fue posible crear la tabla de detalle.")
                                End If
                            Else
                                Throw New Exception("No fue posible crear la tabla de encabezado.")
                            End If

                        Else
                            Throw New Exception("No tengo el dato de cve de book a actualizar.")
                        End If
                    End With
                Else
                    Throw New Exception("No se ha inicializado el objeto Book.")
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_BOOK.createBookTables: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try
        End Function

        ''' <summary>
        ''' este metodo solo verificara la existencia de los campos fijos de un folio, es decir, siempre 
        ''' estaran correctamente los campos fijos y no los estructurados, a menos que se haga de manera
        ''' manual. El objetivo de este es enfocarnos principalmente en la verificacion de los campos
        ''' fijos y sobretodo crearlos solo de ser necesario (para no modificar los estructurados)
        ''' </summary>
        Public Function CreateBookTablesOnlyFixedFields(BookId As Integer) As Boolean
            Dim MasterDAL As New eBOOK.DataLayer.CLS_MAESTRA() With {.ConnectionString = m_ConnectionString}
            Return MasterDAL.CreateBookTablesOnlyFixedFields(BookId)
        End Function

        ''' <summary>
        ''' Función que devuelve el último número de documento asignado en el book
        ''' </summary>
        Public Function GetLastAssignedDocumentNumber(ByVal BookId As Integer) As Integer
            ' The shared data-layer method receives no connection string from this instance, so a
            ' ConnectionString set here does not reach it.
            Return DataLayer.CLS_Book.GetLastAssignedDocumentNumber(BookId)
        End Function

        Public Function GetLastAssignedDocumentNumber(BookName As String) As Integer
            Return DataLayer.CLS_Book.GetLastAssignedDocumentNumber(BookName)
        End Function


        ''' <summary>
        ''' Función que indica si un libro sencillo ya existe
        ''' </summary>
        Public Function ChkifBookExists(BookName As String) As Boolean
            Dim BookId As Integer = BookDAL.GetBookId(BookName)
            ' Any Id of 0 or below is treated as not found.
            Return (BookId > 0)
        End Function

        Public Function GetBookName(BookId As Integer) As String
            Dim BookName As String = ""
            Try
                Dim TmpFilter As New CLS_BookInfo
                TmpFilter.Id = BookId

                Dim BookList As List(Of CLS_BookInfo) = BookDAL.SimpleHelp_FindBy(TmpFilter)
                If Not BookList Is Nothing AndAlso BookList.Count > 0 Then
                    ' A first result without a positive Id counts as not found. The method then
                    ' returns an empty string, just as it does when the search yields nothing.
                    If BookList(0).Id > 0 Then
                        BookName = BookList(0).Name
                        Return BookName
                    End If
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_TAB_EST.Delete: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try

            Return BookName
        End Function

        'METODO PARA OBTENER LOS CAMPOS FIJOS EN EL CASO DE EL FOLIO HIJO
        ''' <summary>
        ''' Obtiene Campos Fijos a partir de una sección del book, ya que existe una colección centralizada
        ''' a nivel de la DLL
        ''' </summary>
        Public Function GetFixedFields(ByVal Tiposec As String) As CLS_Template_Field_Collection
            Dim FieldList As CLS_Template_Field_Collection = Nothing

            Try
                ' Only the header section "E" has fixed fields. The comparison is case-sensitive,
                ' so "e", any other section, or Nothing returns Nothing.
                If Tiposec = "E" Then

                    ' A new collection is built on every call, so callers may change it without
                    ' affecting later calls. The nine fields are added in this order: NUM_DOC,
                    ' FHA_ALTA, FHA_CAMBIO, USUARIO, ULTIMOUSR, CVE_BLOQ, BLQPADRE, NUMDOCPADRE,
                    ' CONT_ENC.
                    FieldList = New CLS_Template_Field_Collection
                    With FieldList
                        Dim newField As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields
                        With newField
                            .Description = "Folio"
                            .FieldName = "NUM_DOC"
                            .FieldType = "NUMERO"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "FechaAlta"
                            .FieldName = "FHA_ALTA"
                            .FieldType = "FECHA"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "FechaCambio"
                            .FieldName = "FHA_CAMBIO"
                            .FieldType = "FECHA"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "IniUsuario"
                            .FieldName = "USUARIO"
                            .FieldType = "TEXTO"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "UltimoUsuario"
                            .FieldName = "ULTIMOUSR"
                            .FieldType = "TEXTO"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "ClaveBook"
                            .FieldName = "CVE_BLOQ"
                            .FieldType = "NUMERO"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "BookPadre"
                            .FieldName = "BLQPADRE"
                            .FieldType = "NUMERO"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "FolioPadre"
                            .FieldName = "NUMDOCPADRE"
                            .FieldType = "NUMERO"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                        newField = New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Template_Fields()
                        With newField
                            .Description = "ContadorEnc"
                            .FieldName = "CONT_ENC"
                            .FieldType = "NUMERO"
                            .SectionType = "E"c
                        End With

                        .Add(newField)

                    End With

                    Return FieldList
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_BOOK.getFixedFields: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try

            Return FieldList
        End Function

        ''' <summary>
        ''' Obtiene una lista de objetos que corresponden a books simples
        ''' de acuerdo a las propiedades que vengan establecidas en el parámetro
        ''' </summary>
        ''' <param name="Book">Objeto que contiene las propiedades a buscar</param>
        ''' <returns>Colección de elementos encontrados</returns>
        Public Function SimpleHelp_FindBy(Book As CLS_BookInfo) As System.Collections.Generic.List(Of CLS_BookInfo)
            Return BookDAL.SimpleHelp_FindBy(Book)
        End Function


        ''' <summary>
        ''' Obtiene la lista de objetos de book que corresponden a los parámetros
        ''' establecidos en el objeto que se recibe.
        ''' </summary>
        ''' <param name="Book">Objeto que contiene las propiedades a buscar</param>
        ''' <returns>Colección de elementos encontrados</returns>
        Public Function FindBy(Book As CLS_BookInfo) As System.Collections.Generic.List(Of CLS_BookInfo)
            Return BookDAL.FindBy(Book)
        End Function

        ''' <summary>
        ''' Función que regresa el ID del book por medio del nombre de la tabla que está asociada
        ''' </summary>
        ''' <param name="TableName">Nombre de la tabla</param>
        Public Function GetBookId(ByVal TableName As String) As Integer
            Dim MasterDAL As New eBOOK.DataLayer.CLS_MAESTRA() With {.ConnectionString = m_ConnectionString}
            ' This looks the book up by its associated table name, unlike GetId, which uses the
            ' book name.
            Return MasterDAL.GetBookIdbyTableName(TableName)
        End Function


        ''' <summary>
        ''' Función que regresa el ID del book por medio de su nombre
        ''' </summary>
        ''' <param name="BookName">Nombre del Book</param>
        ''' <returns>Cve del book</returns>
        Public Function GetId(BookName As String) As Integer
            ' The data layer's Id for the name is returned as is; ChkifBookExists treats values
            ' above 0 as found.
            Return BookDAL.GetBookId(BookName)
        End Function

        ''' <summary>
        ''' Obtiene el Datatable con los books que existen
        ''' </summary>
        ''' <returns>Datatable con información para la búsqueda</returns>
        Public Function GetBookSimpleReport() As System.Data.DataTable
            Return BookDAL.GetBookSimpleReport()
        End Function


        ''' <summary>
        ''' Obtiene el Datatable con los books existentes a nivel de tabla de libros
        ''' </summary>
        ''' <returns>Datatable con información para la búsqueda</returns>
        Public Function GetSimpleHelpTable() As System.Data.DataTable
            Return BookDAL.GetSimpleHelpTable("")
        End Function


        ''' <summary>
        ''' Obtiene el Datatable con los books existentes a nivel de tabla de libros 
        ''' junto con sus enlaces pertinentes. Tomamos en cuenta el ConnectionString
        ''' necesario para obtener la información de un Book externo a nuestra empresa actual
        ''' </summary>
        ''' <param name="ConnectionString">Cadena de conexión a la que buscaremos los elementos</param>
        ''' <returns>Datatable con información para la búsqueda</returns>
        Public Function GetSimpleHelpTable(ByVal ConnectionString As String) As System.Data.DataTable
            ' The given connection string goes straight to the data layer, so the list can come
            ' from a database other than this instance's.
            Return BookDAL.GetSimpleHelpTable(ConnectionString)
        End Function


        ''' <summary>
        ''' Busca los libros simples en base a una estructura (libros estructurados)
        ''' </summary>
        ''' <param name="TemplateId">Cve de la estructura</param>
        ''' <returns>DataTable con las llaves necesarias</returns>
        Public Function GetSimpleHelpTable(ByVal TemplateId As Integer) As System.Data.DataTable
            Return BookDAL.GetSimpleHelpTable(TemplateId)
        End Function


        ''' <summary>
        ''' Función que verifica las estructuras, creando el Template en el caso de
        ''' que no exista, pudiendo ser este insertado o actualizado en cuanto a campos
        ''' a este procedimiento se le pasa el book con su template y la base de datos
        ''' a la cual se pasará la estructura.
        ''' </summary>
        ''' <param name="Book">Objeto book con la información</param>
        ''' <param name="Template">Objeto Template al cual se le verificará y corregirá la estructura</param>
        ''' <param name="BookCreated">Parámetro que indica si se creó el book o no</param>
        Public Function VerifyBookStruct(Book As CLS_BookInfo, Template As CLS_Template, ByRef BookCreated As Boolean) As Integer

            Try
                BookCreated = False

                ' Both a book name and at least one template field are required. A book whose Name
                ' is Nothing fails here with a NullReferenceException, which is reported through
                ' the wrapped message below.
                If Not (Book Is Nothing) AndAlso Not (Book.Name.Trim() = "") Then
                    If Not (Template Is Nothing) AndAlso Not (Template.Fields Is Nothing) AndAlso (Template.Fields.Count > 0) Then
                        ' Books are matched by name, so an existing book with the same name is
                        ' updated rather than created again.
                        Dim bookId As Integer = BookDAL.GetBookId(Book.Name)
                        If bookId > 0 Then

                            BookCreated = False

                            'Actualizamos ciertas propiedades que pudieran ser del Book y no de la estructura
                            Dim BookInfo As CLS_BookInfo = BookDAL.GetBook(bookId)
                            ' Only ModuleName, MandatoryProcess and MandatoryParameters are copied
                            ' from the incoming book. Every other stored property keeps its
                            ' database value.
                            With BookInfo
                                .ModuleName = Book.ModuleName
                                .MandatoryProcess = Book.MandatoryProcess
                                .MandatoryParameters = Book.MandatoryParameters

                                ' The save goes through a new CLS_Book that uses this instance's
                                ' connection string. Any error it raises reaches the caller.
                                Try
                                    Dim BookBal As New CLS_Book() With {.ConnectionString = m_ConnectionString}
                                    BookBal.Save(BookInfo)
                                Catch ex As Exception
                                    Throw
                                End Try

                                ' The template is verified only when the stored book already has
                                ' one. New fields are allowed, and whether a structure was created
                                ' is not reported back.
                                If (.TemplateId > 0) Then
                                    Dim AllowNewFields As Boolean = True
                                    Dim StructCreated As Boolean
                                    Template.VerifyTemplateStruct(m_ConnectionString, StructCreated, AllowNewFields)
                                End If

                            End With

                            Return bookId
                        Else

                            'Creamos el Book,  ya que no existe
                            BookCreated = True

                            'Realizamos la inclusión del Template_Book (estructura nueva) y creamos el book
                            Dim BkStructure As New eBook.BusinessLayer.CLS_BookStructure("0", Book, "", Template)
                            ' BookCreated is already True at this point and is not reset if
                            ' CreateBook throws.
                            Return CreateBook(BkStructure)

                        End If
                    Else
                        Throw New Exception("Los parámetros para la función no están completos.")
                    End If
                Else
                    Throw New Exception("Los parámetros para la función no están completos.")
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_Book.VerifyBookStruct: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try

        End Function

        ''' <summary>
        ''' Función que sobrecarga de VerifyBookStruct que tiene como parámetro solamente la estructura
        ''' </summary>
        Public Function VerifyBookStruct(BookStruct As BusinessLayer.CLS_BookStructure,
                                         ByRef BookCreated As Boolean) As Integer
            ' A Nothing BookStruct throws here, outside the message wrapping used by the other
            ' overload.
            Return VerifyBookStruct(BookStruct.Book, BookStruct.Template, BookCreated)
        End Function

        ''' <summary>
        ''' Efectúa la creación de una estructura para los libros y la inserción
        ''' de la información que afecta a la BD operativa
        ''' </summary>
        ''' <param name="BookStruct">Objeto que contiene el book y su estructura</param>
        Public Function CreateBook(BookStruct As BusinessLayer.CLS_BookStructure) As Integer
            Try
                ' A structure with a book whose name is not blank is required. A Nothing Book or
                ' Template fails inside the Try and is reported through the wrapped message.
                If Not (BookStruct Is Nothing) AndAlso (Not (BookStruct.Book.Name) Is Nothing AndAlso Not (BookStruct.Book.Name.Trim() = "")) Then
                    Dim StructCreated As Boolean

                    'Esta función verifica si al momento de crear el libro, éste requirió
                    'que su estructura fuera creada correctamente (en caso de que estén vacíos e que el libro no exista)
                    'es decir que la estructura no sea ya existente
                    Dim TemplateId As Integer = BookStruct.Template.VerifyTemplateStruct(m_ConnectionString, StructCreated)

                    Dim TmpBookInfo As CLS_BookInfo = BookStruct.Book
                    ' The template is verified before saving, so the book row stores the
                    ' TemplateId that VerifyTemplateStruct returned.
                    TmpBookInfo.TemplateId = TemplateId
                    ' Save must run before the tables are created. CreateNormalBookTables rejects
                    ' an Id of 0 and builds its default table names from the Id. The Integer
                    ' result is held as a String and converted back on return.
                    Dim Resultado As String = Save(BookStruct.Book)

                    'Esta función también siempre es llamada para generar las tablas del libro
                    'con los campos de acuerdo a la estructura que posee
                    CreateNormalBookTables(BookStruct.Book)

                    'Esta función es llamada para verificar si los helps básicos para el Book
                    'siempre se encuentran en los campos de enlace de los helps
                    VerifyDefaultBookHelps(TmpBookInfo.Name)
                    ' Help verification runs last, once the book and its tables exist. Only the Id
                    ' from Save is returned; the result of table creation is discarded.
                    Return Resultado
                Else
                    Throw (New Exception("Los parámetros establecidos para la creación del book son inválidos."))
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_Book.CreateBook: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try
        End Function

        ''' <summary>
        ''' Función que verifica que los enlaces necesarios para que los helps del libro
        ''' guarden consistencia con los helps básicos y determinantes de información
        ''' como el usuario, la contraseña, el departamento, etcétera.
        ''' </summary>
        ''' <param name="BookName">Nombre del book a verificar su enlace de helps</param>
        Public Sub VerifyDefaultBookHelps(ByVal BookName As String)
            Try
                ' Only public types of this assembly are scanned. Of those, only types whose
                ' direct base is CLS_BaseDefaultBook are used; deeper subclasses are skipped.
                Dim AllDefaultBooks() As Type = Reflection.Assembly.GetExecutingAssembly.GetExportedTypes
                If Not (AllDefaultBooks Is Nothing) AndAlso (AllDefaultBooks.Length > 0) Then
                    For Each DefaultBookType As Type In AllDefaultBooks
                        If (GetType(DefaultBooks.CLS_BaseDefaultBook).Equals(DefaultBookType.BaseType)) Then

                            ' Each candidate is created through its public parameterless
                            ' constructor before its name is known. Every such type is therefore
                            ' instantiated on every call.
                            Dim InstanceOfBook As Object = Reflection.Assembly.GetExecutingAssembly.CreateInstance(DefaultBookType.FullName)
                            ' Book_Name and VerifyHelpinFields are resolved at run time, so a type
                            ' lacking them fails here. Names are compared trimmed and
                            ' case-insensitively, so " facturas" matches "FACTURAS". Every
                            ' matching type runs its verification.
                            If (InstanceOfBook.Book_Name.Trim.ToUpper() = BookName.Trim.ToUpper()) Then
                                InstanceOfBook.VerifyHelpinFields()
                            End If

                        End If
                    Next
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_Book.VerifyDefaultBookHelps: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw (New Exception(MsgError))
            End Try
        End Sub

        Public Function DocumentExistsInBook(ByVal BookId As Integer, ByVal DocumentId As Integer) As Boolean
            ' Like GetLastAssignedDocumentNumber, this shared call takes no connection string from
            ' this instance.
            Return DataLayer.CLS_Book.DocumentExistsInBook(BookId, DocumentId)
        End Function

        ''' <summary>
        ''' Obtiene el número de documento que se describe en el filter del programador. 
        ''' Nos sirve para una situación de tener un book configurado a nivel de folio de aviso
        ''' </summary>
        ''' <param name="BookId">Cve del book</param>
        ''' <param name="FilterString">Filtro que identificará el documento a buscar</param>
        ''' <returns>Cve del documento</returns>
        Public Function GetNumDocFromFilter(ByVal BookId As Integer, ByVal FilterString As String) As Integer
            Return BookDAL.GetNumDocFromFilter(BookId, FilterString)
        End Function


        ''' <summary>
        ''' Verifica si un libro simple es externo y obtiene el book del cual se están tomando los datos
        ''' para meterlo a el BookInfo, tambien la ConnectionString para traer los datos del book externo en donde se encuentra el 
        ''' objet book que se puso antes de ejecutar la funcion
        ''' </summary>
        ''' <param name="BookInfo">Libro que se desea verificar si es externo</param>
        ''' <param name="OriginalConnectionString">ConnectionString del book original (se usa para conectarse para el help de estos libros</param>
        ''' <returns>True si es externo False si no</returns>
        Public Function CheckAndGetExternalBookData(ByRef BookInfo As CLS_BookInfo, ByRef OriginalConnectionString As String) As Boolean
            Dim IsExternal As Boolean = False

            Try
                ' A non-zero projectId marks the book as held in another project. Otherwise the
                ' result is False and both ByRef arguments are left untouched.
                If Not BookInfo Is Nothing AndAlso BookInfo.projectId <> 0 Then

                    'Ya que el libro es externo obtiene sus datos de donde si estan
                    Dim ProjectBAL As New Chk_Net.BusinessLayer.CLS_Project()
                    Dim ProjectInfo As Minetra.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo = Corp.BusinessLayer.CLS_Projects_BAL.GetProject(BookInfo.projectId)

                    Dim ProjectCnnObject As Object = ProjectBAL.GetConnectionStringsObject(ProjectInfo)
                    ' The caller's OriginalConnectionString is replaced with the other project's
                    ' system connection string. It stays replaced even if a later step in this
                    ' method fails.
                    OriginalConnectionString = ProjectCnnObject.SystemConnectionString

                    Dim bookBal As New CLS_Book With {.ConnectionString = OriginalConnectionString}
                    ' The local name is everything after the first underscore. For example,
                    ' "P7_VENTAS_MES" yields "VENTAS_MES". A name without an underscore leaves a
                    ' single part, and indexing it throws IndexOutOfRangeException.
                    Dim BookNameWithoutExternalCode As String = BookInfo.Name.Split("_", 2, StringSplitOptions.RemoveEmptyEntries)(1)
                    ' The caller's BookInfo is replaced by the book read from the other project's
                    ' database.
                    BookInfo = bookBal.GetBook(BookNameWithoutExternalCode)

                    IsExternal = True
                End If
            Catch ex As Exception
                ' Callers receive only a new Exception whose message is prefixed with
                ' "isExternalBook". The original exception type is not kept.
                Throw New Exception(String.Format("isExternalBook: {0}", ex.Message))
            End Try

            Return IsExternal
        End Function

        Public Function CheckAndGetExternalBookData(ByRef BookInfo As CLS_BookInfo, ByRef OriginalConnectionString As String, MinetraCorpConection As String) As Boolean
            Dim IsExternal As Boolean = False

            Try
                If Not BookInfo Is Nothing AndAlso BookInfo.projectId <> 0 Then

                    'Ya que el libro es externo obtiene sus datos de donde si estan
                    Dim ProjectBAL As New Chk_Net.BusinessLayer.CLS_Project()
                    ' This overload follows the same steps as the one above. The only difference
                    ' is that the project is resolved through the given corporate connection
                    ' string.
                    Dim ProjectInfo As Minetra.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo = Corp.BusinessLayer.CLS_Projects_BAL.GetProject(BookInfo.projectId, MinetraCorpConection)

                    Dim ProjectCnnObject As Object = ProjectBAL.GetConnectionStringsObject(ProjectInfo)
                    OriginalConnectionString = ProjectCnnObject.SystemConnectionString

                    Dim bookBal As New CLS_Book With {.ConnectionString = OriginalConnectionString}
                    Dim BookNameWithoutExternalCode As String = BookInfo.Name.Split("_", 2, StringSplitOptions.RemoveEmptyEntries)(1)
                    BookInfo = bookBal.GetBook(BookNameWithoutExternalCode)

                    IsExternal = True
                End If
            Catch ex As Exception
                Throw New Exception(String.Format("isExternalBook: {0}", ex.Message))
            End Try

            Return IsExternal
        End Function

    End Class
End Namespace
