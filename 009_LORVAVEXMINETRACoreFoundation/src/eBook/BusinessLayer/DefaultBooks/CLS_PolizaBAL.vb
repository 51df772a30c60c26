' Defines the policy-capture book ("ePoliza"): its 46-field entry template, its book structure,
' its per-key policy configurations, three date-range report definitions with attached report
' files, and the help lookups on its template fields. Reads and writes of policy rows go through
' the CLS_PolizaDAL instance that every constructor creates, and the Save, balance, UUID and
' update calls pass straight to it. The book-setup methods first look up a book by the constant
' name or a caller-supplied name. They then search its template for a field by name, section "E"
' and template id, change it, and save it. The book and its template must already exist before
' those methods run, because they read the book's Id and TemplateId without checking for Nothing.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBook.BusinessLayer.DefaultBooks

''' <summary>
''' Inherits CLS_BaseDefaultBook and overrides its Book_Name and VerifyHelpinFields members, so the
''' base class reaches this book through the constant name below.
''' </summary>
Public Class CLS_PolizaBAL
    Inherits CLS_BaseDefaultBook

#Region " Variable del Nombre del Libro "
    ''' <summary>
    ''' The name serves as book name, header table name and template description in the
    ''' single-argument GetBookStructure. It is also the lookup key for every parameterless
    ''' AyudaCampo method, for ImportacionDescripCuenta() and for the one-argument
    ''' CreateCapturaPolizaCxC_CxP. Changing it changes which stored book those methods find.
    ''' </summary>
    Public Const BookName As String = "ePoliza"
#End Region

