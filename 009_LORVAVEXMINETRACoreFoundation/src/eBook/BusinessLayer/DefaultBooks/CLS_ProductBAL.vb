' Business-layer wrapper for the product book named by BookName: it reads, saves and searches
' products through one CLS_ProductDAO held in m_ProductDAL, and it describes the book's template
' so the book can be created. Most data methods are one-line pass-throughs to that DAO, so they
' use whatever connection string was last set through ConnectionString, while
' CreateIndexProductosNUM_DOCAndClave takes its own connection string argument. GetBookStructure
' builds a CLS_BookInfo plus a CLS_Template whose fields come from the shared GetTempltaeFields
' list. VerifyHelpinFields later finds two of those fields, IdCategoria and IdMoneda, by FieldName
' in the stored template and attaches help ids to them. Save, GetBookStructure and
' VerifyHelpinFields write their error text to the console and rethrow it as a plain Exception
' that carries only the prefixed message.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.BusinessLayer.DefaultBooks

    ''' <summary>
    ''' Clase para administrar Producto
    ''' </summary>
    Public Class CLS_ProductBAL

        Inherits CLS_BaseDefaultBook

#Region "Declaraciones"

        'Definición de área de datos para la clase.
        Public Const BookName As String = "eProduct"

        ''' <summary>
        ''' Each instance owns its own DAO, created by this field initializer, so the empty
        ''' constructor needs no setup; the ConnectionString property reads and writes this DAO's
        ''' value directly.
        ''' </summary>
        Protected m_ProductDAL As New CLS_ProductDAO()

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Establece o devuelve la cadena de conexión.
        ''' </summary>
        ''' <value>Una cadena con la colección de parámetros que proporcionan
        ''' los datos de conexión.
        ''' </value>
        ''' <returns>Cadena de Conexión.</returns>
        ''' <remarks>La cadena de conexión contiene las variables que indican
        ''' tipo de base de datos, usuario, contraseña, puerto, nombre del servidor, etc. y su
        ''' correspondiente valor.</remarks>
        Public Property ConnectionString() As String
            Get
                ' Nothing is stored in this class: the getter reads the DAO's current value, so
                ' what it returns is whatever the DAO holds.
                Return Me.m_ProductDAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                ' Within this class, this setter is the only place that changes the DAO's
                ' connection; set it before GetEntityObject, Save, FindBy, FindByCodes, GetReport
                ' or GetSimpleHelpTable when they must target a particular database.
                Me.m_ProductDAL.ConnectionString = Value
            End Set
        End Property

        ''' <summary>
        ''' Stamped into the template built by GetBookStructure as its Version, alongside the field
        ''' list from GetTempltaeFields; it is a plain string constant.
        ''' </summary>
        Public Const TemplateVersion As String = "4.5.1.3"

#End Region

#Region "Constructores"

        ''' <summary>
        ''' The body can stay empty because m_ProductDAL is created by its field initializer, which
        ''' runs before the constructor body.
        ''' </summary>
        Public Sub New()

        End Sub

#End Region

