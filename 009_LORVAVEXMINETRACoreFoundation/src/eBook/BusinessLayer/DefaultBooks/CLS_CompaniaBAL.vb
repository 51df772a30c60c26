' Business logic for the single company-information record behind the book named by BookName.
' Plain reads and saves pass straight to one data-access object, whose connection string this
' class exposes, and Save picks insert or update from the record's Id. The same class builds the
' book definition with its thirteen-field header template. It then links lookup helps to that
' template: GetHelpCompany registers a help over the book's header table, and the Verify methods
' attach a help to six address fields. GetHelpCompany and the Verify methods read the book back by
' BookName, so they depend on the book having been created from that structure first.
Namespace eBook.BusinessLayer.DefaultBooks
''' <summary>
''' La clase CLS_CompaniaBAL se encarga de gestionar la Logica de Negocios
''' relacionada con la entidad CLS_Compania
''' </summary>
Public Class CLS_CompaniaBAL
    ''' <summary>
    ''' Name under which the book is stored. GetCompanyInfoBookStructure uses it as the book and
    ''' template name, and GetHelpCompany and every Verify method look the book up by it, so all of
    ''' these uses must stay in step.
    ''' </summary>
    Public Const BookName As String = "eFact_CompanyInfo"
    ''' <summary>
    ''' Each instance owns its own DAO, and ConnectionString and every data method below go through
    ''' this one object.
    ''' </summary>
    Private m_CompaniaDAO As New eBook.DataLayer.DefaultBooks.CLS_CompaniaDAO

#Region " Propiedades "
    ''' <summary>
    ''' Copied into the template's Version in GetCompanyInfoBookStructure, so the version travels
    ''' with the field list built there.
    ''' </summary>
    Public Const TemplateVersion As String = "3.6.6.9"


    ''' <summary>
    ''' Holds no value of its own: get and set go straight to the DAO's ConnectionString, so this
    ''' class never keeps a separate copy.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_CompaniaDAO.ConnectionString
        End Get
        Set(ByVal value As String)
            m_CompaniaDAO.ConnectionString = value
        End Set
    End Property

#End Region