#Region " Variables y Propiedades "
    ''' <summary>
    ''' Every constructor assigns this field, so the two properties and all the pass-through methods
    ''' have a DAL to use. It is the only per-instance state the class keeps.
    ''' </summary>
    Private m_PolizaDAL As CLS_PolizaDAL

    ''' <summary>
    ''' Has no storage of its own and reads and writes the DAL's value directly. Later DAL calls
    ''' made through this instance see whatever value was set last.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_PolizaDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_PolizaDAL.ConnectionString = Value
        End Set
    End Property

    ''' <summary>
    ''' Forwards to the DAL's header table name. It is separate from the HeaderTableName that
    ''' GetBookStructure puts on the CLS_BookInfo it builds.
    ''' </summary>
    Public Property HeaderTableName() As String
        Get
            Return m_PolizaDAL.HeaderTableName
        End Get
        Set(ByVal Value As String)
            m_PolizaDAL.HeaderTableName = Value
        End Set
    End Property
#End Region

#Region " Métodos "

#Region " Constructores "
    ''' <summary>
    ''' Picks the DAL by numeric book id, for callers that already hold a resolved book record.
    ''' </summary>
    Public Sub New(ByVal pIdBookPolizas As Integer)
        m_PolizaDAL = New CLS_PolizaDAL(pIdBookPolizas)
    End Sub

    ''' <summary>
    ''' Inside this constructor the parameter BookName shadows the class constant, so the DAL
    ''' receives the caller's string, not "ePoliza".
    ''' </summary>
    Public Sub New(ByVal BookName As String)
        m_PolizaDAL = New CLS_PolizaDAL(BookName)
    End Sub

    ''' <summary>
    ''' Leaves the choice of book to CLS_PolizaDAL's own parameterless constructor.
    ''' </summary>
    Public Sub New()
        m_PolizaDAL = New CLS_PolizaDAL()
    End Sub
#End Region

    ''' <summary>
    ''' Builds a new collection on every call, so callers may change the result freely. Each block
    ''' starts from a New CLS_Template_Fields, so any property a block does not set keeps the class
    ''' default and never carries over from the previous field. The main column sits at Coord_X 5
    ''' with Coord_Y rising in steps of 20, companion fields sit at X 300, and the extra import
    ''' fields sit at X 600. Entry order comes from TabIndex, not from the order in which fields are
    ''' added.
    ''' </summary>
    Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
        Dim Col As New CLS_Template_Field_Collection
        Dim TempField As New CLS_Template_Fields
        TempField = New CLS_Template_Fields
        With TempField
            ' The company key is hidden and not mandatory, so forms built from the template never
            ' show it, even though it has TabIndex 99.
            .Coord_X = 5
            .Coord_Y = 3
            .Description = "Número de empresa"
            .FieldName = "CveEmpresa"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 99
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            ' TabIndex 15 is the lowest non-zero value in the left column, so the folio is the
            ' first visible stop. It is both mandatory and Unique.
            .Coord_X = 5
            .Coord_Y = 5
            .Description = "Folio de la póliza"
            .FieldName = "FolioPoliza"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = "A"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 15
            .Unique = True
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Número de póliza"
            .FieldName = "NumPoliza"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            ' The default here is the numeric 0, while the other defaults in this method are
            ' strings ("HOY", "0").
            .DefaultValue = 0
            .Length = 50
            .Letter = "B"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 20
            .Unique = True
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Clave búsqueda 1"
            .FieldName = "CveBusqueda1"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 25
            .Width = 112
            ' Names a special function by string and marks it automatic. Renaming that function
            ' elsewhere is not caught here.
            .SpecialFunction = "SINF_CveBusqueda2"
            .AutomaticSpecialFunction = True
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Clave búsqueda 2"
            .FieldName = "CveBusqueda2"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            ' Length 5, the only length below 10 in the template, so values for this key are much
            ' shorter than for CveBusqueda1 (50).
            .Length = 5
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 30
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "Fecha de la póliza"
            ' "HOY" is stored as plain text in DefaultValue. Whatever reads the template decides
            ' how to turn it into a date.
            .DefaultValue = "HOY"
            .FieldName = "FechaPoliza"
            .FieldType = "FECHA"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 35
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Estatus de la póliza;"
            .FieldName = "Estatus"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 40
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            ' Hidden and placed at X 105 on the same row (Y 125) as NumMovimiento. Tab 45 closes
            ' the header part, before NumMovimiento jumps to 90.
            .Coord_X = 105
            .Coord_Y = 125
            .Description = "Id de la captura contable."
            .FieldName = "IdCapturaContable"
            .FieldType = "NUMERO"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = "I"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 45
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 125
            .Description = "Número de movimiento;" ' NumMovimiento
            .FieldName = "NumMovimiento"
            .FieldType = "NUMERO"
            .Hide = False
            ' NumMovimiento sets no isMandatory value, so it takes the CLS_Template_Fields
            ' default, unlike the header fields above it.
            .Length = 50
            .Letter = "E"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 90 ' Al número de movimiento, nos saltamos al siguiente registro (encabezado) de la póliza, hasta...
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "Cuenta contable"
            .FieldName = "CveCtaContable"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            ' Shares the validation name SINF_Valida_CuentaDepto with CveDepartamento, so one
            ' routine is tied to both the account and the department entry. It is also the only
            ' key field in the template.
            .SpecialValidation = "SINF_Valida_CuentaDepto"
            .SpecialFunction = "SINF_CategoriaCuenta"
            .AutomaticSpecialFunction = True
            .TabIndex = 95
            .Width = 112
            .isKeyField = True
            ' Calls the account DAL while the template is being built, against the
            ' "eCuentaContable" book. ImportacionDescripCuenta later rewrites this binding and the
            ' DescripCuenta binding for another accounts book.
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas("eCuentaContable", "CveCtaContable", "CveCtaContable")
            .BindingField = "CveCtaContable"
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 300
            .Coord_Y = 145
            .Description = "Descripcion Cuenta"
            .FieldName = "DescripCuenta"
            .FieldType = "TEXTO"
            .Hide = False
            .isMandatory = False
            .Length = 100
            .Letter = ""
            ' Read-only and non-key, on the same row as the account (Y 145, X 300). It is bound to
            ' the Descripcion column of the same accounts book that CveCtaContable uses as its
            ' key.
            .Read_Only = True
            .SectionType = "E"c
            .SpecialValidation = ""
            .TabIndex = 96
            .Width = 112
            .isKeyField = False
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas("eCuentaContable", "Descripcion", "Descripcion")
            .BindingField = "Descripcion"
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 165
            .Description = "Departamento"
            .FieldName = "CveDepartamento"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .SpecialValidation = "SINF_Valida_CuentaDepto"
            .TabIndex = 97
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 185
            .Description = "Cargo"
            .FieldName = "Cargo"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "F"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 104
            .Width = 112
            ' "c2" is the .NET standard currency format with two decimals, so a charge of 1234.5
            ' shows as 1,234.50 with the current culture's symbol and separators. Credito uses the
            ' same format.
            .DisplayFormat = "c2"
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 205
            .Description = "Crédito"
            .FieldName = "Credito"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "G"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 106
            .Width = 112
            .DisplayFormat = "c2"
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 225
            .Description = "Concepto"
            .FieldName = "ReferenciaMovto"
            .FieldType = "TEXTO"
            .Hide = False
            .Length = 200
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            ' The widest field (Width 400, Length 200). Tab 98 places it right after the
            ' department (97) and before the fields at 99.
            .TabIndex = 98
            .Width = 400
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 245
            .Description = "Fecha Movimiento;"
            .FieldName = "FechaMovto"
            .FieldType = "FECHA"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 120
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 265
            .Description = "Fecha Factura"
            .FieldName = "FechaDocumento"
            .FieldType = "FECHA"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 108
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 285
            .Description = "Numero Referencia"
            .FieldName = "NumReferencia"
            .FieldType = "NUMERO"
            ' Names a special function but does not set AutomaticSpecialFunction, unlike
            ' CveBusqueda1 and CveCtaContable, so it keeps that property's class default.
            .SpecialFunction = "cxcObtenerFacturasDelCliente"
            .Hide = False
            .Length = 50
            .Letter = "H"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 100
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 300
            .Coord_Y = 285
            .Description = "SerieReferencia"
            .FieldName = "SerieReferencia"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            ' SerieReferencia, CveEmpresa and TipoMovimiento all use TabIndex 99. Their relative
            ' order depends on how the consumer breaks ties.
            .TabIndex = 99
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 305
            .Description = "EstatusDet;"
            ' The default is the string "0". Tab 135 is the highest value, so this is the last
            ' stop in entry order.
            .DefaultValue = "0"
            .FieldName = "EstatusDet"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 135
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 325
            .Description = "TipoMovimiento"
            .FieldName = "TipoMovimiento"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 99
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 345
            .Description = "Referencia Póliza"
            .FieldName = "ReferPoliza"
            .FieldType = "TEXTO"
            .Hide = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            ' Sits low on the form (Y 345), but tab 36 places it right after FechaPoliza (35),
            ' ahead of MesProceso (37).
            .TabIndex = 36
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 365
            .Description = "Clave de flujo"
            .FieldName = "CveFlujo"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 101
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 405
            .Description = "Mes Proceso"
            .FieldName = "MesProceso"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = ""
            ' Read-only but mandatory: the user cannot type a value here, yet the value must be
            ' present. The same holds for AnioProceso (tab 38).
            .Read_Only = True
            .isMandatory = True
            .SectionType = "E"c
            .TabIndex = 37
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 425
            .Description = "Anio Proceso"
            .FieldName = "AnioProceso"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = True
            .isMandatory = True
            .SectionType = "E"c
            .TabIndex = 38
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 445
            .Description = "MesSinfExport"
            .FieldName = "MesSinfExport"
            .FieldType = "NUMERO"
            ' MesSinfExport and the three INV_ fields that follow are hidden, read-only and at tab
            ' 0. They hold values that are not entered on the form.
            .Hide = True
            .Length = 50
            .Letter = ""
            .Read_Only = True
            .SectionType = "E"c
            .TabIndex = 0
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 465
            .Description = "INV_TipoDoc"
            .FieldName = "INV_TipoDoc"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = ""
            .Read_Only = True
            .SectionType = "E"c
            .TabIndex = 0
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 485
            .Description = "INV_NoDoc"
            .FieldName = "INV_NoDoc"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = ""
            .Read_Only = True
            .SectionType = "E"c
            .TabIndex = 0
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 5
            .Coord_Y = 505
            .Description = "INV_IdSupplier"
            .FieldName = "INV_IdSupplier"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = ""
            .Read_Only = True
            .SectionType = "E"c
            .TabIndex = 0
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            ' The X 600 column holds the import-related fields. Most of them have tab 0, are not
            ' mandatory and set Unique False explicitly.
            .Coord_X = 600
            .Coord_Y = 5
            .Description = "IdZalrevik"
            .FieldName = "IdZalrevik"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 10
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 25
            .Description = "RFCxml"
            .FieldName = "RFCxml"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 20
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 45
            .Description = "UUIDxml"
            .FieldName = "UUIDxml"
            .FieldType = "TEXTO"
            .Hide = False
            .isMandatory = False
            .Length = 200
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 65
            .Description = "MontoXML"
            .FieldName = "MontoXML"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 85
            .Description = "IdGrupoXMLs"
            .FieldName = "IdGrupoXMLs"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 10
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 105
            .Description = "IdProcesoImportacion"
            .FieldName = "IdProcesoImportacion"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 10
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 125
            .Description = "versiónPóliza"
            .FieldName = "versPoliza"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 145
            .Description = "Moneda"
            .FieldName = "Moneda"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 165
            .Description = "Paridad"
            .FieldName = "Paridad"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        '-- Numero de Folio sistema que saldrá en la Importación del libro de Pólizas Traducidas antes de separar por Ejercicio --'
        TempField = New CLS_Template_Fields
        ' Uses Letter "A", tab 15, mandatory and Unique, the same settings as FolioPoliza. Code
        ' that looks fields up by Letter or TabIndex sees two matches.
        With TempField
            .Coord_X = 600
            .Coord_Y = 185
            .Description = "Folio de la póliza original"
            .FieldName = "FolioPolizaOriginal"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = "A"
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 15
            .Unique = True
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 205
            .Description = "CveCtaERP"
            .FieldName = "CveCtaERP"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            ' Tab 101 is shared with CveFlujo and NaturalezaERP.
            .TabIndex = 101
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 225
            .Description = "NombreERP"
            .FieldName = "NombreERP"
            .FieldType = "TEXTO"
            .Hide = False
            .isMandatory = False
            .Length = 200
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 245
            .Description = "SaldoIniERP"
            .FieldName = "SaldoIniERP"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 265
            .Description = "SaldoFinERP"
            .FieldName = "SaldoFinERP"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 285
            .Description = "MovtosMesERP"
            .FieldName = "MovtosMesERP"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 0
            .Unique = False
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 305
            .Description = "NaturalezaERP"
            .FieldName = "NaturalezaERP"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 101
            .Width = 112
        End With
        Col.Add(TempField)

        TempField = New CLS_Template_Fields
        With TempField
            .Coord_X = 600
            .Coord_Y = 325
            .Description = "ConceptoServicio" ' corresponde a la columna ConceptoServicio en capturaLibrolConCuenta
            ' The stored field name CopaConceptoSer differs from its description. Lookups by
            ' FieldName, as the AyudaCampo methods do, must use CopaConceptoSer. Tab 20 is the
            ' same as NumPoliza's.
            .FieldName = "CopaConceptoSer"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 20
            .Width = 112
        End With
        Col.Add(TempField)

        ' Returns 46 fields, all with SectionType "E". The policy configuration created further
        ' down splits a subset of them into "E" and "D" sections.
        Return Col
    End Function

    ''' <summary>
    ''' Wraps the field collection in a CLS_Template and a CLS_BookInfo under the constant name.
    ''' This overload alone sets HeaderTableName, so the header table is named "ePoliza".
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Dim Book As CLS_BookStructure = Nothing

        Try
            Dim BI As New CLS_BookInfo
            With BI
                .Description = "Captura de Pólizas"
                .HeaderTableName = BookName
                .Name = BookName
            End With

            Dim Temp As CLS_Template
            Temp = New CLS_Template
            With Temp
                .Description = BookName
                .Fields = GetTemplateFieldCollection()
            End With

            ' The description text is fixed and identical in both overloads.
            Book = New CLS_BookStructure(AssemblyName, BI, "Book para la captura de las pólizas contables del sistema.", Temp)
        Catch ex As Exception
            ' Any failure, including one from GetTemplateFieldCollection or the account DAL it
            ' calls, is rethrown with a "GetBookStructure:" prefix and the original exception as
            ' inner exception. The method therefore never returns Nothing from the catch path.
            Dim msg As String = String.Format("GetBookStructure: {0}", ex.Message)
            Throw New Exception(msg, ex)
        End Try

        Return Book
    End Function

    ''' <summary>
    ''' A variant for extra policy books. It sets no HeaderTableName on the CLS_BookInfo, and it
    ''' reuses the same 46-field template.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String, ByVal BookNames As String) As CLS_BookStructure
        Dim Book As CLS_BookStructure = Nothing

        Try
            Dim BI As New CLS_BookInfo
            With BI
                .Description = "Captura de Pólizas"
                ' Joins the constant and the suffix with a hyphen. BookNames "Sucursal" gives the
                ' name and template description "ePoliza-Sucursal".
                .Name = String.Format("{0}-{1}", BookName, BookNames)
            End With

            Dim Temp As CLS_Template
            Temp = New CLS_Template
            With Temp
                .Description = String.Format("{0}-{1}", BookName, BookNames)
                .Fields = GetTemplateFieldCollection()
            End With

            Book = New CLS_BookStructure(AssemblyName, BI, "Book para la captura de las pólizas contables del sistema.", Temp)
        Catch ex As Exception
            Dim msg As String = String.Format("GetBookStructure: {0}", ex.Message)
            Throw New Exception(msg, ex)
        End Try

        Return Book
    End Function

    ''' <summary>
    ''' Saves the detail lines inside a caller-owned transaction. Commit or rollback stays with the
    ''' caller.
    ''' </summary>
    Public Function Save(ByVal DetalleDePoliza As List(Of CLS_PolizaInfo), ByVal Transaction As CLS_SqlCommandWithTransaction) As String
        Return m_PolizaDAL.Save(DetalleDePoliza, Transaction)
    End Function

    ''' <summary>
    ''' Saves without a caller transaction. The optional list of existing policies is passed on as
    ''' is, and Nothing is the default.
    ''' </summary>
    Public Function Save(ByVal DetalleDePoliza As List(Of CLS_PolizaInfo), Optional ByVal PolizasExistentes As List(Of CLS_PolizaInfo) = Nothing) As String
        Return m_PolizaDAL.Save(DetalleDePoliza, PolizasExistentes)
    End Function

    ''' <summary>
    ''' Looks up a policy configuration by key and creates one with the "ePoliza" book only when the
    ''' lookup returns Nothing. A second call with the same key returns the stored configuration
    ''' rather than creating another.
    ''' </summary>
    Public Function GetOrCreateCapturaPoliza(ByVal ClavePolizaCxC_CxP As String) As CLS_PolicyConfigInfo
        Dim CapturaPoliza As CLS_PolicyConfigInfo = GetCapturaPolizaCxC_CxP(ClavePolizaCxC_CxP)

        If CapturaPoliza IsNot Nothing Then
            Return CapturaPoliza
        Else
            Return CreateCapturaPolizaCxC_CxP(ClavePolizaCxC_CxP)
        End If
    End Function

    ''' <summary>
    ''' The lookup ignores BookNames. If a configuration for the key already exists, it is returned
    ''' even when it was created against another book, and BookNames only matters on creation.
    ''' </summary>
    Public Function GetOrCreateCapturaPoliza(ByVal ClavePolizaCxC_CxP As String, ByVal BookNames As String) As CLS_PolicyConfigInfo
        Dim CapturaPoliza As CLS_PolicyConfigInfo = GetCapturaPolizaCxC_CxP(ClavePolizaCxC_CxP)

        If CapturaPoliza IsNot Nothing Then
            Return CapturaPoliza
        Else
            Return CreateCapturaPolizaCxC_CxP(ClavePolizaCxC_CxP, BookNames)
        End If
    End Function

    ''' <summary>
    ''' Returns exactly what CLS_PolicyBAL.GetPolicyInfo returns for the key, including Nothing when
    ''' none is found. Nothing is what triggers creation in the GetOrCreate methods.
    ''' </summary>
    Public Function GetCapturaPolizaCxC_CxP(ByVal ClavePolizaCxC_CxP As String) As CLS_PolicyConfigInfo
        Dim CapturaPoliza As CLS_PolicyConfigInfo = Nothing

        Dim BAL As New CLS_PolicyBAL
        Dim PCI As CLS_PolicyConfigInfo = BAL.GetPolicyInfo(ClavePolizaCxC_CxP)
        If PCI IsNot Nothing Then
            CapturaPoliza = PCI
        End If

        Return CapturaPoliza
    End Function

    ''' <summary>
    ''' Creates and stores a new configuration tied to the "ePoliza" book. Key "CXC" gives the name
    ''' "PolizaContable_CXC" with code "CXC", starting folio 1 and active status.
    ''' </summary>
    Private Function CreateCapturaPolizaCxC_CxP(ByVal ClavePolizaCxC_CxP As String) As CLS_PolicyConfigInfo
        Dim CapturaPoliza As New CLS_PolicyConfigInfo
        Dim BAL As New CLS_PolicyBAL

        CapturaPoliza.Name = "PolizaContable_" & ClavePolizaCxC_CxP
        CapturaPoliza.Code = ClavePolizaCxC_CxP
        CapturaPoliza.ActualFolio = 1
        CapturaPoliza.Status = CLS_PolicyConfigInfo.eStatus.Activo

        Dim Book As New CLS_Book
        Dim BI As New CLS_BookInfo

        ' GetBook must find the book. A Nothing result would fail on the next line when reading
        ' Id, so the book has to be registered before a configuration is created.
        BI = Book.GetBook(BookName)
        CapturaPoliza.BookId = BI.Id
        CapturaPoliza.TemplateId = BI.TemplateId

        ' Al no estar definidos los campos a los que corresponden los parámetros llamados 
        ' Folios, Fechas, Importes, Conceptos, estos no se configuran, dado que lo que se
        ' esta creando es una configuración en automático para el ejemplo actual del libro
        ' de bancos. Cuando se defina cuales son esos campos en la
        ' captura de polizas contables, se crearán los parámetros Foios, Fechas, etc.

        Dim Fields As New List(Of CLS_PolicyFieldConfigInfo)
        ' Lists the header ("E") fields first and then the detail ("D") fields, nine of each. The
        ' field names must match template FieldNames exactly, because they are matched by string.
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "NumPoliza", .FieldType = "NUMERO", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveBusqueda1", .FieldType = "CLAVE", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveBusqueda2", .FieldType = "CLAVE", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "FechaPoliza", .FieldType = "FECHA", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "ReferPoliza", .FieldType = "TEXTO", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "MesProceso", .FieldType = "NUMERO", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "AnioProceso", .FieldType = "NUMERO", .SectionType = "E"})

        ' These two header fields carry the role flags: IdCapturaContable marks the capture id and
        ' FolioPoliza marks the grouping field.
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "IdCapturaContable", .FieldType = "NUMERO", .IsIdCaptura = True, .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "FolioPoliza", .FieldType = "NUMERO", .IsGroup = True, .SectionType = "E"})

        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveCtaContable", .FieldType = "CLAVE", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "DescripCuenta", .FieldType = "TEXTO", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveDepartamento", .FieldType = "CLAVE", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "ReferenciaMovto", .FieldType = "TEXTO", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "NumReferencia", .FieldType = "NUMERO", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveFlujo", .FieldType = "CLAVE", .SectionType = "D"})
        ' Cargo and Credito are the only fields flagged as charge and credit amounts.
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "Cargo", .FieldType = "NUMERO", .IsCharge = True, .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "Credito", .FieldType = "NUMERO", .IsCredit = True, .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "FechaDocumento", .FieldType = "FECHA", .SectionType = "D"})

        ' Saves the configuration and its 18 fields in one call, and stores the returned value as
        ' Id so callers get a configuration carrying its new id.
        CapturaPoliza.Id = BAL.Save(CapturaPoliza, Fields)

        Return CapturaPoliza
    End Function

    ''' <summary>
    ''' Identical to the one-argument version except that the book is looked up by BookNames. The
    ''' two field lists must be kept in step by hand.
    ''' </summary>
    Private Function CreateCapturaPolizaCxC_CxP(ByVal ClavePolizaCxC_CxP As String, ByVal BookNames As String) As CLS_PolicyConfigInfo
        Dim CapturaPoliza As New CLS_PolicyConfigInfo
        Dim BAL As New CLS_PolicyBAL

        CapturaPoliza.Name = "PolizaContable_" & ClavePolizaCxC_CxP
        CapturaPoliza.Code = ClavePolizaCxC_CxP
        CapturaPoliza.ActualFolio = 1
        CapturaPoliza.Status = CLS_PolicyConfigInfo.eStatus.Activo

        Dim Book As New CLS_Book
        Dim BI As New CLS_BookInfo

        ' The book named by BookNames must already exist, for example one built through the
        ' two-argument GetBookStructure.
        BI = Book.GetBook(BookNames)
        CapturaPoliza.BookId = BI.Id
        CapturaPoliza.TemplateId = BI.TemplateId

        ' Al no estar definidos los campos a los que corresponden los parámetros llamados 
        ' Folios, Fechas, Importes, Conceptos, estos no se configuran, dado que lo que se
        ' esta creando es una configuración en automático para el ejemplo actual del libro
        ' de bancos. Cuando se defina cuales son esos campos en la
        ' captura de polizas contables, se crearán los parámetros Foios, Fechas, etc.

        Dim Fields As New List(Of CLS_PolicyFieldConfigInfo)
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "NumPoliza", .FieldType = "NUMERO", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveBusqueda1", .FieldType = "CLAVE", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveBusqueda2", .FieldType = "CLAVE", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "FechaPoliza", .FieldType = "FECHA", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "ReferPoliza", .FieldType = "TEXTO", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "MesProceso", .FieldType = "NUMERO", .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "AnioProceso", .FieldType = "NUMERO", .SectionType = "E"})

        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "IdCapturaContable", .FieldType = "NUMERO", .IsIdCaptura = True, .SectionType = "E"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "FolioPoliza", .FieldType = "NUMERO", .IsGroup = True, .SectionType = "E"})

        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveCtaContable", .FieldType = "CLAVE", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "DescripCuenta", .FieldType = "TEXTO", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveDepartamento", .FieldType = "CLAVE", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "ReferenciaMovto", .FieldType = "TEXTO", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "NumReferencia", .FieldType = "NUMERO", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "CveFlujo", .FieldType = "CLAVE", .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "Cargo", .FieldType = "NUMERO", .IsCharge = True, .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "Credito", .FieldType = "NUMERO", .IsCredit = True, .SectionType = "D"})
        Fields.Add(New CLS_PolicyFieldConfigInfo With {.FieldName = "FechaDocumento", .FieldType = "FECHA", .SectionType = "D"})

        CapturaPoliza.Id = BAL.Save(CapturaPoliza, Fields)

        Return CapturaPoliza
    End Function

    ''' <summary>
    ''' Passes straight to the DAL.
    ''' </summary>
    Public Function GetSaldoFactura(ByVal CveCtaCliente As String, ByVal NumeroReferencia As String) As Decimal
        Return m_PolizaDAL.GetSaldoFactura(CveCtaCliente, NumeroReferencia)
    End Function

    ''' <summary>
    ''' Passes the policy to ignore and the UUID to the DAL and returns its string result unchanged.
    ''' </summary>
    Public Function GetPolizaDelUUID(ByVal PolizaAIgnorar As String, ByVal UUID As String) As String
        Return m_PolizaDAL.GetPolizaDelUUID(PolizaAIgnorar, UUID)
    End Function

    ''' <summary>
    ''' Turns the DAL's DataTable for the given table, year and month into CLS_PolizaInfo objects.
    ''' The table must contain every column read below, or the DataRow indexer throws.
    ''' </summary>
    Public Function getPolizasInvert(ByVal tableName As String, anio As Integer, mes As Integer) As List(Of CLS_PolizaInfo)

        Dim DTPolizas As DataTable
        Dim ListPolInvert = New List(Of CLS_PolizaInfo)
        DTPolizas = m_PolizaDAL.getPolizasInvert(tableName, anio, mes)

        ' An empty table yields an empty list, not Nothing, so callers can iterate the result
        ' directly.
        If DTPolizas.Rows.Count > 0 Then
            For Each dr As DataRow In DTPolizas.Rows
                Dim PolInfo = New CLS_PolizaInfo
                ' IIf evaluates both arguments and returns Object, so each value is converted to
                ' the property's type on assignment. Note that Id comes from the NUM_DOC column,
                ' not from a column named Id.
                PolInfo.Id = IIf(dr("NUM_DOC") IsNot DBNull.Value, dr("NUM_DOC"), 0)
                PolInfo.CveEmpresa = IIf(dr("CveEmpresa") IsNot DBNull.Value, dr("CveEmpresa"), String.Empty)
                PolInfo.CveBusqueda1 = IIf(dr("CveBusqueda1") IsNot DBNull.Value, dr("CveBusqueda1"), String.Empty)
                PolInfo.CveBusqueda2 = IIf(dr("CveBusqueda2") IsNot DBNull.Value, dr("CveBusqueda2"), String.Empty)
                PolInfo.Estatus = IIf(dr("Estatus") IsNot DBNull.Value, dr("Estatus"), String.Empty)
                PolInfo.CveCtaContable = IIf(dr("CveCtaContable") IsNot DBNull.Value, dr("CveCtaContable"), String.Empty)
                PolInfo.CveDepartamento = IIf(dr("CveDepartamento") IsNot DBNull.Value, dr("CveDepartamento"), String.Empty)
                PolInfo.SerieReferencia = IIf(dr("SerieReferencia") IsNot DBNull.Value, dr("SerieReferencia"), String.Empty)
                PolInfo.EstatusDet = IIf(dr("EstatusDet") IsNot DBNull.Value, dr("EstatusDet"), String.Empty)
                PolInfo.TipoMovimiento = IIf(dr("TipoMovimiento") IsNot DBNull.Value, dr("TipoMovimiento"), String.Empty)
                PolInfo.CveFlujo = IIf(dr("CveFlujo") IsNot DBNull.Value, dr("CveFlujo"), String.Empty)
                PolInfo.RFCxml = IIf(dr("RFCxml") IsNot DBNull.Value, dr("RFCxml"), String.Empty)
                PolInfo.versPoliza = IIf(dr("versPoliza") IsNot DBNull.Value, dr("versPoliza"), String.Empty)
                PolInfo.Moneda = IIf(dr("Moneda") IsNot DBNull.Value, dr("Moneda"), String.Empty)
                PolInfo.DescripCuenta = IIf(dr("DescripCuenta") IsNot DBNull.Value, dr("DescripCuenta"), String.Empty)
                PolInfo.ReferenciaMovto = IIf(dr("ReferenciaMovto") IsNot DBNull.Value, dr("ReferenciaMovto"), String.Empty)
                PolInfo.ReferPoliza = IIf(dr("ReferPoliza") IsNot DBNull.Value, dr("ReferPoliza"), String.Empty)
                PolInfo.UUIDxml = IIf(dr("UUIDxml") IsNot DBNull.Value, dr("UUIDxml"), String.Empty)
                PolInfo.AnioProceso = IIf(dr("AnioProceso") IsNot DBNull.Value, dr("AnioProceso"), 0)
                ' A null date falls back to today's date as text. Today carries no time, so the
                ' fallback always ends in 00:00:00.
                PolInfo.FechaPoliza = IIf(dr("FechaPoliza") IsNot DBNull.Value, dr("FechaPoliza"), Today.ToString("yyyy-MM-dd HH:mm:ss"))
                PolInfo.FechaMovto = IIf(dr("FechaMovto") IsNot DBNull.Value, dr("FechaMovto"), Today.ToString("yyyy-MM-dd HH:mm:ss"))
                PolInfo.FechaDocumento = IIf(dr("FechaDocumento") IsNot DBNull.Value, dr("FechaDocumento"), Today.ToString("yyyy-MM-dd HH:mm:ss"))
                PolInfo.FolioPoliza = IIf(dr("FolioPoliza") IsNot DBNull.Value, dr("FolioPoliza"), 0)
                PolInfo.NumPoliza = IIf(dr("NumPoliza") IsNot DBNull.Value, dr("NumPoliza"), 0) 'Cadena en lugar de entero
                PolInfo.IdCapturaContable = IIf(dr("IdCapturaContable") IsNot DBNull.Value, dr("IdCapturaContable"), 0)
                PolInfo.NumMovimiento = IIf(dr("NumMovimiento") IsNot DBNull.Value, dr("NumMovimiento"), 0)
                ' Null amounts and counters become 0. A row with a DBNull Cargo and a Credito of
                ' 500 is read as Cargo 0 and Credito 500.
                PolInfo.Cargo = IIf(dr("Cargo") IsNot DBNull.Value, dr("Cargo"), 0)
                PolInfo.Credito = IIf(dr("Credito") IsNot DBNull.Value, dr("Credito"), 0)
                PolInfo.NumReferencia = IIf(dr("NumReferencia") IsNot DBNull.Value, dr("NumReferencia"), 0)
                PolInfo.MesProceso = IIf(dr("MesProceso") IsNot DBNull.Value, dr("MesProceso"), 0)
                PolInfo.MesSinfExport = IIf(dr("MesSinfExport") IsNot DBNull.Value, dr("MesSinfExport"), 0)
                PolInfo.INV_TipoDoc = IIf(dr("INV_TipoDoc") IsNot DBNull.Value, dr("INV_TipoDoc"), 0)
                PolInfo.INV_NoDoc = IIf(dr("INV_NoDoc") IsNot DBNull.Value, dr("INV_NoDoc"), 0)
                PolInfo.INV_IdSupplier = IIf(dr("INV_IdSupplier") IsNot DBNull.Value, dr("INV_IdSupplier"), 0)
                PolInfo.IdZalrevik = IIf(dr("IdZalrevik") IsNot DBNull.Value, dr("IdZalrevik"), 0)
                PolInfo.MontoXML = IIf(dr("MontoXML") IsNot DBNull.Value, dr("MontoXML"), 0)
                PolInfo.IdGrupoXMLs = IIf(dr("IdGrupoXMLs") IsNot DBNull.Value, dr("IdGrupoXMLs"), 0)
                PolInfo.IdProcesoImportacion = IIf(dr("IdProcesoImportacion") IsNot DBNull.Value, dr("IdProcesoImportacion"), 0)
                PolInfo.Paridad = IIf(dr("Paridad") IsNot DBNull.Value, dr("Paridad"), 0)
                ListPolInvert.Add(PolInfo)
            Next
            ' Returns the same list object whether or not rows were found.
            Return ListPolInvert
        Else
            Return ListPolInvert
        End If
    End Function

    ''' <summary>
    ''' Passes the list straight to the DAL and returns its string result.
    ''' </summary>
    Public Function ActualizaPolizasExistentes(ByVal ListaPolizaInvert As List(Of CLS_PolizaInfo)) As String
        Return m_PolizaDAL.ActualizaPolizasExistentes(ListaPolizaInvert)
    End Function

    ''' <summary>
    ''' Loads the SQL text from resources and puts the caller's table names in place of the four
    ''' placeholder tokens.
    ''' </summary>
    Private Function GetPolizasPorFechaScript(ByVal CuentasTableName As String, ByVal DeptoTableName As String, ByVal PolizasTableName As String, ByVal ClaveBusquedaTableName As String) As String
        Dim SQLStatement As String

        SQLStatement = My.Resources.Resources.Script_SINF_PolizasXFecha

        ' Replace is ordinal and case-sensitive, and the names go into the text unquoted. Each
        ' name must therefore be a valid table reference, and it must not itself contain one of
        ' the later tokens, or that part would be replaced again.
        SQLStatement = SQLStatement.Replace("XECUENTACONTABLE", CuentasTableName)
        SQLStatement = SQLStatement.Replace("XEDEPARTAMENTOCONTABLE", DeptoTableName)
        SQLStatement = SQLStatement.Replace("XEPOLIZA", PolizasTableName)
        SQLStatement = SQLStatement.Replace("XECLAVEBUSQUEDA", ClaveBusquedaTableName)

        Return SQLStatement
    End Function

    ''' <summary>
    ''' Reuses a stored report with this name when it has a positive Id; otherwise it starts a new
    ''' one. It always overwrites name, description, type and SQL before the conditional save.
    ''' </summary>
    Public Function GetOrCreatePolizasPorFechaReport(ByVal ReportName As String, ByVal PolizasBookName As String, ByVal CuentasTableName As String, ByVal DeptoTableName As String, ByVal PolizasTableName As String, ByVal ClaveBusquedaTableName As String) As CLS_ReportInfo
        Dim SQLStatement As String = GetPolizasPorFechaScript(CuentasTableName, DeptoTableName, PolizasTableName, ClaveBusquedaTableName)
        Dim RB As New CLS_ReportBAL
        Dim RI As CLS_ReportInfo = RB.GetReport(ReportName)
        If RI Is Nothing OrElse RI.Id <= 0 Then
            RI = New CLS_ReportInfo
        End If

        With RI
            .Name = ReportName
            .Description = "Reporte de Pólizas x Fecha."
            .ReportType = CLS_ReportInfo.eReportType.Reporte
            .SQLStatement = SQLStatement

            ' The questions are rebuilt on every call, and RB.Save receives them together with the
            ' report.
            Dim piListaPreguntas As New List(Of CLS_ReportQuestionInfo)

            Dim RQI1 As New CLS_ReportQuestionInfo
            With RQI1
                ' Both dates are mandatory. The filter names must match the parameter names used
                ' in the resource SQL.
                .FilterName = "@INITIALDATE"
                .FilterPrompt = "Fecha Inicial"
                .FieldType = "FECHA"
                .CompareOperator = "="
                .Obligatorio = True
            End With
            piListaPreguntas.Add(RQI1)

            Dim RQI2 As New CLS_ReportQuestionInfo
            With RQI2
                .FilterName = "@FINALDATE"
                .FilterPrompt = "Fecha Final"
                .FieldType = "FECHA"
                .CompareOperator = "="
                .Obligatorio = True
            End With
            piListaPreguntas.Add(RQI2)

            Dim phelp As New BusinessLayer.InternalBooks.CLS_ClaveBusquedaBAL

            Dim RQI3 As New CLS_ReportQuestionInfo
            With RQI3
                .FilterName = "@TIPOPOLIZA"
                .FilterPrompt = "TipoDePóliza"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                ' Fetching this help id can run CLS_ClaveBusquedaBAL logic every time the method
                ' is called, even when the report is not saved.
                .HelpId = phelp.GetHelp_ClaveBusqueda()
                .Obligatorio = False
            End With
            piListaPreguntas.Add(RQI3)

            Dim RQI4 As New CLS_ReportQuestionInfo
            With RQI4
                .FilterName = "@POLIZAXHOJA"
                .FilterPrompt = "PólizaXhoja"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                ' Page-per-policy defaults to "N" and is optional.
                .DefaultValue = "N"
                .Obligatorio = False
            End With
            piListaPreguntas.Add(RQI4)

            Dim RQI5 As New CLS_ReportQuestionInfo
            With RQI5
                .FilterName = "@FOLINICIAL"
                .FilterPrompt = "FolioInicial"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .DefaultValue = ""
                ' Runs even when ActualizarPorChk is False, so it may create the workspace and the
                ' help as a side effect. The final-folio question runs the same lookup again, and
                ' it can then find by description the help that this call created.
                .HelpId = GetHelpFoliosPolizas(PolizasBookName, PolizasTableName)
                .Obligatorio = False
            End With
            piListaPreguntas.Add(RQI5)

            Dim RQI6 As New CLS_ReportQuestionInfo
            With RQI6
                .FilterName = "@FOLFINAL"
                .FilterPrompt = "FolioFinal"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .DefaultValue = ""
                .HelpId = GetHelpFoliosPolizas(PolizasBookName, PolizasTableName)
                .Obligatorio = False
            End With
            piListaPreguntas.Add(RQI6)

            Dim RQI7 As New CLS_ReportQuestionInfo
            With RQI7
                .FilterName = "@NUMPOLIZA"
                .FilterPrompt = "NúmPóliza"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .DefaultValue = ""
                .Obligatorio = False
            End With
            piListaPreguntas.Add(RQI7)

            ' The report and its questions are written only when ActualizarPorChk is set.
            ' Otherwise RI keeps whatever Id it was loaded with.
            If .ActualizarPorChk Then
                RI.Id = RB.Save(RI, piListaPreguntas)
            End If
        End With

        ' The attachment is saved after the report so that RI.Id is set. The attachment is keyed
        ' by program "dbCONF_REPORTES" plus that Id.
        If RI.ActualizarPorChk Then
            Dim chkData As Byte() = My.Resources.Resources.RPT_Sinf_PolizasxFecha08

            Dim FA As New CLS_FileAttach()
            Dim FAI As CLS_FileAttachInfo = FA.GetFileAttach("dbCONF_REPORTES", RI.Id, False)
            ' An existing attachment is reused and its file data overwritten. A new one is created
            ' only when none is found or its Id is not positive.
            If FAI Is Nothing OrElse FAI.Id <= 0 Then
                FAI = New CLS_FileAttachInfo
                FAI.ProgramSec = "dbCONF_REPORTES"
                FAI.IdSec = RI.Id
            End If

            FAI.AttachDate = Now()
            FAI.FileName = "PolizasxFecha08_01.rpt"
            FAI.FileData = chkData
            FA.Save(FAI)
        End If

        Return RI
    End Function

    ''' <summary>
    ''' Follows the same load-or-create, save-when-flagged, then-attach order as the per-date
    ''' report. It uses a different resource script and report file and asks only for the two dates.
    ''' </summary>
    Public Function GetOrCreatePolizasPorFechaResumenDeptoReport(ByVal ReportName As String, ByVal PolizasBookName As String, ByVal CuentasTableName As String, ByVal DeptoTableName As String, ByVal PolizasTableName As String, ByVal ClaveBusquedaTableName As String) As CLS_ReportInfo

        Dim SQLStatement As String = GetPolizasPorFechaResumenDeptoScript(CuentasTableName, DeptoTableName, PolizasTableName, ClaveBusquedaTableName)

        Dim RB As New CLS_ReportBAL
        Dim RI As CLS_ReportInfo = RB.GetReport(ReportName)
        If RI Is Nothing OrElse RI.Id <= 0 Then
            RI = New CLS_ReportInfo
        End If

        With RI
            .Name = ReportName
            .Description = "Reporte de Pólizas x Fecha Resumen Depto."
            .ReportType = CLS_ReportInfo.eReportType.Reporte
            .SQLStatement = SQLStatement

            Dim piListaPreguntas As New List(Of CLS_ReportQuestionInfo)

            Dim RQI1 As New CLS_ReportQuestionInfo
            With RQI1
                .FilterName = "@INITIALDATE"
                .FilterPrompt = "Fecha Inicial"
                .FieldType = "FECHA"
                .CompareOperator = "="
                .Obligatorio = True
            End With
            piListaPreguntas.Add(RQI1)

            Dim RQI2 As New CLS_ReportQuestionInfo
            With RQI2
                .FilterName = "@FINALDATE"
                .FilterPrompt = "Fecha Final"
                .FieldType = "FECHA"
                .CompareOperator = "="
                .Obligatorio = True
            End With
            piListaPreguntas.Add(RQI2)

            ' Saving is again gated by ActualizarPorChk, which must be set before the attachment
            ' step is reached.
            If .ActualizarPorChk Then
                RI.Id = RB.Save(RI, piListaPreguntas)
            End If
        End With

        If RI.ActualizarPorChk Then
            ' The report file is stored under the same program key but with its own file name.
            Dim chkData As Byte() = My.Resources.Resources.RPT_Sinf_PolizaXFechaResumenDepto07_00

            Dim FA As New CLS_FileAttach()
            Dim FAI As CLS_FileAttachInfo = FA.GetFileAttach("dbCONF_REPORTES", RI.Id, False)
            If FAI Is Nothing OrElse FAI.Id <= 0 Then
                FAI = New CLS_FileAttachInfo
                FAI.ProgramSec = "dbCONF_REPORTES"
                FAI.IdSec = RI.Id
            End If

            FAI.AttachDate = Now()
            FAI.FileName = "RPT_Sinf_PolizaXFechaResumenDepto07_00.rpt"
            FAI.FileData = chkData
            FA.Save(FAI)
        End If

        Return RI

    End Function

    ''' <summary>
    ''' The same four token replacements as GetPolizasPorFechaScript, applied to the
    ''' department-summary script.
    ''' </summary>
    Private Function GetPolizasPorFechaResumenDeptoScript(ByVal CuentasTableName As String, ByVal DeptoTableName As String, ByVal PolizasTableName As String, ByVal ClaveBusquedaTableName As String) As String
        Dim SQLStatement As String

        SQLStatement = My.Resources.Resources.Script_Sinf_PolizasXFechaResumenDepto

        SQLStatement = SQLStatement.Replace("XECUENTACONTABLE", CuentasTableName)
        SQLStatement = SQLStatement.Replace("XEDEPARTAMENTOCONTABLE", DeptoTableName)
        SQLStatement = SQLStatement.Replace("XEPOLIZA", PolizasTableName)
        SQLStatement = SQLStatement.Replace("XECLAVEBUSQUEDA", ClaveBusquedaTableName)

        Return SQLStatement
    End Function

    ''' <summary>
    ''' Returns a help id for browsing policy folios. It first ensures a workspace book for the
    ''' given policy table, then finds or creates a help record described as "AYUDA-Folios" plus the
    ''' book name. When the workspace lookup gives Nothing or a non-positive Id, control reaches the
    ''' end without a Return, so the Integer result is 0.
    ''' </summary>
    Public Function GetHelpFoliosPolizas(ByVal PolizasBookName As String, ByVal PolizasTableName As String) As Integer
        Dim BIWorkSpace As eBOOK.EntityObjects.CLS_BookInfo
        ' Passes the workspace name already prefixed with "WS"; PolizasBookName "ePoliza" gives
        ' "WSePoliza".
        BIWorkSpace = GetFolioPolizasBookWorkspace(PolizasTableName, String.Format("WS{0}", PolizasBookName))
        If BIWorkSpace IsNot Nothing AndAlso BIWorkSpace.Id > 0 Then
            Dim prvAyuda As New CLS_HELP
            Dim ayuda As New CLS_TabEstInfo
            ayuda.Description = String.Format("AYUDA-Folios{0}", PolizasBookName)
            Dim helps As List(Of CLS_TabEstInfo) = prvAyuda.FindBy(ayuda)
            ' The help is matched by description only. When several match, the first one's Id is
            ' returned.
            If helps IsNot Nothing AndAlso helps.Count > 0 Then
                Return helps(0).Id
            Else
                ' The help shows the same three columns that the workspace query selects: folio,
                ' search key and policy reference.
                ayuda.Field1 = "FOLIOPOLIZA"
                ayuda.Field2 = "CVEBUSQUEDA1"
                ayuda.Field3 = "REFERPOLIZA"

                ayuda.Header1 = "FOLIOPOLIZA"
                ayuda.Header2 = "CVEBUSQUEDA1"
                ayuda.Header3 = "REFERPOLIZA"
                ayuda.TableName = BIWorkSpace.HeaderTableName

                ' The code joins "AF4-" with the workspace book's Id, so book Id 12 gives
                ' "AF4-12".
                ayuda.Code = "AF4-" & BIWorkSpace.Id.ToString
                ayuda.Status = CLS_TabEstInfo.eStatus.Activo

                ' Returns whatever prvAyuda.Save returns for the new help record.
                Return prvAyuda.Save(ayuda)
            End If

        End If

    End Function

    ''' <summary>
    ''' Finds the workspace book or builds it from a report whose SQL lists the distinct folios of
    ''' the policy table. When the book exists, the report step is skipped entirely.
    ''' </summary>
    Public Function GetFolioPolizasBookWorkspace(ByVal PolizasTableName As String, ByVal WorkspaceBookName As String) As CLS_BookInfo
        Try
            ' CAST to DECIMAL with no precision uses precision 18 and scale 0, so a folio of 15.0
            ' becomes "15". ORDER BY resolves to the VARCHAR alias, so folios are ordered as text
            ' and "10" comes before "9".
            Dim SQLStatement As String = String.Format("SELECT DISTINCT CONVERT(VARCHAR(10),CAST(FOLIOPOLIZA AS DECIMAL)) AS FOLIOPOLIZA, CVEBUSQUEDA1, REFERPOLIZA FROM {0} ORDER BY FOLIOPOLIZA", PolizasTableName)

            Dim Book As New eBOOK.BusinessLayer.CLS_Book
            ' The existing-book check adds another "WS" prefix to the name it receives.
            Dim BIws As CLS_BookInfo = Book.GetBook(String.Format("WS{0}", WorkspaceBookName))

            If BIws Is Nothing Then
                Dim WS As New CLS_WorkSpace

                Dim RB As New CLS_ReportBAL
                ' The report is looked up and named by the unprefixed workspace name. If a report
                ' with that name exists, it is reused and its SQL replaced.
                Dim RI As CLS_ReportInfo = RB.GetReport(WorkspaceBookName)
                If RI Is Nothing Then
                    RI = New CLS_ReportInfo
                End If

                With RI
                    .Description = WorkspaceBookName
                    .IsActive = True
                    .IsBasic = False
                    .Name = WorkspaceBookName
                    .ReporteX = True
                    .ReportType = CLS_ReportInfo.eReportType.Reporte
                    .SQLStatement = SQLStatement
                End With

                ' CLS_WorkSpace.Save receives the report, Nothing as its second argument, and the
                ' same SQL text.
                WS.Save(RI, Nothing, SQLStatement)

                ' Reads the book back by the unprefixed name. Nothing is returned if that lookup
                ' finds no book.
                BIws = Book.GetBook(WorkspaceBookName)
            End If

            Return BIws

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Builds a call to the stored procedure of the report with the given Id: it passes the two
    ''' date filters followed by five NULL arguments, seven positional arguments in total.
    ''' </summary>
    Private Function GetPolizasPorFechaResumidoScript(ByVal IdReportePolizasxFecha As Integer) As String

        Try
            Dim rpbal As New CLS_ReportBAL
            Dim rpvalidareport As New CLS_ReportInfo
            rpvalidareport = rpbal.GetReport(IdReportePolizasxFecha)

            Dim SQLStatement As New System.Text.StringBuilder()

            ' A report with no stored procedure name produces "EXECUTE " followed directly by the
            ' arguments.
            SQLStatement.AppendLine(String.Format("EXECUTE {0} @INITIALDATE, @FINALDATE, NULL, NULL, NULL, NULL, NULL", rpvalidareport.StoredProcedure))

            Return SQLStatement.ToString()
        Catch ex As Exception
            ' Rethrows only the message, so the original exception type and stack are not
            ' attached.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The summarised report's SQL depends on another report, chosen by Id. That report must exist
    ''' and name its stored procedure before this method runs.
    ''' </summary>
    Public Function GetOrCreatePolizasPorFechaResumidoReport(ByVal ReportName As String, ByVal IdReportePolizasxFecha As Integer) As CLS_ReportInfo

        Try
            Dim SQLStatement As String = GetPolizasPorFechaResumidoScript(IdReportePolizasxFecha)

            Dim rpbal As New CLS_ReportBAL
            Dim rvalidareport As New CLS_ReportInfo
            rvalidareport = rpbal.GetReport(ReportName)

            If rvalidareport Is Nothing OrElse rvalidareport.Id <= 0 Then
                rvalidareport = New CLS_ReportInfo
            End If

            With rvalidareport
                .Name = ReportName
                .Description = "Reporte de Póliza x Fecha Resumida."
                .ReportType = CLS_ReportInfo.eReportType.Reporte
                .SQLStatement = SQLStatement

                Dim piListaPreguntas As New List(Of CLS_ReportQuestionInfo)

                Dim RQI1 As New CLS_ReportQuestionInfo
                With RQI1
                    .FilterName = "@INITIALDATE"
                    .FilterPrompt = "Fecha Inicial"
                    .FieldType = "FECHA"
                    .CompareOperator = "="
                    .Obligatorio = True
                End With
                piListaPreguntas.Add(RQI1)

                Dim RQI2 As New CLS_ReportQuestionInfo
                With RQI2
                    .FilterName = "@FINALDATE"
                    .FilterPrompt = "Fecha Final"
                    .FieldType = "FECHA"
                    .CompareOperator = "="
                    .Obligatorio = True
                End With
                piListaPreguntas.Add(RQI2)

                ' The same ActualizarPorChk gate controls both the report save and the attachment
                ' below.
                If .ActualizarPorChk Then
                    rvalidareport.Id = rpbal.Save(rvalidareport, piListaPreguntas)
                End If
            End With

            If rvalidareport.ActualizarPorChk Then
                Dim chkData As Byte() = My.Resources.Resources.RPT_Sinf_PolizasXFechaResumen07

                Dim FA As New CLS_FileAttach()
                Dim FAI As CLS_FileAttachInfo = FA.GetFileAttach("dbCONF_REPORTES", rvalidareport.Id, False)
                If FAI Is Nothing OrElse FAI.Id <= 0 Then
                    FAI = New CLS_FileAttachInfo
                    FAI.ProgramSec = "dbCONF_REPORTES"
                    FAI.IdSec = rvalidareport.Id
                End If

                FAI.AttachDate = Now()
                FAI.FileName = "RPT_Sinf_PolizaXFechaResumen07.rpt"
                FAI.FileData = chkData
                FA.Save(FAI)
            End If

            Return rvalidareport
        Catch ex As Exception
            ' Every failure, including those from GetPolizasPorFechaResumidoScript, reaches the
            ' caller as a plain Exception carrying only the message.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Resolves a header table name in three steps: catalog configuration by IdBook, then its tree
    ''' configuration, then that tree's book. IdBook is therefore a catalog configuration id. Any
    ''' Nothing along the chain throws when the next property is read.
    ''' </summary>
    Private Function GetBookHeaderTableName(ByVal IdBook As Integer) As String
        Dim Book As New CLS_Book
        Dim BI As New CLS_BookInfo

        Dim CatalogoCfgBal As New CLS_CatalogoConfigBAL
        Dim CatalogoCfgInfo As New CLS_CatalogoConfigInfo

        Dim TreeStructBAL As New CLS_BookTreeStructCfg
        Dim TreeStructInfo As New CLS_BookTreeStructCfgInfo

        CatalogoCfgInfo = CatalogoCfgBal.GetEntityObject(IdBook)
        TreeStructInfo = TreeStructBAL.GetEntityObject(CatalogoCfgInfo.IdTreeConfig)

        BI = Book.GetBook(TreeStructInfo.BookId)

        Return BI.HeaderTableName
    End Function

    ''' <summary>
    ''' Assigns the level-8 department help to the "ePoliza" template's CveDepartamento field only
    ''' when the field has no help yet (HelpId 0). Repeated calls leave a help that is already set
    ''' unchanged.
    ''' </summary>
    Public Sub AyudaCampo_DepartamentoNivel8()
        Dim AyudaDeptoBAL As New CLS_DepartamentoBAL
        ' The help id is fetched before the Try, so a failure here propagates directly.
        Dim HelpId As Integer = AyudaDeptoBAL.GetHelp_DepartamentoNivel8
        Dim Book As New CLS_Book
        Dim BI As CLS_BookInfo = Book.GetBook(BookName)
        Dim TF As New CLS_Template_Fields
        Try
            TF.FieldName = "CveDepartamento"
            TF.SectionType = "E"
            TF.TemplateId = BI.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                ' Only the first matching field is updated. If FindBy returns no match, nothing is
                ' saved and no error is raised.
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The same first-match, set-only-if-zero pattern for CveCtaContable. The help id comes from
    ''' the shared GetHelp_CuentaNivel8, not from the AyudaCuentaBAL instance.
    ''' </summary>
    Public Sub AyudaCampo_CuentaNivel8()
        Dim AyudaCuentaBAL As New CLS_CuentaContableBAL
        Dim HelpId As Integer = CLS_CuentaContableBAL.GetHelp_CuentaNivel8
        Dim Book As New CLS_Book
        Dim BI As CLS_BookInfo = Book.GetBook(BookName)
        Dim TF As New CLS_Template_Fields
        Try
            TF.FieldName = "CveCtaContable"
            TF.SectionType = "E"
            TF.TemplateId = BI.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gives CveBusqueda1 and CveBusqueda2 the same search-key help id, and each field is updated
    ''' only when its HelpId is 0.
    ''' </summary>
    Public Sub AyudaCampo_ClaveBusqueda()
        Dim AyudaClaveBusquedaBAL As New BusinessLayer.InternalBooks.CLS_ClaveBusquedaBAL
        Dim HelpId As Integer = AyudaClaveBusquedaBAL.GetHelp_ClaveBusqueda
        Dim Book As New CLS_Book
        Dim BI As CLS_BookInfo = Book.GetBook(BookName)
        Dim TF As New CLS_Template_Fields
        Try
            TF.FieldName = "CveBusqueda1"
            TF.SectionType = "E"
            TF.TemplateId = BI.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If

            ' Despite its name, this variable targets the CveBusqueda2 field.
            Dim TFNumMovimiento As New CLS_Template_Fields
            TFNumMovimiento.FieldName = "CveBusqueda2"
            TFNumMovimiento.SectionType = "E"
            TFNumMovimiento.TemplateId = BI.TemplateId
            ColFields = CLS_Template_Fields.FindBy(TFNumMovimiento)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TFNumMovimiento = ColFields.Item(0)
                If TFNumMovimiento.HelpId = 0 Then
                    TFNumMovimiento.HelpId = HelpId
                    TFNumMovimiento.Save()
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Puts the movement-type help on TipoMovimiento in the "ePoliza" template unless that field
    ''' already has a help.
    ''' </summary>
    Public Sub AyudaCampo_TipoMovimiento()
        Dim AyudaTipoMov As New BusinessLayer.InternalBooks.CLS_TipoMovimientosBAL
        Dim HelpId As Integer = AyudaTipoMov.GetHelp_TipoMovimiento
        Dim Book As New CLS_Book
        Dim BI As CLS_BookInfo = Book.GetBook(BookName)
        Dim TF As New CLS_Template_Fields
        Try
            TF.FieldName = "TipoMovimiento"
            TF.SectionType = "E"
            TF.TemplateId = BI.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Applies the account bindings to the "ePoliza" book using the "eCuentaContable" accounts
    ''' book.
    ''' </summary>
    Public Sub ImportacionDescripCuenta()
        Dim Book As New CLS_Book
        Dim BIPolizas As CLS_BookInfo = Book.GetBook(BookName)

        ImportacionDescripCuenta(BIPolizas.Id, "eCuentaContable")
    End Sub

    ''' <summary>
    ''' Unlike the AyudaCampo methods, this one overwrites both bindings unconditionally. It
    ''' repoints CveCtaContable as key and DescripCuenta as the linked description to the given
    ''' accounts book, matching what the template defines for "eCuentaContable".
    ''' </summary>
    Public Sub ImportacionDescripCuenta(ByVal IdBookPolizas As Integer, ByVal CuentasBookName As String)
        Dim Book As New CLS_Book
        Dim BIPolizas As CLS_BookInfo = Book.GetBook(IdBookPolizas)

        Dim TFCuentas As New CLS_Template_Fields
        Dim TFDescripCta As New CLS_Template_Fields
        Try
            TFCuentas.FieldName = "CveCtaContable"
            TFCuentas.SectionType = "E"
            TFCuentas.TemplateId = BIPolizas.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TFCuentas)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TFCuentas = ColFields.Item(0)

                ' The key flag and binding field are set again along with the table, so the saved
                ' field stays consistent even if they had been changed.
                TFCuentas.isKeyField = True
                TFCuentas.BindingTable = CLS_CuentaContableDAL.GetBindingCuentas(CuentasBookName, "CveCtaContable", "CveCtaContable")
                TFCuentas.BindingField = "CveCtaContable"

                TFCuentas.Save()
            End If

            TFDescripCta.FieldName = "DescripCuenta"
            TFDescripCta.SectionType = "E"
            TFDescripCta.TemplateId = BIPolizas.TemplateId
            ColFields = CLS_Template_Fields.FindBy(TFDescripCta)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TFDescripCta = ColFields.Item(0)

                ' DescripCuenta is explicitly non-key, so the account code remains the single key
                ' field.
                TFDescripCta.isKeyField = False
                TFDescripCta.BindingTable = CLS_CuentaContableDAL.GetBindingCuentas(CuentasBookName, "Descripcion", "Descripcion")
                TFDescripCta.BindingField = "Descripcion"

                TFDescripCta.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Resolves the "ePoliza" and "eCuentaContable" books and passes them to the overload. Note
    ''' that it passes the accounts book first.
    ''' </summary>
    Public Sub AyudaCampo_CuentaFlujoNivel8()
        Dim Book As New CLS_Book
        Dim BIPolizas As CLS_BookInfo = Book.GetBook(BookName)
        Dim BICuentas As CLS_BookInfo = Book.GetBook("eCuentaContable")
        AyudaCampo_CuentaFlujoNivel8(BICuentas, BIPolizas)
    End Sub

    ''' <summary>
    ''' Builds the cash-flow help from the accounts book and sets it on the policy book's CveFlujo
    ''' field, only when that field has no help yet.
    ''' </summary>
    Public Sub AyudaCampo_CuentaFlujoNivel8(ByVal CuentasBookInfo As CLS_BookInfo, ByVal PolizasBookInfo As CLS_BookInfo)
        Dim AyudaCuentaBAL As New CLS_CuentaContableBAL
        Dim HelpId As Integer = AyudaCuentaBAL.GetHelp_CuentaFlujoNivel8(CuentasBookInfo)
        Dim TF As New CLS_Template_Fields
        Try
            TF.FieldName = "CveFlujo"
            TF.SectionType = "E"
            TF.TemplateId = PolizasBookInfo.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Gets the level-8 help from the named accounts book and applies it to the book named by
    ''' BookNames. Any Field value other than "CveCtaContable" targets CveDepartamento, so an
    ''' unexpected value never leaves the method without a target.
    ''' </summary>
    Public Sub AyudaCampo_CuentaNivel8(ByVal BookNames As String, ByVal Field As String, ByVal CtaBookName As String)
        Dim AyudaCuentaBAL As New CLS_CuentaContableBAL
        Dim HelpId As Integer = AyudaCuentaBAL.GetHelp_CuentaNivel8(CtaBookName)
        Dim Book As New CLS_Book
        Dim BI As CLS_BookInfo = Book.GetBook(BookNames)
        Dim TF As New CLS_Template_Fields
        Try
            If Field = "CveCtaContable" Then
                TF.FieldName = "CveCtaContable"
            Else
                TF.FieldName = "CveDepartamento"
            End If
            TF.SectionType = "E"
            ' BI must not be Nothing; a book name that does not exist throws here, outside any
            ' check.
            TF.TemplateId = BI.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same as the parameterless TipoMovimiento method but for a caller-named book, such as one
    ''' named "ePoliza-Sucursal".
    ''' </summary>
    Public Sub AyudaCampo_TipoMovimiento(ByVal BookNames As String)
        Dim AyudaTipoMov As New BusinessLayer.InternalBooks.CLS_TipoMovimientosBAL
        Dim HelpId As Integer = AyudaTipoMov.GetHelp_TipoMovimiento
        Dim Book As New CLS_Book
        Dim BI As CLS_BookInfo = Book.GetBook(BookNames)
        Dim TF As New CLS_Template_Fields
        Try
            TF.FieldName = "TipoMovimiento"
            TF.SectionType = "E"
            TF.TemplateId = BI.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same as the parameterless search-key method but for a caller-named book. Both key fields
    ''' receive the one help id.
    ''' </summary>
    Public Sub AyudaCampo_ClaveBusqueda(ByVal BookNames As String)
        Dim AyudaClaveBusquedaBAL As New BusinessLayer.InternalBooks.CLS_ClaveBusquedaBAL
        Dim HelpId As Integer = AyudaClaveBusquedaBAL.GetHelp_ClaveBusqueda
        Dim Book As New CLS_Book
        Dim BI As CLS_BookInfo = Book.GetBook(BookNames)
        Dim TF As New CLS_Template_Fields
        Try
            TF.FieldName = "CveBusqueda1"
            TF.SectionType = "E"
            TF.TemplateId = BI.TemplateId
            Dim ColFields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(TF)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TF = ColFields.Item(0)
                If TF.HelpId = 0 Then
                    TF.HelpId = HelpId
                    TF.Save()
                End If
            End If

            Dim TFNumMovimiento As New CLS_Template_Fields
            TFNumMovimiento.FieldName = "CveBusqueda2"
            TFNumMovimiento.SectionType = "E"
            TFNumMovimiento.TemplateId = BI.TemplateId
            ColFields = CLS_Template_Fields.FindBy(TFNumMovimiento)
            If ColFields IsNot Nothing AndAlso ColFields.Count > 0 Then
                TFNumMovimiento = ColFields.Item(0)
                If TFNumMovimiento.HelpId = 0 Then
                    TFNumMovimiento.HelpId = HelpId
                    TFNumMovimiento.Save()
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Exposes the constant to the base class, so base-class code works with the "ePoliza" book
    ''' whichever constructor was used.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name() As String
        Get
            Return BookName
        End Get
    End Property

    Public Overrides Sub VerifyHelpinFields()
        Try

        Catch ex As Exception
            Dim msg As String
            msg = String.Format("CLS_ProductCBAL.VerifyHelpinFields: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
    End Sub
#End Region

End Class

End Namespace