#Region "Metodos"


        ''' <summary>
        ''' Devuelve una instancia de un objeto ProductInfo con la informacion
        ''' contenida en la base de datos
        ''' </summary>
        ''' <param name="Id">Identificador del Producto</param>
        ''' <returns>Objeto ProductInfo</returns>
        Public Function GetEntityObject(ByVal Id As Int64) As CLS_ProductInfo

            ' This is a pure pass-through with no Try block, so the result for an unknown Id and
            ' any exception that escapes are decided by the DAO.
            Return Me.m_ProductDAL.GetEntityObject(Id)

        End Function ' GetEntityObject(ByVal Id As Int64) As CLS_ProductInfo

        ''' <summary>
        ''' Guarda la informacion de un objeto ProductInfo en la base de
        ''' de datos
        ''' </summary>
        ''' <param name="ProductInfo">Objeto que contiene la información a guardar</param>
        ''' <returns>Identificador de Producto.</returns>
        Public Overridable Function Save(ByVal ProductInfo As CLS_ProductInfo) As Integer
            ' The Try covers the whole body, including the DAO calls, so any failure leaves as a
            ' new Exception whose message starts with 'CLS_ProductBAL.Save: '.
            Try
                If Not ProductInfo Is Nothing Then
                    ' An Id of 0 marks a new product, and the Insert result is returned as is. Any
                    ' other Id, for example 42, goes to Update and the method returns 42, so on
                    ' the update path the caller gets the product's own Id rather than anything
                    ' Update reports.
                    If ProductInfo.Id = 0 Then
                        Return Me.m_ProductDAL.Insert(ProductInfo)
                    Else
                        Dim Result As Integer = Me.m_ProductDAL.Update(ProductInfo)

                        ' If Id is a wider integer type, a value outside the Int32 range makes
                        ' CInt throw an OverflowException here, and the Catch below rewraps it
                        ' with the Save prefix.
                        Return CInt(ProductInfo.Id)
                    End If
                Else
                    ' This exception is raised inside the Try, so a Nothing argument also passes
                    ' through the Catch, and the caller receives 'CLS_ProductBAL.Save: ' followed
                    ' by this text.
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception

                ' Only the message text passes to the new exception; the original type, stack
                ' trace and inner exception stay behind. The method-name prefix shows where the
                ' error came from.
                Dim Message As String = "CLS_ProductBAL.Save: " + ex.Message

                ' Within this method, the console line is the only record of the failure before it
                ' propagates.
                Console.WriteLine(Message)

                Throw New Exception(Message)

            End Try

        End Function ' Save(byval ProductInfo As CLS_ProductInfo) As Integer

