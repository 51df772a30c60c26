' Keeps the account-balance book named by BookName: it lays out the capture template, describes
' the book to the framework, runs the monthly closing that copies trial-balance results into the
' book, reads stored rows back as entity objects and registers financial reports. The DAL object
' built in every constructor supplies trial-balance rows and stored saldo rows. Each closing
' method clones the filtered balance, loads the saldo book dataset, clears the target month's
' columns, writes one row per account and department, and persists everything with a single
' Update. The second closing overload loads the account catalogue into a field before
' GetTipoDeCuenta reads it, so that order must be kept. The report methods combine a resource SQL
' script, whose table-name placeholders are replaced, with prompt definitions and an attached
' report file.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks
Imports LORVAVEX.EVRERA.Data.GeneralTables
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DAExcel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer


Namespace eBook.BusinessLayer.DefaultBooks
''' <summary>
''' Business layer for the saldo book, derived from CLS_BaseDefaultBook. It overrides Book_Name and
''' VerifyHelpinFields from the base. All database work goes through m_SaldoDAL, CLS_BookDataset or
''' the report and attachment helpers it creates.
''' </summary>
Public Class CLS_SaldoBAL
    Inherits CLS_BaseDefaultBook

    ''' <summary>
    ''' Serves as the header table name in the single-argument GetBookStructure, as the dataset name
    ''' in the first closing overload, and as the value of Book_Name. Inside the String constructor
    ''' and GetSaldosInvert, a parameter of the same name hides this constant.
    ''' </summary>
    Public Const BookName As String = "eSaldo"

    ''' <summary>
    ''' Created by every constructor. ConnectionString and HeaderTableName read and write through
    ''' it, and the closing methods and GetSaldosInvert get their data from it.
    ''' </summary>
    Private m_SaldoDAL As CLS_SaldoDAL
    ''' <summary>
    ''' Stays Nothing until the five-argument closing overload fills it with the account catalogue.
    ''' GetTipoDeCuenta selects from it, so it can only be used after that load. The table stays
    ''' cached in the instance after the method returns.
    ''' </summary>
    Private dt_CatalogoCuentas As DataTable = Nothing

    ''' <summary>
    ''' Backing field for ProgressTable. No initializer, so it is Nothing until a constructor or a
    ''' caller assigns it.
    ''' </summary>
    Private m_ProgressTable As ProgressTableDataTable
    ''' <summary>
    ''' Gets or replaces the progress table. The class only creates an empty one and never adds rows
    ''' to it.
    ''' </summary>
    Public Property ProgressTable() As ProgressTableDataTable
        Get
            Return m_ProgressTable
        End Get
        Set(ByVal value As ProgressTableDataTable)
            m_ProgressTable = value
        End Set
    End Property

    ''' <summary>
    ''' Passes straight through to the DAL's connection string, so the setting affects every later
    ''' DAL call made by this instance.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_SaldoDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_SaldoDAL.ConnectionString = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps to the DAL's eSaldosHeaderTableName, which lets a caller point the DAL at a different
    ''' saldo header table.
    ''' </summary>
    Public Property HeaderTableName() As String
        Get
            Return m_SaldoDAL.eSaldosHeaderTableName
        End Get
        Set(ByVal Value As String)
            m_SaldoDAL.eSaldosHeaderTableName = Value
        End Set
    End Property

    ''' <summary>
    ''' The integer is handed unchanged to the DAL constructor. Like the other constructors, it then
    ''' makes sure a progress table exists.
    ''' </summary>
    Public Sub New(ByVal pIdBookPolizas As Integer)
        Me.m_SaldoDAL = New CLS_SaldoDAL(pIdBookPolizas)
        ' A new instance has no progress table yet, so an empty one is created. Callers can swap
        ' it later through the property.
        If ProgressTable Is Nothing Then
            ProgressTable = New ProgressTableDataTable()
        End If
    End Sub
    ''' <summary>
    ''' The parameter hides the class constant, so the DAL gets the caller's name, not the
    ''' constant's value.
    ''' </summary>
    Public Sub New(ByVal BookName As String)
        Me.m_SaldoDAL = New CLS_SaldoDAL(BookName)
        If ProgressTable Is Nothing Then
            ProgressTable = New ProgressTableDataTable()
        End If
    End Sub
    ''' <summary>
    ''' Uses the DAL's parameterless constructor and otherwise behaves like the overloads above.
    ''' </summary>
    Public Sub New()
        Me.m_SaldoDAL = New CLS_SaldoDAL()
        If ProgressTable Is Nothing Then
            ProgressTable = New ProgressTableDataTable()
        End If
    End Sub
    ''' <summary>
    ''' Builds the fixed list of 35 header-section fields in order: year, information type, then
    ''' account and department keys each followed by its read-only description. After those come
    ''' Saldo00 to Saldo12, thirteen hidden MovMes columns and three hidden prior-year balances.
    ''' Keys sit in one column at X 5, and each description shares its key's row at X 250. Y grows
    ''' by 20 per row. The field names must match the column names that the closing methods and
    ''' GetSaldosInvert index directly.
    ''' </summary>
    Public Shared Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
        Dim oCollection As New CLS_Template_Field_Collection()

        ' Exercise-year key. Both closing overloads compare CveAnioEjer with their Anio argument
        ' and write Anio or Anio + 1 into new rows, so the stored value must be numeric.
        Dim Field1 As New CLS_Template_Fields
        With Field1
            .Coord_X = 5
            .Coord_Y = 5
            .Description = "Año del Ejercicio"
            .FieldName = "CveAnioEjer"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 5
            .Width = 112
            .isMandatory = True
            .BaseField = 1
            .SpecialValidation = "SINF_Valida_PresupuestoCaptura"
        End With
        oCollection.Add(Field1)

        ' Information-type key. The closing methods load only rows with TipoInfo = 1 and write "1"
        ' into every row they create.
        Dim Field2 As New CLS_Template_Fields
        With Field2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Tipo de Información"
            .FieldName = "TipoInfo"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
            .Width = 112
            .isMandatory = True
        End With
        oCollection.Add(Field2)
        ' Account key, marked as a key field. Together with department and year, it forms the
        ' lookup the closing methods use to find an existing saldo row.
        Dim Field3 As New CLS_Template_Fields
        With Field3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Cuenta contable"
            .FieldName = "CveCtaContable"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15
            .Width = 112
            .isMandatory = True
            .BaseField = 2
            .SpecialValidation = "SINF_Valida_PresupuestoCaptura"
            .isKeyField = True
            ' GetBindingCuentas runs each time this collection is built, so each template request
            ' re-reads the lookup table. The account and department fields differ only in the
            ' table and column names passed.
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas("eCuentaContable", "CveCtaContable", "CveCtaContable")
            .BindingField = "CveCtaContable"
        End With
        oCollection.Add(Field3)
        ' Read-only description placed to the right of the account key on the same row (Y 45). It
        ' is filled from the Descripcion column of the same account lookup.
        Dim Field4 As New CLS_Template_Fields
        With Field4
            .Coord_X = 250
            .Coord_Y = 45
            .Description = "DescripCuenta"
            .FieldName = "DescripCuenta"
            .FieldType = "TEXTO"
            .Hide = False
            .Length = 100
            .Letter = ""
            .SectionType = "E"
            .TabIndex = 18
            .Width = 300
            .Read_Only = True
            .isMandatory = False
            .BaseField = 3
            .isKeyField = False
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas("eCuentaContable", "Descripcion", "Descripcion")
            .BindingField = "Descripcion"
        End With
        oCollection.Add(Field4)
        ' Department key, also marked as a key field. It is bound through the same lookup helper
        ' against the department table, with the column names given here.
        Dim Field5 As New CLS_Template_Fields
        With Field5
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Departamento"
            .FieldName = "CveDepartamento"
            .FieldType = "CLAVE"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 20
            .Width = 112
            .isMandatory = True
            .BaseField = 4
            .SpecialValidation = "SINF_Valida_PresupuestoCaptura"
            .isKeyField = True
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas("eDepartamentoContable", "CveCtaContable", "CveCtaContable")
            .BindingField = "CveCtaContable"
        End With
        oCollection.Add(Field5)
        ' Read-only department description, shown beside the department key at Y 65.
        Dim Field6 As New CLS_Template_Fields
        With Field6
            .Coord_X = 250
            .Coord_Y = 65
            .Description = "DescripDepto"
            .FieldName = "DescripDepto"
            .FieldType = "TEXTO"
            .Hide = False
            .Length = 100
            .Letter = ""
            .SectionType = "E"
            .TabIndex = 23
            .Width = 300
            .Read_Only = True
            .isMandatory = False
            .BaseField = 5
            .isKeyField = False
            .BindingTable = CLS_CuentaContableDAL.GetBindingCuentas("eDepartamentoContable", "Descripcion", "Descripcion")
            .BindingField = "Descripcion"
        End With
        oCollection.Add(Field6)

        ' Opening balance. It ends up read-only because the December closing of the previous year
        ' writes it, not the user. Later monthly fields start 20 units lower each and use TabIndex
        ' steps of 5.
        Dim FieldSaldo00 As New CLS_Template_Fields
        With FieldSaldo00
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Saldo Inicial"
            .FieldName = "Saldo00"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "A"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 30
            .Width = 112
            .Read_Only = True
        End With
        oCollection.Add(FieldSaldo00)
        ' Saldo01 to Saldo12 are editable. A closing for month M overwrites the two-digit SaldoMM
        ' column, for example month 4 writes Saldo04.
        Dim FieldSaldo01 As New CLS_Template_Fields
        With FieldSaldo01
            .Coord_X = 5
            .Coord_Y = 125
            .Description = "Saldo mes 1"
            .FieldName = "Saldo01"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "B"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 35
            .Width = 112
        End With
        oCollection.Add(FieldSaldo01)
        Dim FieldSaldo02 As New CLS_Template_Fields
        With FieldSaldo02
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "Saldo mes 2"
            .FieldName = "Saldo02"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "C"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 40
            .Width = 112
        End With
        oCollection.Add(FieldSaldo02)
        Dim FieldSaldo03 As New CLS_Template_Fields
        With FieldSaldo03
            .Coord_X = 5
            .Coord_Y = 165
            .Description = "Saldo mes 3"
            .FieldName = "Saldo03"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "D"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 45
            .Width = 112
        End With
        oCollection.Add(FieldSaldo03)

        Dim FieldSaldo04 As New CLS_Template_Fields
        With FieldSaldo04
            .Coord_X = 5
            .Coord_Y = 185
            .Description = "Saldo mes 4"
            .FieldName = "Saldo04"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "D"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 50
            .Width = 112
        End With
        oCollection.Add(FieldSaldo04)
        Dim FieldSaldo05 As New CLS_Template_Fields
        With FieldSaldo05
            .Coord_X = 5
            .Coord_Y = 205
            .Description = "Saldo mes 5"
            .FieldName = "Saldo05"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "E"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 55
            .Width = 112
        End With
        oCollection.Add(FieldSaldo05)
        Dim FieldSaldo06 As New CLS_Template_Fields
        With FieldSaldo06
            .Coord_X = 5
            .Coord_Y = 225
            .Description = "Saldo mes 6"
            .FieldName = "Saldo06"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "F"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 60
            .Width = 112
        End With
        oCollection.Add(FieldSaldo06)
        Dim FieldSaldo07 As New CLS_Template_Fields
        With FieldSaldo07
            .Coord_X = 5
            .Coord_Y = 245
            .Description = "Saldo mes 7"
            .FieldName = "Saldo07"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "G"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 65
            .Width = 112
        End With
        oCollection.Add(FieldSaldo07)
        Dim FieldSaldo08 As New CLS_Template_Fields
        With FieldSaldo08
            .Coord_X = 5
            .Coord_Y = 265
            .Description = "Saldo mes 8"
            .FieldName = "Saldo08"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "H"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 70
            .Width = 112
        End With
        oCollection.Add(FieldSaldo08)
        Dim FieldSaldo09 As New CLS_Template_Fields
        With FieldSaldo09
            .Coord_X = 5
            .Coord_Y = 285
            .Description = "Saldo mes 9"
            .FieldName = "Saldo09"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "I"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 75
            .Width = 112
        End With
        oCollection.Add(FieldSaldo09)
        Dim FieldSaldo10 As New CLS_Template_Fields
        With FieldSaldo10
            .Coord_X = 5
            .Coord_Y = 305
            .Description = "Saldo mes 10"
            .FieldName = "Saldo10"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "J"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 80
            .Width = 112
        End With
        oCollection.Add(FieldSaldo10)
        Dim FieldSaldo11 As New CLS_Template_Fields
        With FieldSaldo11
            .Coord_X = 5
            .Coord_Y = 325
            .Description = "Saldo mes 11"
            .FieldName = "Saldo11"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "K"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 85
            .Width = 112
        End With
        oCollection.Add(FieldSaldo11)
        Dim FieldSaldo12 As New CLS_Template_Fields
        With FieldSaldo12
            .Coord_X = 5
            .Coord_Y = 345
            .Description = "Saldo mes 12"
            .FieldName = "Saldo12"
            .FieldType = "NUMERO"
            .Hide = False
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldSaldo12)
        ' MovMes00 to MovMes12 are hidden. The five-argument closing fills MovMesMM with the net
        ' movement from calculaMovtosMesCierre, and the December closing also writes that movement
        ' into next year's MovMes00.
        Dim FieldMovMes00 As New CLS_Template_Fields
        With FieldMovMes00
            .Coord_X = 5
            .Coord_Y = 365
            .Description = "Movimientos Mes 00"
            .FieldName = "MovMes00"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes00)

        ' Hidden like the other movement fields, so they share TabIndex 90 and never appear in the
        ' tab order.
        Dim FieldMovMes01 As New CLS_Template_Fields
        With FieldMovMes01
            .Coord_X = 5
            .Coord_Y = 385
            .Description = "Movimientos Mes 01"
            .FieldName = "MovMes01"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes01)


        Dim FieldMovMes02 As New CLS_Template_Fields
        With FieldMovMes02
            .Coord_X = 5
            .Coord_Y = 405
            .Description = "Movimientos Mes 02"
            .FieldName = "MovMes02"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes02)


        Dim FieldMovMes03 As New CLS_Template_Fields
        With FieldMovMes03
            .Coord_X = 5
            .Coord_Y = 425
            .Description = "Movimientos Mes 03"
            .FieldName = "MovMes03"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes03)


        Dim FieldMovMes04 As New CLS_Template_Fields
        With FieldMovMes04
            .Coord_X = 5
            .Coord_Y = 445
            .Description = "Movimientos Mes 04"
            .FieldName = "MovMes04"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes04)


        Dim FieldMovMes05 As New CLS_Template_Fields
        With FieldMovMes05
            .Coord_X = 5
            .Coord_Y = 465
            .Description = "Movimientos Mes 05"
            .FieldName = "MovMes05"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes05)


        Dim FieldMovMes06 As New CLS_Template_Fields
        With FieldMovMes06
            .Coord_X = 5
            .Coord_Y = 485
            .Description = "Movimientos Mes 06"
            .FieldName = "MovMes06"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes06)


        Dim FieldMovMes07 As New CLS_Template_Fields
        With FieldMovMes07
            .Coord_X = 5
            .Coord_Y = 505
            .Description = "Movimientos Mes 07"
            .FieldName = "MovMes07"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes07)


        Dim FieldMovMes08 As New CLS_Template_Fields
        With FieldMovMes08
            .Coord_X = 5
            .Coord_Y = 525
            .Description = "Movimientos Mes 08"
            .FieldName = "MovMes08"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes08)


        Dim FieldMovMes09 As New CLS_Template_Fields
        With FieldMovMes09
            .Coord_X = 5
            .Coord_Y = 545
            .Description = "Movimientos Mes 09"
            .FieldName = "MovMes09"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes09)


        Dim FieldMovMes10 As New CLS_Template_Fields
        With FieldMovMes10
            .Coord_X = 5
            .Coord_Y = 565
            .Description = "Movimientos Mes 10"
            .FieldName = "MovMes10"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes10)


        Dim FieldMovMes11 As New CLS_Template_Fields
        With FieldMovMes11
            .Coord_X = 5
            .Coord_Y = 585
            .Description = "Movimientos Mes 11"
            .FieldName = "MovMes11"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes11)


        Dim FieldMovMes12 As New CLS_Template_Fields
        With FieldMovMes12
            .Coord_X = 5
            .Coord_Y = 605
            .Description = "Movimientos Mes 12"
            .FieldName = "MovMes12"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldMovMes12)

        ' Hidden carry-over. The December closing copies the closing year's Saldo10 into this
        ' column of next year's row.
        Dim FieldSaldoOCTAnt As New CLS_Template_Fields
        With FieldSaldoOCTAnt
            .Coord_X = 5
            .Coord_Y = 625
            .Description = "Saldo OCTUBRE Ant"
            .FieldName = "SaldoOCTAnt"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldSaldoOCTAnt)

        ' Hidden carry-over that receives the closing year's Saldo11 during the December closing.
        Dim FieldSaldoNOVAnt As New CLS_Template_Fields
        With FieldSaldoNOVAnt
            .Coord_X = 5
            .Coord_Y = 645
            .Description = "Saldo NOVIEMBRE Ant"
            .FieldName = "SaldoNOVAnt"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldSaldoNOVAnt)

        ' Hidden carry-over that receives the December SaldoFinal, the same value written to
        ' Saldo12 of the closing year.
        Dim FieldSaldoDICAnt As New CLS_Template_Fields
        With FieldSaldoDICAnt
            .Coord_X = 5
            .Coord_Y = 665
            .Description = "Saldo DICIEMBRE Ant"
            .FieldName = "SaldoDICAnt"
            .FieldType = "NUMERO"
            .Hide = True
            .Length = 50
            .Letter = "L"
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 90
            .Width = 112
        End With
        oCollection.Add(FieldSaldoDICAnt)

        Return oCollection
    End Function

    ''' <summary>
    ''' Wraps the constant name, a fixed description and the field template into a CLS_BookStructure
    ''' for the given assembly. Any failure is rethrown with a "GetBookStructure:" prefix and the
    ''' original as inner exception, so Nothing is only returned if the constructor itself returns
    ''' nothing.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Dim oBookStructure As CLS_BookStructure = Nothing

        Try
            Dim oBookInfo As New CLS_BookInfo()
            With oBookInfo
                .Description = "Saldos"
                ' Only this overload sets HeaderTableName, so the book's header table is named
                ' exactly like the book.
                .HeaderTableName = BookName
                .Name = BookName
            End With

            Dim oTemplate As New CLS_Template()
            With oTemplate
                .Description = BookName
                .Fields = GetTemplateFieldCollection()
            End With

            ' The third argument is a fixed long description text, the same as in the two-argument
            ' overload.
            oBookStructure = New CLS_BookStructure(AssemblyName, oBookInfo, "Book para la captura de los saldos de las cuentas contables.", oTemplate)

        Catch ex As Exception
            Dim Msg As String
            Msg = String.Format("GetBookStructure: {0}", ex.Message)
            Throw New Exception(Msg, ex)
        End Try

        Return oBookStructure
    End Function

    ''' <summary>
    ''' Variant for a named instance of the book. Name and template description become
    ''' "&lt;constant&gt;-&lt;BookNames&gt;", for example "eSaldo-Norte" for BookNames "Norte".
    ''' HeaderTableName is left unset here, unlike the single-argument overload.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String, ByVal BookNames As String) As CLS_BookStructure
        Dim oBookStructure As CLS_BookStructure = Nothing

        Try
            Dim oBookInfo As New CLS_BookInfo()
            With oBookInfo
                .Description = "Saldos"
                .Name = String.Format("{0}-{1}", BookName, BookNames)
            End With

            Dim oTemplate As New CLS_Template()
            With oTemplate
                .Description = String.Format("{0}-{1}", BookName, BookNames)
                .Fields = GetTemplateFieldCollection()
            End With

            oBookStructure = New CLS_BookStructure(AssemblyName, oBookInfo, "Book para la captura de los saldos de las cuentas contables.", oTemplate)

        Catch ex As Exception
            Dim Msg As String
            Msg = String.Format("GetBookStructure: {0}", ex.Message)
            Throw New Exception(Msg, ex)
        End Try

        Return oBookStructure
    End Function

    ''' <summary>
    ''' Month-end closing that writes each account and department's trial-balance SaldoFinal into
    ''' the month column of the saldo book. In December it also seeds next year's Saldo00.
    ''' Sp_BalanzaComprobacion goes to the DAL as the stored procedure to use. The method returns
    ''' True after Update succeeds, and any failure is rethrown with the method name prefixed and
    ''' the original as inner exception.
    ''' </summary>
    Public Function CierreMensualSaldosIniciales(ByVal Mes As Integer, ByVal Anio As Integer, Optional ByVal Sp_BalanzaComprobacion As String = "") As Boolean
        Dim DtBalanza As DataTable
        Dim DvBalanza As DataTable
        Dim DsSaldos As CLS_BookDataset
        Dim ColumnaVer As String, MesCierre As String
        Try
            ' The DAL runs the trial balance for the month and year. The returned table must
            ' contain the columns read below: Cuenta, CveDeptoMaestro, SaldoInicial, Cargos,
            ' Abonos and SaldoFinal.
            DtBalanza = m_SaldoDAL.BalanzaDeComprobacion(Mes, Anio, Sp_BalanzaComprobacion)
            ' Clone copies only the schema. ImportRow then adds the selected rows, so DvBalanza
            ' ends up holding just the accounts with a nonzero amount.
            DvBalanza = DtBalanza.Clone
            ' A row is kept when any of the four amounts is nonzero. An account with all four at
            ' zero gets no row and no update, but the reset loop below still clears its month
            ' value.
            Dim drows As DataRow() = DtBalanza.Select("SaldoInicial <> 0 or Cargos <> 0 or Abonos <> 0 or SaldoFinal <> 0")

            ' DataTable.Select returns an empty array rather than Nothing when nothing matches.
            ' The count test covers that, and an empty result leaves DvBalanza with no rows.
            If Not drows Is Nothing AndAlso drows.Count > 0 Then
                For Each row As DataRow In drows
                    DvBalanza.ImportRow(row)
                Next
            End If


            ' Loads the saldo book's saved rows of information type 1, across all years. That is
            ' why the reset loop below checks the year itself.
            DsSaldos = New CLS_BookDataset(BookName, "TipoInfo = 1 AND num_Doc > 0")
            ' Pads the month to two digits so it matches the column names: Mes 3 gives "03" and
            ' "Saldo03", Mes 11 stays "11". A month outside 1 to 12 yields a name such as
            ' "Saldo13", which is not a column, so the indexer throws and the method fails.
            If Len(Mes.ToString.Trim) = 1 Then
                MesCierre = "0" + Mes.ToString.Trim
            Else
                MesCierre = Mes.ToString.Trim
            End If
            ColumnaVer = "Saldo" + MesCierre
            ' Clears the closing month for every row of the year first, so an account missing from
            ' the filtered balance ends the closing with 0 rather than an old value. Rows of other
            ' years are left untouched.
            For Each dw As DataRow In DsSaldos.HeaderTable.Rows
                If dw("CveAnioEjer") = Anio Then
                    dw(ColumnaVer) = 0
                End If
            Next

            ' One pass per balance row with activity. Account and department are trimmed so they
            ' match the stored keys in the filter below.
            For Each dtRow As DataRow In DvBalanza.Rows
                Dim CuentaContable As String = dtRow("Cuenta").ToString.Trim
                Dim Departamento As String = dtRow("CveDeptoMaestro").ToString.Trim
                ' A null SaldoFinal counts as 0. IIf evaluates both branches, which is harmless
                ' here because both are plain reads.
                Dim Saldo As Double = IIf(IsDBNull(dtRow("SaldoFinal")), 0, dtRow("SaldoFinal"))
                ' Finds the saldo row by account, department and year. If duplicates exist, only
                ' the first returned row is updated.
                Dim DRowSaldos() As DataRow = DsSaldos.HeaderTable.Select("CveCtaContable='" & CuentaContable & "' AND CveDepartamento='" & Departamento & "' AND CveAnioEjer=" & Anio)
                If Not DRowSaldos Is Nothing AndAlso DRowSaldos.Count > 0 Then
                    'si existe un saldo para la Cuenta y Depto, se actualiza el saldo para el mes de Cierre
                    DRowSaldos(0).Item(ColumnaVer) = Saldo
                Else
                    'si no existe un saldo para la Cuenta y Depto, se agrega un renglon para el ejercicio correspondiente
                    Dim drRow As DataRow
                    ' The new row gets only the keys, TipoInfo and the month column. Every other
                    ' column keeps its table default until the user or a later closing fills it.
                    drRow = DsSaldos.HeaderTable.NewRow
                    drRow("CveAnioEjer") = Anio
                    drRow("CveCtaContable") = CuentaContable
                    drRow("CveDepartamento") = Departamento
                    drRow("TipoInfo") = "1"
                    drRow(ColumnaVer) = Saldo
                    DsSaldos.HeaderTable.Rows.Add(drRow)
                End If
                ' In December the year's closing balance becomes the next year's opening balance.
                ' For example, account 1101, department 10, SaldoFinal 500 with Anio N writes
                ' Saldo12 = 500 in year N and Saldo00 = 500 in year N + 1, creating that row if
                ' needed.
                If Mes = 12 Then
                    Dim DRowSaldosEjNuevo() As DataRow = DsSaldos.HeaderTable.Select("CveCtaContable='" & CuentaContable & "' AND CveDepartamento='" & Departamento & "' AND CveAnioEjer=" & Anio + 1)
                    If Not DRowSaldosEjNuevo Is Nothing AndAlso DRowSaldosEjNuevo.Count > 0 Then
                        DRowSaldosEjNuevo(0).Item("Saldo00") = Saldo
                    Else
                        Dim drRow As DataRow
                        drRow = DsSaldos.HeaderTable.NewRow
                        drRow("CveAnioEjer") = Anio + 1
                        drRow("CveCtaContable") = CuentaContable
                        drRow("CveDepartamento") = Departamento
                        drRow("TipoInfo") = "1"
                        drRow("Saldo00") = Saldo
                        DsSaldos.HeaderTable.Rows.Add(drRow)
                    End If
                End If
            Next

            ' Up to this point every change lives only in the in-memory rows. This single Update
            ' sends the resets, edits and new rows together, so an exception earlier in the method
            ' leaves the stored book as it was.
            DsSaldos.Update()

            Return True
        Catch ex As Exception
            Dim Msg As String
            Msg = String.Format("SaldoBAL_CierreMensualSaldosIniciales: {0}", ex.Message)
            Throw New Exception(Msg, ex)
        End Try

    End Function

    ''' <summary>
    ''' Fuller closing used with a configured trial-balance report. It also records monthly
    ''' movements, skips type-8 accounts when resetting, and posts the year's result to
    ''' CuentaResultado in December. It carries October, November and December balances into the
    ''' next year and zeroes the opening balance of result-type accounts. BookSaldos names the book
    ''' dataset, and IdBalanzaComprobacion selects the report whose stored procedure produces the
    ''' balance.
    ''' </summary>
    Public Function CierreMensualSaldosIniciales(ByVal Mes As Integer,
                                                 ByVal Anio As Integer,
                                                 ByVal IdBalanzaComprobacion As Integer,
                                                 ByVal BookSaldos As String,
                                                 ByVal CuentaResultado As String) As Boolean

        Dim sFilter As String
        Try

            Dim oBalanzaContableBAL As New CLS_CuentaContableBAL
            ' The catalogue must be loaded before the reset loop, because GetTipoDeCuenta reads
            ' this field for every saldo row.
            dt_CatalogoCuentas = oBalanzaContableBAL.GetSimpleHelpTable()

            Dim oReportBAL As New CLS_ReportBAL
            Dim oReport As New CLS_ReportInfo
            ' Only the report's StoredProcedure is used. The DAL runs it for the month and year.
            oReport = oReportBAL.GetReport(IdBalanzaComprobacion)

            Dim DtBalanza As DataTable = m_SaldoDAL.BalanzaDeComprobacion(Mes, Anio, oReport.StoredProcedure)
            Dim DvBalanza As DataTable = DtBalanza.Clone
            ' Same activity filter as the other overload. Rows with all four amounts at zero are
            ' not copied into DvBalanza.
            Dim dRows As DataRow() = DtBalanza.Select("SaldoInicial <> 0 or Cargos <> 0 or Abonos <> 0 or SaldoFinal <> 0")

            If Not dRows Is Nothing AndAlso dRows.Count > 0 Then
                For Each row As DataRow In dRows
                    DvBalanza.ImportRow(row)
                Next
            End If

            ' Restricts the load to the closing year and the following one, the only years this
            ' method reads or writes. Only rows with NUM_DOC above 0 and TipoInfo 1 are included.
            Dim DsSaldos As New CLS_BookDataset(BookSaldos, $"(CveAnioEjer={Anio} or CveAnioEjer={Anio + 1}) and TipoInfo=1 and NUM_DOC>0")

            Dim ColumnaVer As String
            Dim ColumnaMov As String
            Dim MesCierre As String
            ' Same two-digit padding as the other overload. It is needed because both the Saldo
            ' and MovMes column names use a two-digit month.
            If Len(Mes.ToString.Trim) = 1 Then
                MesCierre = "0" + Mes.ToString.Trim
            Else
                MesCierre = Mes.ToString.Trim
            End If
            ColumnaVer = "Saldo" + MesCierre
            ' Movement column for the same month, for example "MovMes07" when Mes is 7.
            ColumnaMov = "MovMes" + MesCierre
            Dim TipoDeCuenta As Integer

            ' Resets the target columns before the balance is applied, so accounts absent from the
            ' filtered balance end with zero. This reset loop is the only place GetTipoDeCuenta is
            ' called, once per loaded saldo row.
            For Each dw As DataRow In DsSaldos.HeaderTable.Rows
                TipoDeCuenta = GetTipoDeCuenta(dw("CveCtaContable").ToString.Trim)
                ' Rows whose catalogue type is 8 are left untouched here, so their month and
                ' movement values stay as stored unless the balance loop below overwrites them.
                If TipoDeCuenta = 8 Then
                    ' No se toma en cuenta este tipo de cuenta
                Else
                    If dw("CveAnioEjer") = Anio Then
                        dw(ColumnaVer) = 0
                        dw(ColumnaMov) = 0
                    Else
                        ' In December, next year's opening balance and opening movement are also
                        ' cleared, so the carry-over below starts from zero for accounts that are
                        ' no longer in the balance.
                        If Mes = 12 AndAlso dw("CveAnioEjer") = Anio + 1 Then
                            dw.Item("Saldo00") = 0
                            dw.Item("MovMes00") = 0
                        End If
                    End If
                End If
            Next
            ' Posts the year's result to CuentaResultado, department "50", and does nothing unless
            ' Mes is 12. It runs before the balance loop, so a balance row for that same account
            ' and department later overwrites Saldo12 and next year's Saldo00. Repeating the call
            ' leaves the same values, since it assigns rather than adds and the second call finds
            ' the rows the first one created.
            SetUtilidadPerdidaEjercicio(Anio, Mes, CuentaResultado, DvBalanza, DsSaldos)
            SetUtilidadPerdidaEjercicio(Anio, Mes, CuentaResultado, DvBalanza, DsSaldos)
            Dim MovimientosMesCierre As Double
            For Each dtRow As DataRow In DvBalanza.Rows
                Dim CuentaContable As String = dtRow("Cuenta").ToString.Trim
                Dim Departamento As String = dtRow("CveDeptoMaestro").ToString.Trim
                ' Null balances and movements are read as 0 before they are used.
                Dim Saldo As Double = IIf(IsDBNull(dtRow("SaldoFinal")), 0, dtRow("SaldoFinal"))
                ' The account type comes from the balance row as text. It is converted implicitly
                ' to Integer when passed to calculaMovtosMesCierre, so a non-numeric value raises
                ' an error that the outer Catch wraps.
                Dim TipoCuenta As String = dtRow("TipoCuenta").ToString.Trim
                Dim Cargos As Double = IIf(IsDBNull(dtRow("CARGOS")), 0, dtRow("CARGOS"))
                Dim Abonos As Double = IIf(IsDBNull(dtRow("ABONOS")), 0, dtRow("ABONOS"))
                ' For example, type 1 with Cargos 800 and Abonos 300 gives 500, while type 2 with
                ' the same amounts gives -500. Types outside both groups give 0.
                MovimientosMesCierre = calculaMovtosMesCierre(TipoCuenta, Cargos, Abonos)
                'contabiliza movimientos para el 12 y 13 mes
                Dim SaldoOctAnt As Double = 0
                Dim SaldoNovAnt As Double = 0
                sFilter = $"CveCtaContable='{CuentaContable}' and CveDepartamento='{Departamento}' and CveAnioEjer={Anio}"
                Dim DrowSaldos() As DataRow = DsSaldos.HeaderTable.Select(sFilter)
                If Not DrowSaldos Is Nothing AndAlso DrowSaldos.Count > 0 Then
                    'si existe un saldo para la Cuenta y Depto, se actualiza el saldo para el mes de Cierre
                    DrowSaldos(0).Item(ColumnaVer) = Saldo
                    DrowSaldos(0).Item(ColumnaMov) = MovimientosMesCierre
                    ' Saldo10 and Saldo11 are read after this month's update. In a December
                    ' closing they still hold the October and November results saved by earlier
                    ' closings, because only Saldo12 was reset.
                    SaldoOctAnt = IIf(IsDBNull(DrowSaldos(0).Item("Saldo10")), 0, DrowSaldos(0).Item("Saldo10"))
                    SaldoNovAnt = IIf(IsDBNull(DrowSaldos(0).Item("Saldo11")), 0, DrowSaldos(0).Item("Saldo11"))
                Else
                    'si no existe un saldo para la Cuenta y Depto, se agrega un renglon para el ejercicio correspondiente
                    Dim drRow As DataRow
                    drRow = DsSaldos.HeaderTable.NewRow
                    drRow("CveAnioEjer") = Anio
                    drRow("CveCtaContable") = CuentaContable
                    drRow("CveDepartamento") = Departamento
                    drRow("TipoInfo") = "1"
                    drRow(ColumnaVer) = Saldo
                    drRow(ColumnaMov) = MovimientosMesCierre
                    SaldoOctAnt = 0
                    SaldoNovAnt = 0
                    DsSaldos.HeaderTable.Rows.Add(drRow)
                End If

                ' Carry-over into the next exercise, done only for the December closing.
                If Mes = 12 Then
                    sFilter = $"CveCtaContable='{CuentaContable}' and CveDepartamento='{Departamento}' and CveAnioEjer={Anio + 1}"
                    Dim DRowSaldosEjNuevo() As DataRow = DsSaldos.HeaderTable.Select(sFilter)
                    If Not DRowSaldosEjNuevo Is Nothing AndAlso DRowSaldosEjNuevo.Count > 0 Then
                        DRowSaldosEjNuevo(0).Item("Saldo00") = Saldo
                        DRowSaldosEjNuevo(0).Item("MovMes00") = MovimientosMesCierre
                        ' Copies the closing year's October, November and December balances into
                        ' the hidden prior-year columns of next year's row.
                        DRowSaldosEjNuevo(0).Item("SaldoOCTAnt") = SaldoOctAnt
                        DRowSaldosEjNuevo(0).Item("SaldoNOVAnt") = SaldoNovAnt
                        DRowSaldosEjNuevo(0).Item("SaldoDICAnt") = Saldo
                        ' For account types 4, 5, 6 and 8 the opening balance is forced back to 0
                        ' after being set, while SaldoDICAnt still keeps the December amount. For
                        ' example, a type-4 account with SaldoFinal 1200 ends with Saldo00 = 0 and
                        ' SaldoDICAnt = 1200.
                        If TipoCuenta = "4" Or TipoCuenta = "5" Or TipoCuenta = "6" Or TipoCuenta = "8" Then
                            DRowSaldosEjNuevo(0).Item("Saldo00") = 0
                        End If
                    Else
                        Dim drRow As DataRow
                        drRow = DsSaldos.HeaderTable.NewRow
                        drRow("CveAnioEjer") = Anio + 1
                        drRow("CveCtaContable") = CuentaContable
                        drRow("CveDepartamento") = Departamento
                        drRow("TipoInfo") = "1"
                        drRow("Saldo00") = Saldo
                        drRow("MovMes00") = MovimientosMesCierre
                        drRow("SaldoOCTAnt") = SaldoOctAnt
                        drRow("SaldoNOVAnt") = SaldoNovAnt
                        drRow("SaldoDICAnt") = Saldo
                        ' Same rule for a newly created next-year row: the opening balance of
                        ' those types is zeroed, while the movement and prior-year columns keep
                        ' their values.
                        If TipoCuenta = "4" Or TipoCuenta = "5" Or TipoCuenta = "6" Or TipoCuenta = "8" Then
                            drRow("Saldo00") = 0
                        End If
                        DsSaldos.HeaderTable.Rows.Add(drRow)
                    End If

                End If


            Next

            ' As in the other overload, all resets, result postings and balance rows are saved
            ' together in one Update.
            DsSaldos.Update()

            Return True
        Catch ex As Exception
            Dim Msg As String
            Msg = String.Format("SaldoBAL_CierreMensualSaldosIniciales: {0}", ex.Message)
            Throw New Exception(Msg, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the catalogue type for an account key, or 0 when the key is not in
    ''' dt_CatalogoCuentas. Because 0 is never 8, unknown accounts are always reset by the caller.
    ''' </summary>
    Private Function GetTipoDeCuenta(ByVal CveCtaContable As String) As Integer
        Dim DrCuenta As DataRow() = dt_CatalogoCuentas.Select("CveCtaContable = '" & CveCtaContable & "'")
        If Not DrCuenta Is Nothing AndAlso DrCuenta.Length > 0 Then
            ' The TipoCuenta text is converted implicitly to Integer, so a catalogue value that is
            ' not a number makes this call throw.
            Dim TipoCuenta As Integer = DrCuenta(0)("TipoCuenta").ToString.Trim
            GetTipoDeCuenta = TipoCuenta
        Else
            GetTipoDeCuenta = 0
        End If
    End Function


    ''' <summary>
    ''' Only acts when Periodo is 12. It computes the year's result as income minus charges minus
    ''' credits, each the sum of SaldoFinal over rows with NivelSUM 8 and the matching TipoCuenta 4,
    ''' 5 or 6. The result goes into Saldo12 of the closing year and Saldo00 of the next year for
    ''' CuentaResultado in department "50". DsSaldos is not reassigned; only its rows change.
    ''' </summary>
    Private Sub SetUtilidadPerdidaEjercicio(ByVal Ejercicio As Integer,
                                            ByVal Periodo As Integer,
                                            ByVal CuentaResultado As String,
                                            ByVal DtBalanza As DataTable,
                                            ByRef DsSaldos As CLS_BookDataset)
        Dim sFilter As String

        Try
            If Periodo = 12 Then
                'Calculo el valor de la perdida o super avit
                Dim TotalIngresos As Double
                Dim TotalCargos As Double
                Dim TotalCreditos As Double
                ' Each sum has its own Try. Compute returns DBNull when no row matches, and
                ' converting that to Double throws, so a missing account type simply counts as 0
                ' instead of ending the closing.
                Try
                    TotalIngresos = DtBalanza.Compute("SUM(SaldoFinal)", "TipoCuenta=4 and NivelSUM=8")
                Catch e As Exception
                    TotalIngresos = 0
                End Try
                Try
                    TotalIngresos = DtBalanza.Compute("SUM(SaldoFinal)", "TipoCuenta=4 and NivelSUM=8")
                Catch
                    TotalIngresos = 0
                End Try
                Try
                    TotalCargos = DtBalanza.Compute("SUM(SaldoFinal)", "TipoCuenta=5 and NivelSUM=8")
                Catch e As Exception
                    TotalCargos = 0
                End Try
                Try
                    TotalCreditos = DtBalanza.Compute("SUM(SaldoFinal)", "TipoCuenta=6 and NivelSUM=8")
                Catch e As Exception
                    TotalCreditos = 0
                End Try
                Try
                    TotalCargos = DtBalanza.Compute("SUM(SaldoFinal)", "TipoCuenta=5 and NivelSUM=8")
                Catch
                    TotalCargos = 0
                End Try
                Try
                    TotalCreditos = DtBalanza.Compute("SUM(SaldoFinal)", "TipoCuenta=6 and NivelSUM=8")
                Catch
                    TotalCreditos = 0
                End Try

                ' For example, income 10000, charges 6500 and credits 1200 give 2300. A negative
                ' value is written just the same.
                Dim Utilidad As Double = TotalIngresos - TotalCargos - TotalCreditos

                'Actualizo el saldo de la perdida o ganancia en el Libro actual
                Dim sFilters() As String = {CuentaResultado, "50", Ejercicio}
                ' With CuentaResultado "3201" and Ejercicio 7, the filter reads
                ' CveCtaContable='3201' and CveDepartamento='50' and CveAnioEjer=7. The array is
                ' passed to String.Format as its argument list.
                sFilter = String.Format("CveCtaContable='{0}' and CveDepartamento='{1}' and CveAnioEjer={2}", sFilters)
                Dim DrowSaldos() As DataRow = DsSaldos.HeaderTable.Select(sFilter)
                If Not DrowSaldos Is Nothing AndAlso DrowSaldos.Count > 0 Then
                    'si existe un saldo para la Cuenta y Depto, se actualiza el saldo para el mes de Cierre
                    DrowSaldos(0).Item("Saldo12") = Utilidad
                Else
                    'si no existe un saldo para la Cuenta y Depto, se agrega un renglon para el ejercicio correspondiente
                    Dim drRow As DataRow
                    ' A new result row carries only the keys, TipoInfo "1" and Saldo12.
                    drRow = DsSaldos.HeaderTable.NewRow
                    drRow("CveAnioEjer") = Ejercicio
                    drRow("CveCtaContable") = CuentaResultado
                    drRow("CveDepartamento") = "50"
                    drRow("TipoInfo") = "1"
                    drRow("Saldo12") = Utilidad
                    DsSaldos.HeaderTable.Rows.Add(drRow)
                End If

                'otro registro
                sFilters = {CuentaResultado, "50", Ejercicio + 1}
                ' Same lookup for the following exercise, where the result becomes the opening
                ' balance.
                sFilter = String.Format("CveCtaContable='{0}' and CveDepartamento='{1}' and CveAnioEjer={2}", sFilters)
                DrowSaldos = DsSaldos.HeaderTable.Select(sFilter)
                If Not DrowSaldos Is Nothing AndAlso DrowSaldos.Count > 0 Then
                    'si existe un saldo para la Cuenta y Depto, se actualiza el saldo para el mes de Cierre
                    DrowSaldos(0).Item("Saldo00") = Utilidad
                Else
                    'si no existe un saldo para la Cuenta y Depto, se agrega un renglon para el ejercicio correspondiente
                    Dim drRow As DataRow
                    ' A new next-year row carries only the keys, TipoInfo "1" and Saldo00.
                    drRow = DsSaldos.HeaderTable.NewRow
                    drRow("CveAnioEjer") = Ejercicio + 1
                    drRow("CveCtaContable") = CuentaResultado
                    drRow("CveDepartamento") = "50"
                    drRow("TipoInfo") = "1"
                    drRow("Saldo00") = Utilidad
                    DsSaldos.HeaderTable.Rows.Add(drRow)
                End If

            End If
        Catch ex As Exception
            ' Wraps any failure with the method name, keeping the original as inner exception.
            Dim Msg As String
            Msg = String.Format("SaldoBAL_SetUtilidadPerdidaEjercicio: {0}", ex.Message)
            Throw New Exception(Msg, ex)
        End Try
    End Sub


    ''' <summary>
    ''' Net movement for a closing month. Types 1, 5, 6 and 7 count charges as positive and credits
    ''' as negative, and types 2, 3, 4 and 8 the reverse. Any other type, including 0, leaves the
    ''' initial 0. For example, type 6 with 400 charges and 150 credits gives 250.
    ''' </summary>
    Private Function calculaMovtosMesCierre(ByVal TipoCuenta As Integer,
                                            ByVal Cargos As Double,
                                            ByVal Creditos As Double) As Double

        calculaMovtosMesCierre = 0
        Try
            Select Case TipoCuenta
                Case 1, 5, 6, 7
                    calculaMovtosMesCierre = 0 + Cargos - Creditos
                Case 2, 3, 4, 8
                    calculaMovtosMesCierre = 0 - Cargos + Creditos
            End Select
        Catch ex As Exception
            Dim Msg As String
            Msg = String.Format("SaldoBAL_calculaMovtosMesCierre: {0}", ex.Message)
            Throw New Exception(Msg, ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads the stored saldo rows for a book and year through the DAL and maps each row to a new
    ''' CLS_SaldoInfo. Null columns become 0, or an empty string for key and description columns. An
    ''' empty table gives an empty list, never Nothing. The BookName parameter hides the class
    ''' constant.
    ''' </summary>
    Public Function GetSaldosInvert(ByVal BookName As String, ByVal anioPoliza As Integer) As List(Of CLS_SaldoInfo)
        Dim DtSaldos As DataTable = m_SaldoDAL.GetSaldosInvert(BookName, anioPoliza)
        Dim oSaldo As New CLS_SaldoInfo
        Dim LsSaldos As List(Of CLS_SaldoInfo) = New List(Of CLS_SaldoInfo)

        If DtSaldos.Rows.Count > 0 Then
            For Each dRows As DataRow In DtSaldos.Rows
                ' A fresh object per row keeps list entries independent; the instance created
                ' before the loop is never added.
                oSaldo = New CLS_SaldoInfo

                ' NUM_DOC becomes the entity's Id, with 0 when null. IIf evaluates both branches,
                ' which is harmless here because both are plain reads.
                oSaldo.Id = IIf(dRows("NUM_DOC") IsNot DBNull.Value, dRows("NUM_DOC"), 0)
                oSaldo.CveAnioEjer = IIf(dRows("CveAnioEjer") IsNot DBNull.Value, dRows("CveAnioEjer"), String.Empty)
                oSaldo.CveTipoInf = IIf(dRows("TipoInfo") IsNot DBNull.Value, dRows("TipoInfo"), String.Empty)
                oSaldo.CveCtaContable = IIf(dRows("CveCtaContable") IsNot DBNull.Value, dRows("CveCtaContable"), String.Empty)
                oSaldo.CveDepartamento = IIf(dRows("CveDepartamento") IsNot DBNull.Value, dRows("CveDepartamento"), String.Empty)
                oSaldo.DescripCuenta = IIf(dRows("DescripCuenta") IsNot DBNull.Value, dRows("DescripCuenta"), String.Empty)
                oSaldo.DescripDepto = IIf(dRows("DescripDepto") IsNot DBNull.Value, dRows("DescripDepto"), String.Empty)
                ' Column names must match the template's field names exactly, or the indexer
                ' throws for a missing column.
                oSaldo.Saldo00 = IIf(dRows("Saldo00") IsNot DBNull.Value, dRows("Saldo00"), 0)
                oSaldo.Saldo01 = IIf(dRows("Saldo01") IsNot DBNull.Value, dRows("Saldo01"), 0)
                oSaldo.Saldo02 = IIf(dRows("Saldo02") IsNot DBNull.Value, dRows("Saldo02"), 0)
                oSaldo.Saldo03 = IIf(dRows("Saldo03") IsNot DBNull.Value, dRows("Saldo03"), 0)
                oSaldo.Saldo04 = IIf(dRows("Saldo04") IsNot DBNull.Value, dRows("Saldo04"), 0)
                oSaldo.Saldo05 = IIf(dRows("Saldo05") IsNot DBNull.Value, dRows("Saldo05"), 0)
                oSaldo.Saldo06 = IIf(dRows("Saldo06") IsNot DBNull.Value, dRows("Saldo06"), 0)
                oSaldo.Saldo07 = IIf(dRows("Saldo07") IsNot DBNull.Value, dRows("Saldo07"), 0)
                oSaldo.Saldo08 = IIf(dRows("Saldo08") IsNot DBNull.Value, dRows("Saldo08"), 0)
                oSaldo.Saldo09 = IIf(dRows("Saldo09") IsNot DBNull.Value, dRows("Saldo09"), 0)
                oSaldo.Saldo10 = IIf(dRows("Saldo10") IsNot DBNull.Value, dRows("Saldo10"), 0)
                oSaldo.Saldo11 = IIf(dRows("Saldo11") IsNot DBNull.Value, dRows("Saldo11"), 0)
                oSaldo.Saldo12 = IIf(dRows("Saldo12") IsNot DBNull.Value, dRows("Saldo12"), 0)

                oSaldo.MovMes00 = IIf(dRows("MovMes00") IsNot DBNull.Value, dRows("MovMes00"), 0)
                oSaldo.MovMes01 = IIf(dRows("MovMes01") IsNot DBNull.Value, dRows("MovMes01"), 0)
                oSaldo.MovMes02 = IIf(dRows("MovMes02") IsNot DBNull.Value, dRows("MovMes02"), 0)
                oSaldo.MovMes03 = IIf(dRows("MovMes03") IsNot DBNull.Value, dRows("MovMes03"), 0)
                oSaldo.MovMes04 = IIf(dRows("MovMes04") IsNot DBNull.Value, dRows("MovMes04"), 0)
                oSaldo.MovMes05 = IIf(dRows("MovMes05") IsNot DBNull.Value, dRows("MovMes05"), 0)
                oSaldo.MovMes06 = IIf(dRows("MovMes06") IsNot DBNull.Value, dRows("MovMes06"), 0)
                oSaldo.MovMes07 = IIf(dRows("MovMes07") IsNot DBNull.Value, dRows("MovMes07"), 0)
                oSaldo.MovMes08 = IIf(dRows("MovMes08") IsNot DBNull.Value, dRows("MovMes08"), 0)
                oSaldo.MovMes09 = IIf(dRows("MovMes09") IsNot DBNull.Value, dRows("MovMes09"), 0)
                oSaldo.MovMes10 = IIf(dRows("MovMes10") IsNot DBNull.Value, dRows("MovMes10"), 0)
                oSaldo.MovMes11 = IIf(dRows("MovMes11") IsNot DBNull.Value, dRows("MovMes11"), 0)
                oSaldo.MovMes12 = IIf(dRows("MovMes12") IsNot DBNull.Value, dRows("MovMes12"), 0)

                ' The three carry-over columns written by the December closing are read here like
                ' the others.
                oSaldo.SaldoOCTAnt = IIf(dRows("SaldoOCTAnt") IsNot DBNull.Value, dRows("SaldoOCTAnt"), 0)
                oSaldo.SaldoNOVAnt = IIf(dRows("SaldoNOVAnt") IsNot DBNull.Value, dRows("SaldoNOVAnt"), 0)
                oSaldo.SaldoDICAnt = IIf(dRows("SaldoDICAnt") IsNot DBNull.Value, dRows("SaldoDICAnt"), 0)

                LsSaldos.Add(oSaldo)
            Next
        End If

        Return LsSaldos
    End Function

    ''' <summary>
    ''' Creates or refreshes the monthly trial-balance report definition. It builds the SQL from a
    ''' resource script, reuses the report found by name or starts a new one, sets type Function,
    ''' and defines eight prompts. It saves the report and its attached report file only when
    ''' ActualizarPorChk is true, and always returns the report object. Errors are rethrown with
    ''' only the message, without the original exception attached.
    ''' </summary>
    Public Function GetOrCreateBalanzaComprobacionReport(ByVal ReportName As String,
                                                         ByVal CuentasTableName As String,
                                                         ByVal DeptosTableName As String,
                                                         ByVal SaldosTableName As String,
                                                         ByVal PolizasTableName As String) As CLS_ReportInfo
        Try
            Dim Script As String

            ' Table names are replaced in the script before anything else, so a failure there
            ' stops the method before any report lookup.
            Script = GetBalanzaComprobacionScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            Dim oReportsBAL As New CLS_ReportBAL
            Dim oReport As CLS_ReportInfo
            oReport = oReportsBAL.GetReport(ReportName)

            ' A missing report or one with Id 0 or less counts as absent. Whether that new object
            ' is then saved depends on its ActualizarPorChk value.
            If oReport Is Nothing OrElse oReport.Id <= 0 Then
                oReport = New CLS_ReportInfo
            End If
            ' Name, description, type and SQL are overwritten on existing reports too, so a
            ' refresh picks up script changes.
            With oReport
                .Name = ReportName
                .Description = "Reporte Balanza de Comprobación."
                .ReportType = CLS_ReportInfo.eReportType.Function
                .SQLStatement = Script
            End With

            Dim ReportQuestions As New List(Of CLS_ReportQuestionInfo)
            ' One object per prompt, replaced with New before each block so list entries do not
            ' share state. The filter names are the names the report uses for its parameters.
            Dim ReportQuestion As New CLS_ReportQuestionInfo

            'Mes
            With ReportQuestion
                .FilterName = "@MES"
                .FilterPrompt = "Mes de la Balanza"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses()
                .Obligatorio = True
                .EnvironmentVariable = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            'Año
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@ANIO"
                .FilterPrompt = "Año de la Balanza"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios()
                .Obligatorio = True
                .EnvironmentVariable = 9
            End With
            ReportQuestions.Add(ReportQuestion)

            'Cuenta Contable
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@CUENTACONTABLE"
                .FilterPrompt = "Cuenta Contable"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                ' Account prompt without Obligatorio, so it is optional, unlike month and year.
                .HelpId = CLS_CuentaContableBAL.GetHelp_Cuenta()
            End With
            ReportQuestions.Add(ReportQuestion)

            'Depto
            Dim oDepartamentoContableBAL As New CLS_DepartamentoBAL
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@DEPTO"
                .FilterPrompt = "Departamento"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                ' Department prompt whose help comes from a department helper instance.
                .HelpId = oDepartamentoContableBAL.GetHelp_DepartamentoNivel8()
            End With
            ReportQuestions.Add(ReportQuestion)

            'Nivel de Sumarización
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@NIVEL"
                .FilterPrompt = "NivelDeSumarización"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                ' Summarization-level prompt, with a default of 8.
                .DefaultValue = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            'Quitar cuentas en cero
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@QUITAR_CEROS"
                .FilterPrompt = "Ocultar Cuentas en Ceros"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                ' Yes-or-no style key prompts default to "N".
                .DefaultValue = "N"
            End With
            ReportQuestions.Add(ReportQuestion)

            'Agrupar Cuentas Colectivas
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@AGRUPAR_COLECTIVAS"
                .FilterPrompt = "Ocultar Cuentas Colectivas"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                .DefaultValue = "N"
            End With
            ReportQuestions.Add(ReportQuestion)

            'Departamento Virtual
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@DEPTOVIRTUAL"
                .FilterPrompt = "DepartamentoVirtual"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                ' Virtual-department prompt, empty by default. This is the only prompt among the
                ' eight that depends on the virtual-department helper.
                .DefaultValue = ""
                .HelpId = CLS_DepartamentosVirtualBAL.GetHelp_DeptoVirtual()
            End With
            ReportQuestions.Add(ReportQuestion)

            ' Save returns the stored Id, which is written back so the attachment below links to
            ' that report.
            If oReport.ActualizarPorChk Then
                oReport.Id = oReportsBAL.Save(oReport, ReportQuestions)
            End If

            If oReport.ActualizarPorChk Then
                ' The report file is taken from the assembly's embedded resources.
                Dim FileData As Byte() = My.Resources.sinfBalanzaDeComprobación15_55
                Dim FileAttachBAL As New CLS_FileAttach
                ' Looks up an existing attachment for this report under "dbCONF_REPORTES". If one
                ' exists it is updated in place; otherwise a new record is bound to the report Id.
                Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachBAL.GetFileAttach("dbCONF_REPORTES", oReport.Id, False)
                If FileAttachInfo Is Nothing OrElse FileAttachInfo.Id <= 0 Then
                    FileAttachInfo = New CLS_FileAttachInfo With {
                        .ProgramSec = "dbCONF_REPORTES",
                        .IdSec = oReport.Id
                    }
                End If

                With FileAttachInfo
                    ' Date, file name and bytes are replaced on every refresh, so the stored file
                    ' always matches the embedded resource.
                    .AttachDate = Now
                    .FileName = "cxcBalanzaDeComprobación15_55.rpt"
                    .FileData = FileData
                End With
                FileAttachBAL.Save(FileAttachInfo)
            End If

            Return oReport
        Catch ex As Exception
            ' Only the message survives; the original exception and its stack are not attached.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Same create-or-refresh flow for the annual trial balance. It uses a start-month and
    ''' end-month prompt instead of the virtual-department prompt, and month and year prompts have
    ''' defaults instead of environment-variable links. It defines eight prompts and attaches a
    ''' different embedded report file.
    ''' </summary>
    Public Function GetOrCreateBalanzaComprobacionAnualReport(ByVal ReportName As String,
                                                         ByVal CuentasTableName As String,
                                                         ByVal DeptosTableName As String,
                                                         ByVal SaldosTableName As String,
                                                         ByVal PolizasTableName As String) As CLS_ReportInfo
        Try
            Dim Script As String

            ' The annual script builder does not replace the virtual-department placeholder.
            Script = GetBalanzaComprobacionAnualScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            Dim oReportsBAL As New CLS_ReportBAL
            Dim oReport As CLS_ReportInfo
            oReport = oReportsBAL.GetReport(ReportName)

            If oReport Is Nothing OrElse oReport.Id <= 0 Then
                oReport = New CLS_ReportInfo
            End If
            With oReport
                .Name = ReportName
                .Description = "Reporte Balanza de Comprobación Anual."
                .ReportType = CLS_ReportInfo.eReportType.Function
                .SQLStatement = Script
            End With

            Dim ReportQuestions As New List(Of CLS_ReportQuestionInfo)
            Dim ReportQuestion As New CLS_ReportQuestionInfo

            'Mes
            With ReportQuestion
                .FilterName = "@MES"
                .FilterPrompt = "Mes Inicio de la Balanza"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses()
                .Obligatorio = True
                ' Both month defaults and the year default come from the clock when this method
                ' runs, so a refresh resets them to the current month and year.
                .DefaultValue = Now.Month
            End With
            ReportQuestions.Add(ReportQuestion)

            'Mes Final
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@MESFINAL"
                .FilterPrompt = "Mes Fin de la Balanza"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses()
                .Obligatorio = True
                .DefaultValue = Now.Month
            End With
            ReportQuestions.Add(ReportQuestion)

            'Año
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@ANIO"
                .FilterPrompt = "Año de la Balanza"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios()
                .Obligatorio = True
                .DefaultValue = Now.Year
            End With
            ReportQuestions.Add(ReportQuestion)

            'Cuenta Contable
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@CUENTACONTABLE"
                .FilterPrompt = "Cuenta Contable"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                .HelpId = CLS_CuentaContableBAL.GetHelp_Cuenta()
            End With
            ReportQuestions.Add(ReportQuestion)

            'Depto
            Dim oDepartamentoContableBAL As New CLS_DepartamentoBAL
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@DEPTO"
                .FilterPrompt = "Departamento"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = oDepartamentoContableBAL.GetHelp_DepartamentoNivel8()
            End With
            ReportQuestions.Add(ReportQuestion)

            'Nivel de Sumarización
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@NIVEL"
                .FilterPrompt = "NivelDeSumarización"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .DefaultValue = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            'Quitar cuentas en cero
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@QUITAR_CEROS"
                .FilterPrompt = "Ocultar Cuentas en Ceros"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                .DefaultValue = "N"
            End With
            ReportQuestions.Add(ReportQuestion)

            'Agrupar Cuentas Colectivas
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@AGRUPAR_COLECTIVAS"
                .FilterPrompt = "Ocultar Cuentas Colectivas"
                .FieldType = "CLAVE"
                .CompareOperator = "="
                .DefaultValue = "N"
            End With
            ReportQuestions.Add(ReportQuestion)

            ' Same rule as the monthly report: the definition is saved, and the Id updated, only
            ' when ActualizarPorChk is true.
            If oReport.ActualizarPorChk Then
                oReport.Id = oReportsBAL.Save(oReport, ReportQuestions)
            End If

            ' Attachment refresh follows the same look-up-or-create pattern, with the annual
            ' report file.
            If oReport.ActualizarPorChk Then
                Dim FileData As Byte() = My.Resources.RPT_Sinf_BalanzaDeComprobacionAnual01
                Dim FileAttachBAL As New CLS_FileAttach
                Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachBAL.GetFileAttach("dbCONF_REPORTES", oReport.Id, False)
                If FileAttachInfo Is Nothing OrElse FileAttachInfo.Id <= 0 Then
                    FileAttachInfo = New CLS_FileAttachInfo With {
                        .ProgramSec = "dbCONF_REPORTES",
                        .IdSec = oReport.Id
                    }
                End If

                With FileAttachInfo
                    .AttachDate = Now
                    .FileName = "RPT_Sinf_BalanzaDeComprobacionAnual01.rpt"
                    .FileData = FileData
                End With
                FileAttachBAL.Save(FileAttachInfo)
            End If

            Return oReport
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns the monthly trial-balance SQL with the four table placeholders replaced by the given
    ''' names, plus the virtual-department detail table when that book exists. String.Replace is
    ''' ordinal and case-sensitive, and none of the placeholders is a substring of another, so the
    ''' order of replacement does not change the result.
    ''' </summary>
    Private Function GetBalanzaComprobacionScript(ByVal CuentasTableName As String,
                                                  ByVal DeptosTableName As String,
                                                  ByVal SaldosTableName As String,
                                                  ByVal PolizasTableName As String) As String
        Dim result As String = My.Resources.script_BalanzaDeComprobacion

        'Actualiza Nombre de la tabla de Cuentas Contables
        result = result.Replace("XECUENTACONTABLE", CuentasTableName)

        'Actualiza Nombre de la tabla de Deptos Contables
        result = result.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)

        'Actualiza Nombre de la tabla de Saldos
        result = result.Replace("XESALDO", SaldosTableName)

        'Actualiza Nombre de la tabla de Polizas
        result = result.Replace("XEPOLIZA", PolizasTableName)

        'Actualiza el Nombre de la tabla eDepartamentoVirtualDetalle
        Dim BookBAL As New CLS_Book
        Dim BookInfo As CLS_BookInfo

        ' If the "DepartamentosVirtual" book is not found, its placeholder is left in the script
        ' as is, and the report fails only if that part of the SQL runs.
        BookInfo = BookBAL.GetBook("DepartamentosVirtual")
        If Not BookInfo Is Nothing Then
            Dim DetailTableName As String = BookInfo.DetailTableName
            result = result.Replace("XDEPTOVIRTUALDETALLE", DetailTableName)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Annual variant of the script builder. It replaces the same four placeholders but has no
    ''' virtual-department step.
    ''' </summary>
    Private Function GetBalanzaComprobacionAnualScript(ByVal CuentasTableName As String,
                                                  ByVal DeptosTableName As String,
                                                  ByVal SaldosTableName As String,
                                                  ByVal PolizasTableName As String) As String
        Dim result As String = My.Resources.Script_Sinf_BalanzaDeComprobancionAnual

        'Actualiza Nombre de la tabla de Cuentas Contables
        result = result.Replace("XECUENTACONTABLE", CuentasTableName)

        'Actualiza Nombre de la tabla de Deptos Contables
        result = result.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)

        'Actualiza Nombre de la tabla de Saldos
        result = result.Replace("XESALDO", SaldosTableName)

        'Actualiza Nombre de la tabla de Polizas
        result = result.Replace("XEPOLIZA", PolizasTableName)

        Return result
    End Function

    Public Function GetOrCreateEstadoResultadosReport(ByVal ReportName As String,
                                                 ByVal CuentasTableName As String,
                                                 ByVal DeptosTableName As String,
                                                 ByVal SaldosTableName As String,
                                                 ByVal PolizasTableName As String) As CLS_ReportInfo
        Try
            Dim Script As String
            ' Script first, then report lookup, as in the other report methods.
            Script = GetEstadoResultadosScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            Dim oReportsBAL As New CLS_ReportBAL
            Dim oReport As CLS_ReportInfo
            oReport = oReportsBAL.GetReport(ReportName)

            If oReport Is Nothing OrElse oReport.Id <= 0 Then
                oReport = New CLS_ReportInfo
            End If
            With oReport
                .Name = ReportName
                .Description = "Reporte Estado de Resultados."
                .ReportType = CLS_ReportInfo.eReportType.Function
                .SQLStatement = Script
            End With

            Dim ReportQuestions As New List(Of CLS_ReportQuestionInfo)
            Dim ReportQuestion As New CLS_ReportQuestionInfo

            'Mes
            With ReportQuestion
                .FilterName = "@MES"
                .FilterPrompt = "Mes"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses()
                .Obligatorio = True
                .EnvironmentVariable = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            'Año
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                ' This parameter name must match the one in the income-statement script and
                ' report.
                .FilterName = "@YEAR"
                .FilterPrompt = "Anio"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios()
                .Obligatorio = True
                .EnvironmentVariable = 9
            End With
            ReportQuestions.Add(ReportQuestion)

            'Depto
            Dim oDepartamentoContableBAL As New CLS_DepartamentoBAL
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@DEPTO"
                .FilterPrompt = "Departamento"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = oDepartamentoContableBAL.GetHelp_DepartamentoNivel8()
            End With
            ReportQuestions.Add(ReportQuestion)

            'Nivel de Sumarización
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@NIVEL"
                .FilterPrompt = "NivelDeSumarización"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .DefaultValue = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            ' Persisted, with the Id refreshed, only when ActualizarPorChk is true.
            If oReport.ActualizarPorChk Then
                oReport.Id = oReportsBAL.Save(oReport, ReportQuestions)
            End If

            ' Attaches the income-statement report file under the same program key, updating an
            ' existing record when one is found.
            If oReport.ActualizarPorChk Then
                Dim FileData As Byte() = My.Resources.RPT_Sinf_EstadodeResultados12_2
                Dim FileAttachBAL As New CLS_FileAttach
                Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachBAL.GetFileAttach("dbCONF_REPORTES", oReport.Id, False)
                If FileAttachInfo Is Nothing OrElse FileAttachInfo.Id <= 0 Then
                    FileAttachInfo = New CLS_FileAttachInfo With {
                        .ProgramSec = "dbCONF_REPORTES",
                        .IdSec = oReport.Id
                    }
                End If

                With FileAttachInfo
                    .AttachDate = Now
                    .FileName = "RPT_Sinf_EstadodeResultados12_2.rpt"
                    .FileData = FileData
                End With
                FileAttachBAL.Save(FileAttachInfo)
            End If


            Return oReport
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Income-statement SQL with the four table placeholders replaced. There is no
    ''' virtual-department step.
    ''' </summary>
    Private Function GetEstadoResultadosScript(ByVal CuentasTableName As String,
                                                ByVal DeptosTableName As String,
                                                ByVal SaldosTableName As String,
                                                ByVal PolizasTableName As String) As String
        Dim result As String = My.Resources.Script_Sinf_EstadoResultados

        'Actualiza Nombre de la tabla de Cuentas Contables
        result = result.Replace("XECUENTACONTABLE", CuentasTableName)

        'Actualiza Nombre de la tabla de Deptos Contables
        result = result.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)

        'Actualiza Nombre de la tabla de Saldos
        result = result.Replace("XESALDO", SaldosTableName)

        'Actualiza Nombre de la tabla de Polizas
        result = result.Replace("XEPOLIZA", PolizasTableName)
        Return result
    End Function

    ''' <summary>
    ''' Create-or-refresh for the income statement by department. It defines only three prompts
    ''' (month, year and department), with no level prompt, and attaches its own report file.
    ''' </summary>
    Public Function GetOrCreateEstadoResultadosPorDeptoReport(ByVal ReportName As String,
                                                 ByVal CuentasTableName As String,
                                                 ByVal DeptosTableName As String,
                                                 ByVal SaldosTableName As String,
                                                 ByVal PolizasTableName As String) As CLS_ReportInfo
        Try
            Dim Script As String
            Script = GetEstadoResultadosPorDeptoScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            Dim oReportsBAL As New CLS_ReportBAL
            Dim oReport As CLS_ReportInfo
            oReport = oReportsBAL.GetReport(ReportName)

            If oReport Is Nothing OrElse oReport.Id <= 0 Then
                oReport = New CLS_ReportInfo
            End If
            With oReport
                .Name = ReportName
                .Description = "Reporte Estado de Resultados por Departamento."
                .ReportType = CLS_ReportInfo.eReportType.Function
                .SQLStatement = Script
            End With

            Dim ReportQuestions As New List(Of CLS_ReportQuestionInfo)
            Dim ReportQuestion As New CLS_ReportQuestionInfo

            'Mes
            With ReportQuestion
                .FilterName = "@MES"
                .FilterPrompt = "Mes"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses()
                .Obligatorio = True
                .EnvironmentVariable = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            'Año
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@YEAR"
                .FilterPrompt = "Anio"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios()
                .Obligatorio = True
                .EnvironmentVariable = 9
            End With
            ReportQuestions.Add(ReportQuestion)

            'Depto
            Dim oDepartamentoContableBAL As New CLS_DepartamentoBAL
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@DEPTO"
                .FilterPrompt = "Departamento"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = oDepartamentoContableBAL.GetHelp_DepartamentoNivel8()
            End With
            ReportQuestions.Add(ReportQuestion)

            ' Same save rule: nothing is written unless ActualizarPorChk is true.
            If oReport.ActualizarPorChk Then
                oReport.Id = oReportsBAL.Save(oReport, ReportQuestions)
            End If

            ' Attachment handling as in the other report methods, with the per-department report
            ' file.
            If oReport.ActualizarPorChk Then
                Dim FileData As Byte() = My.Resources.RPT_Sinf_EstadodeResultadosXdepto04
                Dim FileAttachBAL As New CLS_FileAttach
                Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachBAL.GetFileAttach("dbCONF_REPORTES", oReport.Id, False)
                If FileAttachInfo Is Nothing OrElse FileAttachInfo.Id <= 0 Then
                    FileAttachInfo = New CLS_FileAttachInfo With {
                        .ProgramSec = "dbCONF_REPORTES",
                        .IdSec = oReport.Id
                    }
                End If

                With FileAttachInfo
                    .AttachDate = Now
                    .FileName = "RPT_Sinf_EstadodeResultadosXdepto04.rpt"
                    .FileData = FileData
                End With
                FileAttachBAL.Save(FileAttachInfo)
            End If


            Return oReport
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Per-department income-statement SQL, with the same four placeholders replaced.
    ''' </summary>
    Private Function GetEstadoResultadosPorDeptoScript(ByVal CuentasTableName As String,
                                                ByVal DeptosTableName As String,
                                                ByVal SaldosTableName As String,
                                                ByVal PolizasTableName As String) As String
        Dim result As String = My.Resources.Script_Sinf_EstadoResultadosDepto

        'Actualiza Nombre de la tabla de Cuentas Contables
        result = result.Replace("XECUENTACONTABLE", CuentasTableName)

        'Actualiza Nombre de la tabla de Deptos Contables
        result = result.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)

        'Actualiza Nombre de la tabla de Saldos
        result = result.Replace("XESALDO", SaldosTableName)

        'Actualiza Nombre de la tabla de Polizas
        result = result.Replace("XEPOLIZA", PolizasTableName)

        Return result
    End Function

    ''' <summary>
    ''' Create-or-refresh for the balance sheet. Its prompts are month, year, a mandatory capital
    ''' account, level, and a department prompt that is read-only, blank and has no help, so the
    ''' user cannot set it.
    ''' </summary>
    Public Function GetOrCreateBalanceGeneralReport(ByVal ReportName As String,
                                                    ByVal CuentasTableName As String,
                                                    ByVal DeptosTableName As String,
                                                    ByVal SaldosTableName As String,
                                                    ByVal PolizasTableName As String) As CLS_ReportInfo
        Try
            Dim Script As String

            ' Script built from the balance-sheet resource before the report is looked up.
            Script = GetBalanceGeneralScript(CuentasTableName, DeptosTableName, SaldosTableName, PolizasTableName)

            Dim oReportsBAL As New CLS_ReportBAL
            Dim oReport As CLS_ReportInfo
            oReport = oReportsBAL.GetReport(ReportName)

            If oReport Is Nothing OrElse oReport.Id <= 0 Then
                oReport = New CLS_ReportInfo
            End If
            With oReport
                .Name = ReportName
                .Description = "Reporte Balance General."
                .ReportType = CLS_ReportInfo.eReportType.Function
                .SQLStatement = Script
            End With

            Dim ReportQuestions As New List(Of CLS_ReportQuestionInfo)
            Dim ReportQuestion As New CLS_ReportQuestionInfo

            'Mes
            With ReportQuestion
                .FilterName = "@MES"
                .FilterPrompt = "Mes"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_MesesBAL.GetHelp_Meses()
                .Obligatorio = True
                .EnvironmentVariable = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            'Año
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@YEAR"
                .FilterPrompt = "Anio"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .HelpId = CLS_AniosBAL.GetHelp_Anios()
                .Obligatorio = True
                .EnvironmentVariable = 9
            End With
            ReportQuestions.Add(ReportQuestion)

            'Cuenta Capital
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@CUENTA"
                .FilterPrompt = "Cuenta Capital"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                ' Capital-account prompt, typed as NUMERO, whose help lists capital accounts at
                ' level 8.
                .HelpId = CLS_CuentaContableBAL.GetHelp_CuentasCapitalNivel8()
                .Obligatorio = True
            End With
            ReportQuestions.Add(ReportQuestion)

            'Nivel de Sumarización
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@NIVEL"
                .FilterPrompt = "NivelDeSumarización"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                .DefaultValue = 8
            End With
            ReportQuestions.Add(ReportQuestion)

            'Depto
            Dim oDepartamentoContableBAL As New CLS_DepartamentoBAL
            ReportQuestion = New CLS_ReportQuestionInfo
            With ReportQuestion
                .FilterName = "@DEPTO"
                .FilterPrompt = "Departamento"
                .FieldType = "NUMERO"
                .CompareOperator = "="
                ' Blank default, read-only flag and help id 0 together keep this prompt fixed at
                ' an empty value.
                .DefaultValue = ""
                .SoloLectura = True
                .HelpId = 0
            End With
            ReportQuestions.Add(ReportQuestion)

            ' Saved, with the Id written back, only when ActualizarPorChk is true.
            If oReport.ActualizarPorChk Then
                oReport.Id = oReportsBAL.Save(oReport, ReportQuestions)
            End If

            ' Attaches the balance-sheet report file, reusing an existing attachment record for
            ' the report when one is found.
            If oReport.ActualizarPorChk Then
                Dim FileData As Byte() = My.Resources.RPT_Sinf_BalanceGeneral06_4
                Dim FileAttachBAL As New CLS_FileAttach
                Dim FileAttachInfo As CLS_FileAttachInfo = FileAttachBAL.GetFileAttach("dbCONF_REPORTES", oReport.Id, False)
                If FileAttachInfo Is Nothing OrElse FileAttachInfo.Id <= 0 Then
                    FileAttachInfo = New CLS_FileAttachInfo With {
                        .ProgramSec = "dbCONF_REPORTES",
                        .IdSec = oReport.Id
                    }
                End If

                With FileAttachInfo
                    .AttachDate = Now
                    .FileName = "RPT_Sinf_BalanceGeneral06_4.rpt"
                    .FileData = FileData
                End With
                FileAttachBAL.Save(FileAttachInfo)
            End If


            Return oReport
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Balance-sheet SQL with the four table placeholders replaced.
    ''' </summary>
    Private Function GetBalanceGeneralScript(ByVal CuentasTableName As String,
                                                  ByVal DeptosTableName As String,
                                                  ByVal SaldosTableName As String,
                                                  ByVal PolizasTableName As String) As String
        Dim result As String = My.Resources.Script_Sinf_BalanceGeneral

        'Actualiza Nombre de la tabla de Cuentas Contables
        result = result.Replace("XECUENTACONTABLE", CuentasTableName)

        'Actualiza Nombre de la tabla de Deptos Contables
        result = result.Replace("XEDEPARTAMENTOCONTABLE", DeptosTableName)

        'Actualiza Nombre de la tabla de Saldos
        result = result.Replace("XESALDO", SaldosTableName)

        'Actualiza Nombre de la tabla de Polizas
        result = result.Replace("XEPOLIZA", PolizasTableName)
        Return result
    End Function

    ''' <summary>
    ''' Resolves a book's header table name in three steps: catalogue configuration by id, then its
    ''' tree configuration, then the book that configuration points to. If any lookup returns
    ''' Nothing, the next property access throws.
    ''' </summary>
    Private Function GetBookHeaderTableName(IdBook As Integer) As String
        Dim oBookBAL As New CLS_Book
        Dim oBookInfo As New CLS_BookInfo
        Dim oCatConfigBAL As New CLS_CatalogoConfigBAL
        Dim oCatConfigInfo As New CLS_CatalogoConfigInfo
        Dim oBookTreeStructCfg As New InternalBooks.CLS_BookTreeStructCfg
        Dim oBookTreeStructCfgInfo As New CLS_BookTreeStructCfgInfo

        oCatConfigInfo = oCatConfigBAL.GetEntityObject(IdBook)
        oBookTreeStructCfgInfo = oBookTreeStructCfg.GetEntityObject(oCatConfigInfo.IdTreeConfig)
        oBookInfo = oBookBAL.GetBook(oBookTreeStructCfgInfo.BookId)
        Return oBookInfo.HeaderTableName
    End Function

#Region " Implements "

    ''' <summary>
    ''' Reports the constant as this book's name to the base class, whatever name the DAL was
    ''' constructed with.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name() As String
        Get
            Return BookName
        End Get
    End Property


    ''' <summary>
    ''' Base-class hook. If anything here throws, the message is written to the console and rethrown
    ''' as a new exception without the original attached.
    ''' </summary>
    Public Overrides Sub VerifyHelpinFields()
        Try

        Catch ex As Exception
            Dim Msg As String
            Msg = String.Format("CLS_ProductCBAL.VerifyHelpinFields: {0}", ex.Message)
            System.Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Sub

#End Region
End Class

End Namespace