#Region " Procedimientos "
    ''' <summary>
    ''' Devuelve el tabla de compania
    ''' </summary>
    ''' <returns> EntityObjects.DefaultBooks.CLS_CompaniaInfo </returns>
    Public Function GetCompaniaInfo() As eBook.EntityObjects.DefaultBooks.CLS_CompaniaInfo
        ' Returns the DAO result as is; this layer adds no checks or defaults.
        Return m_CompaniaDAO.GetCompaniaInfo()
    End Function

    ''' <summary>
    ''' Devuelve el tabla de compania como DataTable
    ''' </summary>
    ''' <returns>DataTable</returns>
    Public Function GetCompaniaInfoAsTable() As DataTable
        Return m_CompaniaDAO.GetCompaniaInfoAsTable()
    End Function

    ''' <summary>
    ''' devuelve el esquema de la tabla de compania
    ''' </summary>
    ''' <returns> DataTable </returns>
    Public Function GetCompaniaTableSchema() As DataTable
        Try
            Return m_CompaniaDAO.GetCompaniaTableSchema()
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Crea/actualiza un registro en la tabla de compania 
    ''' </summary>
    ''' <param name="CompaniaInfo"> Objeto CLS_CompaniaInfo</param>
    ''' <returns> Integer </returns>
    Public Function Save(ByVal CompaniaInfo As eBook.EntityObjects.DefaultBooks.CLS_CompaniaInfo) As Integer
        ' A zero Id marks a record that has not been stored yet, so Id 0 goes to Insert while any
        ' other value, say 7, goes to Update. The Integer returned is whatever the chosen DAO call
        ' returns.
        If CompaniaInfo.Id = 0 Then
            Return m_CompaniaDAO.Insert(CompaniaInfo)
        Else
            Return m_CompaniaDAO.Update(CompaniaInfo)
        End If
    End Function

    ''' <summary>
    ''' Devuelve el numero de documento
    ''' </summary>
    ''' <returns> Integer </returns>
    Public Function GetDocumentNumber() As Integer
        Return m_CompaniaDAO.GetDocumentNumber()
    End Function

    ''' <summary>
    ''' Devuelve el Id de la ayuda de las compañias
    ''' </summary>
    ''' <returns>Integer</returns>
    Public Function GetHelpCompany() As Integer

        Try

            ' Looks the company book up by BookName; nothing below runs unless a book with a
            ' positive Id comes back.
            Dim objBook As New eBOOK.BusinessLayer.CLS_Book
            Dim objeFactCompanyInfo As EntityObjects.CLS_BookInfo = objBook.GetBook(BookName)
            If Not objeFactCompanyInfo Is Nothing AndAlso objeFactCompanyInfo.Id > 0 Then
                Dim objHelp As New eBook.BusinessLayer.CLS_HELP
                Dim objCat As New EntityObjects.CLS_TabEstInfo
                ' The help is searched by this description alone, so an existing help with this
                ' description is reused instead of a second one being saved.
                objCat.Description = "AYUDA-Campany"
                Dim lstHelp As List(Of EntityObjects.CLS_TabEstInfo) = objHelp.FindBy(objCat)
                If Not lstHelp Is Nothing AndAlso lstHelp.Count > 0 Then
                    ' When several helps share the description, the first one in the list is
                    ' returned.
                    Return lstHelp(0).Id
                Else
                    ' No help exists yet, so the same object, with its description already set, is
                    ' filled in to show the RFC and RazonSocial columns of the book's header
                    ' table. It is then saved, and Save's result is returned as the help Id.
                    objCat.Field1 = "RFC"
                    objCat.Field2 = "RazonSocial"
                    ' The code ties the help to this book's Id: a book Id of 12 gives the code
                    ' AF4-12.
                    objCat.Code = "AF4-" & objeFactCompanyInfo.Id.ToString
                    objCat.Header1 = "RFC"
                    objCat.Header2 = "Razon Social"
                    objCat.TableName = objeFactCompanyInfo.HeaderTableName
                    Return objHelp.Save(objCat)
                End If
            End If
            ' Reached when the book is missing or its Id is not positive. Nothing in an Integer
            ' function yields 0, so callers see 0 in that case.
            Return Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region " Define BookStructures "


    ''' <summary>
    ''' Assembles a BookInfo, a template of header fields and the given assembly name into one
    ''' CLS_BookStructure for the caller; no DAO call is made here.
    ''' </summary>
    Public Function GetCompanyInfoBookStructure(ByVal _AssemblyName As String) As BusinessLayer.CLS_BookStructure
        Try

            Dim strBookDescription As String = "Book para almacenar los datos de la compania."
            Dim BBookDefinition As New EntityObjects.CLS_BookInfo
            With BBookDefinition
                ' Both the initial and the current folio start at 1, and the book is defined as
                ' active.
                .ActualFolio = 1
                .InitialFolio = 1
                ' LastUser is read from the login on the global user object, so that object must
                ' be set before this method is called.
                .LastUser = PROCNASA.[GLOBAL].gUsuario.Login
                .Name = BookName
                .Description = "Compañia"
                .Status = eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With


            Dim TemplateFields As New eBOOK.BusinessLayer.CLS_Template_Field_Collection
            ' Only the variable is reused: each field gets a new instance before it is filled, so
            ' every entry added to the collection is a distinct object.
            Dim TemplateField As CLS_Template_Fields

            ''''''''''''''''''''' CAMPOS DE CONTROL ''''''''''''''''''''

            TemplateField = New CLS_Template_Fields
            With TemplateField
                ' Layout rule for all thirteen fields: X stays 0, Y grows by 20 per row from 0 to
                ' 240, and TabIndex grows by 4 from 0 to 48, so tab order follows vertical order.
                ' A field inserted between two rows needs both values shifted below it.
                .Coord_X = 0
                .Coord_Y = 0
                .Description = "RFC"
                .Documentation = "Rfc de la compania"
                ' FieldName is the key the Verify methods search by, so renaming Pais, Estado,
                ' Municipio, Colonia, Localidad or CodigoPostal here breaks their lookup.
                .FieldName = "RFC"
                .FieldType = "TEXTO"
                ' Nine fields are mandatory; NoInterior, Referencia, Localidad and Telefono are
                ' the four optional ones.
                .isMandatory = True
                .Length = 20
                .Letter = ""
                .Read_Only = False
                ' Every field sits in section E, the same section value the Verify methods filter
                ' on.
                .SectionType = "E"
                ' Only RFC carries a special validation, and its name is passed on as text.
                .SpecialValidation = "PersonaFisica_RFC"
                .TabIndex = 0
                .Width = 112
            End With
            TemplateFields.Add(TemplateField)

            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 20
                .Description = "Razon Social"
                .Documentation = "Razon Social de la compania"
                .FieldName = "RazonSocial"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                .Width = 400
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 40
                .Description = "Calle"
                .Documentation = "Calle"
                .FieldName = "Calle"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 80
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
                .Width = 400
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 60
                .Description = "No. Exterior"
                .Documentation = "Numero Exterior"
                .FieldName = "NoExterior"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 30
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
                .Width = 112
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 80
                .Description = "No. Interior"
                .Documentation = "Numero interior de la compañía. Ejemplo, cuando la dirección requiere indicar el piso del inmueble. Al menos debe llevar 0."
                .FieldName = "NoInterior"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 30
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
                .Width = 112
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 100
                .Description = "Referencia"
                .Documentation = "Referencia de la dirección. Por ejemplo si el lugar se encuentra en una esquina, etc. Al menos debe llevar un ."
                .FieldName = "Referencia"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 60
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
                .Width = 400
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 120
                .Description = "Colonia"
                .Documentation = "Colonia"
                .FieldName = "Colonia"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 80
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
                .Width = 200
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 140
                .Description = "Localidad"
                .Documentation = "Localidad de la dirección fiscal. Debe de llevar al menos un ."
                .FieldName = "Localidad"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 60
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 28
                .Width = 200
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 160
                .Description = "Municipio"
                .Documentation = "Municipio"
                .FieldName = "Municipio"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 60
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 32
                .Width = 200
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 180
                .Description = "Estado"
                .Documentation = "Estado"
                .FieldName = "Estado"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 60
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 36
                .Width = 200
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 200
                .Description = "Pais"
                .Documentation = "Pais"
                .FieldName = "Pais"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 60
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
                .Width = 200
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 220
                .Description = "Codigo Postal"
                .Documentation = "Codigo Postal"
                .FieldName = "CodigoPostal"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 10
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 44
                .Width = 112
            End With
            TemplateFields.Add(TemplateField)
            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 0
                .Coord_Y = 240
                .Description = "Telefono"
                .Documentation = "Telefono"
                .FieldName = "Telefono"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 20
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 48
                .Width = 112
            End With
            TemplateFields.Add(TemplateField)
            ' The template takes the book's name as its description and the class constant as its
            ' version.
            Dim Template As New CLS_Template()
            With Template
                .Description = BBookDefinition.Name
                .Fields = TemplateFields
                .Version = TemplateVersion
            End With

            ' The assembly name passed in is handed to the structure unchanged, along with the
            ' definition, the description text and the template.
            Dim objBook As New BusinessLayer.CLS_BookStructure(_AssemblyName, BBookDefinition, strBookDescription, Template)
            Return objBook
        Catch ex As Exception
            ' Any failure is reported with the method name as a prefix, written to the console,
            ' and raised again as a new Exception carrying that text.
            Dim strMessage As String = "eFact.GetCompanyInfoBookStructure: " & ex.Message
            Console.WriteLine(strMessage)
            Throw New Exception(strMessage)
        End Try
    End Function

