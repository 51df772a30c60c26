' Business-layer wrapper for a Sucursal record: its seventeen properties map one to one onto
' same-named properties of a data-layer Sucursal object. GetData copies them in and Save copies
' them back out. A constructor loads or wraps a data object through GetData, the caller edits the
' properties, and Save inserts or updates through the data object kept in SucursalCfg.
' SucursalFieldCollection lays out the book's entry form as a grid of template fields, and
' GetSucursalBookStructure packages that template with the book info for registration.
' VerifyHelpinFields is empty for this book.
Option Strict On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.DefaultBooks
Public Class Sucursal
    Inherits CLS_BaseDefaultBook

    ''' <summary>
    ''' Book name used in GetSucursalBookStructure for both the book info and the template, and
    ''' returned by Book_Name.
    ''' </summary>
    Public Const BookName As String = "eSucurOrders"
    ''' <summary>
    ''' Version stamped on the template built in GetSucursalBookStructure.
    ''' </summary>
    Public Const TemplateVersion As String = "3.6.6.8"

    ''' <summary>
    ''' Data-layer object kept between GetData and Save. It stays Nothing after the parameterless
    ''' constructor until Save creates one.
    ''' </summary>
    Protected SucursalCfg As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal
    Protected m_Id As Integer
    ''' <summary>
    ''' The string backing fields start empty, so unset text properties reach the data object as
    ''' empty strings rather than Nothing.
    ''' </summary>
    Protected m_RFC As String = ""
    Protected m_Nombre As String = ""
    Protected m_Calle As String = ""
    Protected m_NoExterior As String = ""
    Protected m_NoInterior As String = ""
    Protected m_Referencia As String = "" ' varchar
    Protected m_Colonia As String = ""
    Protected m_Localidad As String = ""
    Protected m_Municipio As String = ""
    ''' <summary>
    ''' Numeric state id kept alongside the Estado text; both are copied as given, and neither is
    ''' derived from the other here.
    ''' </summary>
    Protected m_IdEstado As Integer
    Protected m_Estado As String = ""
    Protected m_Pais As String = ""
    Protected m_Telefono As String = ""
    Protected m_Telefono2 As String = ""
    Protected m_Fax As String = ""
    Protected m_Email As String = ""

#Region " Properties "
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property

    Public Property RFC() As String
        Get
            Return m_RFC
        End Get
        Set(ByVal Value As String)
            m_RFC = Value
        End Set
    End Property

    Public Property Nombre() As String
        Get
            Return m_Nombre
        End Get
        Set(ByVal Value As String)
            m_Nombre = Value
        End Set
    End Property

    Public Property Calle() As String
        Get
            Return m_Calle
        End Get
        Set(ByVal Value As String)
            m_Calle = Value
        End Set
    End Property

    Public Property NoExterior() As String
        Get
            Return m_NoExterior
        End Get
        Set(ByVal Value As String)
            m_NoExterior = Value
        End Set
    End Property

    Public Property NoInterior() As String
        Get
            Return m_NoInterior
        End Get
        Set(ByVal Value As String)
            m_NoInterior = Value
        End Set
    End Property

    Public Property Referencia() As String
        Get
            Return m_Referencia
        End Get
        Set(ByVal Value As String)
            m_Referencia = Value
        End Set
    End Property

    Public Property Colonia() As String
        Get
            Return m_Colonia
        End Get
        Set(ByVal Value As String)
            m_Colonia = Value
        End Set
    End Property

    Public Property Localidad() As String
        Get
            Return m_Localidad
        End Get
        Set(ByVal Value As String)
            m_Localidad = Value
        End Set
    End Property

    Public Property Municipio() As String
        Get
            Return m_Municipio
        End Get
        Set(ByVal Value As String)
            m_Municipio = Value
        End Set
    End Property

    Public Property IdEstado() As Integer
        Get
            Return m_IdEstado
        End Get
        Set(ByVal Value As Integer)
            m_IdEstado = Value
        End Set
    End Property

    Public Property Estado() As String
        Get
            Return m_Estado
        End Get
        Set(ByVal Value As String)
            m_Estado = Value
        End Set
    End Property

    Public Property Pais() As String
        Get
            Return m_Pais
        End Get
        Set(ByVal Value As String)
            m_Pais = Value
        End Set
    End Property

    Public Property Telefono() As String
        Get
            Return m_Telefono
        End Get
        Set(ByVal Value As String)
            m_Telefono = Value
        End Set
    End Property

    Public Property Telefono2() As String
        Get
            Return m_Telefono2
        End Get
        Set(ByVal Value As String)
            m_Telefono2 = Value
        End Set
    End Property
    Public Property Fax() As String
        Get
            Return m_Fax
        End Get
        Set(ByVal Value As String)
            m_Fax = Value
        End Set
    End Property
    Public Property Email() As String
        Get
            Return m_Email
        End Get
        Set(ByVal Value As String)
            m_Email = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Leaves Id at 0, so Save on this instance inserts.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Builds a data-layer Sucursal from the id and copies its values in through GetData.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        GetData(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal(Id))
    End Sub

    ''' <summary>
    ''' Wraps an existing data-layer record; passing Nothing makes GetData throw.
    ''' </summary>
    Public Sub New(ByVal Sucursal As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal)
        GetData(Sucursal)
    End Sub

    ''' <summary>
    ''' Stores the data object in SucursalCfg so Save writes back to that same object, then copies
    ''' all seventeen values into the properties. Any failure, including a Nothing argument, is
    ''' logged and rethrown as a new plain Exception with a "Sucursal.GetData: " prefix.
    ''' </summary>
    Protected Overridable Sub GetData(ByVal Sucursal As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal)
        Try
            If Sucursal IsNot Nothing Then
                SucursalCfg = Sucursal
                With SucursalCfg
                    Calle = .Calle
                    Colonia = .Colonia
                    Email = .Email
                    Estado = .Estado
                    Fax = .Fax
                    Id = .Id
                    IdEstado = .IdEstado
                    Localidad = .Localidad
                    Municipio = .Municipio
                    NoExterior = .NoExterior
                    NoInterior = .NoInterior
                    Nombre = .Nombre
                    Pais = .Pais
                    Referencia = .Referencia
                    RFC = .RFC
                    Telefono = .Telefono
                    Telefono2 = .Telefono2
                End With
            Else : Throw New Exception("No recibí una referencia de objecto Sucursal.")
            End If
        Catch ex As Exception
            Dim Msg As String = "Sucursal.GetData: " & ex.Message
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every property onto SucursalCfg, creating it first when the instance was built empty.
    ''' It then inserts when Id is 0 and updates otherwise, returning what Insert or Update returns.
    ''' Errors are logged and rethrown with a "Sucursal.Save: " prefix.
    ''' </summary>
    Public Overridable Function Save() As Integer
        Try
            If SucursalCfg Is Nothing Then SucursalCfg = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal

            With SucursalCfg
                .Calle = Calle
                .Colonia = Colonia
                .Email = Email
                .Estado = Estado
                .Fax = Fax
                .Id = Id
                .IdEstado = IdEstado
                .Localidad = Localidad
                .Municipio = Municipio
                .NoExterior = NoExterior
                .NoInterior = NoInterior
                .Nombre = Nombre
                .Pais = Pais
                .Referencia = Referencia
                .RFC = RFC
                .Telefono = Telefono
                .Telefono2 = Telefono2

                ' Id 0 marks an unsaved record; a Sucursal loaded by id keeps that id and goes to
                ' Update.
                If Id = 0 Then
                    Return .Insert()
                Else
                    Return .Update()
                End If
            End With
        Catch ex As Exception
            Dim Msg As String = "Sucursal.Save: " & ex.Message
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Builds the entry form for the book. Fields sit on columns X 5, 205 and 405 and on rows 20
    ''' units apart from Y 65 downward, with the name alone at Y 25; within a row, TabIndex steps by
    ''' 4 from left to right. All fields are in section "E", and all take their FieldName from a
    ''' data-layer column constant except Pais.
    ''' </summary>
    Public Shared Function SucursalFieldCollection() As CLS_Template_Field_Collection
        Try
            Dim FieldCollection As New CLS_Template_Field_Collection
            '------------------------------------------------------------
            '- Nombre sucursal. 
            '------------------------------------------------------------
            Dim BookField As New CLS_Template_Fields
            ' Name sits alone on the top row and is the only field that sets Width; 400 equals two
            ' column steps of 200.
            With BookField
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Nombre Sucursal"
                .Documentation = "Nombre de la sucursal."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.NameField.ToString.Trim
                .FieldType = "TEXTO"
                ' Six fields are mandatory: name, street, colonia, municipio, Pais and Estado; the
                ' rest are optional.
                .isMandatory = True
                ' Text lengths are 200 for name, street, localidad, municipio and email, 100 for
                ' colonia, 50 for the phones and fax, and 20 for the two house numbers.
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4
                .Width = 400
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Calle.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            ' Row Y 65 holds the street and the exterior and interior numbers at X 5, 205 and 405,
            ' with tabs 12, 16 and 20.
            With BookField
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Calle"
                .Documentation = "Calle del domicilio fiscal de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.StreetField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 12
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- No. Exterior.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            ' Same row as Calle, one column step (200) to the right.
            With BookField
                .Coord_X = 205
                .Coord_Y = 65
                .Description = "No. Exterior"
                .Documentation = "No. Exterior del domicilio fiscal de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.OutsideNumField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 20
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 16
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- No. Interior.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            With BookField
                .Coord_X = 405
                .Coord_Y = 65
                .Description = "No. Interior"
                .Documentation = "No. Interior del domicilio fiscal de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.InsideNumField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 20
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 20
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Colonia.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            ' Row Y 85 starts in the second column, so the X 5 slot and its tab 24 stay unused;
            ' Colonia takes tab 28 and Localidad tab 32.
            With BookField
                .Coord_X = 205
                .Coord_Y = 85
                .Description = "Colonia"
                .Documentation = "Colonia del domicilio fiscal de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.DistrictField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 28
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Localidad.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            With BookField
                .Coord_X = 405
                .Coord_Y = 85
                .Description = "Localidad"
                .Documentation = "Localidad del domicilio fiscal de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.LocalityField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 32
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Municipio.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            ' Row Y 105 holds only Municipio at tab 36; tabs 40 and 44 for the other two columns
            ' are not used.
            With BookField
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Municipio"
                .Documentation = "Municipio del domicilio fiscal de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.CityField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 36
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Telefono 1.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            ' Row Y 125 groups the three contact numbers at tabs 48, 52 and 56.
            With BookField
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Telefono"
                .Documentation = "Telefono de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.Phone1Field.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 48
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Telefono 2.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            With BookField
                .Coord_X = 205
                .Coord_Y = 125
                .Description = "Telefono 2"
                .Documentation = "Segundo Telefono de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.Phone2Field.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 52
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Fax.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            With BookField
                .Coord_X = 405
                .Coord_Y = 125
                .Description = "Fax"
                .Documentation = "Fax de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.FaxField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 56
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Email.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            ' Row Y 145 has Email at tab 60 in the first column and Pais beside it.
            With BookField
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Email"
                .Documentation = "Email de la empresa."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.EmailField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 60
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Pais.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            With BookField
                .Coord_X = 205
                .Coord_Y = 145
                .Description = "Pais"
                .Documentation = "Pais en donde esta la Sucursal y/o Matriz."
                ' FieldName is the literal "Pais" rather than a data-layer column constant.
                .FieldName = "Pais"
                ' Pais, Estado and Codigo Postal are the numeric fields; they use Length 0 and get
                ' the letters A, B and C, in that order.
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                ' Tab 62 breaks the step of 4 but still puts Pais between Email (60) and Estado
                ' (64) in tab order.
                .TabIndex = 62
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Estado.
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            ' Row Y 165 holds Estado at X 5 and Codigo Postal at X 205, with tabs 64 and 68.
            With BookField
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Estado"
                .Documentation = "Estado donde esta la Sucursal y/o Matriz."
                ' The field labelled Estado is bound to the data layer's StateIdField constant and
                ' typed NUMERO.
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.StateIdField.ToString.Trim
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 0
                .Letter = "B"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 64
            End With
            FieldCollection.Add(BookField)

            '------------------------------------------------------------
            '- Codigo Postal
            '------------------------------------------------------------
            BookField = New CLS_Template_Fields
            With BookField
                .Coord_X = 205
                .Coord_Y = 165
                .Description = "Codigo Postal"
                .Documentation = "Codigo Postal"
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.Sucursal.PostalCodeField.ToString.Trim
                .FieldType = "NUMERO"
                .isMandatory = False
                .Length = 0
                .Letter = "C"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 68
            End With
            FieldCollection.Add(BookField)

            ' Fourteen fields are returned, added in ascending TabIndex order from 4 to 68.
            Return FieldCollection
        Catch ex As Exception
            Dim Msg As String = "GeneralTemplates.CompanyInfoFieldCollection: " & ex.Message
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Packages this book for registration. The book info starts at folio 1, records the current
    ''' global user's login and is marked Active; the template is named BookName and carries the
    ''' fields from SucursalFieldCollection and TemplateVersion. Any failure is logged and rethrown
    ''' with a prefixed message.
    ''' </summary>
    Public Function GetSucursalBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Try
            Dim Description As String = "Book para almacenar los datos de las sucurOrders."
            Dim bInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo

            With bInfo
                .ActualFolio = 1
                .InitialFolio = 1
                ' The login is read from the application's global user at the time of the call.
                .LastUser = Global.LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                .Name = BookName
                .Description = "Sucursal"
                .Status = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With

            Dim Template As New CLS_Template

            With Template
                .Description = BookName
                .Fields = SucursalFieldCollection()
                .Version = TemplateVersion
            End With

            Return New CLS_BookStructure(AssemblyName, bInfo, Description, Template)
        Catch ex As Exception
            Dim Msg As String = String.Format("Sucursal.GetSucursalBookStructure: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Exposes the BookName constant through the base-class property.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name As String
        Get
            Return BookName
        End Get
    End Property

    ''' <summary>
    ''' Overrides the base-class hook with an empty body, so nothing is linked to help entries for
    ''' this book.
    ''' </summary>
    Public Overrides Sub VerifyHelpinFields()
        ' no hay llaves intercompañias que dependan de esta informacion..
    End Sub
End Class
End Namespace
