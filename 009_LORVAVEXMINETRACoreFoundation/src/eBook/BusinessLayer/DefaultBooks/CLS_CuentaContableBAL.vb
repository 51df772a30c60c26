' Business layer for the chart-of-accounts book eCuentaContable, its flow-account and
' account-department books, and the help lists, filters, tree configurations and reports built on
' them. The template methods describe book fields. The find-or-create methods look up a record by
' a fixed description or code and save a new one only when none is found. Account creation goes
' through Save, which calls FillNivelesCuenta to copy the parent's Nivel1-Nivel8 keys and texts
' before the DAL insert or update. The AltaCuenta methods share HelperDataTable as an in-memory
' list of used keys, so it must be set before they run.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Entity
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports DevExpress.XtraSplashScreen

Namespace eBook.BusinessLayer.DefaultBooks
''' <summary>
''' Most instance members hand data work to the private CLS_CuentaContableDAL created in the
''' constructor. The Shared help and filter methods build their own CLS_Book, CLS_HELP and
''' CLS_TemplateFilters objects and keep no per-instance state, so they can run without an instance.
''' </summary>
Public Class CLS_CuentaContableBAL
    Inherits LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks.CLS_BaseDefaultBook

    ''' <summary>
    ''' Name of the main accounts book. GetBookStructure also uses it as the header table name, and
    ''' the help, filter and tree-configuration methods pass it to CLS_Book.GetBook or GetId.
    ''' </summary>
    Public Const BookName As String = "eCuentaContable"
    ''' <summary>
    ''' Default names for the account-department relation book and its header and detail tables.
    ''' GetRelacionCuentaDeptoBookStructure applies them only when it receives a blank BookNames.
    ''' </summary>
    Public Const BookNameRelCuentaDepto As String = "eRelCuentaDepto"
    Public Const DetailTableNameRelCuentaDepto As String = "eRelCuentaDepto_Det"
    ''' <summary>
    ''' Name of the flow-account book. GetCuentaFlujoBookStructure, InsertaRegistrosDefaultFlujo and
    ''' the flow help methods look the book up by this value.
    ''' </summary>
    Public Const BookNameCuentaFlujo As String = "eCuentaFlujo"
    Public Const HeaderTableNameFlujo As String = "eCuentaFlujo"
    ''' <summary>
    ''' Data-access object for account rows. BookId and ConnectionString read and write straight
    ''' through to it, so it must exist before either property is touched; the constructor makes
    ''' sure of that.
    ''' </summary>
    Dim m_CuentaContableDAL As CLS_CuentaContableDAL

    ''' <summary>
    ''' Fixed ten-character account keys. InsertaRegistrosDefault seeds rows with all of them except
    ''' CtaImpDerecho, and in each seeded row the key's leading digit equals the TipoCuenta stored
    ''' with it.
    ''' </summary>
    Public Const CtaMayorBancos As String = "1120000000"
    Public Const CtaMayorClientes As String = "1140000000"
    Public Const CtaMayorProducts As String = "4140000000"
    Public Const CtaDescuentos As String = "4240000001"
    Public Const CtaIva16 As String = "2140000001"
    Public Const CtaPropina As String = "2130000001"
    Public Const CtaImpDerecho As String = "2141000002"
    Public Const Cta_IngresoPolizaApertura As String = "4340000001"
    Public Const Cta_PagoPolizaApertura As String = "1150000001"
    ''' <summary>
    ''' Written into a template only by GetBookStructure. The flow and catalog structures reuse the
    ''' same field collection without setting a version.
    ''' </summary>
    Public Const TemplateVersion As String = "4.4.9.0"

    ''' <summary>
    ''' Base folder for GetResourceIcon_Path, which writes icons to a CXCtmp subfolder of it. Left
    ''' empty, Path.Combine yields the relative path CXCtmp, so files land under the process's
    ''' current directory.
    ''' </summary>
    Public ApplicationPath As String = ""
    
    ''' <summary>
    ''' Created on first use by CreateCtaContable and kept between calls, so rows from successive
    ''' calls collect in one dataset. EstructuraCatalago, EstructuraCatalagoByTipoCuenta,
    ''' InsertaRegistrosDefault and InsertaRegistrosDefaultFlujo declare locals with the same name
    ''' that do not touch this field.
    ''' </summary>
    Private eCuentaContable_Dataset As CLS_BookDataset

    Private m_ProgressTable As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
    ''' <summary>
    ''' Backing field for HelperDataTable, the caller-supplied table of keys already in use. The
    ''' AltaCuenta methods search it and add to it, so it must have a CveCtaContable column.
    ''' </summary>
    Private _HelperDataTable As DataTable

    Public Property ProgressTable As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable
        Get
            Return m_ProgressTable
        End Get
        Set(value As LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable)
            m_ProgressTable = value
        End Set
    End Property

    ''' <summary>
    ''' Pass-through property: the value lives in m_CuentaContableDAL, not in this class.
    ''' </summary>
    Public Property BookId As String
        Get
            Return m_CuentaContableDAL.BookId
        End Get
        Set(value As String)
            m_CuentaContableDAL.BookId = value
        End Set
    End Property

    ''' <summary>
    ''' Also a pass-through. VerifyCuentasContables and AltaCuenta_Automatica2 use it directly. The
    ''' SAT-catalog queries use the global system connection string instead.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_CuentaContableDAL.ConnectionString
        End Get
        Set(value As String)
            m_CuentaContableDAL.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' Must be assigned before AltaCuenta_Automatica and the two GSM variants run, because they
    ''' throw when it is Nothing. Those methods add each new key to it, so later calls in the same
    ''' batch skip that key.
    ''' </summary>
    Public Property HelperDataTable As DataTable
        Get
            Return _HelperDataTable
        End Get
        Set(value As DataTable)
            _HelperDataTable = value
        End Set
    End Property

    ''' <summary>
    ''' The DAL is created first because BookId and ConnectionString dereference it. A new instance
    ''' starts with a Nothing progress table, so the check on the next line creates one at every
    ''' construction.
    ''' </summary>
    Public Sub New()
        m_CuentaContableDAL = New CLS_CuentaContableDAL()
        If ProgressTable Is Nothing Then ProgressTable = New LORVAVEX.EVRERA.Data.GeneralTables.ProgressTableDataTable()
    End Sub

    ''' <summary>
    ''' Assembles the eCuentaContable book definition from a CLS_BookInfo and a versioned template
    ''' whose fields come from GetTemplateFieldCollection. Any failure is rethrown with the method
    ''' name prefixed and the original kept as the inner exception.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Dim BookStructureReturn As CLS_BookStructure = Nothing

        Try
            Dim oBookInfo As New CLS_BookInfo()
            With oBookInfo
                .Description = "Cuentas Contables"
                .HeaderTableName = BookName
                .Name = BookName
            End With

            Dim oBookTemplate As New CLS_Template()
            With oBookTemplate
                .Description = BookName
                .Version = TemplateVersion
                .Fields = GetTemplateFieldCollection()
            End With

            ' AssemblyName passes through unchanged. The third argument is the fixed description
            ' stored with the book.
            BookStructureReturn = New CLS_BookStructure(AssemblyName, oBookInfo, "Book para la captura de cuentas contables.", oBookTemplate)


        Catch ex As Exception
            Throw New Exception(String.Format("GetBookStructure: {0}", ex.Message), ex)
        End Try

        Return BookStructureReturn
    End Function

    ''' <summary>
    ''' Builds the field list for the accounts template. Visible fields stack in a column at X=5,
    ''' mostly moving down in steps of 20 (Y 25, 45, 65 …), with tab order rising in steps of 5. The
    ''' hidden tree fields IdCuentaPadre, Nivel1-Nivel8 and TextoNivel1-TextoNivel8 sit in a second
    ''' column at X=405. Their tab indexes start at 84 and rise in steps of 4. FillNivelesCuenta and
    ''' EstructuraCatalago fill them from the account hierarchy.
    ''' </summary>
    Public Shared Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
        Dim FieldsReturn As New CLS_Template_Field_Collection

        ' Each block below assigns a fresh CLS_Template_Fields to fieldEnc before setting it.
        ' Because of that, properties such as Unique or DefaultValue set on one field do not carry
        ' into the next.
        Dim fieldEnc As New CLS_Template_Fields
        'Numero de Cuenta 
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Cuenta Contable"
            .FieldName = "CveCtaContable"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 5
            ' This is the only field in the template with Unique set to True. The account key is
            ' what EstructuraCatalago, FillNivelesCuenta and the AltaCuenta collision loops treat
            ' as an account's identity.
            .Unique = True
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        'Descripcion
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripción"
            .FieldName = "Descripcion"
            .FieldType = "TEXTO"
            .Hide = False
            .isMandatory = True
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
            .Width = 400
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Tipo de Cuenta"
            ' The codes 1-6 in this Documentation text are the ones the help filters below rely
            ' on. Client filters select TipoCuenta 1, supplier filters 2 and capital filters 3,
            ' and seeded keys start with their type digit.
            .Documentation = "Indica el tipo de cuenta. 1-Activo, 2-Paso, 3-Capital, 4-Ingreso, 5-Costo, 6-Gasto"
            .FieldName = "TipoCuenta"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = "A"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        'NIVELES DE SUMARIZACIÓN
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "NivelSum"
            ' The Validation text declares the range 1-8, matching the Nivel1-Nivel8 columns.
            ' EstructuraCatalago builds the column name as Nivel plus NivelSum, so a level outside
            ' that range names a column this template does not define.
            .Validation = "1-8"
            .FieldName = "NivelSum"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = "B"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 20
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        'Categoria de la Cuenta
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Categoría Cuenta"
            .FieldName = "CategoriaCuenta"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 25
            .Unique = False
            .Width = 112
            ' CategoriaCuenta defaults to N. The supplier and client filters select category C,
            ' and AjustaCtasBancoComplementaria sets B on the bank accounts it adjusts.
            .DefaultValue = "N"
        End With
        FieldsReturn.Add(fieldEnc)

        'Codigo de la cuentda para el SAT
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 125
            .Description = "CodAgrupacionSAT"
            .FieldName = "CodAgrupacionSAT"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 30
            .Unique = False
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        'Codigo de Banco SAT
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "Codigo Banco SAT"
            .FieldName = "CodigoBancoSAT"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 35
            .Unique = False
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        'Numero de Cuenta de Banco de Beneficiario
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "Cta Beneficiario"
            .FieldName = "CtaBeneficiario"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 40
            .Unique = False
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        'Numero de Cuenta de Padre
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 25
            .Description = "Id Cuenta Padre"
            .FieldName = "IdCuentaPadre"
            .FieldType = "NUMERO"
            ' Holds the parent's NUM_DOC when filled by EstructuraCatalago, or the parent's Id
            ' when filled by FillNivelesCuenta. GetOrCreateCuentaContableTreeConfig names it as
            ' the tree's ParentFieldName.
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 84
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        ' Nivel1-Nivel8 hold the keys of the account's ancestors by level, with the account's own
        ' key in the slot equal to its NivelSum. For example, 1120000001 at level 8 under
        ' 1120000000 (level 3) ends up with Nivel1 1000000000, Nivel2 1100000000, Nivel3
        ' 1120000000 and Nivel8 1120000001.
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 45
            .Description = "Nivel 1"
            .FieldName = "Nivel1"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 88
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 85
            .Description = "Nivel 2"
            .FieldName = "Nivel2"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 92
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 105
            .Description = "Nivel 3"
            .FieldName = "Nivel3"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 96
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 125
            .Description = "Nivel 4"
            .FieldName = "Nivel4"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 100
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 145
            .Description = "Nivel 5"
            .FieldName = "Nivel5"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 104
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 165
            .Description = "Nivel 6"
            .FieldName = "Nivel6"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 108
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 185
            .Description = "Nivel 7"
            .FieldName = "Nivel7"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 112
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 205
            .Description = "Nivel 8"
            .FieldName = "Nivel8"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 116
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        ' TextoNivel1-TextoNivel8 mirror the Nivel columns with the descriptions of the same
        ' accounts. They are filled in the same passes.
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 225
            .Description = "Texto Nivel 1"
            .FieldName = "TextoNivel1"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 120
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 245
            .Description = "Texto Nivel 2"
            .FieldName = "TextoNivel2"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 124
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 265
            .Description = "Texto Nivel 3"
            .FieldName = "TextoNivel3"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 128
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 285
            .Description = "Texto Nivel 4"
            .FieldName = "TextoNivel4"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 132
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 305
            .Description = "Texto Nivel 5"
            .FieldName = "TextoNivel5"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 136
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 325
            .Description = "Texto Nivel 6"
            .FieldName = "TextoNivel6"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 140
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()

        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 345
            .Description = "Texto Nivel 7"
            .FieldName = "TextoNivel7"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 144
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 365
            .Description = "Texto Nivel 8"
            .FieldName = "TextoNivel8"
            .FieldType = "TEXTO"
            .Hide = True
            .isMandatory = False
            .Length = 100
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 148
            .Width = 112
        End With
        'Campos extras para GSM
        FieldsReturn.Add(fieldEnc)

        ' Each of the four AltaCuenta methods sets CveCtaEquivalencia to an empty string when it
        ' creates an account.
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 385
            .Description = "CveCtaEquivalencia"
            .FieldName = "CveCtaEquivalencia"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        ' EsDolares and the CveCtaComplementaria field below are what
        ' AjustaCtasBancoComplementaria sets to link a foreign-currency bank account with its
        ' complementary account.
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 405
            .Description = "Es Dolares"
            .FieldName = "EsDolares"
            .FieldType = "SINO"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
            .DefaultValue = False
            .Width = 112
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 405
            .Coord_Y = 425
            .Description = "CveCtaComplementaria"
            .FieldName = "CveCtaComplementaria"
            .FieldType = "CLAVE"
            .Hide = True
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
            .Width = 112
            .DefaultValue = ""
        End With
        FieldsReturn.Add(fieldEnc)
        ' Callers get a new collection on every call, so GetBookStructure,
        ' GetCuentaFlujoBookStructure and GetCatalogoBookStructure each receive separate field
        ' objects.
        Return FieldsReturn
    End Function

    ''' <summary>
    ''' Defines the account-department relation book. With a blank BookNames, the fixed names
    ''' eRelCuentaDepto and eRelCuentaDepto_Det are used for book, header and detail tables.
    ''' Otherwise only the book name is set (ABC gives ABC-RelCuentaDepto) and the table names are
    ''' not assigned here. CuentaBookName and DeptosBookName choose the books the template fields
    ''' bind to.
    ''' </summary>
    Public Function GetRelacionCuentaDeptoBookStructure(ByVal AssemblyName As String, ByVal BookNames As String, ByVal CuentaBookName As String, ByVal DeptosBookName As String) As CLS_BookStructure
        Dim BookStructureReturn As CLS_BookStructure = Nothing

        Try
            Dim oBookInfo As New CLS_BookInfo()
            With oBookInfo
                .Description = "Relacion Cuenta-Depto"
                ' Trim makes a whitespace-only name count as blank, so it also selects the fixed
                ' names. A Nothing BookNames fails here inside the Try and resurfaces prefixed
                ' with the method name.
                If BookNames.ToString().Trim() = "" Then
                    .Name = BookNameRelCuentaDepto
                    .HeaderTableName = BookNameRelCuentaDepto
                    .DetailTableName = DetailTableNameRelCuentaDepto
                Else
                    .Name = String.Format("{0}-RelCuentaDepto", BookNames)
                End If
            End With

            Dim oBookTemplate As New CLS_Template()
            With oBookTemplate
                ' The template description follows whichever book name was chosen above, so it is
                ' set only after oBookInfo has been filled.
                .Description = oBookInfo.Name
                .Fields = GetRelacionCuentaDeptoTemplateFieldCollection(CuentaBookName, DeptosBookName)
            End With

            BookStructureReturn = New CLS_BookStructure(AssemblyName, oBookInfo, "Book para la captura de cuentas contables.", oBookTemplate)


        Catch ex As Exception
            Throw New Exception(String.Format("GetRelacionCuentaDeptoBookStructure: {0}", ex.Message), ex)
        End Try

        Return BookStructureReturn
    End Function

    ''' <summary>
    ''' Header section E holds the account key plus description, type and level marked Read_Only.
    ''' Each is bound through CLS_CuentaContableDAL.GetBindingCuentas to the column of the same name
    ''' in the BookCuentas book, with the field name passed as both arguments. Detail section D
    ''' lists departments bound to BookDeptos through CLS_DepartamentoDAL.GetBindingDepartamentos.
    ''' </summary>
    Public Function GetRelacionCuentaDeptoTemplateFieldCollection(ByVal BookCuentas As String, ByVal BookDeptos As String) As CLS_Template_Field_Collection
        Dim FieldsReturn As New CLS_Template_Field_Collection

        Dim fieldEnc As New CLS_Template_Fields
        'Numero de Cuenta 
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Cuenta Contable"
            .FieldName = "CveCtaContable"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
            .Unique = False
            .Width = 112
            ' isKeyField is True only on CveCtaContable in the header and on CveDepartamento in
            ' the detail. Every other field here sets it to False.
            .isKeyField = True
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, "CveCtaContable", "CveCtaContable")
            .BindingField = "CveCtaContable"
        End With
        FieldsReturn.Add(fieldEnc)

        'Descripcion
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripción"
            .FieldName = "Descripcion"
            .FieldType = "TEXTO"
            .Hide = False
            .isMandatory = True
            .Length = 100
            .Letter = ""
            .Read_Only = True
            .SectionType = "E"
            .TabIndex = 15
            .Width = 400
            .isKeyField = False
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, "Descripcion", "Descripcion")
            .BindingField = "Descripcion"
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Tipo de Cuenta"
            .Documentation = "Indica el tipo de cuenta. 1-Activo, 2-Paso, 3-Capital, 4-Ingreso, 5-Costo, 6-Gasto"
            .FieldName = "TipoCuenta"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = "A"
            .Read_Only = True
            .SectionType = "E"
            .TabIndex = 20
            .Width = 112
            .isKeyField = False
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, "TipoCuenta", "TipoCuenta")
            .BindingField = "TipoCuenta"
        End With
        FieldsReturn.Add(fieldEnc)

        'NIVELES DE SUMARIZACIÓN
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "NivelSum"
            .Validation = "1-8"
            .FieldName = "NivelSum"
            .FieldType = "NUMERO"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = "B"
            .Read_Only = True
            .SectionType = "E"
            .TabIndex = 25
            .Width = 112
            .isKeyField = False
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas(BookCuentas, "NivelSum", "NivelSum")
            .BindingField = "NivelSum"
        End With
        FieldsReturn.Add(fieldEnc)

        ' Detalle
        '====================================================================
        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 0
            .Coord_Y = 0
            .Description = "CveDepartamento"
            .FieldName = "CveDepartamento"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "D"
            .TabIndex = 5
            .Width = 112
            .isKeyField = True
            ' The department key binds to the CveCtaContable column of the department lookup, and
            ' the department description to its Descripcion column. Both are columns of the
            ' BookDeptos book, not of the accounts book.
            .BindingTable = CLS_DepartamentoDAL.GetBindingDepartamentos(BookDeptos, "CveCtaContable", "CveCtaContable")
            .BindingField = "CveCtaContable"
        End With
        FieldsReturn.Add(fieldEnc)

        fieldEnc = New CLS_Template_Fields()
        With fieldEnc
            .Coord_X = 0
            .Coord_Y = 0
            .Description = "DescripcionDepto"
            .FieldName = "DescripcionDepto"
            .FieldType = "TEXTO"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = True
            .SectionType = "D"
            .TabIndex = 10
            .Width = 112
            .isKeyField = False
            .BindingTable = CLS_DepartamentoDAL.GetBindingDepartamentos(BookDeptos, "Descripcion", "Descripcion")
            .BindingField = "Descripcion"
        End With
        FieldsReturn.Add(fieldEnc)

        Return FieldsReturn
    End Function

    ''' <summary>
    ''' Builds the eCuentaFlujo book definition. It reuses GetTemplateFieldCollection and the
    ''' BookName template description, so flow accounts share the field layout of the main catalog.
    ''' No template Version is set.
    ''' </summary>
    Public Function GetCuentaFlujoBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Dim BookStructureReturn As CLS_BookStructure = Nothing

        Try
            Dim oBookInfo As New CLS_BookInfo()
            With oBookInfo
                .Description = "Cuentas Flujo"
                .HeaderTableName = BookNameCuentaFlujo
                .Name = BookNameCuentaFlujo
            End With

            Dim oBookTemplate As New CLS_Template()
            With oBookTemplate
                .Description = BookName
                .Fields = GetTemplateFieldCollection()
            End With

            BookStructureReturn = New CLS_BookStructure(AssemblyName, oBookInfo, "Book para la captura de cuentas contables.", oBookTemplate)


        Catch ex As Exception
            Throw New Exception(String.Format("GetBookStructure: {0}", ex.Message), ex)
        End Try

        Return BookStructureReturn
    End Function

    ''' <summary>
    ''' Builds a catalog book named after BookNames, e.g. ABC gives ABC-CuentaContable, with the
    ''' same template fields as the main catalog. No HeaderTableName is set here. The book carries a
    ''' mandatory process name and parameter string taken as literals.
    ''' </summary>
    Public Function GetCatalogoBookStructure(ByVal AssemblyName As String, ByVal BookNames As String) As CLS_BookStructure
        Dim BookStructureReturn As CLS_BookStructure = Nothing

        Try
            Dim oBookInfo As New CLS_BookInfo()
            With oBookInfo
                .Description = "Cuentas Contables"
                .Name = String.Format("{0}-CuentaContable", BookNames)
                .MandatoryProcess = "SINF.EXE"
                .MandatoryParameters = "&USR &PASS FILLLEVEL"
            End With

            Dim oBookTemplate As New CLS_Template()
            With oBookTemplate
                .Description = BookName
                .Fields = GetTemplateFieldCollection()
            End With

            BookStructureReturn = New CLS_BookStructure(AssemblyName, oBookInfo, "Book para la captura de cuentas contables.", oBookTemplate)


        Catch ex As Exception
            Throw New Exception(String.Format("GetBookStructure: {0}", ex.Message), ex)
        End Try

        Return BookStructureReturn
    End Function

    ''' <summary>
    ''' Both deletions are handed to the DAL and return its Integer result. IsAccountingCatalog is
    ''' passed unchanged. It is the same flag GetOrCreateCuentaContableTreeConfig sets to True and
    ''' GetOrCreateCuentaFlujoTreeConfig sets to False.
    ''' </summary>
    Public Function DeleteCuentaCatalogo(CveCtaContable As String, IsAccountingCatalog As Boolean) As Integer
        Return m_CuentaContableDAL.DeleteCuentaCatalogo(CveCtaContable, IsAccountingCatalog)
    End Function

    Public Function DeleteCuenta(CveCtaContable As String) As Integer
        Return m_CuentaContableDAL.DeleteCuenta(CveCtaContable)
    End Function

    ''' <summary>
    ''' Returns the tree configuration with Code CuentasContables for the eCuentaContable book,
    ''' creating and saving it on first use. The book id must be positive or the method throws. An
    ''' existing configuration is returned as stored, so changing the defaults below does not alter
    ''' a database that already has one.
    ''' </summary>
    Public Function GetOrCreateCuentaContableTreeConfig() As CLS_BookTreeStructCfgInfo
        Dim BookTreeCfgId As Integer = 0

        'Obtengo el Id del Book del Catalogo
        '-----------------------------------------------------------------------------------
        Dim BookBAL As New CLS_Book()
        Dim CuentaBookId As Integer = BookBAL.GetId(BookName)

        If CuentaBookId > 0 Then
            'Verifico si exista el Id del BookTreeStructCfg
            '-----------------------------------------------------------------------------------
            Dim CLS_BookTreeStructCfgBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg()
            ' The search pattern sets only BookId and Code. When several configurations match, the
            ' first one in the list is returned.
            Dim BooksTreeCfg As List(Of CLS_BookTreeStructCfgInfo) = CLS_BookTreeStructCfgBAL.FindBy(New CLS_BookTreeStructCfgInfo() With {.BookId = CuentaBookId, .Code = "CuentasContables"})

            'SI existe la Configuracion me salgo...
            '--------------------------------------------------------------------------------
            If BooksTreeCfg IsNot Nothing AndAlso BooksTreeCfg.Count > 0 Then
                Return BooksTreeCfg.Item(0)
            Else
                'Cargo la Configuracion a insertar
                '-------------------------------------------------------------------------------
                Dim bookTreeCfg = New CLS_BookTreeStructCfgInfo()
                With bookTreeCfg
                    .BookId = CuentaBookId
                    .Code = "CuentasContables"
                    .Title = "Catalogo de Cuentas Contables"
                    .ParentFieldName = "IdCuentaPadre"
                    .AllowAddNew = True
                    .AllowEdit = True
                    .AllowDelete = True
                    .AllowMoveTree = False

                    ' 10 is the length of keys such as 1120000000 in the seeded catalog.
                    ' IsAccountingCatalog True separates this tree from the flow tree, which sets
                    ' it False.
                    .AccountCaracterNumber = 10
                    .IsAccountingCatalog = True

                    'Detalle de Cfg
                    .FieldCfg = New List(Of CLS_BookTreeStructFieldInfo)
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "CveCtaContable", .FieldDescription = "Cuenta Contable", .Order = 0})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "Descripcion", .FieldDescription = "Descripcion", .Order = 1})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "TipoCuenta", .FieldDescription = "TipoCuenta", .Order = 2})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "NivelSum", .FieldDescription = "NivelSum", .Order = 3})

                End With
                ' Save returns the new Id, which is copied back so the returned object carries the
                ' stored row's Id.
                bookTreeCfg.Id = CLS_BookTreeStructCfgBAL.Save(bookTreeCfg)

                Return bookTreeCfg
            End If
        Else
            Throw New Exception(String.Format("No encontré el id del book {0}", BookName))
        End If
    End Function


    ''' <summary>
    ''' Same find-or-create flow as GetOrCreateCuentaContableTreeConfig, for the eCuentaFlujo book
    ''' and Code CuentasFlujo. AccountCaracterNumber 4 is the length of keys such as 1000 and 2001
    ''' seeded by InsertaRegistrosDefaultFlujo, and IsAccountingCatalog is False.
    ''' </summary>
    Public Function GetOrCreateCuentaFlujoTreeConfig() As CLS_BookTreeStructCfgInfo
        Dim BookTreeCfgId As Integer = 0

        'Obtengo el Id del Book del Catalogo
        '-----------------------------------------------------------------------------------
        Dim BookBAL As New CLS_Book()
        Dim CuentaBookId As Integer = BookBAL.GetId("eCuentaFlujo")

        If CuentaBookId > 0 Then
            'Verifico si exista el Id del BookTreeStructCfg
            '-----------------------------------------------------------------------------------
            Dim CLS_BookTreeStructCfgBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_BookTreeStructCfg()
            Dim BooksTreeCfg As List(Of CLS_BookTreeStructCfgInfo) = CLS_BookTreeStructCfgBAL.FindBy(New CLS_BookTreeStructCfgInfo() With {.BookId = CuentaBookId, .Code = "CuentasFlujo"})

            'SI existe la Configuracion me salgo...
            '--------------------------------------------------------------------------------
            If BooksTreeCfg IsNot Nothing AndAlso BooksTreeCfg.Count > 0 Then
                Return BooksTreeCfg.Item(0)
            Else
                'Cargo la Configuracion a insertar
                '-------------------------------------------------------------------------------
                Dim bookTreeCfg = New CLS_BookTreeStructCfgInfo()
                With bookTreeCfg
                    .BookId = CuentaBookId
                    .Code = "CuentasFlujo"
                    .Title = "Catalogo de Cuentas FLUJO"
                    .ParentFieldName = "IdCuentaPadre"
                    .AllowAddNew = True
                    .AllowEdit = True
                    .AllowDelete = True
                    .AllowMoveTree = False

                    .AccountCaracterNumber = 4
                    .IsAccountingCatalog = False

                    'Detalle de Cfg
                    .FieldCfg = New List(Of CLS_BookTreeStructFieldInfo)
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "CveCtaContable", .FieldDescription = "Cuenta Contable", .Order = 0})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "Descripcion", .FieldDescription = "Descripcion", .Order = 1})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "TipoCuenta", .FieldDescription = "TipoCuenta", .Order = 2})
                    .FieldCfg.Add(New CLS_BookTreeStructFieldInfo() With {.FieldName = "NivelSum", .FieldDescription = "NivelSum", .Order = 3})

                End With
                bookTreeCfg.Id = CLS_BookTreeStructCfgBAL.Save(bookTreeCfg)

                Return bookTreeCfg
            End If
        Else
            Throw New Exception(String.Format("No encontré el id del book {0}", BookName))
        End If
    End Function

    ''' <summary>
    ''' Saves one account. FillNivelesCuenta first rebuilds its Nivel/TextoNivel columns and
    ''' IdCuentaPadre from CuentaMayorInfo. Then Id 0 means insert and returns the DAL's new id; any
    ''' other Id means update and returns that Id. A Nothing Cuenta throws. Errors are written to
    ''' the console and rethrown as a new exception prefixed Cuenta.Save, carrying only the message.
    ''' </summary>
    Public Function Save(ByVal Cuenta As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo, CuentaMayorInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo) As Integer
        Dim IdCtaReturn As Integer = 0

        Try
            If Cuenta IsNot Nothing Then
                With Cuenta

                    ' Levels are filled before the insert/update branch so both paths store the
                    ' same hierarchy. Passing Nothing as CuentaMayorInfo makes the account a root
                    ' whose own key goes to Nivel1.
                    FillNivelesCuenta(Cuenta, CuentaMayorInfo)

                    If .Id = 0 Then
                        IdCtaReturn = m_CuentaContableDAL.Insert(Cuenta)
                    Else
                        m_CuentaContableDAL.Update(Cuenta)
                        IdCtaReturn = .Id
                    End If
                End With
            Else
                Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
            End If

            Return IdCtaReturn

        Catch ex As Exception
            Dim message As String = String.Format("Cuenta.Save: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function

    ''' <summary>
    ''' The two GetCuentaInfo overloads look an account up by key or by Id in the DAL.
    ''' AltaCuenta_Automatica2 treats a Nothing result as "key not taken".
    ''' </summary>
    Public Function GetCuentaInfo(CveCtaContable As String) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo
        Return m_CuentaContableDAL.GetCuentaInfo(CveCtaContable)
    End Function

    Public Function GetCuentaInfo(Id As Integer) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks.CLS_CuentaContableInfo
        Return m_CuentaContableDAL.GetCuentaInfo(Id)
    End Function

    ''' <summary>
    ''' The methods from here to SaveRelacionCuentaDepto pass their arguments straight to the DAL
    ''' with no added handling, so their results and errors are the DAL's own.
    ''' </summary>
    Public Function GetCuentaPadre(CveCtaContable As String, Nivel As Integer) As String
        Return m_CuentaContableDAL.GetCuentaPadre(CveCtaContable, Nivel)
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return m_CuentaContableDAL.GetSimpleHelpTable()
    End Function

    Public Function GetCuentasNivelX(Nivel As Integer) As DataTable
        Return m_CuentaContableDAL.GetCuentasNivelX(Nivel)
    End Function

    ''' <summary>
    ''' Despite the name pattern, GetCuentasNivel8 takes a book id rather than a level.
    ''' </summary>
    Public Function GetCuentasNivel8(BookId As Integer) As DataTable
        Return m_CuentaContableDAL.GetCuentasNivel8(BookId)
    End Function
    Public Function GetRelacionCuentaDepto(BookRelacionCuentaDepto As Integer) As DataTable
        Return m_CuentaContableDAL.GetRelacionCuentaDepto(BookRelacionCuentaDepto)
    End Function

    ''' <summary>
    ''' Rows arrive as an array, so callers can send the result of a DataTable.Select or any subset
    ''' of a table's rows.
    ''' </summary>
    Public Function SaveRelacionCuentaDepto(ByVal Rows() As DataRow, BookRelacionCuentaDepto As Integer) As Boolean
        Return m_CuentaContableDAL.SaveRelacionCuentaDepto(Rows, BookRelacionCuentaDepto)
    End Function

    ''' <summary>
    ''' Reads every row of the SAT grouping-code book with num_doc &gt; 0. The physical table name
    ''' comes from GetHeaderTableName on the book name. The query runs on the global system
    ''' connection string rather than this instance's ConnectionString.
    ''' </summary>
    Public Function GetSimpleHelpTableCatalogoSAT() As DataTable
        Dim CuentaTableName As String = "ContaNET_CodAgrupCuentasSAT"

        Try
            Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(CuentaTableName)

            ' The table name is concatenated because SQL cannot take an identifier as a parameter.
            ' It comes from GetHeaderTableName, not from the caller.
            Dim sSqlStatement As String = "SELECT * FROM " & HeaderTableName
            sSqlStatement = sSqlStatement & " WHERE num_doc > 0"

            Return SqlHelper.ExecuteDatatable(sSqlStatement, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns True when at least one row with num_doc &gt; 0 in the SAT grouping-code table has
    ''' CodigoAgrupadorSAT equal to the argument. A Nothing table or zero rows returns False.
    ''' </summary>
    Public Function ExisteCodigoCatalogoSAT(CodigoAgrupadorSAT As String) As Boolean
        Dim CuentaTableName As String = "ContaNET_CodAgrupCuentasSAT"

        Try
            Dim HeaderTableName As String = eBOOK.DataLayer.Functions.GetHeaderTableName(CuentaTableName)

            Dim sSqlStatement As String = "SELECT * FROM " & HeaderTableName
            ' Single quotes are doubled so the code stays inside the SQL string literal, e.g. AB'C
            ' becomes 'AB''C'.
            sSqlStatement = sSqlStatement & " WHERE CodigoAgrupadorSAT='" & Replace(CodigoAgrupadorSAT, "'", "''") & "' AND num_doc > 0"

            Dim ldt_Temporal As DataTable = SqlHelper.ExecuteDatatable(sSqlStatement, PROCNASA.GLOBAL.CONFIG.SystemConnectionString)
            If Not ldt_Temporal Is Nothing AndAlso ldt_Temporal.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Writes one of three embedded button images as a PNG file and returns its path. Any other
    ''' button name returns an empty string before an image is saved. The file name joins the button
    ''' name and a yyyyMMddHHmmss stamp, so two calls for the same button within one second produce
    ''' the same path.
    ''' </summary>
    Private Function GetResourceIcon_Path(btnIcon) As String
        Try
            Dim ImagesPath As String = System.IO.Path.Combine(ApplicationPath, "CXCtmp")
            Dim ImageName As String = String.Format("{0}_{1}.PNG", btnIcon, Format(Now, "yyyyMMddHHmmss"))

            Dim newImagePathAndName As String = System.IO.Path.Combine(ImagesPath, ImageName)


            ' Bitmap.Save needs the target folder to exist, so the folder is created first.
            If Not System.IO.Directory.Exists(ImagesPath) Then System.IO.Directory.CreateDirectory(ImagesPath)

            Dim newImage As System.Drawing.Bitmap = Nothing
            Select Case btnIcon
                Case "BtnAltaCuenta"
                    newImage = My.Resources.Clipboard_Add
                Case "BtnEditCuenta"
                    newImage = My.Resources.Clipboard_Edit_2
                Case "BtnBajaCuenta"
                    newImage = My.Resources.Clipboard_Restricted
                Case Else
                    Return ""
            End Select

            newImage.Save(newImagePathAndName)

            Return newImagePathAndName
        Catch ex As Exception
            Throw (ex)
        End Try
    End Function

    'Function principal para ver si procede escribir el procedimiento almacenado
    Public Function GetOrCreateActualizaNivelesProcess() As Integer

        ' Asks the DAL to create the level-update routine, then stores the script from resources
        ' as the procedure record ActualizaNivelesCuentas. An existing record is reused and
        ' overwritten; otherwise a new one is made. Save runs before UpdateBaseStoredProcedure so
        ' the object passed on carries its Id, and the method returns that Id.
        m_CuentaContableDAL.CreateActualizaNivelesCuenta()

        Dim script As String = My.Resources.script_ActualizaNivelesCuentas
        Dim ProcName As String = "ActualizaNivelesCuentas"

        Dim ProcedureDbBalObj As CLS_ProceduresDbBAL = New CLS_ProceduresDbBAL()
        Dim ProcedureDbObj As CLS_ProceduresDbInfo = ProcedureDbBalObj.GetEntityObjects(ProcName)
        If ProcedureDbObj Is Nothing Then
            ProcedureDbObj = New CLS_ProceduresDbInfo()
        End If
        With ProcedureDbObj
            .Code = ProcName
            .Description = "Procedimiento que actualiza los niveles de las cuentas..."
            .Name = ProcName
            .StoredProcedure = script
        End With
        ProcedureDbObj.Id = ProcedureDbBalObj.Save(ProcedureDbObj)
        ProcedureDbBalObj.UpdateBaseStoredProcedure(ProcedureDbObj)

        Return ProcedureDbObj.Id
    End Function

    ''' <summary>
    ''' Rebuilds IdCuentaPadre and the Nivel/TextoNivel columns of every active account in memory
    ''' and returns the dataset for SaveCatalogo to persist. For each account, the parent is the row
    ''' with the largest smaller key, a lower NivelSum and the same TipoCuenta. The parent's filled
    ''' level columns are copied, then the account's own key goes into the slot for its level.
    ''' Level-1 rows take only their own key.
    ''' </summary>
    Public Function EstructuraCatalago() As CLS_BookDataset
        Try
            ' A local, separate from the private eCuentaContable_Dataset field used by
            ' CreateCtaContable.
            Dim eCuentaContable_Dataset As New CLS_BookDataset(BookName, "num_doc > 0", "CveCtaContable")
            Dim NumCuenta As String = ""
            Dim Descripcion As String = ""
            Dim TipoCuenta As String = ""
            Dim NivelSum As Integer = 0

            Dim ColumnName As String = ""
            Dim ColumnNameTexto As String = ""

            ' An empty or missing header table throws instead of returning an empty dataset.
            ' InsertaRegistrosDefault reaches this only after seeding and saving rows.
            If eCuentaContable_Dataset.HeaderTable IsNot Nothing AndAlso eCuentaContable_Dataset.HeaderTable.Rows.Count > 0 Then
                For Each dr As DataRow In eCuentaContable_Dataset.HeaderTable.Rows
                    ' All sixteen level columns are blanked first, so values from an earlier
                    ' structure do not survive when an account's parent or level has changed.
                    dr.Item("Nivel1") = ""
                    dr.Item("Nivel2") = ""
                    dr.Item("Nivel3") = ""
                    dr.Item("Nivel4") = ""
                    dr.Item("Nivel5") = ""
                    dr.Item("Nivel6") = ""
                    dr.Item("Nivel7") = ""
                    dr.Item("Nivel8") = ""

                    dr.Item("TextoNivel1") = ""
                    dr.Item("TextoNivel2") = ""
                    dr.Item("TextoNivel3") = ""
                    dr.Item("TextoNivel4") = ""
                    dr.Item("TextoNivel5") = ""
                    dr.Item("TextoNivel6") = ""
                    dr.Item("TextoNivel7") = ""
                    dr.Item("TextoNivel8") = ""

                    NumCuenta = dr.Item("CveCtaContable").ToString().Trim()
                    Descripcion = dr.Item("Descripcion").ToString().Trim()
                    TipoCuenta = dr.Item("TipoCuenta").ToString().Trim()
                    ' NivelSum is declared Integer, so the trimmed text is converted to a number
                    ' here. The comparison with "1" that follows is therefore numeric.
                    NivelSum = dr.Item("NivelSum").ToString().Trim()
                    If NivelSum = "1" Then
                        dr.Item("Nivel1") = NumCuenta
                        dr.Item("TextoNivel1") = Descripcion
                    Else
                        ' Keys are compared as quoted strings, which orders equal-length keys
                        ' numerically. Example: for 1142000001 at level 8 and type 1, the
                        ' candidates are type-1 keys below it with level under 8. Sorted
                        ' descending, 1142000000 (level 4) comes first and becomes the parent.
                        Dim partentCuenta As DataRow() = eCuentaContable_Dataset.HeaderTable.Select("CveCtaContable < '" & NumCuenta.ToString().Trim() & "' AND NivelSum < " & NivelSum.ToString().Trim() & " AND TipoCuenta = " & TipoCuenta.ToString().Trim(), "CveCtaContable DESC")
                        If Not partentCuenta Is Nothing AndAlso partentCuenta.Length > 0 Then
                            ' IdCuentaPadre stores the parent's NUM_DOC, so parents must be rows
                            ' that already have one. InsertaRegistrosDefault arranges this by
                            ' calling Update before this method.
                            dr.Item("IdCuentaPadre") = partentCuenta(0).Item("NUM_DOC")
                            'Busco en la Cuenta Padre todos los datos de niveles...
                            Dim maxNivel As Integer = partentCuenta(0).Item("NivelSum")
                            ' Only levels up to the parent's own NivelSum are copied; deeper slots
                            ' keep the blanks set above. The copy reads the parent's columns as
                            ' they stand now, which includes values rebuilt in this loop only if
                            ' the parent row was visited earlier.
                            For index As Integer = 1 To maxNivel
                                ColumnName = "Nivel" & index
                                ColumnNameTexto = "TextoNivel" & index

                                Dim cveCta As String = ""
                                Dim nombCta As String = ""

                                cveCta = partentCuenta(0).Item(ColumnName).ToString().Trim()
                                nombCta = partentCuenta(0).Item(ColumnNameTexto).ToString().Trim()

                                dr.Item(ColumnName) = cveCta
                                dr.Item(ColumnNameTexto) = nombCta
                            Next
                        End If
                        ' Runs whether or not a parent was found, so an orphan still records its
                        ' own key at its level. Example: 1142000000 at level 4 under 1140000000
                        ' gets Nivel1 1000000000, Nivel2 1100000000, Nivel3 1140000000 and Nivel4
                        ' 1142000000.
                        ColumnName = "Nivel" & NivelSum
                        ColumnNameTexto = "TextoNivel" & NivelSum

                        dr.Item(ColumnName) = NumCuenta
                        dr.Item(ColumnNameTexto) = Descripcion
                    End If
                Next

                Return eCuentaContable_Dataset

            Else
                Throw New Exception("El Catalogo de Cuentas está vacío, no se realizó ningún proceso.")
            End If


        Catch ex As Exception
            Throw (ex)
        End Try

    End Function

    ''' <summary>
    ''' Same rebuild as EstructuraCatalago, but it loads only rows whose tipocuenta equals
    ''' _TipoCuenta. The value is concatenated unquoted into the filter, so it is expected to be a
    ''' number such as 4. Parents are searched only among the loaded rows, which the TipoCuenta
    ''' condition in the parent search also requires.
    ''' </summary>
    Public Function EstructuraCatalagoByTipoCuenta(_TipoCuenta As String) As CLS_BookDataset
        Try
            Dim eCuentaContable_Dataset As New CLS_BookDataset(BookName, "num_doc > 0 and tipocuenta =" & _TipoCuenta, "CveCtaContable")
            Dim NumCuenta As String = ""
            Dim Descripcion As String = ""
            Dim TipoCuenta As String = ""
            Dim NivelSum As Integer = 0

            Dim ColumnName As String = ""
            Dim ColumnNameTexto As String = ""

            If eCuentaContable_Dataset.HeaderTable IsNot Nothing AndAlso eCuentaContable_Dataset.HeaderTable.Rows.Count > 0 Then
                For Each dr As DataRow In eCuentaContable_Dataset.HeaderTable.Rows
                    dr.Item("Nivel1") = ""
                    dr.Item("Nivel2") = ""
                    dr.Item("Nivel3") = ""
                    dr.Item("Nivel4") = ""
                    dr.Item("Nivel5") = ""
                    dr.Item("Nivel6") = ""
                    dr.Item("Nivel7") = ""
                    dr.Item("Nivel8") = ""

                    dr.Item("TextoNivel1") = ""
                    dr.Item("TextoNivel2") = ""
                    dr.Item("TextoNivel3") = ""
                    dr.Item("TextoNivel4") = ""
                    dr.Item("TextoNivel5") = ""
                    dr.Item("TextoNivel6") = ""
                    dr.Item("TextoNivel7") = ""
                    dr.Item("TextoNivel8") = ""

                    NumCuenta = dr.Item("CveCtaContable").ToString().Trim()
                    Descripcion = dr.Item("Descripcion").ToString().Trim()
                    TipoCuenta = dr.Item("TipoCuenta").ToString().Trim()
                    NivelSum = dr.Item("NivelSum").ToString().Trim()
                    If NivelSum = "1" Then
                        dr.Item("Nivel1") = NumCuenta
                        dr.Item("TextoNivel1") = Descripcion
                    Else
                        Dim partentCuenta As DataRow() = eCuentaContable_Dataset.HeaderTable.Select("CveCtaContable < '" & NumCuenta.ToString().Trim() & "' AND NivelSum < " & NivelSum.ToString().Trim() & " AND TipoCuenta = " & TipoCuenta.ToString().Trim(), "CveCtaContable DESC")
                        If Not partentCuenta Is Nothing AndAlso partentCuenta.Length > 0 Then
                            dr.Item("IdCuentaPadre") = partentCuenta(0).Item("NUM_DOC")
                            'Busco en la Cuenta Padre todos los datos de niveles...
                            Dim maxNivel As Integer = partentCuenta(0).Item("NivelSum")
                            For index As Integer = 1 To maxNivel
                                ColumnName = "Nivel" & index
                                ColumnNameTexto = "TextoNivel" & index

                                Dim cveCta As String = ""
                                Dim nombCta As String = ""

                                cveCta = partentCuenta(0).Item(ColumnName).ToString().Trim()
                                nombCta = partentCuenta(0).Item(ColumnNameTexto).ToString().Trim()

                                dr.Item(ColumnName) = cveCta
                                dr.Item(ColumnNameTexto) = nombCta
                            Next
                        End If
                        ColumnName = "Nivel" & NivelSum
                        ColumnNameTexto = "TextoNivel" & NivelSum

                        dr.Item(ColumnName) = NumCuenta
                        dr.Item(ColumnNameTexto) = Descripcion
                    End If
                Next

                Return eCuentaContable_Dataset

            Else
                Throw New Exception("El Catalogo de Cuentas está vacío, no se realizó ningún proceso.")
            End If


        Catch ex As Exception
            Throw (ex)
        End Try

    End Function

    ''' <summary>
    ''' Persists the dataset returned by EstructuraCatalago or EstructuraCatalagoByTipoCuenta with a
    ''' single Update call. Returns True on success; otherwise the exception is rethrown.
    ''' </summary>
    Public Function SaveCatalogo(ByVal CatalogoCuentasDataset As CLS_BookDataset) As Boolean
        Try
            'Actualizo el Catalogo de Cuentas
            '------------------------------------------------------------------------
            CatalogoCuentasDataset.Update()

            Return True

        Catch ex As Exception
            Throw (ex)
        End Try

    End Function

    ''' <summary>
    ''' Fills an account's hierarchy from its parent without a database lookup. With a parent:
    ''' IdCuentaPadre takes the parent's Id, Nivel1-7 and TextoNivel1-7 are copied, Nivel8 is
    ''' cleared, and then the account's own key and description overwrite the slot for its NivelSum.
    ''' Without one: IdCuentaPadre is 0, the account becomes its own Nivel1, Nivel8 is cleared, and
    ''' Nivel2-7 keep whatever the object held.
    ''' </summary>
    Public Sub FillNivelesCuenta(CuentaInfo As CLS_CuentaContableInfo, CuentaMayorInfo As CLS_CuentaContableInfo)
        Try

            'Agregamos valores por DEFAULT
            CuentaInfo.Nivel8 = CuentaInfo.CveCtaContable
            CuentaInfo.TextoNivel8 = CuentaInfo.Descripcion
            ' Reset first, so an account saved without a parent does not keep an older parent id.
            CuentaInfo.IdCuentaPadre = 0


            If CuentaMayorInfo IsNot Nothing Then
                CuentaInfo.IdCuentaPadre = CuentaMayorInfo.Id

                ' Nivel8 is not taken from the parent. It is cleared here and set again only when
                ' the account itself is at level 8.
                CuentaInfo.Nivel8 = ""
                CuentaInfo.TextoNivel8 = ""

                CuentaInfo.Nivel1 = CuentaMayorInfo.Nivel1
                CuentaInfo.Nivel2 = CuentaMayorInfo.Nivel2
                CuentaInfo.Nivel3 = CuentaMayorInfo.Nivel3
                CuentaInfo.Nivel4 = CuentaMayorInfo.Nivel4
                CuentaInfo.Nivel5 = CuentaMayorInfo.Nivel5
                CuentaInfo.Nivel6 = CuentaMayorInfo.Nivel6
                CuentaInfo.Nivel7 = CuentaMayorInfo.Nivel7

                CuentaInfo.TextoNivel1 = CuentaMayorInfo.TextoNivel1
                CuentaInfo.TextoNivel2 = CuentaMayorInfo.TextoNivel2
                CuentaInfo.TextoNivel3 = CuentaMayorInfo.TextoNivel3
                CuentaInfo.TextoNivel4 = CuentaMayorInfo.TextoNivel4
                CuentaInfo.TextoNivel5 = CuentaMayorInfo.TextoNivel5
                CuentaInfo.TextoNivel6 = CuentaMayorInfo.TextoNivel6
                CuentaInfo.TextoNivel7 = CuentaMayorInfo.TextoNivel7

                ' Example: parent 1140000000 at level 3, new account 1140000025 at level 8. After
                ' this Select, Nivel1-7 hold what the parent held and Nivel8 is 1140000025. A
                ' NivelSum outside 1-8 matches no case and leaves only the copied parent values.
                Select Case CuentaInfo.NivelSum
                    Case 1
                        CuentaInfo.Nivel1 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel1 = CuentaInfo.Descripcion

                    Case 2
                        CuentaInfo.Nivel2 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel2 = CuentaInfo.Descripcion

                    Case 3
                        CuentaInfo.Nivel3 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel3 = CuentaInfo.Descripcion

                    Case 4
                        CuentaInfo.Nivel4 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel4 = CuentaInfo.Descripcion

                    Case 5
                        CuentaInfo.Nivel5 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel5 = CuentaInfo.Descripcion

                    Case 6
                        CuentaInfo.Nivel6 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel6 = CuentaInfo.Descripcion

                    Case 7
                        CuentaInfo.Nivel7 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel7 = CuentaInfo.Descripcion

                    Case 8 
                        CuentaInfo.Nivel8 = CuentaInfo.CveCtaContable
                        CuentaInfo.TextoNivel8 = CuentaInfo.Descripcion

                End Select

            Else
                CuentaInfo.Nivel1 = CuentaInfo.CveCtaContable
                CuentaInfo.TextoNivel1 = CuentaInfo.Descripcion
                CuentaInfo.Nivel8 = ""
                CuentaInfo.TextoNivel8 = ""
            End If

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub


    ''' <summary>
    ''' Works out the key of the account that follows CveCtaMayor at the same level, then passes
    ''' both keys to the DAL to list the sub-accounts. Errors, including an unknown key, are written
    ''' to the console and rethrown with the method name in the message.
    ''' </summary>
    Public Function ObtenerSubCuentasDeUnaCtaMayor(CveCtaMayor As String) As DataTable

        Try
            Dim CveCtaMayorSiguiente As String = ""
            'Obtengo la cta MAyor que le sigue al ingresado..
            CveCtaMayorSiguiente = obtieneSiguienteCtaDeMayor(CveCtaMayor)
            'Obtengo todas las subcuentas del Mayor Ingresado
            Return m_CuentaContableDAL.ObtenerSubCuentasDeUnaCtaMayor(CveCtaMayor, CveCtaMayorSiguiente)

        Catch ex As Exception
            Dim mensaje As String = String.Format("Cuenta.ObtenerSubCuentasDeCtaMayor: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Loads the account by key to read its NivelSum, then asks the DAL for the next key at that
    ''' level. If the lookup returns Nothing, reading NivelSum fails and the error resurfaces
    ''' prefixed Cuenta.obtieneSiguienteCtaDeMayor.
    ''' </summary>
    Public Function obtieneSiguienteCtaDeMayor(CveCtaMayor As String) As String

        Try
            Dim siguienteCta As String = ""
            Dim NivelCta As Integer = 0
            Dim CuentaMayorInfo As New CLS_CuentaContableInfo()

            CuentaMayorInfo = GetCuentaInfo(CveCtaMayor)
            NivelCta = CuentaMayorInfo.NivelSum

            siguienteCta = m_CuentaContableDAL.obtieneSiguienteCtaDeMayor(CveCtaMayor, NivelCta)

            Return siguienteCta

        Catch ex As Exception
            Dim mensaje As String = String.Format("Cuenta.obtieneSiguienteCtaDeMayor: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
    End Function

    'ACTUALMENTE SE USA EN PROCNASA.BOOKS FRMALTACTAAUTOMATICA EN EVENTO FRMBULKSAVE_SAVESDATA
    Public Function AltaCuenta_Automatica(ByRef BookDataSet As CLS_BookDataset, CveCtaMayorInfo As CLS_CuentaContableInfo, Num_Doc As Integer, campoDescripcion1 As String, campoDescripcion2 As String, CategoriaCuenta As String, CodigoSAT As String) As String
        ' Creates a level-8 account under CveCtaMayorInfo for document Num_Doc of BookDataSet and
        ' returns its key, or "-1" when that document already has an account. HelperDataTable
        ' supplies the keys in use, and the new key is added to it after saving. The document row
        ' receives the key, and BookDataSet.Update persists it.
        Dim CtaReturn As String = Nothing
        Try
            ' VB adds the numeric value of the key and Num_Doc and stores the sum as text. For
            ' example, mayor 1140000000 with Num_Doc 25 gives 1140000025.
            Dim CveCtaNueva As String = CveCtaMayorInfo.CveCtaContable + Num_Doc


            'Aqui hay un ciclo para validar los que la nueva cuenta no exista en el catalogo...
            '---------------------------------------------------------------------------------------
            If HelperDataTable Is Nothing Then Throw New Exception("No ha sido posible validar la cuenta asignada.")

            Dim flagEncontrado As Boolean = True
            ' Probes upward until a free key is found: if 1140000025 is already in
            ' HelperDataTable, the next try is 1140000026, and so on. Only the in-memory table is
            ' checked, not the database.
            Do While flagEncontrado
                If HelperDataTable.Select(String.Format("CveCtaContable = '{0}'", CveCtaNueva)).Length <> 0 Then
                    CveCtaNueva = CveCtaNueva + 1
                Else
                    flagEncontrado = False
                End If
            Loop

            Dim CuentaInfo As New CLS_CuentaContableInfo()
            CuentaInfo.CveCtaContable = CveCtaNueva
            ' The type is the key's first character, e.g. 1 for 1140000025. This matches the
            ' seeded catalog, where the leading digit equals TipoCuenta.
            CuentaInfo.TipoCuenta = Mid(CveCtaNueva, 1, 1)
            ' Level 8 makes FillNivelesCuenta put the new key in Nivel8, below the levels copied
            ' from the parent.
            CuentaInfo.NivelSum = 8
            CuentaInfo.Descripcion = ""
            CuentaInfo.CveCtaEquivalencia = ""
            CuentaInfo.CategoriaCuenta = CategoriaCuenta ' cuentas de CXC
            CuentaInfo.CodAgrupacionSAT = CodigoSAT

            'Valido si en el Book que checo si hay cta, no haya una cuenta asignada
            'es decir que si aparece en el book la cuenta en null que me entre y le asigne una nueva ... 
            If BookDataSet IsNot Nothing Then
                If BookDataSet.HeaderTable.Rows.Count > 0 Then
                    ' Finds the originating document by NUM_DOC. With no match, the description
                    ' stays empty and no row is changed, but the account is still created.
                    Dim NumClienteDetRows() As DataRow = BookDataSet.HeaderTable.Select(String.Format("NUM_DOC = {0}", Num_Doc))
                    If NumClienteDetRows IsNot Nothing AndAlso NumClienteDetRows.Length > 0 Then
                        CuentaInfo.Descripcion = NumClienteDetRows(0).Item(campoDescripcion1).ToString().Trim()
                        ' A blank first description column falls back to the second column the
                        ' caller named.
                        If String.IsNullOrEmpty(CuentaInfo.Descripcion.ToString().Trim()) Then
                            CuentaInfo.Descripcion = NumClienteDetRows(0).Item(campoDescripcion2).ToString().Trim()
                        End If
                        ' A document that already carries an account returns "-1" before Save, so
                        ' nothing is inserted and HelperDataTable is left as it was.
                        If String.IsNullOrEmpty(NumClienteDetRows(0).Item("CveCtaContable").ToString().Trim()) Then
                            ' The key is written to the document row before the account is saved.
                            ' If Save then fails, the row keeps the key in memory, but Update is
                            ' not reached.
                            NumClienteDetRows(0).Item("CveCtaContable") = CuentaInfo.CveCtaContable
                        Else
                            Return "-1" ' ya existe
                        End If
                    End If
                End If
            End If


            'Inserto la Cuenta Nueva....
            '------------------------------------------------------------------------------
            Save(CuentaInfo, CveCtaMayorInfo)

            ' Registering the key after Save keeps the collision loop of the next call in step
            ' with what was inserted. The helper table itself is not written to the database.
            Dim newRowCuentas As DataRow = HelperDataTable.NewRow()
            newRowCuentas.Item("CveCtaContable") = CuentaInfo.CveCtaContable.ToString().Trim()
            HelperDataTable.Rows.Add(newRowCuentas)



            'Refreso mi Dataset con base en lo que cambié...
            '------------------------------------------------------------------------------
            If BookDataSet IsNot Nothing Then BookDataSet.Update()


            CtaReturn = CuentaInfo.CveCtaContable

        Catch ex As Exception
            Dim Mensaje As String = String.Format("Cuenta.AltaAutomatica: {0}", ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try

        Return CtaReturn
    End Function

    'ESTE MÉTODO NO SE ESTA USANDO... por ahora... para este caso van a crear las cuentas manualmente
    Public Function AltaCuenta_Automatica2(TipoAlta As String, Num_Doc As Integer, CveCtaMayorInfo As CLS_CuentaContableInfo) As Boolean

        ' Variant that picks the source book from TipoAlta: C is eClient, P eProduct, PROV
        ' eSupplier, and any other value throws. It checks collisions against the database through
        ' GetCuentaInfo instead of HelperDataTable. It loads document Num_Doc itself and saves the
        ' new key into it. The local BookName shadows the class constant for the rest of the
        ' method.
        Dim BookName As String = ""
        Dim campoDescripcion1 As String = ""
        Dim campoDescripcion2 As String = ""
        Dim CveCtaNueva As String = ""
        Dim CategoriaCta As String = ""

        Try
            Select Case TipoAlta
                Case "C"
                    BookName = "eClient"
                    campoDescripcion1 = "RazonSocial"
                    campoDescripcion2 = "NombreComercial"
                    CveCtaNueva = CveCtaMayorInfo.CveCtaContable + Num_Doc
                Case "P"
                    BookName = "eProduct"
                    campoDescripcion1 = "Descripcion"
                    campoDescripcion2 = "Descripcion"
                    CveCtaNueva = CveCtaMayorInfo.CveCtaContable + Num_Doc
                Case "PROV"
                    BookName = "eSupplier"
                    campoDescripcion1 = "RazonSocial"
                    campoDescripcion2 = "NombreComercial"
                    CveCtaNueva = CveCtaMayorInfo.CveCtaContable + Num_Doc
                Case Else
                    Throw New Exception("Tipo de Alta debe ser Cliente o Producto o Proveedor.")
            End Select

            'Aqui hay un ciclo para validar los que la nueva cuenta no exista en el catalogo...
            '---------------------------------------------------------------------------------------
            Dim flagEncontrado As Boolean = True
            Do While flagEncontrado
                Dim CuentaParaValidar As New CLS_CuentaContableInfo()
                ' Each probe is a database lookup. A Nothing result means the key is free and ends
                ' the loop.
                CuentaParaValidar = GetCuentaInfo(CveCtaNueva)
                If CuentaParaValidar IsNot Nothing Then
                    CveCtaNueva = CveCtaNueva + 1
                Else
                    flagEncontrado = False
                End If
            Loop

            Dim CuentaInfo As New CLS_CuentaContableInfo()
            CuentaInfo.CveCtaContable = CveCtaNueva
            CuentaInfo.TipoCuenta = Mid(CveCtaNueva, 1, 1)
            CuentaInfo.NivelSum = 8
            CuentaInfo.Descripcion = ""
            CuentaInfo.CveCtaEquivalencia = ""

            ' Clients and suppliers get category C and products get N. The client and supplier
            ' help filters select category C.
            Select Case TipoAlta
                Case "C"
                    CuentaInfo.CategoriaCuenta = "C"
                Case "P"
                    CuentaInfo.CategoriaCuenta = "N"
                Case "PROV"
                    CuentaInfo.CategoriaCuenta = "C"
                Case Else
                    CuentaInfo.CategoriaCuenta = "N"
            End Select

            'Obtengo el book e inserto el nuevo numero de
            '-------------------------------------------------------------
            Dim bookInfo = New CLS_Book() With {.ConnectionString = ConnectionString}.GetBook(BookName)
            ' The book and document use this instance's ConnectionString, so it must be set before
            ' calling. After SetNumDocto, dtEnc is expected to hold the header row of document
            ' Num_Doc.
            Dim bookDoc As CLS_Book_Document = New CLS_Book_Document(bookInfo, ConnectionString)

            'Obtengo la descripcion de la cuenta del book originante..
            'Para asignarselo a cuenta nueva
            '-------------------------------------------------------------------
            bookDoc.SetNumDocto(Num_Doc)
            ' The description comes from the first header row of the loaded document, with the
            ' same fallback to the second column as in AltaCuenta_Automatica.
            If bookDoc.dtEnc.Rows.Count > 0 Then
                CuentaInfo.Descripcion = bookDoc.dtEnc.Rows(0).Item(campoDescripcion1).ToString().Trim()
                If CuentaInfo.Descripcion.ToString().Trim() = "" Then CuentaInfo.Descripcion = bookDoc.dtEnc.Rows(0).Item(campoDescripcion2).ToString().Trim()
                ' Descriptions longer than 50 characters keep their first 50; a 62-character name
                ' loses its last 12.
                If CuentaInfo.Descripcion.Length > 50 Then
                    CuentaInfo.Descripcion = CuentaInfo.Descripcion.Remove(50, CuentaInfo.Descripcion.Length - 50)
                End If
            End If


            'Inserto la Cuenta Nueva....
            '------------------------------------------------------------------------------
            Save(CuentaInfo, CveCtaMayorInfo)


            'Inserto la CveCtaContable en el book respectivo...
            '--------------------------------------------------------------------------------
            If bookDoc.dtEnc.Rows.Count > 0 Then
                ' The key is written to the source document only after the account is saved, so a
                ' failed Save leaves the document unchanged.
                bookDoc.dtEnc.Rows(0).Item("CveCtaContable") = CveCtaNueva
                bookDoc.Save()
            End If

            Return True

        Catch ex As Exception
            Dim Mensaje As String = String.Format("Cuenta.AltaAutomatica: {0}", ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Same flow as AltaCuenta_Automatica, for a dollar account. The document column checked and
    ''' filled is CtaMonedaExtran instead of CveCtaContable, no SAT code is set, and " (DLLS)" is
    ''' appended to the description. Returns "-1" when the document already has a CtaMonedaExtran.
    ''' </summary>
    Public Function GSM_AltaCuenta_Automatica_Dolares(ByRef BookDataSet As CLS_BookDataset, CveCtaMayorInfo As CLS_CuentaContableInfo, Num_Doc As Integer, campoDescripcion1 As String, campoDescripcion2 As String, CategoriaCuenta As String) As String
        Dim CtaReturn As String = Nothing
        Try

            ' Starts from the same candidate as AltaCuenta_Automatica. If both are called for one
            ' document under the same mayor account, HelperDataTable is what pushes the second key
            ' past the first.
            Dim CveCtaNueva As String = CveCtaMayorInfo.CveCtaContable + Num_Doc


            'Aqui hay un ciclo para validar los que la nueva cuenta no exista en el catalogo...
            '---------------------------------------------------------------------------------------
            If HelperDataTable Is Nothing Then Throw New Exception("No ha sido posible validar la cuenta asignada.")

            Dim flagEncontrado As Boolean = True
            Do While flagEncontrado

                If HelperDataTable.Select(String.Format("CveCtaContable = '{0}'", CveCtaNueva)).Length <> 0 Then
                    CveCtaNueva = CveCtaNueva + 1
                Else
                    flagEncontrado = False
                End If

            Loop

            Dim CuentaInfo As New CLS_CuentaContableInfo()
            CuentaInfo.CveCtaContable = CveCtaNueva
            CuentaInfo.TipoCuenta = Mid(CveCtaNueva, 1, 1)
            CuentaInfo.NivelSum = 8
            CuentaInfo.Descripcion = ""
            CuentaInfo.CveCtaEquivalencia = ""
            CuentaInfo.CategoriaCuenta = CategoriaCuenta ' cuentas de CXC

            'Valido si en el Book que checo si hay cta, no haya una cuenta asignada
            'es decir que si aparece en el book la cuenta en null que me entre y le asigne una nueva ... 
            If BookDataSet IsNot Nothing Then
                If BookDataSet.HeaderTable.Rows.Count > 0 Then
                    Dim NumClienteDetRows() As DataRow = BookDataSet.HeaderTable.Select(String.Format("NUM_DOC = {0}", Num_Doc))
                    If NumClienteDetRows IsNot Nothing AndAlso NumClienteDetRows.Length > 0 Then
                        CuentaInfo.Descripcion = NumClienteDetRows(0).Item(campoDescripcion1).ToString().Trim()
                        If String.IsNullOrEmpty(CuentaInfo.Descripcion.ToString().Trim()) Then
                            CuentaInfo.Descripcion = NumClienteDetRows(0).Item(campoDescripcion2).ToString().Trim()
                        End If
                        ' This variant tests CtaMonedaExtran only, so a document that already has
                        ' a CveCtaContable can still get a dollar account.
                        If String.IsNullOrEmpty(NumClienteDetRows(0).Item("CtaMonedaExtran").ToString().Trim()) Then
                            NumClienteDetRows(0).Item("CtaMonedaExtran") = CuentaInfo.CveCtaContable
                        Else
                            Return "-1" ' ya existe
                        End If
                    End If
                End If
            End If

            ' The suffix is added after the document lookup, so DEMO becomes DEMO (DLLS). It is
            ' also added when no document matched.
            CuentaInfo.Descripcion = CuentaInfo.Descripcion & " (DLLS)"

            'Inserto la Cuenta Nueva....
            '------------------------------------------------------------------------------
            Save(CuentaInfo, CveCtaMayorInfo)


            Dim newRowCuentas As DataRow = HelperDataTable.NewRow()
            newRowCuentas.Item("CveCtaContable") = CuentaInfo.CveCtaContable.ToString().Trim()
            HelperDataTable.Rows.Add(newRowCuentas)


            'Refreso mi Dataset con base en lo que cambié...
            '------------------------------------------------------------------------------

            If BookDataSet IsNot Nothing Then BookDataSet.Update()


            CtaReturn = CuentaInfo.CveCtaContable

        Catch ex As Exception
            Dim Mensaje As String = String.Format("Cuenta.AltaAutomatica: {0}", ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try

        Return CtaReturn
    End Function

    ''' <summary>
    ''' Same flow again, for a complementary account. The document column checked and filled is
    ''' CtaComplementar, and " (Comp.M.EXT)" is appended to the description. Returns "-1" when the
    ''' document already has one.
    ''' </summary>
    Public Function GSM_AltaCuenta_Automatica_CtaComplementaria(ByRef BookDataSet As CLS_BookDataset, CveCtaMayorInfo As CLS_CuentaContableInfo, Num_Doc As Integer, campoDescripcion1 As String, campoDescripcion2 As String, CategoriaCuenta As String) As String
        Dim CtaReturn As String = Nothing
        Try

            ' Same starting candidate as the other AltaCuenta methods. HelperDataTable moves it
            ' past keys that those calls already took in this batch.
            Dim CveCtaNueva As String = CveCtaMayorInfo.CveCtaContable + Num_Doc


            'Aqui hay un ciclo para validar los que la nueva cuenta no exista en el catalogo...
            '---------------------------------------------------------------------------------------
            If HelperDataTable Is Nothing Then Throw New Exception("No ha sido posible validar la cuenta asignada.")

            Dim flagEncontrado As Boolean = True
            Do While flagEncontrado

                If HelperDataTable.Select(String.Format("CveCtaContable = '{0}'", CveCtaNueva)).Length <> 0 Then
                    CveCtaNueva = CveCtaNueva + 1
                Else
                    flagEncontrado = False
                End If

            Loop

            Dim CuentaInfo As New CLS_CuentaContableInfo()
            CuentaInfo.CveCtaContable = CveCtaNueva
            CuentaInfo.TipoCuenta = Mid(CveCtaNueva, 1, 1)
            CuentaInfo.NivelSum = 8
            CuentaInfo.Descripcion = ""
            CuentaInfo.CveCtaEquivalencia = ""
            CuentaInfo.CategoriaCuenta = CategoriaCuenta ' cuentas de CXC

            'Valido si en el Book que checo si hay cta, no haya una cuenta asignada
            'es decir que si aparece en el book la cuenta en null que me entre y le asigne una nueva ... 
            If BookDataSet IsNot Nothing Then
                If BookDataSet.HeaderTable.Rows.Count > 0 Then
                    Dim NumClienteDetRows() As DataRow = BookDataSet.HeaderTable.Select(String.Format("NUM_DOC = {0}", Num_Doc))
                    If NumClienteDetRows IsNot Nothing AndAlso NumClienteDetRows.Length > 0 Then
                        CuentaInfo.Descripcion = NumClienteDetRows(0).Item(campoDescripcion1).ToString().Trim()
                        If String.IsNullOrEmpty(CuentaInfo.Descripcion.ToString().Trim()) Then
                            CuentaInfo.Descripcion = NumClienteDetRows(0).Item(campoDescripcion2).ToString().Trim()
                        End If
                        ' CtaComplementar is checked separately from the CveCtaContable and
                        ' CtaMonedaExtran columns used by the sibling methods.
                        If String.IsNullOrEmpty(NumClienteDetRows(0).Item("CtaComplementar").ToString().Trim()) Then
                            NumClienteDetRows(0).Item("CtaComplementar") = CuentaInfo.CveCtaContable
                        Else
                            Return "-1" ' ya existe
                        End If
                    End If
                End If
            End If


            ' Appended after the lookup, so DEMO becomes DEMO (Comp.M.EXT).
            CuentaInfo.Descripcion = CuentaInfo.Descripcion & " (Comp.M.EXT)"

            'Inserto la Cuenta Nueva....
            '------------------------------------------------------------------------------
            Save(CuentaInfo, CveCtaMayorInfo)


            Dim newRowCuentas As DataRow = HelperDataTable.NewRow()
            newRowCuentas.Item("CveCtaContable") = CuentaInfo.CveCtaContable.ToString().Trim()
            HelperDataTable.Rows.Add(newRowCuentas)

            'Refreso mi Dataset con base en lo que cambié...
            '------------------------------------------------------------------------------

            If BookDataSet IsNot Nothing Then BookDataSet.Update()


            CtaReturn = CuentaInfo.CveCtaContable

        Catch ex As Exception
            Dim Mensaje As String = String.Format("Cuenta.AltaAutomatica: {0}", ex.Message)
            Console.WriteLine(Mensaje)
            Throw New Exception(Mensaje)
        End Try

        Return CtaReturn
    End Function

    ''' <summary>
    ''' Hands creation of accounts for the given folios under CuentaMayor to the DAL. Any error is
    ''' written to the console and rethrown as a new exception carrying only the message.
    ''' </summary>
    Public Function AltaCuentaBySCR(FoliosClientes As String, CuentaMayor As String) As Boolean
        Try
            Return m_CuentaContableDAL.AltaCuentaBySCR(FoliosClientes, CuentaMayor)
        Catch ex As Exception
            Dim mensaje As String = String.Format("Cuenta.obtieneSiguienteCtaDeMayor: {0}", ex.Message)
            Console.WriteLine(mensaje)
            Throw New Exception(mensaje)
        End Try
    End Function

    ''' <summary>
    ''' Returns the requested Fields of accounts matching Filters, which defaults to an empty
    ''' string. DAL errors come back prefixed GetFieldsFromCuentasContables.
    ''' </summary>
    Public Function GetCuentasContablesExt(ByVal Fields As String, Optional ByVal Filters As String = "") As Data.DataTable
        Try
            Return m_CuentaContableDAL.GetCuentasContablesExt(Fields, Filters)
        Catch ex As Exception
            Throw New Exception(String.Format("GetFieldsFromCuentasContables: {0}", ex.Message))
        End Try

    End Function


    ''' <summary>
    ''' Find-or-create for the supplier-account help on the eCuentaContable table. An existing help
    ''' with this Description returns its Id. Otherwise columns are set to key, description, type
    ''' and level, the supplier filter is attached, and the saved Id is returned. When the book is
    ''' missing, the If is skipped and the function returns 0, the default of its Integer result.
    ''' </summary>
    Public Shared Function GetHelp_Proveedores() As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)


            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-eCuentasContablesProveedores(Nivel8)"
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                ' At the lookup the object carries only Description. The remaining fields are set
                ' afterwards, and only on the insert path.
                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    ' Code is AF4- plus the book id, e.g. AF4-12 for book 12. Each help in this
                    ' class built on the same book gets that same code.
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo
                    ' The filter is found or created before the help is saved, so the new help
                    ' record points at an existing filter id.
                    tabEstudBAL.FilterId = GetFilter_CuentaContablesProveedores()

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Shared Function GetFilter_CuentaContablesProveedores() As Integer
        Try

            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)
            Dim TemplateId As Integer = CuentaContableBookInfo.TemplateId

            Dim TemplateFiltersBAL As New InternalBooks.CLS_TemplateFilters()
            TemplateFiltersBAL.FilterDescription = "Solo Cuentas Proveedores"
            Dim listaFilter = InternalBooks.CLS_TemplateFilters.FindBy(TemplateFiltersBAL)

            If listaFilter IsNot Nothing AndAlso listaFilter.Count > 0 Then
                Return listaFilter.Item(0).FilterId
            Else
                TemplateFiltersBAL.FilterDescription = "Solo Cuentas Proveedores"
                TemplateFiltersBAL.TemplateId = TemplateId

                ' When changing the condition, keep FilterSelection and the detail DefValues in
                ' step, because both carry the same three values.
                TemplateFiltersBAL.FilterSelection = "[NivelSum] = 8 AND [CategoriaCuenta] = 'C' AND [TipoCuenta] = 2"

                'Agrego el Detalle del Filtro
                Dim TemplateFieldDetailADD As CLS_TemplateFilters_Detail
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro1"
                    .Concatena = "Y"
                    .FieldName = "NivelSum"
                    .FieldDescription = "Nivel de Sumarización"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "8"
                End With
                TemplateFiltersBAL.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)

                'CATEGORIA
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro2"
                    .Concatena = "Y"
                    .FieldName = "CategoriaCuenta"
                    .FieldDescription = "Categoria de la Cuenta"
                    .FieldBookType = "TEXTO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "C"
                End With

                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)

                'TIPO DE CUENTA
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro3"
                    .Concatena = "Y"
                    .FieldName = "TipoCuenta"
                    .FieldDescription = "Tipo de Cuenta"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "2"
                End With

                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)
                Return TemplateFiltersBAL.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Same find-or-create flow as GetHelp_Proveedores, with its own Description and the client
    ''' filter.
    ''' </summary>
    Public Shared Function GetHelp_Clientes() As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)

            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-eCuentasContablesClientes(Nivel8)"
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo
                    tabEstudBAL.FilterId = GetFilter_CuentaContablesClientes()

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Client counterpart of GetFilter_CuentaContablesProveedores. The condition differs only in
    ''' TipoCuenta 1 instead of 2.
    ''' </summary>
    Public Shared Function GetFilter_CuentaContablesClientes() As Integer
        Try

            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)
            Dim TemplateId As Integer = CuentaContableBookInfo.TemplateId

            Dim TemplateFiltersBAL As New InternalBooks.CLS_TemplateFilters()
            TemplateFiltersBAL.FilterDescription = "Solo Cuentas CLientes"
            Dim listaFilter = InternalBooks.CLS_TemplateFilters.FindBy(TemplateFiltersBAL)

            If listaFilter IsNot Nothing AndAlso listaFilter.Count > 0 Then
                Return listaFilter.Item(0).FilterId
            Else
                TemplateFiltersBAL.FilterDescription = "Solo Cuentas Clientes"
                TemplateFiltersBAL.TemplateId = TemplateId

                TemplateFiltersBAL.FilterSelection = "[NivelSum] = 8 AND [CategoriaCuenta] = 'C' AND [TipoCuenta] = 1"

                'Agrego el Detalle del Filtro
                Dim TemplateFieldDetailADD As CLS_TemplateFilters_Detail
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro1"
                    .Concatena = "Y"
                    .FieldName = "NivelSum"
                    .FieldDescription = "Nivel de Sumarización"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "8"
                End With
                TemplateFiltersBAL.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)

                'CATEGORIA
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro2"
                    .Concatena = "Y"
                    .FieldName = "CategoriaCuenta"
                    .FieldDescription = "Categoria de la Cuenta"
                    .FieldBookType = "TEXTO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "C"
                End With

                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)

                'TIPO DE CUENTA
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro3"
                    .Concatena = "Y"
                    .FieldName = "TipoCuenta"
                    .FieldDescription = "Tipo de Cuenta"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "1"
                End With

                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)
                Return TemplateFiltersBAL.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Help over all level-8 accounts of eCuentaContable, using the single-condition filter from
    ''' GetFilter_CuentaNivel8.
    ''' </summary>
    Public Shared Function GetHelp_CuentaNivel8() As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)


            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-eCuentas(Nivel8)"
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo
                    tabEstudBAL.FilterId = GetFilter_CuentaNivel8()

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Filter with the single condition NivelSum = 8, found or created under the description Solo
    ''' Cuentas Nivel8 on the eCuentaContable template.
    ''' </summary>
    Public Shared Function GetFilter_CuentaNivel8() As Integer
        Try

            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)
            Dim TemplateId As Integer = CuentaContableBookInfo.TemplateId

            Dim TemplateFiltersBAL As New InternalBooks.CLS_TemplateFilters()
            TemplateFiltersBAL.FilterDescription = "Solo Cuentas Nivel8"
            Dim listaFilter = InternalBooks.CLS_TemplateFilters.FindBy(TemplateFiltersBAL)

            If listaFilter IsNot Nothing AndAlso listaFilter.Count > 0 Then
                Return listaFilter.Item(0).FilterId
            Else
                TemplateFiltersBAL.FilterDescription = "Solo Cuentas Nivel8"
                TemplateFiltersBAL.TemplateId = TemplateId

                TemplateFiltersBAL.FilterSelection = "[NivelSum] = 8"

                'Agrego el Detalle del Filtro
                Dim TemplateFieldDetailADD As CLS_TemplateFilters_Detail
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro1"
                    .Concatena = "Y"
                    .FieldName = "NivelSum"
                    .FieldDescription = "Nivel de Sumarización"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "8"
                End With

                TemplateFiltersBAL.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)


                Return TemplateFiltersBAL.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Instance overload for another catalog book named BookNames. The help description becomes
    ''' AYUDA-&lt;BookNames&gt;(Nivel8), so each book gets a distinct description. The filter keeps
    ''' the shared description Solo Cuentas Nivel8.
    ''' </summary>
    Public Function GetHelp_CuentaNivel8(BookNames As String) As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookNames)


            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = String.Format("AYUDA-{0}(Nivel8)", BookNames)
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo
                    ' Calls the instance GetFilter_CuentaNivel8 overload with BookNames, so a
                    ' newly created filter uses that book's template.
                    tabEstudBAL.FilterId = GetFilter_CuentaNivel8(BookNames)

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' The parameter BookName shadows the class constant here, so TemplateId comes from the named
    ''' book. The search by description matches the Shared overload.
    ''' </summary>
    Public Function GetFilter_CuentaNivel8(BookName As String) As Integer
        Try

            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)
            Dim TemplateId As Integer = CuentaContableBookInfo.TemplateId

            Dim TemplateFiltersBAL As New InternalBooks.CLS_TemplateFilters()
            TemplateFiltersBAL.FilterDescription = "Solo Cuentas Nivel8"
            Dim listaFilter = InternalBooks.CLS_TemplateFilters.FindBy(TemplateFiltersBAL)

            If listaFilter IsNot Nothing AndAlso listaFilter.Count > 0 Then
                Return listaFilter.Item(0).FilterId
            Else
                TemplateFiltersBAL.FilterDescription = "Solo Cuentas Nivel8"
                TemplateFiltersBAL.TemplateId = TemplateId

                TemplateFiltersBAL.FilterSelection = "[NivelSum] = 8"

                'Agrego el Detalle del Filtro
                Dim TemplateFieldDetailADD As CLS_TemplateFilters_Detail
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro1"
                    .Concatena = "Y"
                    .FieldName = "NivelSum"
                    .FieldDescription = "Nivel de Sumarización"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "8"
                End With

                TemplateFiltersBAL.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)


                Return TemplateFiltersBAL.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Help over level-8 capital accounts, with the filter from GetFilter_CuentasCapitalNivel8.
    ''' </summary>
    Public Shared Function GetHelp_CuentasCapitalNivel8() As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)


            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-eCuentas(CapitalNivel8)"
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo
                    tabEstudBAL.FilterId = GetFilter_CuentasCapitalNivel8()

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Filter Capital Cuentas Nivel8: NivelSum 8 and TipoCuenta 3, with two detail rows matching
    ''' the FilterSelection string.
    ''' </summary>
    Public Shared Function GetFilter_CuentasCapitalNivel8() As Integer
        Try

            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)
            Dim TemplateId As Integer = CuentaContableBookInfo.TemplateId

            Dim TemplateFiltersBAL As New InternalBooks.CLS_TemplateFilters()
            TemplateFiltersBAL.FilterDescription = "Capital Cuentas Nivel8"
            Dim listaFilter = InternalBooks.CLS_TemplateFilters.FindBy(TemplateFiltersBAL)

            If listaFilter IsNot Nothing AndAlso listaFilter.Count > 0 Then
                Return listaFilter.Item(0).FilterId
            Else
                TemplateFiltersBAL.FilterDescription = "Capital Cuentas Nivel8"
                TemplateFiltersBAL.TemplateId = TemplateId

                TemplateFiltersBAL.FilterSelection = "[NivelSum] = 8 AND [TipoCuenta] = 3"

                'Agrego el Detalle del Filtro
                Dim TemplateFieldDetailADD As CLS_TemplateFilters_Detail
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro1"
                    .Concatena = "Y"
                    .FieldName = "NivelSum"
                    .FieldDescription = "Nivel de Sumarización"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "8"
                End With

                TemplateFiltersBAL.FilterCollection = New List(Of CLS_TemplateFilters_Detail)
                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)

                'TIPO DE CUENTA
                TemplateFieldDetailADD = New CLS_TemplateFilters_Detail
                With TemplateFieldDetailADD
                    .VariableName = "@ftro2"
                    .Concatena = "Y"
                    .FieldName = "TipoCuenta"
                    .FieldDescription = "Tipo De Cuenta"
                    .FieldBookType = "NUMERO"
                    .SectionType = "E"
                    .Operator = "="
                    .DefValue = "3"
                End With

                TemplateFiltersBAL.FilterCollection.Add(TemplateFieldDetailADD)

                Return TemplateFiltersBAL.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Shared Function GetHelp_Cuenta() As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)


            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-eCuentas"
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Overload for a book given by name. The id is resolved first and the book is then loaded by
    ''' id. The help is described AYUDA-&lt;BookNames&gt; and carries no filter.
    ''' </summary>
    Public Shared Function GetHelp_Cuenta(BookNames As String) As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim bookId As Integer = CuentaContableBookBAL.GetBookId(BookNames)
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(bookId)

            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-" & BookNames & ""
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Passes the eCuentaContable book info to the overload below, which takes its filter from that
    ''' book's template.
    ''' </summary>
    Public Function GetHelp_CuentaFlujoNivel8() As Integer
        Dim CuentaContableBookBAL As New CLS_Book()
        Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookName)
        Return GetHelp_CuentaFlujoNivel8(CuentaContableBookInfo)
    End Function

    ''' <summary>
    ''' Builds the help on the eCuentaFlujo table, while the level-8 filter comes from
    ''' GetFilter_CuentaNivel8 for CuentaBookInfo.Name. The help's table and its filter's template
    ''' can therefore belong to different books. CuentaBookInfo must not be Nothing when a new help
    ''' has to be created.
    ''' </summary>
    Public Function GetHelp_CuentaFlujoNivel8(CuentaBookInfo As CLS_BookInfo) As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookNameCuentaFlujo)


            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-eCuentasFlujo(Nivel8)"
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo
                    tabEstudBAL.FilterId = GetFilter_CuentaNivel8(CuentaBookInfo.Name)

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Unfiltered help over the eCuentaFlujo table, found or created under the description
    ''' AYUDA-eCuentasFlujo.
    ''' </summary>
    Public Shared Function GetHelp_CuentaFlujo() As Integer
        Try
            Dim CuentaContableBookBAL As New CLS_Book()
            Dim CuentaContableBookInfo As CLS_BookInfo = CuentaContableBookBAL.GetBook(BookNameCuentaFlujo)


            If CuentaContableBookInfo IsNot Nothing AndAlso CuentaContableBookInfo.Id > 0 Then
                'Creo la define de la ayuda
                Dim CuentaHelpBAL As New CLS_HELP()

                'Creo la ayuda
                Dim tabEstudBAL As New CLS_TabEstInfo()

                tabEstudBAL.Description = "AYUDA-eCuentasFlujo"
                Dim tabEstudList As List(Of CLS_TabEstInfo) = CuentaHelpBAL.FindBy(tabEstudBAL)

                If tabEstudList IsNot Nothing AndAlso tabEstudList.Count > 0 Then
                    Return tabEstudList(0).Id
                Else
                    'Inserto la ayuda
                    tabEstudBAL.Field1 = "CveCtaContable"
                    tabEstudBAL.Field2 = "Descripcion"
                    tabEstudBAL.Field3 = "TipoCuenta"
                    tabEstudBAL.Field4 = "NivelSum"

                    tabEstudBAL.Header1 = "CveCtaContable"
                    tabEstudBAL.Header2 = "Descripcion"
                    tabEstudBAL.Header3 = "TipoCuenta"
                    tabEstudBAL.Header4 = "NivelSum"

                    tabEstudBAL.TableName = CuentaContableBookInfo.HeaderTableName
                    tabEstudBAL.Code = "AF4-" & CuentaContableBookInfo.Id.ToString()

                    tabEstudBAL.Status = CLS_TabEstInfo.eStatus.Activo

                    Return CuentaHelpBAL.Save(tabEstudBAL)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Appends a new account row to the dataset held in the private field, creating that dataset on
    ''' the first call, and returns the row. The incoming dr is not read; it is replaced by the new
    ''' row. This method does not call Update, so nothing reaches the database here.
    ''' </summary>
    Public Function CreateCtaContable(dr As DataRow, CveCtaContable As String, Descripcion As String, TipoCuenta As Integer, NivelSum As Integer) As DataRow

        Try
            If eCuentaContable_Dataset Is Nothing Then eCuentaContable_Dataset = New CLS_BookDataset(BookName, "num_doc > 0")
            dr = eCuentaContable_Dataset.HeaderTable.NewRow
            dr("CveCtaContable") = CveCtaContable
            dr("Descripcion") = Descripcion
            dr("TipoCuenta") = TipoCuenta
            dr("NivelSum") = NivelSum
            eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)
        Catch ex As Exception
            Throw ex
        End Try

        Return dr
    End Function

    ''' <summary>
    ''' Packs the five named parameters of SP_CXC_CreateCuentaContable: parent description and
    ''' level, new description and level, and account type.
    ''' </summary>
    Private Function ParametrosHash(ByVal nomctapadre As String, ByVal nivelctapadre As Integer, ByVal nomctanueva As String, nivelctanueva As Integer, tipocta As Integer) As Hashtable
        Dim hashParams As New Hashtable
        hashParams.Add("@nomctapadre", nomctapadre)
        hashParams.Add("@nivelctapadre", nivelctapadre)
        hashParams.Add("@nomctanueva", nomctanueva)
        hashParams.Add("@nivelctanueva", nivelctanueva)
        hashParams.Add("@tipocta", tipocta)

        Return hashParams
    End Function

    ''' <summary>
    ''' Creates standard accounts through SP_CXC_CreateCuentaContable and stores the keys of five of
    ''' them in the first eConfigGral row. Each call names the parent by description and level, so
    ''' parents must exist before their children. The level-2 GASTOS accounts come first and their
    ''' level-8 children follow. A wait form is shown for the duration and closed in Finally.
    ''' </summary>
    Public Sub VerifyCuentasContables()
        ' Loaded before the Try, so a failure here propagates before the wait form is shown.
        Dim GeneralTableDataset As New CLS_BookDataset("eConfigGral", "num_doc > 0")

        Try

            SplashScreenManager.ShowForm(New System.Windows.Forms.Form(), GetType(DevExpress.XtraWaitForm.WaitForm), True, True, False)
            ' The description is set only when SplashScreenManager.Default exists; without one,
            ' the text update is skipped.
            If SplashScreenManager.Default IsNot Nothing Then SplashScreenManager.Default.SetWaitFormDescription("Creando Books CFDI Versión 3.3")
            '================================================
            'eConfigGral
            '================================================
            'Creo cuentas contables para las de perdidas y utilidades
            '----------------------------------------------------------------------------------------------------
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("GASTOS", 1, "GASTOS OPERATIVOS", 2, 6), ConnectionString)
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("GASTOS", 1, "GASTOS NO OPERATIVOS", 2, 6), ConnectionString)
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("GASTOS", 1, "OTROS GASTOS NO DEDUCIBLES", 2, 6), ConnectionString)
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("GASTOS", 1, "GASTOS FINANCIEROS", 2, 6), ConnectionString)
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("GASTOS", 1, "PRODUCTOS FINANCIEROS", 2, 6), ConnectionString)
            ' OTROS GASTOS NO DEDUCIBLES is created at level 2 three calls earlier, so this
            ' level-8 child can find its parent.
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("OTROS GASTOS NO DEDUCIBLES", 2, "OTROS GASTOS E INGRESOS NO DEDUCIBLES", 8, 6), ConnectionString)
            ' ACTIVO CIRCULANTE at level 2 is not created here. It is expected to exist already,
            ' as InsertaRegistrosDefault seeds it.
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("ACTIVO CIRCULANTE", 2, "BANCOS M.N.", 3, 1), ConnectionString)
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("BANCOS M.N.", 3, "BANCO 01", 8, 1), ConnectionString)
            '--Cuentas COMPLEMENTARIAS de los Bancos.
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("BANCOS M.N.", 3, "COMPLEMENTARIA BANCO MONEDA EXTRANJERA 01", 8, 1), ConnectionString)
            '-- Cuenta Bancos Moneda Extranjera
            SqlHelper.ExecuteStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("BANCOS M.N.", 3, "BANCO MONEDA EXTRANJERA 01", 8, 1), ConnectionString)

            ' Runs after both bank accounts under BANCOS M.N. exist, with the complementary one
            ' created first. AjustaCtasBancoComplementaria links the foreign-currency account only
            ' if it reads the complementary one first.
            AjustaCtasBancoComplementaria()
            'Inserto la cuenta Padre de Ajuste en la Configuracion General
            '----------------------------------------------------------------------------------------------------
            Dim dt As DataTable = SqlHelper.GetTableFromStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("OTROS GASTOS NO DEDUCIBLES", 2, "AJUSTE POR REDONDEO", 8, 6), ConnectionString)
            ' The procedure is read as a table so the new account's key can be captured. The
            ' column check skips the assignment when no CveCtaContable column comes back.
            If dt.Columns.Contains("CveCtaContable") Then
                ' eConfigGral must already have at least one row, because the key goes into
                ' Rows(0).
                GeneralTableDataset.HeaderTable.Rows(0).Item("CveCtaAjuste") = dt.Rows(0).Item("CveCtaContable")
            End If


            'Parametrización Hacienda Federal ISR
            '-------------------------------------------------------------------------------
            dt = SqlHelper.GetTableFromStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("IMPUESTOS POR PAGAR", 4, "ISR", 8, 2), ConnectionString)
            ' ISR and IVA RETENIDO are created under IMPUESTOS POR PAGAR at level 4, which
            ' InsertaRegistrosDefault seeds as 2140000000.
            If dt.Columns.Contains("CveCtaContable") Then
                GeneralTableDataset.HeaderTable.Rows(0).Item("CveCtaISR") = dt.Rows(0).Item("CveCtaContable")
            End If

            'Parametrización Hacienda Federal IVA RETENIDO
            '-------------------------------------------------------------------------------
            dt = SqlHelper.GetTableFromStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("IMPUESTOS POR PAGAR", 4, "IVA RETENIDO", 8, 2), ConnectionString)
            If dt.Columns.Contains("CveCtaContable") Then
                GeneralTableDataset.HeaderTable.Rows(0).Item("CveCtaIvaRetenido") = dt.Rows(0).Item("CveCtaContable")
            End If

            'Parametrización Cuentas de Utilidad y Perdida GSM
            '-------------------------------------------------------------------------------
            dt = SqlHelper.GetTableFromStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("PRODUCTOS FINANCIEROS", 2, "UTILIDAD CAMBIARIA", 8, 6), ConnectionString)
            ' UTILIDAD CAMBIARIA and PERDIDA CAMBIARIA go under PRODUCTOS FINANCIEROS and GASTOS
            ' FINANCIEROS, which are created at level 2 at the start of this method.
            If dt.Columns.Contains("CveCtaContable") Then
                GeneralTableDataset.HeaderTable.Rows(0).Item("CveCtaUtilidadUSD") = dt.Rows(0).Item("CveCtaContable")
            End If
            dt = SqlHelper.GetTableFromStoredProcedure("SP_CXC_CreateCuentaContable", ParametrosHash("GASTOS FINANCIEROS", 2, "PERDIDA CAMBIARIA", 8, 6), ConnectionString)
            If dt.Columns.Contains("CveCtaContable") Then
                GeneralTableDataset.HeaderTable.Rows(0).Item("CveCtaPerdidaUSD") = dt.Rows(0).Item("CveCtaContable")
            End If
            ' One Update writes all captured keys. An exception before this point leaves
            ' eConfigGral unchanged, while accounts already created by the procedures remain.
            GeneralTableDataset.Update()


        Catch ex As Exception
            Throw (ex)
        Finally
            ' Closing is guarded by both Default and IsSplashFormVisible, so a failure before the
            ' form appeared does not trigger a close call.
            If SplashScreenManager.Default IsNot Nothing AndAlso SplashScreenManager.Default.IsSplashFormVisible Then SplashScreenManager.CloseForm()
        End Try
    End Sub

    ''' <summary>
    ''' Links the foreign-currency bank account to its complementary account among the children of
    ''' BANCOS M.N. The complementary account is saved with category B and EsDolares False. The
    ''' account described BANCO MONEDA EXTRANJERA 01 is saved with EsDolares True, category B and
    ''' CveCtaComplementaria set, but only when the complementary key was seen earlier in the loop.
    ''' Description matches ignore case.
    ''' </summary>
    Public Sub AjustaCtasBancoComplementaria()
        Try
            Dim CuentaMonedaExtrangeraDT As DataTable

            Dim CuentaComplementariaInfo As CLS_CuentaContableInfo

            Dim CuentaMayorDT As DataTable

            Dim CveCuentaComplementaria As String = ""
            ' A separate DAL instance, not m_CuentaContableDAL. Values assigned through this
            ' object's BookId and ConnectionString are not passed to it here.
            Dim dbCon As New CLS_CuentaContableDAL
            Dim CuentaMayorInfo As New CLS_CuentaContableInfo


            CuentaMayorDT = dbCon.GetCuentaByDescripcion("BANCOS M.N.")
            If CuentaMayorDT IsNot Nothing AndAlso CuentaMayorDT.Rows.Count > 0 Then
                ' The row's key is used to load the full account object, which later serves as
                ' parent in Save.
                CuentaMayorInfo = GetCuentaInfo(CuentaMayorDT.Rows(0).Item("CveCtaContable"))
            End If


            ' CuentaMayorInfo starts as an empty object, so a missing BANCOS M.N. leaves its key
            ' empty and the method ends without changes.
            If CuentaMayorInfo IsNot Nothing AndAlso Not String.IsNullOrEmpty(CuentaMayorInfo.CveCtaContable) Then
                CuentaMonedaExtrangeraDT = dbCon.GetCuentasByCtaPadre(CuentaMayorInfo.CveCtaContable)


                ' Busco cuentas de Banco de Moneda Extranjera y sus complementarias..
                If CuentaMonedaExtrangeraDT IsNot Nothing AndAlso CuentaMonedaExtrangeraDT.Rows.Count > 0 Then
                    For Each dr_CtaMX As DataRow In CuentaMonedaExtrangeraDT.Rows
                        CuentaComplementariaInfo = New CLS_CuentaContableInfo
                        CuentaComplementariaInfo = GetCuentaInfo(dr_CtaMX.Item("CveCtaContable"))

                        'BUSCO LA CUENTA COMPLEMENTARIA
                        '================================================
                        If String.Compare(CuentaComplementariaInfo.Descripcion, "COMPLEMENTARIA BANCO MONEDA EXTRANJERA 01", True) = 0 Then
                            CveCuentaComplementaria = CuentaComplementariaInfo.CveCtaContable

                            'Le Actualizo su Categoria
                            '-------------------------------------------------
                            CuentaComplementariaInfo.CategoriaCuenta = "B"
                            CuentaComplementariaInfo.EsDolares = False
                            ' Saving with BANCOS M.N. as parent also reruns FillNivelesCuenta,
                            ' refreshing the account's level columns from that parent.
                            Save(CuentaComplementariaInfo, CuentaMayorInfo)


                        ElseIf String.Compare(CuentaComplementariaInfo.Descripcion, "BANCO MONEDA EXTRANJERA 01", True) = 0 Then
                            'SI CHECO que encontrè su cta complementaria...
                            '-----------------------------------------------------------------------------
                            If Not String.IsNullOrEmpty(CveCuentaComplementaria) Then
                                ' Linking needs CveCuentaComplementaria from an earlier pass of
                                ' the loop. When the foreign-currency row comes first, it is left
                                ' unlinked.
                                CuentaComplementariaInfo.EsDolares = True
                                CuentaComplementariaInfo.CveCtaComplementaria = CveCuentaComplementaria
                                CuentaComplementariaInfo.CategoriaCuenta = "B"
                                Save(CuentaComplementariaInfo, CuentaMayorInfo)
                            End If

                        End If
                    Next
                End If
            End If

        Catch ex As Exception

            Throw (ex)

        End Try
    End Sub

    ''' <summary>
    ''' Seeds the default chart of accounts when eCuentaContable has no active rows, then rebuilds
    ''' the hierarchy columns with EstructuraCatalago and SaveCatalogo. A non-empty catalog is left
    ''' untouched. Each seeded key's first digit equals its TipoCuenta. Levels run through 1, 2, 3
    ''' or 4, with 8 for the lowest accounts.
    ''' </summary>
    Public Sub InsertaRegistrosDefault()
        Try
            Dim eCuentaContable_Dataset As New CLS_BookDataset(BookName, "num_doc > 0")

            If eCuentaContable_Dataset.HeaderTable IsNot Nothing Then
                'Categorias existentes
                '------------------------------------------
                'A : Activo
                'C : Cuentas por Cobrar
                'B : Banco 
                'L : Lista de precios
                'M : Lista de precios IMPRESORAS
                'O : Otros ingresos 
                'N : NO SE USA
                'P : Cuentas por Pagar

                If eCuentaContable_Dataset.HeaderTable.Rows.Count = 0 Then
                    Dim dr As DataRow
                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    ' Rows are added with parents before children. EstructuraCatalago later
                    ' derives parents from key order, level and type, so a new seeded row needs a
                    ' key above its parent's and below the next account of equal or lower level of
                    ' that type.
                    dr.Item("CveCtaContable") = "1000000000"
                    dr.Item("Descripcion") = "ACTIVO"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1100000000"
                    dr.Item("Descripcion") = "ACTIVO CIRCULANTE"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 2
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = CtaMayorBancos
                    dr.Item("Descripcion") = "BANCOS M.N."
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 3
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1120000001"
                    dr.Item("Descripcion") = "BANCO 01"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    ' BANCO 01 is the only row in this list that sets CategoriaCuenta.
                    dr.Item("CategoriaCuenta") = "B"
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = CtaMayorClientes
                    dr.Item("Descripcion") = "CLIENTES"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 3
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1141000000"
                    dr.Item("Descripcion") = "CLIENTES [SECCION 1]"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1142000000"
                    dr.Item("Descripcion") = "CLIENTES [SECCION 2]"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1142000001"
                    dr.Item("Descripcion") = "Cliente <ejemplo>"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1150000000"
                    dr.Item("Descripcion") = "PÓLIZA DE APERTURA"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 3
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = Cta_PagoPolizaApertura
                    dr.Item("Descripcion") = "PAGO PÓLIZA DE APERTURA"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "2000000000"
                    dr.Item("Descripcion") = "PASIVO"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "2100000000"
                    dr.Item("Descripcion") = "PASIVO CIRCULANTE"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 2
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "2130000000"
                    dr.Item("Descripcion") = "PROPINAS POR PAGAR"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = CtaPropina
                    dr.Item("Descripcion") = "PROPINAS"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 8
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "2140000000"
                    dr.Item("Descripcion") = "IMPUESTOS POR PAGAR"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = CtaIva16
                    dr.Item("Descripcion") = "IVA 16%"
                    dr.Item("TipoCuenta") = 2
                    dr.Item("NivelSum") = 8
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "3000000000"
                    dr.Item("Descripcion") = "CAPITAL"
                    dr.Item("TipoCuenta") = 3
                    dr.Item("NivelSum") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "4000000000"
                    dr.Item("Descripcion") = "INGRESOS"
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = CtaMayorProducts
                    dr.Item("Descripcion") = "INGRESOS [SECCION PRODUCTOS]"
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "4240000000"
                    dr.Item("Descripcion") = "INGRESOS [DESCUENTOS]"
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = CtaDescuentos
                    dr.Item("Descripcion") = "DESCUENTOS"
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 8
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "4340000000"
                    dr.Item("Descripcion") = "INGRESOS [PÓLIZA DE APERTURA]"
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = Cta_IngresoPolizaApertura
                    dr.Item("Descripcion") = "INGRESO PÓLIZA DE APERTURA"
                    dr.Item("TipoCuenta") = 4
                    dr.Item("NivelSum") = 8
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "5000000000"
                    dr.Item("Descripcion") = "COSTOS"
                    dr.Item("TipoCuenta") = 5
                    dr.Item("NivelSum") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)


                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "6000000000"
                    dr.Item("Descripcion") = "GASTOS"
                    dr.Item("TipoCuenta") = 6
                    dr.Item("NivelSum") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    ' Update must run before EstructuraCatalago, which reloads the catalog and
                    ' stores parent NUM_DOC values that exist only once the rows are saved.
                    eCuentaContable_Dataset.Update()

                    'Lleno los sub niveles de la Cuenta ...
                    Dim CtaCont As New CLS_CuentaContableBAL()
                    ' A second instance does the rebuild. It loads its own dataset, so the rows
                    ' just saved are read back from the database.
                    Dim newEsquemaCatalogoDataSet As CLS_BookDataset = CtaCont.EstructuraCatalago()
                    CtaCont.SaveCatalogo(newEsquemaCatalogoDataSet)
                Else

                End If
            End If

        Catch ex As Exception

            Throw (ex)

        End Try
    End Sub

    ''' <summary>
    ''' Attaches the account-type help from CLS_TiposDeCuentaBAL to the TipoCuenta field of the
    ''' eCuentaContable template. The book must exist. When the field is not found, nothing is
    ''' saved.
    ''' </summary>
    Public Sub AyudaCampo_TipoDeCuenta()
        Dim TipoDeCuentaBook As New CLS_TiposDeCuentaBAL()
        Dim TipoDeCuentaHelpId As Integer = TipoDeCuentaBook.GetHelp_TipoDeCuenta()

        Dim cuentaBAL As New CLS_Book()
        Dim cuentaBookInfo As CLS_BookInfo = cuentaBAL.GetBook(BookName)

        Dim templateField As New CLS_Template_Fields()
        Try
            templateField.FieldName = "TipoCuenta"
            templateField.SectionType = "E"
            templateField.TemplateId = cuentaBookInfo.TemplateId
            Dim fieldCollection As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(templateField)
            If fieldCollection IsNot Nothing AndAlso fieldCollection.Count > 0 Then
                templateField = fieldCollection(0)
                templateField.HelpId = TipoDeCuentaHelpId
                templateField.Save()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Seeds the flow-account book with five rows when it has no active rows. Parents are set
    ''' directly through IdCuentaPadre: 1 is the first row added, 2 the second and 4 the fourth.
    ''' This holds only if the rows receive NUM_DOC 1 to 5 in this order. Level columns are not
    ''' filled here.
    ''' </summary>
    Public Sub InsertaRegistrosDefaultFlujo()
        Try
            Dim eCuentaContable_Dataset As New CLS_BookDataset(BookNameCuentaFlujo, "num_doc > 0")

            If eCuentaContable_Dataset.HeaderTable IsNot Nothing Then
                If eCuentaContable_Dataset.HeaderTable.Rows.Count = 0 Then
                    Dim dr As DataRow

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "00000"
                    dr.Item("Descripcion") = "FLUJO DE EFECTIVO"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1000"
                    dr.Item("Descripcion") = "INGRESOS"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 2
                    dr.Item("IdCuentaPadre") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "1001"
                    dr.Item("Descripcion") = "INGRESOS#1"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    dr.Item("IdCuentaPadre") = 2
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "2000"
                    dr.Item("Descripcion") = "GASTOS"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 2
                    dr.Item("IdCuentaPadre") = 1
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    dr = eCuentaContable_Dataset.HeaderTable.NewRow
                    dr.Item("CveCtaContable") = "2001"
                    dr.Item("Descripcion") = "GASTOS#1"
                    dr.Item("TipoCuenta") = 1
                    dr.Item("NivelSum") = 8
                    dr.Item("IdCuentaPadre") = 4
                    eCuentaContable_Dataset.HeaderTable.Rows.Add(dr)

                    eCuentaContable_Dataset.Update()
                Else

                End If
            End If

        Catch ex As Exception

            Throw (ex)

        End Try
    End Sub

    ''' <summary>
    ''' Loads the monthly account ledger script and replaces its placeholders with real table names.
    ''' The replacements run in sequence, so a table name containing a later placeholder would
    ''' itself be rewritten.
    ''' </summary>
    Public Function GetAuxiliarDecuentasMensualScript(CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As String
        Dim Script As String = My.Resources.Script_Sinf_AuxiliarDeCuentasMensual
        Script = Script.Replace("XECUENTACONTABLE", CuentasTableName)
        Script = Script.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)
        Script = Script.Replace("XESALDO", SaldosTableName)
        Script = Script.Replace("XEPOLIZA", PolizasTableName)

        Return Script
    End Function

    Public Function GetOrCreateAuxiliarMensualReport(ReportName As String, CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As CLS_ReportInfo
        Dim Script As String = GetAuxiliarDecuentasMensualScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        Dim reportInfo As CLS_ReportInfo

        Dim ReportBAL As New CLS_ReportBAL()

        reportInfo = ReportBAL.GetReport(ReportName)
        ' A missing report, or one with Id ≤ 0, is replaced by a new object, which gets its Id
        ' from Save below.
        If reportInfo Is Nothing OrElse reportInfo.Id <= 0 Then reportInfo = New CLS_ReportInfo()

        With reportInfo
            .Name = ReportName
            .Description = "Reporte Auxiliar de Cuentas."
            .ReportType = CLS_ReportInfo.eReportType.CRYSTAL
            .SQLStatement = Script
        End With

        'Cargo las preguntas del Reporte...
        '-------------------------------------------------------------------
        Dim ReportQuestionList As New List(Of CLS_ReportQuestionInfo)

        Dim reportQuestion As CLS_ReportQuestionInfo

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@MES"
            .FilterPrompt = "Mes"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_MesesBAL.GetHelp_Meses()
            .Obligatorio = True
            .EnvironmentVariable = CLS_ReportQuestionInfo.eEnviromentVariable.Mes
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@ANIO"
            .FilterPrompt = "Anio"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_AniosBAL.GetHelp_Anios()
            .Obligatorio = True
            .EnvironmentVariable = CLS_ReportQuestionInfo.eEnviromentVariable.Anio
        End With
        ReportQuestionList.Add(reportQuestion)


        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@CUENTA"
            .FilterPrompt = "Cuenta"
            .FieldType = "TEXTO"
            .CompareOperator = "="
            ' GetHelp_Cuenta may create the help record as a side effect, even when
            ' ActualizarPorChk later turns out False.
            .HelpId = GetHelp_Cuenta()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@NIVEL"
            .FilterPrompt = "NivelDeSumarización"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .DefaultValue = 8
        End With
        ReportQuestionList.Add(reportQuestion)


        ' Save returns the report Id, which the attachment below uses as IdSec. The attachment
        ' must come after Save so that a new report already has an Id.
        If reportInfo.ActualizarPorChk Then reportInfo.Id = ReportBAL.Save(reportInfo, ReportQuestionList)

        'Inserto el Reporte en el subprograma
        '------------------------------------------------------------------------------
        If reportInfo.ActualizarPorChk Then

            Dim fileBytes As Byte() = My.Resources.RPT_Sinf_AuxiliarDeCuentasMes07
            Dim fileAttachBAL As New CLS_FileAttach()
            ' The attachment is looked up by program dbCONF_REPORTES and report Id. An existing
            ' one is overwritten with the embedded file bytes and a new timestamp.
            Dim fileAttachInfoObject = fileAttachBAL.GetFileAttach("dbCONF_REPORTES", reportInfo.Id, False)

            If fileAttachInfoObject Is Nothing OrElse fileAttachInfoObject.Id <= 0 Then
                fileAttachInfoObject = New CLS_FileAttachInfo()
                fileAttachInfoObject.ProgramSec = "dbCONF_REPORTES"
                fileAttachInfoObject.IdSec = reportInfo.Id
            End If

            fileAttachInfoObject.AttachDate = Now
            fileAttachInfoObject.FileName = "RPT_Sinf_AuxiliarDeCuentasMes07.rpt"
            fileAttachInfoObject.FileData = fileBytes

            fileAttachBAL.Save(fileAttachInfoObject)
        End If

        Return reportInfo

    End Function

    Public Function GetOrCreateAuxiliarMensualDeptoReport(ReportName As String, CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As CLS_ReportInfo
        Dim Script As String = GetAuxiliarMensualDeptoScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        Dim reportInfo As CLS_ReportInfo

        Dim ReportBAL As New CLS_ReportBAL()

        reportInfo = ReportBAL.GetReport(ReportName)
        If reportInfo Is Nothing OrElse reportInfo.Id <= 0 Then reportInfo = New CLS_ReportInfo()

        With reportInfo
            .Name = ReportName
            .Description = "Reporte Auxiliar Mensual Departamento."
            .ReportType = CLS_ReportInfo.eReportType.CRYSTAL
            .SQLStatement = Script
        End With

        'Cargo las preguntas del Reporte...
        '-------------------------------------------------------------------
        Dim ReportQuestionList As New List(Of CLS_ReportQuestionInfo)

        Dim reportQuestion As CLS_ReportQuestionInfo

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@MES"
            .FilterPrompt = "Mes"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_MesesBAL.GetHelp_Meses()
            .Obligatorio = True
            ' The defaults are taken when the report definition is built, so they hold the month
            ' and year at setup time, not when the report runs.
            .DefaultValue = Now.Month
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@ANIO"
            .FilterPrompt = "Anio"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_AniosBAL.GetHelp_Anios()
            .Obligatorio = True
            .DefaultValue = Now.Year
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@CUENTA"
            .FilterPrompt = "Cuenta"
            .FieldType = "TEXTO"
            .CompareOperator = "="
            .HelpId = GetHelp_Cuenta()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)

        Dim deptoBAL As New CLS_DepartamentoBAL()

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@DEPTO"
            .FilterPrompt = "Departamento"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = deptoBAL.GetHelp_DepartamentoNivel8()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)

        If reportInfo.ActualizarPorChk Then reportInfo.Id = ReportBAL.Save(reportInfo, ReportQuestionList)

        'Inserto el Reporte en el subprograma
        '------------------------------------------------------------------------------
        If reportInfo.ActualizarPorChk Then

            Dim fileBytes As Byte() = My.Resources.RPT_Sinf_AuxiliarDeCuentasMesDepto06_75
            Dim fileAttachBAL As New CLS_FileAttach()
            Dim fileAttachInfoObject = fileAttachBAL.GetFileAttach("dbCONF_REPORTES", reportInfo.Id, False)

            If fileAttachInfoObject Is Nothing OrElse fileAttachInfoObject.Id <= 0 Then
                fileAttachInfoObject = New CLS_FileAttachInfo()
                fileAttachInfoObject.ProgramSec = "dbCONF_REPORTES"
                fileAttachInfoObject.IdSec = reportInfo.Id
            End If

            fileAttachInfoObject.AttachDate = Now
            fileAttachInfoObject.FileName = "RPT_Sinf_AuxiliarMensualDepto6_75.rpt"
            fileAttachInfoObject.FileData = fileBytes

            fileAttachBAL.Save(fileAttachInfoObject)
        End If

        Return reportInfo

    End Function

    ''' <summary>
    ''' Same placeholder replacement as GetAuxiliarDecuentasMensualScript, applied to the department
    ''' script.
    ''' </summary>
    Public Function GetAuxiliarMensualDeptoScript(CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As String
        Dim Script As String = My.Resources.Script_Sinf_AuxiliarDeCuentasDepto
        Script = Script.Replace("XECUENTACONTABLE", CuentasTableName)
        Script = Script.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)
        Script = Script.Replace("XESALDO", SaldosTableName)
        Script = Script.Replace("XEPOLIZA", PolizasTableName)

        Return Script
    End Function

    Public Function GetOrCreateAuxiliarMensualDeptoNivelReport(ReportName As String, CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As CLS_ReportInfo
        Dim Script As String = GetAuxiliarMensualDeptoNivelScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        Dim reportInfo As CLS_ReportInfo

        Dim ReportBAL As New CLS_ReportBAL()

        reportInfo = ReportBAL.GetReport(ReportName)
        If reportInfo Is Nothing OrElse reportInfo.Id <= 0 Then reportInfo = New CLS_ReportInfo()

        With reportInfo
            .Name = ReportName
            .Description = "Reporte Auxiliar Mensual Departamento Nivel."
            .ReportType = CLS_ReportInfo.eReportType.CRYSTAL
            .SQLStatement = Script
        End With

        'Cargo las preguntas del Reporte...
        '-------------------------------------------------------------------
        Dim ReportQuestionList As New List(Of CLS_ReportQuestionInfo)

        Dim reportQuestion As CLS_ReportQuestionInfo

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@MES"
            .FilterPrompt = "Mes"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_MesesBAL.GetHelp_Meses()
            .Obligatorio = True
            .DefaultValue = Now.Month
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@ANIO"
            .FilterPrompt = "Anio"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_AniosBAL.GetHelp_Anios()
            .Obligatorio = True
            .DefaultValue = Now.Year
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@CUENTA"
            .FilterPrompt = "Cuenta"
            .FieldType = "TEXTO"
            .CompareOperator = "="
            .HelpId = GetHelp_Cuenta()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)

        Dim deptoBAL As New CLS_DepartamentoBAL()

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@DEPTO"
            .FilterPrompt = "Departamento"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = deptoBAL.GetHelp_DepartamentoNivel8()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@NIVEL"
            .FilterPrompt = "NivelDeSumarización"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .DefaultValue = 8
        End With
        ReportQuestionList.Add(reportQuestion)

        If reportInfo.ActualizarPorChk Then reportInfo.Id = ReportBAL.Save(reportInfo, ReportQuestionList)

        'Inserto el Reporte en el subprograma
        '------------------------------------------------------------------------------
        If reportInfo.ActualizarPorChk Then

            Dim fileBytes As Byte() = My.Resources.RPT_Sinf_AuxiliarDeCuentasMesDeptoNiv06_75
            Dim fileAttachBAL As New CLS_FileAttach()
            Dim fileAttachInfoObject = fileAttachBAL.GetFileAttach("dbCONF_REPORTES", reportInfo.Id, False)

            If fileAttachInfoObject Is Nothing OrElse fileAttachInfoObject.Id <= 0 Then
                fileAttachInfoObject = New CLS_FileAttachInfo()
                fileAttachInfoObject.ProgramSec = "dbCONF_REPORTES"
                fileAttachInfoObject.IdSec = reportInfo.Id
            End If

            fileAttachInfoObject.AttachDate = Now
            fileAttachInfoObject.FileName = "RPT_Sinf_AuxiliarDeCuentasMesDeptoNivel6_75.rpt"
            fileAttachInfoObject.FileData = fileBytes

            fileAttachBAL.Save(fileAttachInfoObject)
        End If

        Return reportInfo

    End Function

    Public Function GetAuxiliarMensualDeptoNivelScript(CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As String
        Dim Script As String = My.Resources.Script_Sinf_AuxiliarDeCuentasDeptoNivel
        Script = Script.Replace("XECUENTACONTABLE", CuentasTableName)
        Script = Script.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)
        Script = Script.Replace("XESALDO", SaldosTableName)
        Script = Script.Replace("XEPOLIZA", PolizasTableName)

        Return Script
    End Function

    Public Function GetOrCreateAuxiliarAnualDeptoReport(ReportName As String, CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As CLS_ReportInfo
        Dim Script As String = GetAuxiliarAnualDeptoScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        Dim reportInfo As CLS_ReportInfo

        Dim ReportBAL As New CLS_ReportBAL()

        reportInfo = ReportBAL.GetReport(ReportName)
        If reportInfo Is Nothing OrElse reportInfo.Id <= 0 Then reportInfo = New CLS_ReportInfo()

        With reportInfo
            .Name = ReportName
            .Description = "Reporte Auxiliar Anual Departamento."
            .ReportType = CLS_ReportInfo.eReportType.CRYSTAL
            .SQLStatement = Script
        End With

        'Cargo las preguntas del Reporte...
        '-------------------------------------------------------------------
        Dim ReportQuestionList As New List(Of CLS_ReportQuestionInfo)

        Dim reportQuestion As CLS_ReportQuestionInfo

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@ANIO"
            .FilterPrompt = "Anio"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_AniosBAL.GetHelp_Anios()
            .Obligatorio = True
            .EnvironmentVariable = CLS_ReportQuestionInfo.eEnviromentVariable.Anio
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@CUENTA"
            .FilterPrompt = "Cuenta"
            .FieldType = "TEXTO"
            .CompareOperator = "="
            .HelpId = GetHelp_Cuenta()
            ' @CUENTA is required in the annual department reports but optional in the monthly
            ' ones.
            .Obligatorio = True
        End With
        ReportQuestionList.Add(reportQuestion)

        Dim deptoBAL As New CLS_DepartamentoBAL()

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@DEPTO"
            .FilterPrompt = "Departamento"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = deptoBAL.GetHelp_DepartamentoNivel8()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)

        If reportInfo.ActualizarPorChk Then reportInfo.Id = ReportBAL.Save(reportInfo, ReportQuestionList)

        'Inserto el Reporte en el subprograma
        '------------------------------------------------------------------------------
        If reportInfo.ActualizarPorChk Then

            Dim fileBytes As Byte() = My.Resources.RPT_Sinf_AuxiliarDeCuentasAnioDepto06_24
            Dim fileAttachBAL As New CLS_FileAttach()
            Dim fileAttachInfoObject = fileAttachBAL.GetFileAttach("dbCONF_REPORTES", reportInfo.Id, False)

            If fileAttachInfoObject Is Nothing OrElse fileAttachInfoObject.Id <= 0 Then
                fileAttachInfoObject = New CLS_FileAttachInfo()
                fileAttachInfoObject.ProgramSec = "dbCONF_REPORTES"
                fileAttachInfoObject.IdSec = reportInfo.Id
            End If

            fileAttachInfoObject.AttachDate = Now
            fileAttachInfoObject.FileName = "RPT_Sinf_AuxiliarDeCuentasAnioDepto06_24.rpt"
            fileAttachInfoObject.FileData = fileBytes

            fileAttachBAL.Save(fileAttachInfoObject)
        End If

        Return reportInfo

    End Function

    Public Function GetAuxiliarAnualDeptoScript(CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As String
        Dim Script As String = My.Resources.Script_Sinf_AuxiliarAnualDepto
        Script = Script.Replace("XECUENTACONTABLE", CuentasTableName)
        Script = Script.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)
        Script = Script.Replace("XESALDO", SaldosTableName)
        Script = Script.Replace("XEPOLIZA", PolizasTableName)

        Return Script
    End Function

    Public Function GetOrCreateAuxiliarAnualDeptoNivelReport(ReportName As String, CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As CLS_ReportInfo
        Dim Script As String = GetAuxiliarAnualDeptoNivelScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

        Dim reportInfo As CLS_ReportInfo

        Dim ReportBAL As New CLS_ReportBAL()

        reportInfo = ReportBAL.GetReport(ReportName)
        If reportInfo Is Nothing OrElse reportInfo.Id <= 0 Then reportInfo = New CLS_ReportInfo()

        With reportInfo
            .Name = ReportName
            .Description = "Reporte Auxiliar Anual Departamento Nivel."
            .ReportType = CLS_ReportInfo.eReportType.CRYSTAL
            .SQLStatement = Script
        End With

        'Cargo las preguntas del Reporte...
        '-------------------------------------------------------------------
        Dim ReportQuestionList As New List(Of CLS_ReportQuestionInfo)

        Dim reportQuestion As CLS_ReportQuestionInfo

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@ANIO"
            .FilterPrompt = "Anio"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_AniosBAL.GetHelp_Anios()
            .Obligatorio = True
            .DefaultValue = Now.Year
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@CUENTA"
            .FilterPrompt = "Cuenta"
            .FieldType = "TEXTO"
            .CompareOperator = "="
            .HelpId = GetHelp_Cuenta()
            .Obligatorio = True
        End With
        ReportQuestionList.Add(reportQuestion)

        Dim deptoBAL As New CLS_DepartamentoBAL()

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@DEPTO"
            .FilterPrompt = "Departamento"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = deptoBAL.GetHelp_DepartamentoNivel8()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@NIVEL"
            .FilterPrompt = "NivelDeSumarización"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .DefaultValue = 8
        End With
        ReportQuestionList.Add(reportQuestion)

        If reportInfo.ActualizarPorChk Then reportInfo.Id = ReportBAL.Save(reportInfo, ReportQuestionList)

        'Inserto el Reporte en el subprograma
        '------------------------------------------------------------------------------
        If reportInfo.ActualizarPorChk Then

            Dim fileBytes As Byte() = My.Resources.RPT_Sinf_AuxiliarDeCuentasAnioDeptoNivel6_24
            Dim fileAttachBAL As New CLS_FileAttach()
            Dim fileAttachInfoObject = fileAttachBAL.GetFileAttach("dbCONF_REPORTES", reportInfo.Id, False)

            If fileAttachInfoObject Is Nothing OrElse fileAttachInfoObject.Id <= 0 Then
                fileAttachInfoObject = New CLS_FileAttachInfo()
                fileAttachInfoObject.ProgramSec = "dbCONF_REPORTES"
                fileAttachInfoObject.IdSec = reportInfo.Id
            End If

            fileAttachInfoObject.AttachDate = Now
            fileAttachInfoObject.FileName = "RPT_Sinf_AuxiliarDeCuentasAnioDeptoNivel6_24.rpt"
            fileAttachInfoObject.FileData = fileBytes

            fileAttachBAL.Save(fileAttachInfoObject)
        End If

        Return reportInfo

    End Function

    Public Function GetAuxiliarAnualDeptoNivelScript(CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As String
        Dim Script As String = My.Resources.Script_Sinf_AuxiliarAnualDeptoNivel
        Script = Script.Replace("XECUENTACONTABLE", CuentasTableName)
        Script = Script.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)
        Script = Script.Replace("XESALDO", SaldosTableName)
        Script = Script.Replace("XEPOLIZA", PolizasTableName)

        Return Script
    End Function

    ''' <summary>
    ''' Placeholder replacement for the annual account script used by
    ''' GetOrCreateAuxiliarAnualReport.
    ''' </summary>
    Public Function GetAuxiliarDeCuentasAniosSccript(CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As String
        Dim Script As String = My.Resources.Script_Sinf_AuxiliarDeCuentasAnual
        Script = Script.Replace("XECUENTACONTABLE", CuentasTableName)
        Script = Script.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)
        Script = Script.Replace("XESALDO", SaldosTableName)
        Script = Script.Replace("XEPOLIZA", PolizasTableName)

        Return Script
    End Function

    Public Function GetOrCreateAuxiliarAnualReport(ReportName As String, CuentasTableName As String, DeptosTableName As String, SaldosTableName As String, PolizasTableName As String) As CLS_ReportInfo
        Dim Script As String = GetAuxiliarDeCuentasAniosSccript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)


        Dim reportInfo As CLS_ReportInfo
        Dim ReportBAL As New CLS_ReportBAL()

        reportInfo = ReportBAL.GetReport(ReportName)
        If reportInfo Is Nothing OrElse reportInfo.Id <= 0 Then reportInfo = New CLS_ReportInfo()

        With reportInfo
            .Name = ReportName
            .Description = "Reporte Auxiliar de Cuentas Anual."
            .ReportType = CLS_ReportInfo.eReportType.CRYSTAL
            .SQLStatement = Script
        End With

        'Cargo las preguntas del Reporte...
        '-------------------------------------------------------------------
        Dim ReportQuestionList As New List(Of CLS_ReportQuestionInfo)

        Dim reportQuestion As CLS_ReportQuestionInfo

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@ANIO"
            .FilterPrompt = "Anio"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .HelpId = CLS_AniosBAL.GetHelp_Anios()
            .Obligatorio = True
            .EnvironmentVariable = CLS_ReportQuestionInfo.eEnviromentVariable.Anio
        End With
        ReportQuestionList.Add(reportQuestion)

        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@CUENTA"
            .FilterPrompt = "Cuenta"
            .FieldType = "TEXTO"
            .CompareOperator = "="
            .HelpId = GetHelp_Cuenta()
            .Obligatorio = False
        End With
        ReportQuestionList.Add(reportQuestion)


        reportQuestion = New CLS_ReportQuestionInfo
        With reportQuestion
            .FilterName = "@NIVEL"
            .FilterPrompt = "NivelDeSumarización"
            .FieldType = "NUMERO"
            .CompareOperator = "="
            .DefaultValue = 8
        End With
        ReportQuestionList.Add(reportQuestion)


        If reportInfo.ActualizarPorChk Then reportInfo.Id = ReportBAL.Save(reportInfo, ReportQuestionList)

        'Inserto el Reporte en el subprograma
        '------------------------------------------------------------------------------
        If reportInfo.ActualizarPorChk Then

            Dim fileBytes As Byte() = My.Resources.RPT_Sinf_AuxiliarDeCuentasAnio07
            Dim fileAttachBAL As New CLS_FileAttach()
            Dim fileAttachInfoObject = fileAttachBAL.GetFileAttach("dbCONF_REPORTES", reportInfo.Id, False)

            If fileAttachInfoObject Is Nothing OrElse fileAttachInfoObject.Id <= 0 Then
                fileAttachInfoObject = New CLS_FileAttachInfo()
                fileAttachInfoObject.ProgramSec = "dbCONF_REPORTES"
                fileAttachInfoObject.IdSec = reportInfo.Id
            End If

            fileAttachInfoObject.AttachDate = Now
            fileAttachInfoObject.FileName = "RPT_Sinf_AuxiliarDeCuentasAnio07.rpt"
            fileAttachInfoObject.FileData = fileBytes

            fileAttachBAL.Save(fileAttachInfoObject)
        End If

        Return reportInfo

    End Function

    ''' <summary>
    ''' Resolves a table name through three lookups: catalog configuration by IdBook, then its tree
    ''' configuration IdTreeConfig, then that tree's book. Each step reads the previous result
    ''' without a null check, so every link must exist.
    ''' </summary>
    Private Function GetBookHeaderTableName(IdBook As Integer) As String
        Dim bookBal As New CLS_Book()
        Dim bookInfo As New CLS_BookInfo()

        Dim CatalogoConfigBAL As New CLS_CatalogoConfigBAL()
        Dim CatalogoConfigInfo As New CLS_CatalogoConfigInfo()

        Dim TreeBAL As New CLS_BookTreeStructCfg()
        Dim TreeInfo As New CLS_BookTreeStructCfgInfo()
        CatalogoConfigInfo = CatalogoConfigBAL.GetEntityObject(IdBook)
        TreeInfo = TreeBAL.GetEntityObject(CatalogoConfigInfo.IdTreeConfig)
        bookInfo = bookBal.GetBook(TreeInfo.BookId)

        Return bookInfo.HeaderTableName
    End Function


    ''' <summary>
    ''' Supplies eCuentaContable to the base class as this book's name.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name As String
        Get
            Return BookName
        End Get
    End Property

    Public Overrides Sub VerifyHelpinFields()
        Try

        Catch ex As Exception
            Dim message As String = $"CLS_ProductCBAL.VerifyHelpinFields: {ex.Message}"
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub
End Class
End Namespace