#End Region

#Region "Verify Helps in fields"

    ''' <summary>
    ''' Verifica que todos los helps que se requieren para el funcionamiento del canal del libro
    ''' se encuentren en la configuracion de los campos correspondientes
    ''' </summary>
    Public Sub VerifyHelpsInFieldsCCE()
        ' Each call below reads the book again and works on its own field. If one throws, the
        ' calls after it do not run, so the order decides which helps are already attached when a
        ' failure happens.
        VerifyPaisesHelpInField()
        VerifyEstadoHelpInField()
        VerifyMunicipioHelpInField()
        VerifyColoniaHelpInField()
        VerifyLocalidadHelpInField()
        VerifyCPHelpInField()
    End Sub


    ''' <summary>
    ''' Verifica y en caso de ser necesario crea o actualiza el help de campo para el campo PAIS.
    ''' </summary>
    Public Sub VerifyPaisesHelpInField()
        Dim objBook As New eBOOK.BusinessLayer.CLS_Book
        ' The company book must exist, because its TemplateId scopes the field search below.
        Dim objeFactCompanyInfo As EntityObjects.CLS_BookInfo = objBook.GetBook(BookName)
        Dim objTemplateField As New CLS_Template_Fields
        Try
            With objTemplateField
                .FieldName = "Pais"
                .SectionType = "E"
                ' Field name, section E and the book's template Id together select the Pais field
                ' of this book's template and not a field from any other template.
                .TemplateId = objeFactCompanyInfo.TemplateId
            End With
            Dim listFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(objTemplateField)
            ' If the template has no such field, nothing is changed and no help is requested.
            If Not listFields Is Nothing AndAlso listFields.Count > 0 Then
                ' Only the first match is updated.
                objTemplateField = listFields(0)
                ' The Id returned by GetorCreateHelp overwrites the field's HelpId on every run,
                ' and the field is then saved with it.
                objTemplateField.HelpId = New BookDeAyudas.ccePais().GetorCreateHelp()
                objTemplateField.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Verifica y en caso de ser necesario crea o actualiza el help de campo para el campo Estado.
    ''' </summary>
    Public Sub VerifyEstadoHelpInField()
        Dim objBook As New eBOOK.BusinessLayer.CLS_Book
        Dim objeFactCompanyInfo As EntityObjects.CLS_BookInfo = objBook.GetBook(BookName)
        Dim objTemplateField As New CLS_Template_Fields
        Try
            With objTemplateField
                .FieldName = "Estado"
                .SectionType = "E"
                ' Same steps as the Pais case, for the Estado field.
                .TemplateId = objeFactCompanyInfo.TemplateId
            End With
            Dim listFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(objTemplateField)
            If Not listFields Is Nothing AndAlso listFields.Count > 0 Then
                objTemplateField = listFields(0)
                ' The Estado field takes its help from cceEstado.
                objTemplateField.HelpId = New BookDeAyudas.cceEstado().GetorCreateHelp()
                objTemplateField.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Verifica y en caso de ser necesario crea o actualiza el help de campo para el campo Municipio.
    ''' </summary>
    Public Sub VerifyMunicipioHelpInField()
        Dim objBook As New eBOOK.BusinessLayer.CLS_Book
        Dim objeFactCompanyInfo As EntityObjects.CLS_BookInfo = objBook.GetBook(BookName)
        Dim objTemplateField As New CLS_Template_Fields
        Try
            With objTemplateField
                .FieldName = "Municipio"
                .SectionType = "E"
                ' Same steps as the Pais case, for the Municipio field.
                .TemplateId = objeFactCompanyInfo.TemplateId
            End With
            Dim listFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(objTemplateField)
            If Not listFields Is Nothing AndAlso listFields.Count > 0 Then
                objTemplateField = listFields(0)
                ' The Municipio field takes its help from cceMunicipio.
                objTemplateField.HelpId = New BookDeAyudas.cceMunicipio().GetorCreateHelp()
                objTemplateField.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Verifica y en caso de ser necesario crea o actualiza el help de campo para el campo Colonia.
    ''' </summary>
    Public Sub VerifyColoniaHelpInField()
        Dim objBook As New eBOOK.BusinessLayer.CLS_Book
        Dim objeFactCompanyInfo As EntityObjects.CLS_BookInfo = objBook.GetBook(BookName)
        Dim objTemplateField As New CLS_Template_Fields
        Try
            With objTemplateField
                .FieldName = "Colonia"
                .SectionType = "E"
                ' Same steps as the Pais case, for the Colonia field.
                .TemplateId = objeFactCompanyInfo.TemplateId
            End With
            Dim listFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(objTemplateField)
            If Not listFields Is Nothing AndAlso listFields.Count > 0 Then
                objTemplateField = listFields(0)
                ' The Colonia field takes its help from cceColonias.
                objTemplateField.HelpId = New BookDeAyudas.cceColonias().GetorCreateHelp()
                objTemplateField.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Verifica y en caso de ser necesario crea o actualiza el help de campo para el campo Localidad.
    ''' </summary>
    Public Sub VerifyLocalidadHelpInField()
        Dim objBook As New eBOOK.BusinessLayer.CLS_Book
        Dim objeFactCompanyInfo As EntityObjects.CLS_BookInfo = objBook.GetBook(BookName)
        Dim objTemplateField As New CLS_Template_Fields
        Try
            With objTemplateField
                .FieldName = "Localidad"
                .SectionType = "E"
                ' Same steps as the Pais case, for the optional Localidad field.
                .TemplateId = objeFactCompanyInfo.TemplateId
            End With
            Dim listFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(objTemplateField)
            If Not listFields Is Nothing AndAlso listFields.Count > 0 Then
                objTemplateField = listFields(0)
                ' The Localidad field takes its help from cceLocalidades.
                objTemplateField.HelpId = New BookDeAyudas.cceLocalidades().GetorCreateHelp()
                objTemplateField.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Verifica y en caso de ser necesario crea o actualiza el help de campo para el campo CodigoPostal.
    ''' </summary>
    Public Sub VerifyCPHelpInField()
        Dim objBook As New eBOOK.BusinessLayer.CLS_Book
        Dim objeFactCompanyInfo As EntityObjects.CLS_BookInfo = objBook.GetBook(BookName)
        Dim objTemplateField As New CLS_Template_Fields
        Try
            With objTemplateField
                ' This must match the FieldName CodigoPostal given in the template, not its
                ' description Codigo Postal.
                .FieldName = "CodigoPostal"
                .SectionType = "E"
                .TemplateId = objeFactCompanyInfo.TemplateId
            End With
            Dim listFields As eBOOK.BusinessLayer.CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(objTemplateField)
            If Not listFields Is Nothing AndAlso listFields.Count > 0 Then
                objTemplateField = listFields(0)
                ' The CodigoPostal field takes its help from cceCodigosPostales, and the field is
                ' saved right after.
                objTemplateField.HelpId = New BookDeAyudas.cceCodigosPostales().GetorCreateHelp()
                objTemplateField.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region
End Class
End Namespace