#Region "Proceso de plantilla"

        ''' <summary>
        ''' Devuelve la estructura de datos y los campos de plantilla del libro de productos.
        ''' </summary>
        ''' <param name="AssemblyName">Nombre del ensamblado.</param>
        ''' <returns>Objeto que contiene la información de la estructura y la plantilla del libro de productos.</returns>
        ''' <remarks>30-Ago-2010.
        ''' Creación del método</remarks>
        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure

            ' Everything that can fail here sits inside the Try, including reading gUsuario.Login
            ' and building the field list, so such errors surface with the GetBookStructure
            ' prefix.
            Try

                ' This text is passed to CLS_BookStructure separately from NewBook.Description,
                ' which gets the shorter 'Productos' label.
                Dim BookDescription As String = "Book para almacenar a los productos a vender del sistema."

                'Crear objeto de negocio.
                Dim NewBook As CLS_BookInfo = New CLS_BookInfo()

                With NewBook
                    ' Records the login read from gUsuario as the book's last user; if gUsuario is
                    ' Nothing, this line throws and the Catch rewraps the error.
                    .LastUser = gUsuario.Login
                    ' Uses the same BookName constant that Book_Name, GetBindingTable and
                    ' VerifyHelpinFields rely on, so changing the constant changes which stored
                    ' book all of them address.
                    .Name = BookName
                    .Description = "Productos"
                    ' MandatoryProcess and MandatoryParameters are stored verbatim on the book;
                    ' nothing in this class reads or parses them.
                    .MandatoryProcess = "SINF.EXE"
                    .MandatoryParameters = "&USR &PASS PA P &NUM_DOC"
                End With

                'Carga la información del template del documento
                Dim Template As New CLS_Template()
                ' The template is described by the book name and stamped with TemplateVersion. Its
                ' Fields come from a fresh call to GetTempltaeFields, so each structure built here
                ' gets its own field collection.
                Template.Description = BookName
                Template.Fields = GetTempltaeFields()
                Template.Version = TemplateVersion

                ' AssemblyName is only forwarded to CLS_BookStructure; this method does not check
                ' it.
                Return New CLS_BookStructure(AssemblyName, NewBook, BookDescription, Template)

            Catch ex As Exception

                Dim Message As String = "CLS_ProductBAL.GetBookStructure: " + ex.Message

                Console.WriteLine(Message)

                Throw New Exception(Message)

            Finally

            End Try

        End Function ' GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure

        ''' <summary>
        ''' Devuelve la estructura de datos y los campos de plantilla del libro de productos.
        ''' </summary>
        ''' <returns>Colección de campos del libro de productos.</returns>
        ''' <remarks>30-Ago-2010.
        ''' Creación del método</remarks>
        Public Shared Function GetTempltaeFields() As CLS_Template_Field_Collection

            ' This method is Shared and keeps no state: each call builds a new collection in the
            ' order of the Add calls below, so a caller may change the result without affecting
            ' later calls. FieldName values act as keys elsewhere, because VerifyHelpinFields
            ' looks up 'IdCategoria' and 'IdMoneda' by name; renaming either one here would make
            ' that lookup find nothing in newly created templates.
            Dim TemplateFields As New CLS_Template_Field_Collection()

            ' One variable is reused for every field, but a new CLS_Template_Fields is assigned
            ' before each With block, so each Add receives a distinct object.
            Dim BookField As New CLS_Template_Fields()

            ' The first five fields share one pattern: position 0,0, width 112, length 255, type
            ' TEXTO, not mandatory and hidden. They differ only in Description and FieldName.
            With BookField
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "RazonSocial Proveedor"
                .FieldName = "RazonSocialProveedor"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 255
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 112
                .Hide = True
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "RFC Proveedor"
                .FieldName = "RFCProveedor"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 255
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 112
                .Hide = True
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "DescDepartamento"
                .FieldName = "DescDepartamento"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 255
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 112
                .Hide = True
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "Departamento"
                .FieldName = "Departamento"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 255
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 112
                .Hide = True
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "DescCtaContable"
                .FieldName = "DescCtaContable"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 255
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 112
                .Hide = True
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                ' Clave is the only field marked Unique. It is one of only two fields with a
                ' BaseField, 1 here and 2 on Descripcion below. It is also mandatory and sits at
                ' the top-left of the visible layout, at (5,5).
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Clave"
                .Documentation = "Clave del producto."
                .FieldName = "Clave"
                ' This list uses the FieldType values TEXTO, CLAVE, NUMERO, FECHA and SINO. They
                ' are plain strings, so the compiler does not catch a misspelling.
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Unique = True
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                ' Visible fields use two columns, X=5 and X=600, with rows 20 units apart:
                ' ClaveProdServ at (600,5) sits beside Clave at (5,5), and ClaveUnidad at (600,25)
                ' sits beside Descripcion at (5,25).
                .Coord_X = 600
                .Coord_Y = 5
                .Description = "ClaveProdServ"
                .Documentation = "ClaveProdServ"
                .FieldName = "ClaveProdServ"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 1
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 600
                .Coord_Y = 25
                .Description = "ClaveUnidad"
                .Documentation = "ClaveUnidad"
                .FieldName = "ClaveUnidad"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 2
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                ' The label shown is 'Nombre' but the stored FieldName is 'Descripcion', so any
                ' lookup by name must use FieldName, not Description.
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre"
                .Documentation = "Nombre del Producto."
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = True
                ' Both Descripcion and DescripcionLarga allow 4000 characters; only
                ' DescripcionLarga sets an explicit Width, 500.
                .Length = 4000
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripción Larga"
                .Documentation = "Descripción del producto."
                .FieldName = "DescripcionLarga"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 4000
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8
                .Width = 500
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Categoría"
                .Documentation = "Categoría o familia a la que pertenece este producto."
                ' No help is attached here. VerifyHelpinFields later finds this field by FieldName
                ' 'IdCategoria' and section 'E' and gives it the category help id if its HelpId is
                ' still 0.
                .FieldName = "IdCategoria"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                ' Numeric fields get Letter values in list order, running A through V, and no
                ' field in this list is assigned B. Text, key and date fields use an empty Letter
                ' or leave it unset. The letters are literals, so a numeric field inserted in the
                ' middle needs its letter chosen by hand.
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 12
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Precio sin IVA"
                .Documentation = "Precio del producto."
                .FieldName = "ValorUnitario"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "C"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Impuesto"
                .Documentation = "Impuesto que genera el producto."
                .FieldName = "Impuesto"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "D"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 20
                ' Impuesto and Descuento carry the same Validation string, which is stored as
                ' given; this class does not interpret it.
                .Validation = "0-100^"
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 600
                .Coord_Y = 105
                .Description = "Descuento"
                .Documentation = "Descuento"
                .FieldName = "Descuento"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 50
                .Letter = "E"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 22
                .Validation = "0-100^"
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Moneda"
                .Documentation = "Id del tipo de moneda utilizado para establecer el precio."
                ' Like IdCategoria, IdMoneda is matched by FieldName in VerifyHelpinFields, which
                ' attaches the help id returned by CLS_Currency.GetOrCreateHelp.
                .FieldName = "IdMoneda"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "F"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 24
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Codigo Producto"
                .Documentation = "Codigo del producto que puede ser utilizado como código de barras."
                .FieldName = "CodigoProducto"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 28
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Medida"
                .Documentation = "Unidad de medida del producto."
                .FieldName = "Medida"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 32
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Cuenta Contable"
                .Documentation = "Clave de la cuenta contable"
                .FieldName = "CveCtaContable"
                .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                ' TabIndex values repeat in this list: CveCtaContable, CveDeptoContable and
                ' CveCtaEfectivam all use 36, and fha_ent and Ult_Prsa both use 104. Nothing may
                ' assume one field per index.
                .TabIndex = 36
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 205
                .Description = "Depto. Contable"
                .Documentation = "Clave del Depto. contable"
                .FieldName = "CveDeptoContable"
                .FieldType = "CLAVE"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 36
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                ' Empaque shares Coord_Y 205 with CveDeptoContable and is hidden. From here, the
                ' hidden fields step down the Y axis by 20 per field, reaching 605 at Cve_Ingred.
                .Coord_Y = 205
                .Description = "Empaque"
                .Documentation = "Unidad de empaque del producto"
                .FieldName = "Empaque"
                .FieldType = "TEXTO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 40
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 225
                .Description = "Agrupacion 1"
                .Documentation = "Grupo 1 al cual pertenece el producto"
                .FieldName = "Agrupacion1"
                .FieldType = "TEXTO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 44
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 245
                .Description = "Agrupacion 2"
                .Documentation = "Grupo 2 al cual pertenece el producto"
                .FieldName = "Agrupacion2"
                .FieldType = "TEXTO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 48
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 265
                .Description = "Cantidad Empaque"
                .Documentation = "Cantidad del empaque"
                .FieldName = "CanEmp"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "G"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 52
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 285
                .Description = "Cantidad Unidad Medida"
                .Documentation = "Cantidad de la unidad de medida"
                .FieldName = "CanUM"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "H"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 56
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 305
                .Description = "Cantidad Minima"
                .Documentation = "Cantidad minima del producto"
                .FieldName = "CantidadMinima"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "I"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 60
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 325
                .Description = "Cantidad Maxima"
                .Documentation = "Cantidad máxima del producto"
                .FieldName = "CantidadMaxima"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "J"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 64
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 345
                .Description = "Precio 2"
                .Documentation = "Precio de venta 2"
                .FieldName = "PrecioDeVenta2"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "K"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 68
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 365
                .Description = "Precio 3"
                .Documentation = "Precio de venta 3"
                .FieldName = "PrecioDeVenta3"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "L"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 72
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 385
                .Description = "Precio 4"
                .Documentation = "Precio de venta 4"
                .FieldName = "PrecioDeVenta4"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "M"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 76
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 405
                .Description = "Peso"
                .Documentation = "Peso del producto"
                .FieldName = "Peso"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "N"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 80
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 425
                .Description = "Impuestos aplicables"
                .Documentation = "Impuestos aplicables al producto"
                .FieldName = "Impuestos"
                .FieldType = "TEXTO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 84
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 445
                .Description = "Impuestos aplicables Ayuda multiple"
                .Documentation = "Impuestos aplicables al producto"
                .FieldName = "Impuestos_multid"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "O"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 88
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 465
                .Description = "Existencia Monetaria"
                .Documentation = "Existencia teorica monetaria del producto"
                .FieldName = "Exis_TeorC"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "P"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 92
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 485
                .Description = "Existencia Cantidad"
                .Documentation = "Existencia teorica en cantidad del producto"
                .FieldName = "Exis_TeorU"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "Q"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 96
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 505
                .Description = "Ultimo Precio Entrada"
                .Documentation = "Ultimo precio al que entró el producto."
                .FieldName = "Ult_Prec"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "R"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 100
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 525
                .Description = "Ultima Fecha Entrada"
                .Documentation = "Ultima fecha que entró el producto."
                .FieldName = "fha_ent"
                .FieldType = "FECHA"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 104
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 545
                .Description = "Ultimo Precio Salida"
                .Documentation = "Ultimo precio al que salió el producto."
                .FieldName = "Ult_Prsa"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "S"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 104
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 565
                .Description = "Ultima Fecha Salida"
                .Documentation = "Utima fecha que salió el producto."
                .FieldName = "fhaSal"
                .FieldType = "FECHA"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 108
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 585
                .Description = "Factor Conversion"
                .Documentation = "Factor de conversion del producto."
                .FieldName = "factor_con"
                .FieldType = "TEXTO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 112
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 605
                .Description = "Clave Ingrediente"
                .Documentation = "Clave de ingrediente del producto."
                .FieldName = "Cve_Ingred"
                .FieldType = "TEXTO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 116
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                ' After Cve_Ingred at 605 the step becomes 21, giving 626, 647, 668, 689 and 710
                ' for the next five fields.
                .Coord_Y = 626
                .Description = "Precio Mínimo"
                .Documentation = "Precio Mínimo para el producto."
                .FieldName = "PrecioMinimo"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "T"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 117
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 647
                .Description = "Precio Maximo"
                .Documentation = "Precio Máximo para el producto."
                .FieldName = "PrecioMaximo"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "U"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 118
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 668
                .Description = "IEPS"
                .Documentation = "Porcentaje de IEPS"
                .FieldName = "IEPS"
                .FieldType = "NUMERO"
                .Hide = True
                .isMandatory = False
                .Length = 50
                .Letter = "V"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 119
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 689
                .Description = "Afecta Existencias"
                .Documentation = "Afecta Existencias"
                .FieldName = "AfectaExistencia"
                .FieldType = "TEXTO"
                .Hide = True
                .isMandatory = False
                ' AfectaExistencia is limited to one character, the shortest Length in the list.
                .Length = 1
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 120
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 710
                .Description = "AgrupadorSAT"
                .Documentation = "Código agrupador del SAT"
                .FieldName = "AgrupadorSAT"
                .FieldType = "CLAVE"
                .isMandatory = False
                .Hide = False
                ' AgrupadorSAT and ValidaCtaContable never assign Letter, unlike the other fields,
                ' so they keep whatever default a new CLS_Template_Fields has.
                .Length = 10
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 125
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 226
                .Description = "Valida Cta Contable"
                .Documentation = "Campo para indicar si se valida cuenta contable"
                .FieldName = "ValidaCtaContable"
                ' ValidaCtaContable is the only SINO field and the only one given a DefaultValue,
                ' '1'. It is placed at Y 226, among the hidden rows, rather than after
                ' AgrupadorSAT at 710.
                .FieldType = "SINO"
                .DefaultValue = "1"
                .isMandatory = False
                .Hide = False
                .Length = 10
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 126
            End With
            TemplateFields.Add(BookField)

            BookField = New CLS_Template_Fields()

            With BookField
                .Coord_X = 5
                .Coord_Y = 246
                .Description = "CveCtaEfectivamenteCobrado"
                .Documentation = "CveCtaEfectivamenteCobrado"
                ' The FieldName is cut shorter than the Description, so code that binds by name
                ' must use 'CveCtaEfectivam'.
                .FieldName = "CveCtaEfectivam"
                .FieldType = "CLAVE"
                .Hide = False
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 36
            End With
            TemplateFields.Add(BookField)


            ' The caller receives the new collection; GetBookStructure assigns it to
            ' Template.Fields.
            Return TemplateFields

        End Function ' GetTempltaeFields() As CLS_Template_Field_Collection

#End Region

        ''' <summary>
        ''' Encuentra los productos que contienen en sus propiedades
        ''' Descripción la cadena proporcionada
        ''' </summary>
        ''' <param name="ProductInfo">Información a buscar.</param>
        ''' <returns>Datos con la información solicitada.</returns>
        Public Function FindBy(ByVal ProductInfo As CLS_ProductInfo) As List(Of CLS_ProductInfo)

            ' The search criteria are whatever the DAO reads from ProductInfo; this layer adds no
            ' filtering and no error wrapping.
            Return Me.m_ProductDAL.FindBy(ProductInfo)

        End Function ' FindBy(byval ProductInfo As CLS_ProductInfo) As List(Of CLS_ProductInfo)

        ''' <summary>
        ''' Encuentra los productos que contienen en sus propiedades la cadena proporcionada
        ''' </summary>
        ''' <param name="ProductInfo">Información a buscar.</param>
        ''' <param name="Transaction">Transacción a ejecutar.</param>
        ''' <returns>Datos con la información solicitada.</returns>
        Public Function FindBy(ByVal ProductInfo As CLS_ProductInfo, ByVal Transaction As CLS_SqlCommandWithTransaction) As List(Of CLS_ProductInfo)

            ' This runs the same search with the caller's CLS_SqlCommandWithTransaction, so it can
            ' take part in work the caller will commit or roll back; the overload above takes no
            ' transaction.
            Return Me.m_ProductDAL.FindBy(ProductInfo, Transaction)

        End Function

        ''' <summary>
        ''' Devuelve la lista de productos identificados por sus códigos.
        ''' </summary>
        ''' <param name="Codes">Lista de códigos de producto a buscar.</param>
        ''' <returns>Lista de productos.</returns>
        ''' <remarks>27-Abr-2011.
        ''' Creacion del Método.</remarks>
        Public Function FindByCodes(ByVal Codes As List(Of String)) As List(Of CLS_ProductInfo)

            ' Codes go to the DAO unchanged, and empty or duplicate entries are not removed here,
            ' so the DAO decides how they are handled.
            Return Me.m_ProductDAL.FindByCodes(Codes)

        End Function ' FindByCodes(byval Codes As List(Of String)) As List(Of CLS_ProductInfo)

        ''' <summary>
        ''' Devuelve el reporte de productos.
        ''' </summary>
        ''' <returns>Tabla que contiene el reporte de productos.</returns>
        ''' <remarks>29-Dic-2012.
        ''' Creación del método</remarks>
        Public Function GetReport() As DataTable

            ' Returns the DAO's DataTable directly; no columns are added or renamed here.
            Return Me.m_ProductDAL.GetReport()

        End Function

        ''' <summary>
        '''Obtiene la tabla de ayuda simple de los productos
        ''' </summary>
        ''' <remarks>2019-02-11</remarks>
        Public Function GetSimpleHelpTable() As DataTable

            ' Like GetReport, this is a direct DAO call with no Try block, so DAO errors reach the
            ' caller unwrapped.
            Return m_ProductDAL.GetSimpleHelpTable()

        End Function

        ''' <summary>
        ''' Obtiene el Id de la tabla que esta ligada con la propiedad (FieldName) enviada
        ''' </summary>
        ''' <remarks>2019-02-15</remarks>
        Public Function GetBindingTable(FieldName As String) As Integer

            ' A new CLS_TAB_EST is made on each call. GetBindingId receives the product book name,
            ' then FieldName twice, once in each of its last two parameters.
            Dim _TAB_EST As New CLS_TAB_EST
            Return _TAB_EST.GetBindingId(BookName, FieldName, FieldName)

        End Function ' GetBindingTable

        ''' <summary>
        ''' Proceso para ejecutar la creación de un índice por Número de Proveedor y código de producto
        ''' </summary>
        Public Function CreateIndexProductosNUM_DOCAndClave(ConnectionString As String) As Boolean

            ' Unlike Save, this method never rethrows: any exception from the DAO is caught and
            ' turned into False. A False result therefore covers both a DAO False and any failure,
            ' and no message is written.
            Try

                ' The connection string comes from the argument, not from the ConnectionString
                ' property of this instance.
                Return Me.m_ProductDAL.CreateIndexProductosNUM_DOCAndClave(ConnectionString)

            Catch ex As Exception

                Return False

            End Try

        End Function ' CreateIndexProductosNUM_DOCAndClave

#End Region

#Region "Métodos de ayuda para los campos"

        ''' <summary>
        ''' Supplies the base CLS_BaseDefaultBook member with this book's name; it always returns
        ''' the BookName constant.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' Ties lookup help to two fields of the stored product template: category help to
        ''' IdCategoria and currency help to IdMoneda. For each, the help id is obtained first, then
        ''' the field is found by FieldName, section 'E' and the book's TemplateId, and the field is
        ''' updated and saved only while its HelpId is still 0. Once both fields have help, running
        ''' it again saves nothing, and a help id set by hand is kept.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()

            Try

                ' A new category BAL is created only to fetch its help id; nothing else on it is
                ' used.
                Dim CategoryBAL As New CLS_ProductCategoryBAL()

                ' This call happens on every run, before the field is checked, whether or not the
                ' field will need the id.
                Dim CategoryHelpId As Integer = CategoryBAL.GetOrCreateHelp()

                Dim BookBAL As New CLS_Book()
                ' The book is loaded by BookName to get its TemplateId. If GetBook returns
                ' Nothing, reading TemplateId below throws and the Catch rewraps the error.
                Dim ProductBook As CLS_BookInfo = BookBAL.GetBook(BookName)

                Dim FieldToFind As New CLS_Template_Fields()
                FieldToFind.FieldName = "IdCategoria"
                FieldToFind.SectionType = "E"c
                FieldToFind.TemplateId = ProductBook.TemplateId

                ' The shared FindBy is called with a probe object carrying FieldName, SectionType
                ' and TemplateId; a Nothing or empty result skips this field without error.
                Dim Fields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(FieldToFind)

                If Not Fields Is Nothing AndAlso Fields.Count > 0 Then

                    ' Only the first match is used; if several fields match, the rest are left as
                    ' they are.
                    FieldToFind = Fields(0)

                    ' Only a HelpId of 0 is replaced. A field already holding, say, 7 keeps 7 even
                    ' if CategoryHelpId is 3.
                    If FieldToFind.HelpId = 0 Then

                        FieldToFind.HelpId = CategoryHelpId
                        FieldToFind.Save()

                    End If

                End If
                ' Currency help comes from a shared method rather than from an instance as the
                ' category help does; the lookup below repeats the IdCategoria steps.
                Dim CurrencyHelpId As Integer = CLS_Currency.GetOrCreateHelp()

                ' A fresh probe is needed because FieldToFind may now be the stored IdCategoria
                ' field itself; reusing it would start the search from that object's values.
                FieldToFind = New CLS_Template_Fields()
                FieldToFind.FieldName = "IdMoneda"
                FieldToFind.SectionType = "E"c
                FieldToFind.TemplateId = ProductBook.TemplateId

                Fields = CLS_Template_Fields.FindBy(FieldToFind)

                If Not Fields Is Nothing AndAlso Fields.Count > 0 Then

                    FieldToFind = Fields(0)

                    If FieldToFind.HelpId = 0 Then

                        ' Save is called on the matched field only after its HelpId changes, so a
                        ' field that already has help causes no write.
                        FieldToFind.HelpId = CurrencyHelpId
                        FieldToFind.Save()

                    End If

                End If

            Catch ex As Exception

                ' Messages from this method carry the prefix 'CLS_ProductCBAL.VerifyHelpinFields:
                ' ', so search logs for that exact text.
                Dim Message As String = "CLS_ProductCBAL.VerifyHelpinFields: " + ex.Message

                Console.WriteLine(Message)

                ' Any failure is rethrown, including one raised after the IdCategoria field was
                ' already saved; that earlier save is not undone here.
                Throw New Exception(Message)

            Finally

            End Try

        End Sub ' VerifyHelpinFields

#End Region

    End Class

End Namespace
