' Business-layer wrapper for the record that holds the owning company's data, and the definition
' of the book that stores it. Reads, saves and document-number requests go to the CompanyDAO
' instance that each object creates. This class adds only the insert-or-update choice and the
' wrapping of error messages. GetBookStructure builds a CLS_BookInfo, eighteen CLS_Template_Fields
' placed on a three-column grid, and a CLS_Template stamped with BookName and TemplateVersion,
' then passes them with the caller's assembly name to CLS_BookStructure. BookName supplies the
' book name, the template description and the overridden Book_Name value, so all three change
' together.
Namespace eBook.BusinessLayer.DefaultBooks

''' <summary>
''' Manipula los datos de la empresa que utiliza el proyecto.
''' </summary>
''' <remarks>
''' La variable <b>TemplateVersion</b> debe ser configurada con
''' el valor de la última versión de la clase que hereda de 
''' <b>CLS_BaseDefaultBook</b>.
''' </remarks>
Public Class CLS_CompanyBAL
    Inherits CLS_BaseDefaultBook

#Region "Constants"
    ''' <summary>
    ''' Used by GetBookStructure as both the book name and the template description, and returned by
    ''' Book_Name, so changing it renames the book everywhere this class reports it.
    ''' </summary>
    Public Const BookName As String = "eFact_CompanyInfo"
    ''' <summary>
    ''' This is the only value written to the Version of the template that GetBookStructure returns,
    ''' so it travels with the field list built there.
    ''' </summary>
    Public Const TemplateVersion As String = "3.6.6.8"
#End Region

#Region "Data members"
    ''' <summary>
    ''' Created per instance and never reassigned in this class; every data access below goes
    ''' through it, and subclasses can reach it because it is Protected.
    ''' </summary>
    Protected CompanyDAO As New DataLayer.DefaultBooks.CLS_CompanyDAO
#End Region

