' Business-layer logic for the "eEmployee" book. It answers employee lookups and saves by passing
' them to a CLS_EmployeeDAL instance, which the constructor creates and ConnectionString reads and
' writes. It also builds the book's structure (book header info plus a template of 31 field
' definitions) for registration under a given assembly name. It makes sure that a default
' integrador and a default subset exist for the book and are linked together.
' GetOrCreateDefaultIntegrador calls GetOrCreateDefaultSubset, and both find the book through
' CLS_Book.GetId(BookName), so the book must already be registered for the integrador to be
' created.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks

Namespace eBook.BusinessLayer.DefaultBooks

    ''' <summary>
    ''' Inherits CLS_BaseDefaultBook and fills in its Book_Name and VerifyHelpinFields members. All
    ''' of its data access goes through the single DAL instance held in m_EmployeeDAL.
    ''' </summary>
    Public Class CLS_EmployeeBAL
        Inherits CLS_BaseDefaultBook

#Region " Declarations "
        ''' <summary>
        ''' Serves as the book's name, description and header table name in
        ''' GetEmployeeBookStructure, and as the key passed to CLS_Book.GetId by both GetOrCreate
        ''' methods. Changing it changes which book record those lookups find.
        ''' </summary>
        Public Const BookName As String = "eEmployee"
        ''' <summary>
        ''' Created once in the constructor and never replaced. Every lookup, existence check and
        ''' save, plus the ConnectionString property, goes through this one object.
        ''' </summary>
        Private m_EmployeeDAL As CLS_EmployeeDAL
        ''' <summary>
        ''' Both the lookup and the Clave of a newly created integrador use this code. Once a save
        ''' succeeds, later calls find that record instead of creating another.
        ''' </summary>
        Public Const m_DefaultIntegradorCode As String = "eIntegradorEmployee"
        ''' <summary>
        ''' Both the lookup and the Code of a newly created subset use this code, so a saved subset
        ''' is found and reused on later calls.
        ''' </summary>
        Public Const m_DefaultSubsetCode As String = "eSubconjuntoEmployee"
#End Region

#Region " Properties "
        ''' <summary>
        ''' Stamped onto the template's Version in GetEmployeeBookStructure, so any book structure
        ''' produced by this class carries this value.
        ''' </summary>
        Public Const TemplateVersion As String = "4.5.1.6"

        ''' <summary>
        ''' Returns the BookName constant, so the base class and callers see the same name that the
        ''' lookups and the structure builder use.
        ''' </summary>
        Public Overrides ReadOnly Property Book_Name() As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' Keeps no value of its own. Reads and writes go straight to the DAL's ConnectionString,
        ''' so setting it affects every later query and save made through this instance.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_EmployeeDAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                m_EmployeeDAL.ConnectionString = Value
            End Set
        End Property
#End Region

#Region " Constructors "
        ''' <summary>
        ''' The base constructor runs first, then the DAL is created. ConnectionString and every
        ''' data method dereference m_EmployeeDAL, so any added constructor must also create it.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            m_EmployeeDAL = New CLS_EmployeeDAL
        End Sub
#End Region

        ''' <summary>
        ''' Overrides the base hook with an empty body. The Try/Catch holds no code, so calling it
        ''' has no effect.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()
            Try
            Catch exm As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Lookup by numeric Id. Whatever the DAL returns, including a missing record, is passed
        ''' back unchanged.
        ''' </summary>
        Public Function GetEmployee(ByVal Id As Long) As CLS_EmployeeInfo
            Return m_EmployeeDAL.GetEmployee(Id)
        End Function

        ''' <summary>
        ''' Overload keyed by RFC text. VB chooses it over the Long overload only when the argument
        ''' is a String; an Integer argument widens to Long and takes the Id overload.
        ''' </summary>
        Public Function GetEmployee(ByVal RFC As String) As CLS_EmployeeInfo
            Return m_EmployeeDAL.GetEmployee(RFC)
        End Function

        ''' <summary>
        ''' Finds an employee by employee number rather than by RFC or Id, handing the value
        ''' directly to the DAL.
        ''' </summary>
        Public Function GetEmployeeByNumEmpleado(ByVal NumEmpleado As String) As CLS_EmployeeInfo
            Return m_EmployeeDAL.GetEmployeeByNumEmpleado(NumEmpleado)
        End Function

        ''' <summary>
        ''' Existence check by RFC, returning the DAL's answer unchanged. No trimming or case
        ''' handling happens here.
        ''' </summary>
        Public Function EmployeeExists(ByVal RFC As String) As Boolean
            Return m_EmployeeDAL.EmployeeExists(RFC)
        End Function

        ''' <summary>
        ''' Chooses between insert and update from the entity's Id and returns the DAL's Integer
        ''' result. A Nothing argument raises an exception inside the Try, so it too comes out
        ''' through the Catch below.
        ''' </summary>
        Public Function Save(ByVal Employee As CLS_EmployeeInfo) As Integer
            Try
                If Not Employee Is Nothing Then
                    With Employee
                        ' An Id of 0 marks a new record: Id 0 goes to Insert, while Id 15 (or any
                        ' other non-zero value, negatives included) goes to Update.
                        If .Id = 0 Then
                            Return m_EmployeeDAL.Insert(Employee)
                        Else
                            Return m_EmployeeDAL.Update(Employee)
                        End If
                    End With
                Else
                    ' This message is caught by the Catch of this same method, so the caller
                    ' receives it with the "CLS_EmployeeBAL.Save: " prefix added.
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If
            Catch ex As Exception
                ' Every failure, from the DAL or from the Nothing check, is logged to the console
                ' and rethrown as a plain Exception carrying only the prefixed message text. The
                ' original exception type is not passed on to the caller.
                Dim sMessage As String = String.Format("CLS_EmployeeBAL.Save: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Builds the definition used to register this book: header info with folios starting at 1,
        ''' a template whose fields come from EmployeeFieldCollection and whose version is
        ''' TemplateVersion, plus the given assembly name and a fixed description.
        ''' </summary>
        Public Function GetEmployeeBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Try
                Dim strDescription As String = "Book para almacenar los datos de los Empleados."
                Dim BookInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo
                With BookInfo
                    ' Current and initial folio both start at 1, so a freshly registered book
                    ' begins numbering at its first folio.
                    .ActualFolio = 1
                    .InitialFolio = 1
                    ' The last-user field is taken from the global logged-in user's Login at the
                    ' moment of the call. If reading it fails, the Catch below wraps the error.
                    .LastUser = LORVAVEX.EVRERA.[GLOBAL].gUsuario.Login
                    .Name = BookName
                    .Description = BookName
                    ' The header table is named after the book itself, here "eEmployee".
                    .HeaderTableName = BookName
                    .Status = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Activo
                End With

                Dim Template As New CLS_Template
                With Template
                    .Description = BookName
                    ' EmployeeFieldCollection builds a new collection on every call, so each
                    ' structure gets its own field objects.
                    .Fields = EmployeeFieldCollection()
                    .Version = TemplateVersion
                End With

                ' The assembly name comes from the caller unchanged. The other three arguments are
                ' the values built above.
                Return New CLS_BookStructure(AssemblyName, BookInfo, strDescription, Template)
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_EmployeBAL.GetEmployeeBookStructure: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Shared, so it needs no instance and no DAL. It builds the ordered field list: each block
        ''' creates a new field object, sets it up and adds it once, and the order of the Add calls
        ''' is the order of the collection. Every field has Coord_X 0 and SectionType "E". Coord_Y
        ''' goes up by 20 per field from 0 to 620, except for a jump from 240 to 280.
        ''' </summary>
        Public Shared Function EmployeeFieldCollection() As CLS_Template_Field_Collection
            Try
                Dim fld_coll As New CLS_Template_Field_Collection
                Dim Fields As New CLS_Template_Fields

                '//RfcEmpresa,NumEmpleado,Curp,NumSeguridadSocial,FechaInicioRelLaboral,SalarioBaseCotApor,SalarioDiarioIntegrado,Departamento,ClaveEntFed

                '//RFC
                Fields = New CLS_Template_Fields
                ' RFC is the only field with a SpecialValidation ("PersonaFisica_RFC"). Like the
                ' following six fields, it is mandatory.
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "RFC"
                    .FieldName = "RFC"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .SpecialValidation = "PersonaFisica_RFC"
                    .TabIndex = 0
                    .Width = 112
                    .Hide = False
                End With
                fld_coll.Add(Fields)

                '//RAZON_SOCIAL
                Fields = New CLS_Template_Fields
                ' Razón social shares TabIndex 0 with RFC. RFC and this field are the only two
                ' that set Hide explicitly.
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 20
                    .Description = "RazonSocial"
                    .FieldName = "RazonSocial"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 0
                    .Width = 437
                    .Hide = False
                End With
                fld_coll.Add(Fields)

                '//Nombre
                Fields = New CLS_Template_Fields
                ' From here on, Documentation is filled in. TabIndex starts at 4 here, and the
                ' next field uses 4 as well.
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 40
                    .Description = "Nombre"
                    .Documentation = "Nombre"
                    .FieldName = "Nombre"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                ' Mandatory employer registration field, length 50, on the narrow 112 width like
                ' RFC.
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 60
                    .Description = "RegistroPatronal"
                    .Documentation = "RegistroPatronal"
                    .FieldName = "RegistroPatronal"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                ' The only field with FieldType "CLAVE". It holds the RFC of the employee's
                ' company, as its Documentation says.
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 80
                    .Description = "RFCEmpresa"
                    .Documentation = "RFC de la empresa a la que este empleado pertenece."
                    .FieldName = "RFCEmpresa"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 8
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                ' TabIndex goes up by 4 per field from 8 here to 112 on the last field. For
                ' example, Curp at 12, NumEmpleado at 16 and NumSeguridadSocial at 20.
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 100
                    .Description = "Curp"
                    .Documentation = "Curp"
                    .FieldName = "Curp"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 12
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                ' The last mandatory field. GetEmployeeByNumEmpleado looks employees up by this
                ' value.
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 120
                    .Description = "NumEmpleado"
                    .Documentation = "NumEmpleado"
                    .FieldName = "NumEmpleado"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                ' The first optional field. From here through AgrupadorSAT, every field is
                ' optional, with Length 300 and Width 437.
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 140
                    .Description = "NumSeguridadSocial"
                    .Documentation = "NumSeguridadSocial"
                    .FieldName = "NumSeguridadSocial"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 20
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 160
                    .Description = "Departamento"
                    .Documentation = "Departamento"
                    .FieldName = "Departamento"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 24
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 180
                    .Description = "Puesto"
                    .Documentation = "Puesto"
                    .FieldName = "Puesto"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 28
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 200
                    .Description = "RiesgoPuesto"
                    .Documentation = "RiesgoPuesto"
                    .FieldName = "RiesgoPuesto"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 32
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 220
                    .Description = "TipoRegimen"
                    .Documentation = "TipoRegimen"
                    .FieldName = "TipoRegimen"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 36
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 240
                    .Description = "TipoContrato"
                    .Documentation = "TipoContrato"
                    .FieldName = "TipoContrato"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 40
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                ' Coord_Y is 280 here although the previous field sits at 240, so the 260 row is
                ' left empty.
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 280
                    .Description = "TipoJornada"
                    .Documentation = "TipoJornada"
                    .FieldName = "TipoJornada"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 44
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 300
                    .Description = "Sindicalizado"
                    .Documentation = "Sindicalizado"
                    .FieldName = "Sindicalizado"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 48
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 320
                    .Description = "Antiguedad"
                    .Documentation = "Antiguedad"
                    .FieldName = "Antiguedad"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 52
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                ' The only field in the list with FieldType "FECHA".
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 340
                    .Description = "FechaInicioRelLaboral"
                    .Documentation = "FechaInicioRelLaboral"
                    .FieldName = "FechaInicioRelLaboral"
                    .FieldType = "FECHA"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 56
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                ' This and SalarioDiarioIntegrado are the two fields typed "NUMERO".
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 360
                    .Description = "SalarioBaseCotApor"
                    .Documentation = "SalarioBaseCotApor"
                    .FieldName = "SalarioBaseCotApor"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 60
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 380
                    .Description = "SalarioDiarioIntegrado"
                    .Documentation = "SalarioDiarioIntegrado"
                    .FieldName = "SalarioDiarioIntegrado"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 64
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 400
                    .Description = "PeriodicidadPago"
                    .Documentation = "PeriodicidadPago"
                    .FieldName = "PeriodicidadPago"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 68
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 420
                    .Description = "MetodoDePago"
                    .Documentation = "MetodoDePago"
                    .FieldName = "MetodoDePago"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 72
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 440
                    .Description = "Banco"
                    .Documentation = "Banco"
                    .FieldName = "Banco"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 76
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 460
                    .Description = "CuentaBancaria"
                    .Documentation = "CuentaBancaria"
                    .FieldName = "CuentaBancaria"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 80
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 480
                    .Description = "ClaveEntFed"
                    .Documentation = "ClaveEntFed"
                    .FieldName = "ClaveEntFed"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 84
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 500
                    .Description = "AgrupadorSAT"
                    .Documentation = "AgrupadorSAT"
                    .FieldName = "AgrupadorSAT"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 300
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 88
                    .Width = 437
                End With
                fld_coll.Add(Fields)

                '//CAMPOS DE MIGRACIÓN.

                '//EstatusMigracion
                Fields = New CLS_Template_Fields
                ' The only field given a DefaultValue (0). Its FieldType "SINO" and Length 5 fit
                ' the yes/no flag its Documentation describes.
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 520
                    .DefaultValue = 0
                    .Description = "EstatusMigracionZalbeno"
                    .Documentation = "Indica un valor boolean para saber si la migración zalbeno ya se realizó."
                    .FieldName = "EstatusMigracionZalbeno"
                    .FieldType = "SINO"
                    .isMandatory = False
                    .Length = 5
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 92
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                ' The last five fields (CLAVE_EMPRESA through CLAVE_CENTROC) all use Length 20 and
                ' Width 112, continuing Y at 540, 560, 580, 600 and 620.
                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 540
                    .Description = "CLAVE_EMPRESA"
                    .Documentation = "CLAVE_EMPRESA"
                    .FieldName = "CLAVE_EMPRESA"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 96
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 560
                    .Description = "CLAVE_SUCURSAL"
                    .Documentation = "CLAVE_SUCURSAL"
                    .FieldName = "CLAVE_SUCURSAL"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 100
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 580
                    .Description = "CLAVE_DEPARTAMENTO"
                    .Documentation = "CLAVE_DEPARTAMENTO"
                    .FieldName = "CLAVE_DEPARTAMENTO"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 104
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 600
                    .Description = "CLAVE_PUESTO"
                    .Documentation = "CLAVE_PUESTO"
                    .FieldName = "CLAVE_PUESTO"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 108
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                Fields = New CLS_Template_Fields
                With Fields
                    .BaseField = 0
                    .Coord_X = 0
                    .Coord_Y = 620
                    .Description = "CLAVE_CENTROC"
                    .Documentation = "CLAVE_CENTROC"
                    .FieldName = "CLAVE_CENTROC"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 20
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 112
                    .Width = 112
                End With
                fld_coll.Add(Fields)

                ' 31 fields are returned in the order added. Any exception while building them is
                ' logged and rethrown with the method name as prefix.
                Return fld_coll

            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_EmployeeBAL.EmployeeFieldCollection: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Looks up the integrador by m_DefaultIntegradorCode and returns it if it has a positive
        ''' Id. Otherwise it checks that the book is registered, fills in and saves the integrador,
        ''' then gets or creates the default subset and saves a link between the two.
        ''' </summary>
        Public Function GetOrCreateDefaultIntegrador() As CLS_IntegradorConfigInfo
            Dim oIntegradorBal As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_IntegradorConfigBAL
            Dim oIntegrador As CLS_IntegradorConfigInfo = oIntegradorBal.GetEntityObject(m_DefaultIntegradorCode)

            ' An integrador that already exists is returned at once. The subset link is saved only
            ' on the path that saves the integrador.
            If (Not oIntegrador Is Nothing) AndAlso (oIntegrador.Id > 0) Then
                Return oIntegrador
            End If

            Dim oBookBAL As New CLS_Book
            ' The book's Id is needed both for the integrador's BookId and, through
            ' GetOrCreateDefaultSubset, for the subset's SourceId.
            Dim iBookId As Integer = oBookBAL.GetId(BookName)

            ' If the book is not registered, nothing is saved, and the caller gets the lookup
            ' result unchanged. That may be Nothing or an object whose Id is not positive.
            If iBookId <= 0 Then
                Return oIntegrador
            End If

            Dim oScheduleConfig As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ScheduleConfigInfo

            ' An object returned by the lookup with a non-positive Id is reused rather than
            ' replaced. Only the properties set below are overwritten.
            If oIntegrador Is Nothing Then
                oIntegrador = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_IntegradorConfigInfo
            End If

            With oIntegrador
                .BookId = iBookId
                .Clave = m_DefaultIntegradorCode
                .Descripcion = "Integrador default del sistema para ver los Empleados."
                .Nombre = "Integrador Empleados"
                .ScheduleId = oScheduleConfig.Id
                .UsarAgenda = True
            End With

            ' The Id returned by Save is stored on the object, because the subset link below
            ' records oIntegrador.Id as its IntegradorId.
            oIntegrador.Id = oIntegradorBal.Save(oIntegrador)

            '//Hay que garantizar que el integrador tenga cuando menos un subconjunto asignado.
            Dim oSubset As CLS_SubsetInfo = Me.GetOrCreateDefaultSubset()
            ' The link joins the saved integrador to the subset by Id and carries the subset's
            ' Title as its name. The value returned by Save is not used.
            Dim oSubConjuntosIntegradorBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_SubConjuntosIntegradorBAL
            Dim oSubConjunto As New CLS_SubConjuntosIntegradorInfo With {
                .IntegradorId = oIntegrador.Id,
                .SubconjuntoId = oSubset.Id,
                .SubconjuntoName = oSubset.Title
            }
            oSubConjuntosIntegradorBAL.Save(oSubConjunto)

            Return oIntegrador
        End Function

        ''' <summary>
        ''' Returns the subset stored under m_DefaultSubsetCode. If none is found, it creates one
        ''' titled "Empleados" over the employee book, saves it and returns it with the Id given by
        ''' Save. A subset that is found is returned as-is, without checking its properties.
        ''' </summary>
        Public Function GetOrCreateDefaultSubset() As CLS_SubsetInfo
            Dim oSubsetBAL As New eBook.BusinessLayer.InternalBooks.CLS_SubSet
            Dim oSubset As CLS_SubsetInfo = oSubsetBAL.GetSubSetConfiguration(m_DefaultSubsetCode)

            If oSubset Is Nothing Then
                oSubset = New CLS_SubsetInfo

                With oSubset
                    ' The new subset cannot add, edit or delete rows. Of the three buttons it
                    ' sets, only the Excel button is shown.
                    .AllowDelete = False
                    .AllowEdit = False
                    .AllowNew = False
                    .Code = m_DefaultSubsetCode
                    .Title = "Empleados"
                    .SourceType = eBook.EntityObjects.InternalBooks.CLS_SubsetInfo.eSubSetSourceType.Documental
                    ' SourceId is the book's Id from CLS_Book.GetId. Unlike
                    ' GetOrCreateDefaultIntegrador, this method does not check that the Id is
                    ' positive before saving.
                    .SourceId = New CLS_Book().GetId(BookName)
                    .DisplayEmailButton = False
                    .DisplayExcelButton = True
                    .DisplayPreviewButton = False
                    ' The Id from Save is written back onto the object.
                    ' GetOrCreateDefaultIntegrador reads it as the SubconjuntoId of the link it
                    ' saves.
                    .Id = oSubsetBAL.Save(oSubset)
                End With

            End If

            Return oSubset
        End Function

    End Class
End Namespace
