' Defines the business layer for three catalog books (product categories, countries and
' currencies), each derived from CLS_BaseDefaultBook. Each class exposes its book name, builds a
' CLS_BookStructure from a CLS_BookInfo header and a CLS_Template of input fields, and forwards
' saving, searching and help-table lookups to data-layer classes. Product categories go through an
' instance DAO held in a field. Countries copy Id, Name and Abbreviation to and from a data-layer
' Country object. Currencies are handled entirely through Shared calls. Most failures are written
' to the console and rethrown as a plain Exception whose message starts with the method name and
' ends with the original message.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA


Namespace eBook.BusinessLayer.DefaultBooks

    ''' <summary>
    ''' CLS_ProductCategoryBAL
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_ProductCategoryBAL
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' Key for this book: it becomes the book header's Name and the template's Description, is
        ''' the lookup key for the book id and header table name in GetOrCreateHelp, and is returned
        ''' by Book_Name.
        ''' </summary>
        Public Const BookName As String = "eProductCategory"

        ''' <summary>
        ''' Created in the constructor. ConnectionString and every category query or update in this
        ''' class go through it, so it must not be Nothing when those members are called.
        ''' </summary>
        Protected m_CategoryDAO As CLS_ProductCategoryDAO

        ''' <summary>
        ''' Stamped as the template version by GetBookStructure. With no As clause, its type comes
        ''' from the string literal.
        ''' </summary>
        Public Const TemplateVersion = "3.6.6.8"

        ''' <summary>
        ''' Holds no value of its own. Both get and set read and write the DAO's connection string
        ''' directly.
        ''' </summary>
        Public Overloads Property ConnectionString() As String
            Get
                Return m_CategoryDAO.ConnectionString
            End Get
            Set(value As String)
                m_CategoryDAO.ConnectionString = value
            End Set
        End Property

        Public Sub New()
            MyBase.New()
            m_CategoryDAO = New CLS_ProductCategoryDAO()
        End Sub

        Public Overridable Function GetEntityObject(Id As Integer) As CLS_ProductCategoryInfo
            Return m_CategoryDAO.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' An Id of 0 marks a new category, and the method returns whatever Insert returns. Any
        ''' other Id is updated, the Update result is ignored, and the existing Id comes back; for
        ''' example, Id 7 returns 7. Passing Nothing throws.
        ''' </summary>
        Public Overridable Overloads Function Save(Category As CLS_ProductCategoryInfo) As Integer
            If Category IsNot Nothing Then
                If Category.Id = 0 Then
                    Return m_CategoryDAO.Insert(Category)
                Else
                    Dim iResultado = m_CategoryDAO.Update(Category)
                    Return Category.Id
                End If
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        End Function

        ''' <summary>
        ''' Builds a query-by-example entity with only ParentId and IsActive = True set, so only
        ''' active children of the given parent should match. The other properties keep their
        ''' constructor defaults and are passed to FindBy as they are. The result is whatever FindBy
        ''' returns, possibly Nothing.
        ''' </summary>
        Public Overridable Function GetSonCategories(ParentCategoryId As Integer) As List(Of CLS_ProductCategoryInfo)
            Dim Result As List(Of CLS_ProductCategoryInfo) = Nothing
            Try
                Dim poObjetoEnt As New CLS_ProductCategoryInfo
                poObjetoEnt.ParentId = ParentCategoryId
                poObjetoEnt.IsActive = True
                Result = m_CategoryDAO.FindBy(poObjetoEnt)
            Catch ex As Exception
                Dim msgString As String = String.Concat("ProductCategory.GetSonCategories: ", ex.Message)
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Filters products only by CategoryId, with no IsActive condition. The query runs through
        ''' a CLS_ProductDAO created on each call rather than through m_CategoryDAO, so a
        ''' ConnectionString assigned on this instance is not passed on to it.
        ''' </summary>
        Public Overridable Function GetSonProducts(CategoryId As Integer) As List(Of CLS_ProductInfo)
            Dim Result As List(Of CLS_ProductInfo) = Nothing
            Try
                Dim poObjetoEnt As New CLS_ProductInfo
                poObjetoEnt.CategoryId = CategoryId
                Dim oPDAO As New CLS_ProductDAO
                Result = oPDAO.FindBy(poObjetoEnt)
            Catch ex As Exception
                Dim msgString As String = String.Concat("Category.GetSonCategories: ", ex.Message)
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Builds the category book definition: a header with the current user's login as LastUser,
        ''' plus a template of five entry fields. Any failure comes back as an Exception whose
        ''' message is prefixed with "ProductCategoryBAL.GetBookStructure: ".
        ''' </summary>
        Public Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
            Try
                Dim Description As String = "Book para almacenar las categorías de producto."
                Dim Book As New CLS_BookInfo()
                With Book
                    .LastUser = gUsuario.Login
                    .Description = "Categorias de Productos"
                    .Name = BookName
                End With

                ' Fijar las secciones del Template, así cómo los campos.
                Dim MyTemplate As CLS_Template

                ' Fields are added in display order. Coord_Y runs 5, 25, 45, 85, 105, leaving a
                ' wider gap after the 500-wide description field, and TabIndex steps by 4 (0, 4,
                ' 8, 12, 16).
                Dim oFieldCol = New CLS_Template_Field_Collection

                Dim oTFi As CLS_Template_Fields
                oTFi = New CLS_Template_Fields

                With oTFi
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave"
                    .Documentation = "Clave de la categoría."
                    ' These field names (Code01, Name01, Description01, Parent01, IsActive01) are
                    ' the column names GetOrCreateHelp points the help at. Renaming one here means
                    ' changing it there too.
                    .FieldName = "Code01"

                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                oFieldCol.Add(oTFi)

                oTFi = New CLS_Template_Fields

                With oTFi
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre"
                    .Documentation = "Nombre de la categoría."
                    .FieldName = "Name01"

                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                oFieldCol.Add(oTFi)

                oTFi = New CLS_Template_Fields

                With oTFi
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Descripción"
                    .Documentation = "Descripción de la categoría."
                    .FieldName = "Description01"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 4000
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 8
                    .Width = 500
                End With
                oFieldCol.Add(oTFi)

                oTFi = New CLS_Template_Fields

                With oTFi
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Categoria Padre"
                    .Documentation = "Id de la categoría padre de esta categoría"
                    .FieldName = "Parent01"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    ' Only the two NUMERO fields get a Letter value ("A" here, "B" for
                    ' IsActive01). The text fields use an empty string.
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 12
                End With
                oFieldCol.Add(oTFi)

                oTFi = New CLS_Template_Fields

                With oTFi
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "¿Activa?"
                    .Documentation = "Disponibilidad de la categoria para el publico."
                    .FieldName = "IsActive01"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                End With
                oFieldCol.Add(oTFi)

                MyTemplate = New CLS_Template
                With MyTemplate
                    .Description = BookName
                    .Fields = oFieldCol
                    .Version = TemplateVersion
                End With
                ' The same assembly name, header, description and template are handed to
                ' CLS_BookStructure unchanged.
                Return New CLS_BookStructure(AssemblyName, Book, Description, MyTemplate)

            Catch ex As Exception
                Dim msgString As String = String.Format("ProductCategoryBAL.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try
        End Function

        Public Function FindBy(Category As CLS_ProductCategoryInfo) As List(Of CLS_ProductCategoryInfo)
            Return m_CategoryDAO.FindBy(Category)
        End Function

        ''' <summary>
        ''' VerifyDefaultCategories uses this table to decide whether the catalog is empty.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return m_CategoryDAO.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Returns the id of the help record for this book and creates it on first use. If the book
        ''' id is not found (0 or less), Result keeps its Integer default of 0, so a 0 return means
        ''' no book.
        ''' </summary>
        Public Function GetOrCreateHelp() As Integer
            Dim Result As Integer

            Dim oBook As New CLS_Book
            Dim IdBook = oBook.GetId(BookName)
            ' The header table name is worked out before the book check, but it is used only on
            ' the insert path.
            Dim sTableName As String = DataLayer.Functions.GetHeaderTableName(BookName)
            If IdBook > 0 Then
                Dim oHelpHDR As New eBOOK.DataLayer.CLS_HELP
                Dim oHelpInfo As New CLS_TabEstInfo()
                oHelpInfo.Description = "AYUDA-eProductCategory"


                ' The same oHelpInfo object is the search key (only Description set) and, when
                ' nothing matches, the record that gets inserted. The new record therefore carries
                ' the same description and is found on later calls instead of being inserted
                ' again. When several match, the first one's Id is used.
                Dim HelpList = oHelpHDR.FindBy(oHelpInfo)
                If HelpList IsNot Nothing AndAlso HelpList.Count > 0 Then
                    Result = HelpList(0).Id
                Else
                    With oHelpInfo
                        .Field1 = "Name01"
                        .Field2 = "Description01"
                        ' The help code is "AF4-" followed by the book id; for example, IdBook 12
                        ' gives "AF4-12".
                        .Code = String.Format("AF4-{0}", IdBook.ToString)
                        .Header1 = "Nombre"
                        .Header2 = "Descripcion"

                        .TableName = sTableName
                    End With
                    Result = oHelpHDR.Insert(oHelpInfo)
                End If
            Else
            End If

            Return Result
        End Function

        ''' <summary>
        ''' Verifica si existen categorias predeterminadas, en caso de que no EXISTAN algunas 
        ''' las crea
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function VerifyDefaultCategories() As Boolean
            ' Result stays False unless a category is inserted. So True means "defaults were just
            ' created", and False means the help table already had rows.
            Dim Result As Boolean
            Dim oDT = GetSimpleHelpTable()
            ' Both a Nothing table and a table with zero rows count as empty. Only then is the
            ' single root category "VENTA" (ParentId 0) inserted through the DAO overload that
            ' takes no book id.
            If oDT Is Nothing OrElse oDT.Rows.Count <= 0 Then
                'Default category1
                Dim oCategory As New CLS_ProductCategoryInfo
                With oCategory
                    .Code = "VENTA"
                    .Description = "PRODUCTOS A LA VENTA"
                    .IsActive = True
                    .Name = "A LA VENTA"
                    .ParentId = 0
                End With
                m_CategoryDAO.Insert(oCategory)

                Result = True
            Else

            End If
            Return Result
        End Function

        '25 Sep 2019
        ''' <summary>
        ''' Guarda la Categoria. Si es nueva la crea, de lo contrario solo la modifica
        ''' </summary>
        ''' <param name="BookId"></param>
        ''' <param name="Category"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Overloads Function Save(BookId As Integer, Category As CLS_ProductCategoryInfo) As Integer
            ' Same new-or-existing rule as the one-argument Save. It returns the Insert result for
            ' Id 0, otherwise Category.Id, and passes BookId to the DAO in both cases.
            If Category IsNot Nothing Then
                If Category.Id = 0 Then
                    Return m_CategoryDAO.Insert(BookId, Category)
                Else
                    Dim iResultado = m_CategoryDAO.Update(BookId, Category)
                    Return Category.Id
                End If
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        End Function

        ''' <summary>
        ''' Returns the DAO's result unchanged.
        ''' </summary>
        Public Function Delete(BookId As Integer, CategoryId As Integer) As Integer
            Return m_CategoryDAO.Delete(BookId, CategoryId)
        End Function

        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property

        Public Overrides Sub VerifyHelpinFields()
        End Sub
    End Class

    '18
    ''' <summary>
    ''' Catálogo de Países
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Country
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' Book key used by GetBookStructure, GetOrCreateHelp and Book_Name.
        ''' </summary>
        Public Const BookName As String = "eCountry"

        ''' <summary>
        ''' Data-layer object behind this instance. GetData replaces it with the object passed in
        ''' (the same reference), and Save writes the public properties back into it before
        ''' inserting or updating.
        ''' </summary>
        Protected objCountry As DataLayer.DefaultBooks.Country

        ''' <summary>
        ''' Every constructor sets the two strings to an empty string. Together with an Id of 0,
        ''' those values are what FindBy treats as "not set". m_Id is 0 on a new instance, so Save
        ''' inserts it.
        ''' </summary>
        Protected m_Id As Integer
        Protected m_Name As String
        Protected m_Abbreviation As String


        Public Const TemplateVersion = "3.6.6.8"

        Public Property Id() As Integer
            Get
                Return m_Id
            End Get
            Set(value As Integer)
                m_Id = value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(value As String)
                m_Name = value
            End Set
        End Property

        Public Property Abbreviation() As String
            Get
                Return m_Abbreviation
            End Get
            Set(value As String)
                m_Abbreviation = value
            End Set
        End Property

        Public Sub New()
            objCountry = New DataLayer.DefaultBooks.Country
            m_Name = ""
            m_Abbreviation = ""
        End Sub

        ''' <summary>
        ''' Builds a data-layer Country from the Id and copies its Id, Name04 and Abbreviation04
        ''' into this instance.
        ''' </summary>
        Public Sub New(Id As Integer)
            objCountry = New DataLayer.DefaultBooks.Country
            m_Name = ""
            m_Abbreviation = ""

            GetData(New DataLayer.DefaultBooks.Country(Id))
        End Sub

        ''' <summary>
        ''' Adopts the given data-layer object through GetData. Passing Nothing makes GetData throw,
        ''' so construction fails.
        ''' </summary>
        Public Sub New(Country As DataLayer.DefaultBooks.Country)
            objCountry = New DataLayer.DefaultBooks.Country
            m_Name = ""
            m_Abbreviation = ""

            GetData(Country)
        End Sub

        ''' <summary>
        ''' Copies Abbreviation04, Id and Name04 into the properties. Because objCountry becomes the
        ''' caller's object, a later Save writes into that same object.
        ''' </summary>
        Protected Overridable Sub GetData(Country As DataLayer.DefaultBooks.Country)
            Try
                If (Country IsNot Nothing) Then
                    objCountry = Country
                    With objCountry
                        Abbreviation = .Abbreviation04
                        Id = .Id
                        Name = .Name04
                    End With
                Else
                    Throw New Exception("No recibí una referencia de la clase Country.")
                End If
            Catch ex As Exception
                Console.WriteLine("Country.GetData: " & ex.Message)
                ' Throw ex rethrows the same exception object. Unlike Save, which wraps the
                ' message in a new Exception, this keeps the exception's type.
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Recreates objCountry if it is missing, pushes the properties into it, then inserts when
        ''' Id is 0 and updates otherwise. It returns the data-layer result directly, not the Id,
        ''' which differs from the product category Save.
        ''' </summary>
        Public Overridable Function Save() As Integer
            Try
                If objCountry Is Nothing Then
                    objCountry = New DataLayer.DefaultBooks.Country()
                End If

                With objCountry
                    .Abbreviation04 = Abbreviation
                    .Id = Id
                    .Name04 = Name

                    If Id = 0 Then
                        Return .Insert()
                    Else
                        Return .Update()
                    End If
                End With
            Catch ex As Exception
                Dim msgString As String = "Country.Save: " & ex.Message
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try
        End Function

        ''' <summary>
        ''' Query by example: only properties that differ from a fresh Country are copied into the
        ''' data-layer filter. Strings are compared trimmed and upper-cased but copied untrimmed.
        ''' For example, Name " mexico " with Id 0 and Abbreviation "" sets only Name04 to " mexico
        ''' ". Returns Nothing, not an empty list, when nothing matches, and throws when given
        ''' Nothing.
        ''' </summary>
        Public Shared Function FindBy(Country As Country) As List(Of Country)
            Dim Result As List(Of Country) = Nothing
            Try
                If Country IsNot Nothing Then
                    Dim objEntity As New DataLayer.DefaultBooks.Country
                    Dim objNullEntity As New Country

                    With Country
                        ' Calling Trim on a Name or Abbreviation set to Nothing throws a
                        ' NullReferenceException, which the Catch logs and rethrows. Callers
                        ' should leave unused criteria as empty strings.
                        If .Abbreviation.Trim.ToUpper <> objNullEntity.Abbreviation.Trim.ToUpper Then
                            objEntity.Abbreviation04 = .Abbreviation
                        End If
                        If .Id <> objNullEntity.Id Then
                            objEntity.Id = .Id
                        End If
                        If .Name.Trim.ToUpper <> objNullEntity.Name.Trim.ToUpper Then
                            objEntity.Name04 = .Name
                        End If
                    End With

                    Dim oEntities = DataLayer.DefaultBooks.Country.FindBy(objEntity)

                    If oEntities IsNot Nothing AndAlso oEntities.Count > 0 Then
                        Result = New List(Of Country)

                        For Each oEnt In oEntities
                            If oEntities IsNot Nothing Then
                                ' Each result is wrapped through the New(Country) constructor, so
                                ' every returned Country keeps a reference to its own data-layer
                                ' entity.
                                Result.Add(New Country(oEnt))
                            End If
                        Next
                    End If
                Else
                    Throw New Exception("No recibí una referencia de la clase Country.")
                End If
            Catch ex As Exception
                Console.WriteLine("Country.FindBy: " & ex.Message)
                Throw ex
            End Try

            Return Result
        End Function

        ''' <summary>
        ''' Obtiene una tabla con dos valores: Id, Name.
        ''' Contiene todos los Countries
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetSimpleHelpTable() As DataTable
            Return DataLayer.DefaultBooks.Country.GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Builds the two country entry fields. Name is the mandatory CLAVE field (length 100), and
        ''' Abbreviation is an optional TEXTO field (length 10). Field names come from the
        ''' data-layer constants so they match its columns. Only the Name field sets BaseField.
        ''' </summary>
        Public Shared Function GetFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim oFields As New CLS_Template_Field_Collection

                ' Nombre
                Dim oFieldInfo As New CLS_Template_Fields
                With oFieldInfo
                    .BaseField = DataLayer.DefaultBooks.Country.eFields.Name
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre"
                    .Documentation = "Nombre del pais."
                    .FieldName = DataLayer.DefaultBooks.Country.NameField.ToString.Trim
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                oFields.Add(oFieldInfo)

                ' Abreviacion
                oFieldInfo = New CLS_Template_Fields
                With oFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Abreviación"
                    .Documentation = "Abreviación del pais."
                    .FieldName = DataLayer.DefaultBooks.Country.AbbreviationField.ToString.Trim
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 10
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                oFields.Add(oFieldInfo)
                ' Fin Abreviacion

                Return oFields

            Catch ex As Exception
                Dim msgString As String = "Country.GetFieldCollection: " & ex.Message
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try
        End Function

        ''' <summary>
        ''' Returns the data-layer result unchanged. Any failure comes back as an Exception with the
        ''' "Country.VerifyCountryData: " prefix.
        ''' </summary>
        Public Shared Function VerifyCountryData() As Integer
            Dim Result As Integer = 0
            Try
                Result = DataLayer.DefaultBooks.Country.VerifyCountryData()
            Catch ex As Exception
                Dim msgString As String = String.Format("Country.VerifyCountryData: {0}", ex.Message)
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try

            Return Result
        End Function

        ''' <summary>
        ''' Unlike the product category version, this header also sets ActualFolio and InitialFolio
        ''' to 1 and Status to ACT. Its fields come from GetFieldCollection.
        ''' </summary>
        Public Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
            Try
                Dim Description As String = "Book para almacenar los paises."

                Dim InputBook As New CLS_BookInfo()
                With InputBook
                    .ActualFolio = 1
                    .InitialFolio = 1

                    .LastUser = gUsuario.Login

                    .Name = BookName
                    .Description = "Paises"
                    .Status = CLS_BookInfo.eStatus.ACT
                End With

                Dim InputTemplate As New CLS_Template()
                With InputTemplate
                    .Description = BookName
                    .Fields = GetFieldCollection()
                    .Version = TemplateVersion
                End With

                Return New CLS_BookStructure(AssemblyName, InputBook, Description, InputTemplate)

            Catch ex As Exception
                Dim msgString As String = String.Format("Country.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try

        End Function

        ''' <summary>
        ''' Same find-or-insert pattern as the product category help, keyed on the description
        ''' "AYUDA-eCountry", but with one column: the data-layer NameField under the header "Pais".
        ''' It returns 0 when the book id is not found.
        ''' </summary>
        Public Shared Function GetOrCreateHelp() As Integer
            Dim Result As Integer

            Dim oBook As New CLS_Book
            Dim IdBook = oBook.GetId(BookName)
            Dim sTableName As String = DataLayer.Functions.GetHeaderTableName(BookName)
            If IdBook > 0 Then
                Dim oHelpHDR As New eBOOK.DataLayer.CLS_HELP
                Dim oHelpInfo As New CLS_TabEstInfo()
                oHelpInfo.Description = "AYUDA-eCountry"


                Dim HelpList = oHelpHDR.FindBy(oHelpInfo)
                If HelpList IsNot Nothing AndAlso HelpList.Count > 0 Then
                    Result = HelpList(0).Id
                Else
                    With oHelpInfo
                        .Field1 = DataLayer.DefaultBooks.Country.NameField
                        .Code = String.Format("AF4-{0}", IdBook.ToString)
                        .Header1 = "Pais"
                        .TableName = sTableName
                    End With
                    Result = oHelpHDR.Insert(oHelpInfo)
                End If
            Else
            End If

            Return Result
        End Function

        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return BookName
            End Get
        End Property

        Public Overrides Sub VerifyHelpinFields()
        End Sub
    End Class


    ''' <summary>
    ''' Catalogo de Tipos de Cambio
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CLS_Currency
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' Book key used by GetBookStructure and Book_Name. Unlike the other two classes, help
        ''' creation here goes entirely through the data layer.
        ''' </summary>
        Public Const BookName As String = "eCurrency"

        Public Const TemplateVersion = "3.6.6.8"

        Public Shared Function GetEntityObject(Id As Integer) As CLS_CurrencyInfo
            Return DataLayer.DefaultBooks.CLS_Currency.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Validates first. ConfigurationIsValid either returns True or throws, so when no
        ''' exception occurs the insert-or-update branch always runs. A validation error reaches the
        ''' caller double-prefixed, for example "CLS_Currency.Save:
        ''' CLS_Currency.ConfigurationIsValid: Debe indicar el nombre de la divisa.".
        ''' </summary>
        Public Shared Function Save(Currency As CLS_CurrencyInfo) As Integer
            Try
                If Currency IsNot Nothing Then
                    If ConfigurationIsValid(Currency) Then
                        If Currency.Id = 0 Then
                            Return DataLayer.DefaultBooks.CLS_Currency.Insert(Currency)
                        Else
                            ' The Update result is discarded, and the existing Id is returned
                            ' instead.
                            Dim iResultado = DataLayer.DefaultBooks.CLS_Currency.Update(Currency)
                            Return Currency.Id
                        End If
                    End If
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msgString As String = String.Format("CLS_Currency.Save: {0}", ex.Message)
                Console.WriteLine(msgString)
                Throw New Exception(msgString)
            End Try
        End Function

        ''' <summary>
        ''' Requires a non-empty Currency code and Name, checked in that order. ExchangeRate is not
        ''' checked.
        ''' </summary>
        Private Shared Function ConfigurationIsValid(Currency As CLS_CurrencyInfo) As Boolean
            Try
                If Currency IsNot Nothing Then
                    If String.IsNullOrEmpty(Currency.Currency) Then
                        Throw New Exception("Debe indicar la abreviación de la divisa.")
                    End If
                    If String.IsNullOrEmpty(Currency.Name) Then
                        Throw New Exception("Debe indicar el nombre de la divisa.")
                    End If
                    Return True
                Else
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim msgString As String = String.Format("CLS_Currency.ConfigurationIsValid: {0}", ex.Message)
                Console.WriteLine(msgString)
                Throw New Exception(msgString)
            End Try
        End Function

        Public Shared Function FindBy(Currency As CLS_CurrencyInfo) As List(Of CLS_CurrencyInfo)
            Return DataLayer.DefaultBooks.CLS_Currency.FindBy(Currency)
        End Function

        ''' <summary>
        ''' Función para verificar que haya datos de catálogo de monedas, si no LOS INSERTa
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function VerifyData() As Boolean
            ' Converts the data-layer result to a flag: any nonzero value gives True, and 0 gives
            ' False.
            Dim iCoins = DataLayer.DefaultBooks.CLS_Currency.VerifyData()
            Return iCoins <> 0
        End Function

        Public Shared Function GetSimpleHelpTable() As DataTable
            Return DataLayer.DefaultBooks.CLS_Currency.GetSimpleHelpTable()
        End Function

        Public Shared Function GetOrCreateHelp() As Integer
            Return DataLayer.DefaultBooks.CLS_Currency.GetOrCreateHelp()
        End Function

        ''' <summary>
        ''' Builds three currency entry fields: Name05 (mandatory TEXTO), Currency05 (CLAVE) and
        ''' ExchangeRate05 (NUMERO, Length 0, Letter "A"). BaseField reuses the Country data-layer
        ''' eFields values Name and Abbreviation. ExchangeRate05 has no BaseField.
        ''' </summary>
        Public Shared Function GetFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim oFields As New CLS_Template_Field_Collection

                Dim oFieldInfo As New CLS_Template_Fields
                With oFieldInfo
                    .BaseField = DataLayer.DefaultBooks.Country.eFields.Name
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre"
                    .Documentation = "Nombre del Tipo de Cambio."
                    .FieldName = "Name05"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                oFields.Add(oFieldInfo)

                oFieldInfo = New CLS_Template_Fields
                With oFieldInfo
                    .BaseField = DataLayer.DefaultBooks.Country.eFields.Abbreviation
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Moneda"
                    .Documentation = "Nombre de la Moneda(Abreviacion)."
                    .FieldName = "Currency05"
                    .FieldType = "CLAVE"
                    ' The template marks Currency05 as optional, but Save still rejects an empty
                    ' Currency through ConfigurationIsValid.
                    .isMandatory = False
                    .Length = 10
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                oFields.Add(oFieldInfo)

                oFieldInfo = New CLS_Template_Fields
                With oFieldInfo
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Tipo de Cambio"
                    .Documentation = "Tipo de cambio al cual esta la moneda."
                    .FieldName = "ExchangeRate05"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 0
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                oFields.Add(oFieldInfo)

                Return oFields

            Catch ex As Exception
                Dim msgString As String = "Currency.GetFieldCollection: " & ex.Message
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try
        End Function

        ''' <summary>
        ''' Same header settings as the Country book (folios 1, Status ACT, current user's login),
        ''' with the currency fields from GetFieldCollection.
        ''' </summary>
        Public Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
            Try
                Dim Description As String = "Book para almacenar los tipos de cambio."

                Dim InputBook As New CLS_BookInfo()
                With InputBook
                    .ActualFolio = 1
                    .InitialFolio = 1

                    .LastUser = gUsuario.Login

                    .Name = BookName
                    .Description = "TipodeCambio"
                    .Status = CLS_BookInfo.eStatus.ACT
                End With

                Dim InputTemplate As New CLS_Template()
                With InputTemplate
                    .Description = BookName
                    .Fields = GetFieldCollection()
                    .Version = TemplateVersion
                End With

                Return New CLS_BookStructure(AssemblyName, InputBook, Description, InputTemplate)

            Catch ex As Exception
                Dim msgString As String = String.Format("Currency.GetBookStructure: {0}", ex.Message)
                Console.WriteLine(msgString)
                Throw New System.Exception(msgString)
            End Try
        End Function

        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return BookName
            End Get
        End Property

        Public Overrides Sub VerifyHelpinFields()
        End Sub
    End Class
End Namespace