#Region "Methods"

    ''' <summary>
    ''' Regresa los datos de la empresa
    ''' </summary>
    Public Overridable Function GetEntityObject() As EntityObjects.DefaultBooks.CLS_CompanyInfo
        ' Returns the DAO result unchanged, including whatever the DAO yields when no company
        ' record has been stored yet.
        Return CompanyDAO.GetEntityObject()
    End Function

    ''' <summary>
    ''' Save the CLS_CompanyInfo
    ''' </summary>
    Public Overridable Function Save( _
      ByVal CompanyInfo As EntityObjects.DefaultBooks.CLS_CompanyInfo) As Integer
        ' The null check runs inside this Try, so the missing-argument exception is caught by the
        ' Catch below and rethrown with the prefix, for example as "CompanyInfo.Save: No recibí
        ' los parámetros...".
        Try
            If Not CompanyInfo Is Nothing Then
                ' An Id of 0 marks a record not yet stored, and the value returned by the DAO's
                ' Insert is passed back. Any other Id, including a negative one, takes the update
                ' branch.
                If CompanyInfo.Id = 0 Then
                    Return CompanyDAO.Insert(CompanyInfo)
                Else
                    Dim Count As Integer = CompanyDAO.Update(CompanyInfo)
                    ' The update branch returns the caller's own Id, so a caller gets an
                    ' identifier back from either branch.
                    Return CompanyInfo.Id
                End If
            Else
                Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
            End If
        Catch excep As Exception
            ' Callers receive a new plain Exception that carries only this prefixed message; the
            ' text is also written to the console first.
            Dim method_excep As String = "CompanyInfo.Save: " & excep.Message
            Console.WriteLine(method_excep)
            Throw New Exception(method_excep)
        End Try
    End Function

    ''' <summary>
    ''' Regresa la estructura completa del book consultado
    ''' </summary>
    ''' <returns>CLS_BookStructure</returns>
    Public Overridable Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Try
            ' This longer text is passed to the CLS_BookStructure constructor, while the book info
            ' itself gets the short Description set below.
            Dim description As String = "Book para almacenar los datos generales " & _
             "de la empresa propietaria de este proyecto."
            Dim companyBook As New EntityObjects.CLS_BookInfo
            With companyBook
                ' Stamps the book with the login of the global current user. If that user is not
                ' available, the resulting exception is caught below and rethrown with the
                ' GetBookStructure prefix.
                .LastUser = PROCNASA.GLOBAL.gUsuario.Login
                .Name = BookName
                .Description = "Datos de la empresa"
            End With

            ' Fields are added in tab order, and the collection ends with eighteen entries.
            Dim templateFields As New BusinessLayer.CLS_Template_Field_Collection

            '#Campos basicos de una direccion.
            Dim templateField As New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "RFC"
                .Documentation = "RFC de la empresa."
                .FieldName = "RFC"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 20
                .Letter = ""
                .Read_Only = False
                ' Every field in this book uses SectionType "E" and Read_Only False. All fields
                ' but CodigoPostal are TEXTO.
                .SectionType = "E"
                .TabIndex = 0
            End With
            templateFields.Add(templateField)

            ' A fresh instance is created before each field is filled. Reusing the previous object
            ' would add the same reference twice, and the With block would overwrite the field
            ' already in the collection.
            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Comercial"
                .Documentation = "Nombre por el cual se le conoce a la empresa."
                .FieldName = "NombreComercial"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 4
                ' Only this field and RazonSocial set Width, both to 400, which spans from column
                ' 5 to past column 405. Every other field keeps whatever CLS_Template_Fields uses
                ' when Width is not set.
                .Width = 400
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Razon Social"
                .Documentation = "Nombre fiscal de la empresa."
                .FieldName = "RazonSocial"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 8
                .Width = 400
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Calle"
                .Documentation = "Calle del domicilio fiscal de la empresa."
                .FieldName = "Calle"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 12
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                ' Calle, NoExterior and NoInterior share row 65 across the three columns, which
                ' places the street and its numbers side by side.
                .Coord_X = 205
                .Coord_Y = 65
                .Description = "No. Exterior"
                .Documentation = "No. Exterior del domicilio fiscal de la empresa."
                .FieldName = "NoExterior"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 20
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 16
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 405
                .Coord_Y = 65
                .Description = "No. Interior"
                .Documentation = "No. Interior del domicilio fiscal de la empresa."
                .FieldName = "NoInterior"
                .FieldType = "TEXTO"
                ' Nine fields are mandatory: RFC, NombreComercial, RazonSocial, Calle, NoExterior,
                ' Colonia, Estado, Municipio and Telefono. NoInterior is the first optional one.
                .isMandatory = False
                .Length = 20
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 20
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Referencia"
                .Documentation = "Referenia del domicilio fiscal de la empresa."
                .FieldName = "Referencia"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 24
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                ' Row 85 holds Referencia, Colonia and Localidad; of the three, only Colonia is
                ' mandatory.
                .Coord_X = 205
                .Coord_Y = 85
                .Description = "Colonia"
                .Documentation = "Colonia del domicilio fiscal de la empresa."
                .FieldName = "Colonia"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 28
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 405
                .Coord_Y = 85
                .Description = "Localidad"
                .Documentation = "Localidad del domicilio fiscal de la empresa."
                .FieldName = "Localidad"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 32
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                ' Pais starts row 105, with Estado and Municipio following it in the next two
                ' columns.
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Pais"
                .Documentation = "Pais en donde esta el domicilio Fiscal."
                .FieldName = "Pais"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 36
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 205
                .Coord_Y = 105
                .Description = "Estado"
                .Documentation = "Estado del domicilio fiscal de la empresa."
                .FieldName = "Estado"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 40
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 405
                .Coord_Y = 105
                .Description = "Municipio"
                .Documentation = "Municipio del domicilio fiscal de la empresa."
                .FieldName = "Municipio"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 44
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                ' Row 125 holds the three contact numbers; only the first telephone is mandatory.
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Telefono"
                .Documentation = "Telefono de la empresa."
                .FieldName = "Telefono"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 48
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 205
                .Coord_Y = 125
                .Description = "Telefono 2"
                .Documentation = "Segundo Telefono de la empresa."
                .FieldName = "Telefono2"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 52
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 405
                .Coord_Y = 125
                .Description = "Fax"
                .Documentation = "Fax de la empresa."
                .FieldName = "Fax"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 56
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Codigo Postal"
                .Documentation = "Codigo Postal del domicilio fiscal de la empresa."
                .FieldName = "CodigoPostal"
                ' CodigoPostal is the only NUMERO field and the only field with a non-empty
                ' Letter. It sits alone on row 145.
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 200
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 60
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Pagina Web"
                .Documentation = "Pagina de internet de la empresa."
                .FieldName = "Web"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 100
                .Letter = ""
                ' IsEmail is set only on Web (False) and Correo (True); the other sixteen fields
                ' leave it at its default.
                .IsEmail = False
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 64
            End With
            templateFields.Add(templateField)

            templateField = New CLS_Template_Fields
            With templateField
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Correo"
                .Documentation = "Correo general de la empresa."
                .FieldName = "Correo"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .IsEmail = True
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 68
            End With
            templateFields.Add(templateField)

            ' The template links the field collection to BookName and TemplateVersion, so a later
            ' change to the fields is described by the same name with whatever version is current
            ' in the constant.
            Dim template As New CLS_Template
            With template
                .Description = BookName
                .Fields = templateFields
                .Version = TemplateVersion
            End With

            ' The structure receives the caller's assembly name unchanged, together with the book
            ' info, the long description and the template built above.
            Return New CLS_BookStructure(AssemblyName, companyBook, description, template)
        Catch ex As Exception
            ' Any failure while building, including in the global user lookup, reaches the caller
            ' as a plain Exception whose message starts with "CLS_CompanyBAL.GetBookStructure:".
            Dim method_excep As String = String.Format("CLS_CompanyBAL.GetBookStructure: {0}", ex.Message)
            Console.WriteLine(method_excep)
            Throw New Exception(method_excep)
        End Try
    End Function

    ''' <summary>
    ''' Regresa el numero siguiente para el documento
    ''' </summary>
    ''' <returns>Integer</returns>
    Public Overridable Function GetDocumentNumber() As Integer
        ' Delegates entirely to the DAO, which computes the number. Nothing in this class stores
        ' or advances it between calls.
        Return CompanyDAO.GetDocumentNumber
    End Function
#End Region

#Region "Properties"

    ''' <summary>
    ''' Returns the same constant used when the structure is built, so the base class and the
    ''' generated book agree on the name.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name() As String
        Get
            Return BookName
        End Get
    End Property

    Public Overrides Sub VerifyHelpinFields()
        Try
        Catch ex As Exception
            ' The prefix here uses "CompanyInfo" rather than the class name, matching the one used
            ' by Save.
            Dim method_excep As String = String.Format("CompanyInfo.VerifyHelpinFields: {0}", ex.Message)
            Console.WriteLine(method_excep)
            Throw New Exception(method_excep)
        End Try
    End Sub
#End Region

End Class

End Namespace
