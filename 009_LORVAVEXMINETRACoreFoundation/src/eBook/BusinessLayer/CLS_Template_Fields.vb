' Represents one field of a document template and moves it between three kinds of storage record:
' general records for text, date, file and yes/no fields, clave records, and number records. The
' private GetField overloads fill the properties from whichever record a constructor receives.
' ConvertToDataField maps the properties back for Save, which inserts when Id is 0 and updates
' otherwise. dataIsValid and NumberIsValid check a typed-in value against the field's type, its
' help catalogue (loaded once by Help and cached in m_HelpInfo) and the range or list rule in
' Validation. Shared helpers search fields by example, load a template's fields, and build fields
' from table schemas, giving numeric fields column-style letters.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects


Namespace eBook.BusinessLayer
   Public Class CLS_Template_Fields

#Region "Privados"
      ''' <summary>
      ''' Cache for the help catalogue reached through HelpId. The first Help call of either
      ''' overload fills it and later calls reuse it. dataIsValid also reads it directly.
      ''' </summary>
      Dim m_HelpInfo As CLS_TabEstInfo
      Private m_id As Integer
      Private m_description As String = ""
      Private m_obligatorio As Boolean = False
      ''' <summary>
      ''' Section code. Its default is the null character, which ActualConfigIsValid rejects, so it
      ''' must be set before Save. GetFieldCollection always uses "E", and GetFieldConfiguration
      ''' uses "E" or "D".
      ''' </summary>
      Private m_tiposec As Char
      ''' <summary>
      ''' Backs HelpId. A value above zero makes Help query a catalogue, and it makes numeric
      ''' validation check the catalogue instead of calling NumberIsValid.
      ''' </summary>
      Private m_configuracion As Integer
      Private m_campopadre As String = ""
      Private m_campofiltro As String = ""
      Private m_tablabinding As Integer
      Private m_campobinding As String = ""
      Private m_campollave As Boolean = False
      Private m_plantilla As Integer
      Private m_tipocampo As String = ""
      Private m_oculto As Boolean
      ''' <summary>
      ''' Starts True, so a new field is written as "Si" in general records unless it is cleared.
      ''' </summary>
      Private m_ActualizaChecka As Boolean = True
      Private m_password As Boolean
      Private m_tablapassword As Integer
      ''' <summary>
      ''' Held as Int16 although Length is exposed as Integer, so assigning a value outside the
      ''' Int16 range through Length throws an overflow. The clave and number loaders force this to
      ''' 50.
      ''' </summary>
      Private m_longitud As Int16 = 50
      Private m_validacion As String = ""
      Private m_tabindex As Integer
      Private m_campobase As Integer
      Private m_iddatos As Integer
      Private m_webservice As String = ""
      Private m_unico As Boolean = False
      Private m_multiple As Boolean = False
      Private m_formula As String = ""
      Private m_letra As String = ""
      Private m_ordencalculo As Integer
      Private m_sololectura As Boolean = False
      Private m_rel_def As Boolean = False
      Private m_nombre As String = ""
      Private m_documentacion As String = ""
      Private m_validacionespecial As String = ""
      Private m_funcionespecial As String = ""
      Private m_funcionautomatica As Boolean = False
      Private m_linkvista As Integer
      Private m_defvalue As String = ""
      Private m_hourtype As Boolean = False
      Private m_pageindex As Integer
      Private m_coord_x As Integer
      Private m_coord_y As Integer
      ''' <summary>
      ''' Also Int16, so Width values outside the Int16 range fail on assignment.
      ''' </summary>
      Private m_width As Int16 = 112
      Private m_isTotalizable As Boolean
      Private m_Multiline As Boolean
      Private m_LinkToBook As Integer
      Private m_UseColor As Boolean
      Private m_isEmail As Boolean
      Private m_EnvironmentVariable As CLS_EnvironmentVariables.eVariable
      Private m_DisplayFormat As String = ""
#End Region

#Region "Enumeradores"
      ''' <summary>
      ''' Carateres, Number and Numeric are aliases that share the values of Texto (0) and Numero
      ''' (3), so they compare equal to those members.
      ''' </summary>
      Public Enum eFieldTypes
         Texto = 0
         Fecha = 1
         Clave = 2
         Numero = 3
         Carateres = Texto
         Number = Numero
         Numeric = Numero

      End Enum

      ''' <summary>
      ''' Search order (BaseField) of the fixed fields of the signature books.
      ''' </summary>
      Public Enum eBaseField
         Ninguno = 0
         FechaFirmado = 1
         GrupoFirmante = 2
         Iniciales = 3
         DocID = 4
      End Enum

#End Region

#Region "Constructores"
      ''' <summary>
      ''' Leaves every property at its field default (Length 50, Width 112, ActualizaChecka True, Id
      ''' 0). A new instance is also the baseline FindBy compares against when it decides which
      ''' search criteria to send.
      ''' </summary>
      Public Sub New()

      End Sub

      ''' <summary>
      ''' Loads by type name and record id through the first GetField overload. An empty type, an id
      ''' of zero or less, or a missing record leaves the defaults in place and only writes a
      ''' console message. An unrecognized type name leaves the defaults silently.
      ''' </summary>
      Public Sub New(ByVal FieldType As String, ByVal FieldId As Integer)
         GetField(FieldType, FieldId)
      End Sub

      ''' <summary>
      ''' Fills from a general record that is already loaded; FieldType comes from the record's
      ''' F_Obs code.
      ''' </summary>
      Public Sub New(ByVal TextoFecha As CLS_DOC_GRL01)
         GetField(TextoFecha)
      End Sub

      ''' <summary>
      ''' Fills from a clave record; Length is forced to 50 rather than read.
      ''' </summary>
      Public Sub New(ByVal Clave As CLS_TemplateFieldInfo)
         GetField(Clave)
      End Sub

      ''' <summary>
      ''' Fills from a number record; FieldType becomes NUMERO and Length becomes 50.
      ''' </summary>
      Public Sub New(ByVal Numero As CLS_Doc_Num03)
         GetField(Numero)
      End Sub


#End Region

#Region "Propiedades"
      Public Property Id() As Integer
         Get
            Return m_id
         End Get
         Set(ByVal value As Integer)
            m_id = value
         End Set
      End Property

      Public Property Description() As String
         Get
            Return m_description
         End Get
         Set(ByVal value As String)
            m_description = value
         End Set
      End Property

      Public Property SectionType() As Char
         Get
            Return m_tiposec
         End Get
         Set(ByVal value As Char)
            m_tiposec = value
         End Set
      End Property

      Public Property isMandatory() As Boolean
         Get
            Return m_obligatorio
         End Get
         Set(ByVal value As Boolean)
            m_obligatorio = value
         End Set
      End Property

      ''' <summary>
      ''' Id of the help catalogue attached to the field, kept in m_configuracion.
      ''' </summary>
      Public Property HelpId() As Integer
         Get
            Return m_configuracion
         End Get
         Set(ByVal value As Integer)
            m_configuracion = value
         End Set
      End Property

      Public Property ParentField() As String
         Get
            Return m_campopadre
         End Get
         Set(ByVal value As String)
            m_campopadre = value
         End Set
      End Property

      Public Property FilterField() As String
         Get
            Return m_campofiltro
         End Get
         Set(ByVal value As String)
            m_campofiltro = value
         End Set
      End Property

      Public Property BindingTable() As Integer
         Get
            Return m_tablabinding
         End Get
         Set(ByVal value As Integer)
            m_tablabinding = value
         End Set
      End Property

      Public Property BindingField() As String
         Get
            Return m_campobinding
         End Get
         Set(ByVal value As String)
            m_campobinding = value
         End Set
      End Property

      ''' <summary>
      ''' Written as "Si"/"No" in general and number records, and read back with a case-insensitive
      ''' "SI" test.
      ''' </summary>
      Public Property isKeyField() As Boolean
         Get
            Return m_campollave
         End Get
         Set(ByVal value As Boolean)
            m_campollave = value
         End Set
      End Property

      Public Property TemplateId() As Integer
         Get
            Return m_plantilla
         End Get
         Set(ByVal value As Integer)
            m_plantilla = value
         End Set
      End Property

      ''' <summary>
      ''' Stored and returned trimmed and upper-cased, so callers can compare directly with "TEXTO",
      ''' "FECHA", "ARCHIVO", "SINO", "CLAVE" or "NUMERO". Assigning Nothing throws because Trim is
      ''' called on the value.
      ''' </summary>
      Public Property FieldType() As String
         Get
            Return m_tipocampo.Trim().ToUpper()
         End Get
         Set(ByVal value As String)
            m_tipocampo = value.Trim().ToUpper()
         End Set
      End Property

      ''' <summary>
      ''' When a hidden field holds non-blank data, dataIsValid accepts it without checks, as it
      ''' does for read-only fields.
      ''' </summary>
      Public Property Hide() As Boolean
         Get
            Return m_oculto
         End Get
         Set(ByVal value As Boolean)
            m_oculto = value
         End Set
      End Property

      Public Property ActualizaChecka() As Boolean
         Get
            Return m_ActualizaChecka
         End Get
         Set(ByVal value As Boolean)
            m_ActualizaChecka = value
         End Set
      End Property

      Public Property isPassword() As Boolean
         Get
            Return m_password
         End Get
         Set(ByVal value As Boolean)
            m_password = value
         End Set
      End Property

      Public Property PasswordTable() As Integer
         Get
            Return m_tablapassword
         End Get
         Set(ByVal value As Integer)
            m_tablapassword = value
         End Set
      End Property

      ''' <summary>
      ''' Exposed as Integer but stored in an Int16, so a value such as 40000 throws. This is why
      ''' GetFieldCollection clamps schema sizes to Int16.MaxValue.
      ''' </summary>
      Public Property Length() As Integer
         Get
            Return m_longitud
         End Get
         Set(ByVal value As Integer)
            m_longitud = value
         End Set
      End Property

      ''' <summary>
      ''' Rule text read by NumberIsValid. It takes the form "&gt;n", "&lt;n", "min-max" or a comma
      ''' list, and any of these may carry a "^".
      ''' </summary>
      Public Property Validation() As String
         Get
            Return m_validacion
         End Get
         Set(ByVal value As String)
            m_validacion = value
         End Set
      End Property

      Public Property TabIndex() As Integer
         Get
            Return m_tabindex
         End Get
         Set(ByVal value As Integer)
            m_tabindex = value
         End Set
      End Property

      ''' <summary>
      ''' Stored as an integer. The general and number loaders set it only when the record's CmpBase
      ''' text is a positive number, and ConvertToDataField writes it back as text.
      ''' </summary>
      Public Property BaseField() As Integer
         Get
            Return m_campobase
         End Get
         Set(ByVal value As Integer)
            m_campobase = value
         End Set
      End Property

      Public Property WebService() As String
         Get
            Return m_webservice
         End Get
         Set(ByVal value As String)
            m_webservice = value
         End Set
      End Property

      ''' <summary>
      ''' When True, LookforDuplicateData searches for another document with the same value, and
      ''' dataIsValid skips the catalogue existence check.
      ''' </summary>
      Public Property Unique() As Boolean
         Get
            Return m_unico
         End Get
         Set(ByVal value As Boolean)
            m_unico = value
         End Set
      End Property

      ''' <summary>
      ''' When True, dataIsValid does not require the value to exist in the help catalogue.
      ''' </summary>
      Public Property Multiple() As Boolean
         Get
            Return m_multiple
         End Get
         Set(ByVal value As Boolean)
            m_multiple = value
         End Set
      End Property

      Public Property Formula() As String
         Get
            Return m_formula
         End Get
         Set(ByVal value As String)
            m_formula = value
         End Set
      End Property

      ''' <summary>
      ''' Required for NUMERO fields by ActualConfigIsValid. GetLetter produces these as A to Z,
      ''' then AA, AB and so on.
      ''' </summary>
      Public Property Letter() As String
         Get
            Return m_letra
         End Get
         Set(ByVal value As String)
            m_letra = value
         End Set
      End Property

      Public Property CalculationOrder() As Integer
         Get
            Return m_ordencalculo
         End Get
         Set(ByVal value As Integer)
            m_ordencalculo = value
         End Set
      End Property

      Public Property Read_Only() As Boolean
         Get
            Return m_sololectura
         End Get
         Set(ByVal value As Boolean)
            m_sololectura = value
         End Set
      End Property

      ''' <summary>
      ''' Written as "1"/"0" in general and number records, and True only for the exact text "1"
      ''' when loaded.
      ''' </summary>
      Public Property Definitive() As Boolean
         Get
            Return m_rel_def
         End Get
         Set(ByVal value As Boolean)
            m_rel_def = value
         End Set
      End Property

      Public Property FieldName() As String
         Get
            Return m_nombre
         End Get
         Set(ByVal value As String)
            m_nombre = value
         End Set
      End Property

      Public Property Documentation() As String
         Get
            Return m_documentacion
         End Get
         Set(ByVal value As String)
            m_documentacion = value
         End Set
      End Property

      Public Property SpecialValidation() As String
         Get
            Return m_validacionespecial
         End Get
         Set(ByVal value As String)
            m_validacionespecial = value
         End Set
      End Property

      Public Property SpecialFunction() As String
         Get
            Return m_funcionespecial
         End Get
         Set(ByVal value As String)
            m_funcionespecial = value
         End Set
      End Property

      Public Property AutomaticSpecialFunction() As Boolean
         Get
            Return m_funcionautomatica
         End Get
         Set(ByVal value As Boolean)
            m_funcionautomatica = value
         End Set
      End Property

      Public Property LinkToBook() As Integer
         Get
            Return m_LinkToBook
         End Get
         Set(ByVal value As Integer)
            m_LinkToBook = value
         End Set
      End Property

      Public Property UseColor() As Boolean
         Get
            Return m_UseColor
         End Get
         Set(ByVal value As Boolean)
            m_UseColor = value
         End Set
      End Property

      Public Property View() As Integer
         Get
            Return m_linkvista
         End Get
         Set(ByVal value As Integer)
            m_linkvista = value
         End Set
      End Property

      Public Property DefaultValue() As String
         Get
            Return m_defvalue
         End Get
         Set(ByVal value As String)
            m_defvalue = value
         End Set
      End Property

      Public Property HourType() As Boolean
         Get
            Return m_hourtype
         End Get
         Set(ByVal value As Boolean)
            m_hourtype = value
         End Set
      End Property

      Public Property PageIndex() As Integer
         Get
            Return m_pageindex
         End Get
         Set(ByVal value As Integer)
            m_pageindex = value
         End Set
      End Property


      Public Property Coord_X() As Integer
         Get
            Return m_coord_x
         End Get
         Set(ByVal value As Integer)
            m_coord_x = value
         End Set
      End Property

      Public Property Coord_Y() As Integer
         Get
            Return m_coord_y
         End Get
         Set(ByVal value As Integer)
            m_coord_y = value
         End Set
      End Property

      Public Property Width() As Integer
         Get
            Return m_width
         End Get
         Set(ByVal value As Integer)
            m_width = value
         End Set
      End Property

      Property isTotalizable() As Boolean
         Get
            Return m_isTotalizable
         End Get
         Set(ByVal obj_value As Boolean)
            m_isTotalizable = obj_value
         End Set
      End Property

      Property MultiLine() As Boolean
         Get
            Return m_Multiline
         End Get
         Set(ByVal obj_value As Boolean)
            m_Multiline = obj_value
         End Set
      End Property


      Property IsEmail() As Boolean
         Get
            Return m_isEmail
         End Get
         Set(ByVal obj_value As Boolean)
            m_isEmail = obj_value
         End Set
      End Property

      Property EnvironmentVariable() As CLS_EnvironmentVariables.eVariable
         Get
            Return m_EnvironmentVariable
         End Get
         Set(ByVal obj_value As CLS_EnvironmentVariables.eVariable)
            m_EnvironmentVariable = obj_value
         End Set

      End Property

      Property DisplayFormat() As String
         Get
            Return m_DisplayFormat
         End Get
         Set(ByVal obj_value As String)
            m_DisplayFormat = obj_value
         End Set
      End Property

      ''' <summary>
      ''' Auto-implemented. Every loader and ConvertToDataField copy it across unchanged, for all
      ''' three record kinds.
      ''' </summary>
      Public Property FunctionInParameters As String

      Public Property FunctionOutParameters As String


#End Region

#Region "Metodos"


      ''' <summary>
      ''' Dispatches on the normalized type name to the matching data-layer loader, then to the
      ''' overload that copies the record. A record counts as found only when its id is above zero,
      ''' so a lookup that returns an empty record leaves this object untouched. Type names outside
      ''' the three case groups fall through with no message.
      ''' </summary>
      Private Sub GetField(ByVal FieldType As String, ByVal FieldId As Integer)
         Try
            ' AndAlso short-circuits, so Trim is never called on a Nothing type name.
            If Not FieldType Is Nothing AndAlso FieldType.Trim <> String.Empty AndAlso FieldId > 0 Then
               Dim x As CLS_DOC_CVE02
               Dim t As CLS_DOC_GRL01
               Dim num As CLS_Doc_Num03

               Select Case FieldType.Trim.ToUpper
                  Case "CLAVE"
                     x = New CLS_DOC_CVE02
                     Dim clave As CLS_TemplateFieldInfo = x.GetEntityObject(FieldId)
                     ' The record is copied only when GetEntityObject comes back with a positive
                     ' Id.
                     If clave.Id > 0 Then GetField(clave)


                  ' Four type names share the general record. The object's final type comes from
                  ' the record's F_Obs code, not from the name passed in, so asking for "TEXTO" on
                  ' a date record still yields FECHA.
                  Case "TEXTO", "FECHA", "ARCHIVO", "SINO"
                     t = New CLS_DOC_GRL01(FieldId)
                     With t
                        If .Id_Dato01 > 0 Then
                           GetField(t)
                        Else
                           Console.WriteLine("No encontré los datos de la clave solicitada.")
                        End If
                     End With

                  Case "NUMERO"
                     num = New CLS_Doc_Num03(FieldId)
                     With num
                        If .Id_Num > 0 Then GetField(num) Else Console.WriteLine("No encontré los datos de la clave solicitada.")
                     End With


               End Select

            Else
               Console.WriteLine("No recibí la información necesaria para cargar el objeto CLS_Template_Fields")

            End If

         Catch ex As Exception
            ' Errors are written to the console and rethrown as a plain Exception whose message is
            ' prefixed with the method name; callers see only that text.
            Dim msg As String = String.Format("CLS_TEMPLATE_FIELDS.getField: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)

         End Try

      End Sub

      ''' <summary>
      ''' Copies a general record and turns its text flags into booleans. "SI" in any case and with
      ''' any padding means True for the Si/No flags. Exactly "1" means True for Rel_Def, O_Dato,
      ''' Multiple and Unico. Field_is_Email is compared with the number 1. A Nothing record copies
      ''' nothing and raises no error.
      ''' </summary>
      Private Sub GetField(ByVal Field As CLS_DOC_GRL01)
         Try
            If Not Field Is Nothing Then
               With Field
                  AutomaticSpecialFunction = IIf(.FuncionAutomatica.Trim.ToUpper() = "SI", True, False)
                  ' The three tests run left to right, so CInt only ever sees numeric text. For
                  ' example, "3" sets BaseField to 3, while "", "abc" or "0" keep the current
                  ' value (0 on a new object).
                  If .CmpBase <> "" AndAlso IsNumeric(.CmpBase) AndAlso CInt(.CmpBase.ToString()) > 0 Then BaseField = .CmpBase.ToString()
                  BindingField = .Cmp_Binding
                  BindingTable = .Tab_Bng
                  DefaultValue = .DefValue
                  Definitive = IIf(.Rel_Def = "1", True, False)
                  Description = .Dato_Gen
                  Documentation = .Documentacion
                  FieldName = .Nombre

                  ' These codes mirror the ones ConvertToDataField writes: "1" is FECHA, "2" is
                  ' ARCHIVO, "3" is SINO. "0" or any other character loads as TEXTO.
                  Select Case .F_Obs
                     Case "1"c
                        FieldType = "FECHA"
                     Case "2"c
                        FieldType = "ARCHIVO"
                     Case "3"c
                        FieldType = "SINO"
                     Case Else
                        FieldType = "TEXTO"
                  End Select

                  FilterField = .Cmp_Filtro
                  HelpId = .C_Dato
                  Hide = IIf(.Oculto.Trim.ToUpper() = "SI", True, False)
                  ActualizaChecka = IIf(.ActualizaChecka.Trim.ToUpper() = "SI", True, False)
                  ' Id comes from Id_Dato01, the same key that GetField(String, Integer) checks
                  ' before calling here.
                  Id = .Id_Dato01
                  isKeyField = IIf(.Llave.Trim.ToUpper() = "SI", True, False)
                  isMandatory = IIf(.O_Dato = "1", True, False)
                  HourType = .HourType
                  Length = .Longitud
                  PageIndex = .Page_Index
                  ParentField = .Cmp_Padre
                  Multiple = IIf(.Multiple = "1", True, False)
                  Read_Only = IIf(.SoloLectura.Trim.ToUpper() = "SI", True, False)
                  SectionType = .Tipo_Sec
                  SpecialFunction = .FuncionEsp
                  SpecialValidation = .ValidacionEsp
                  TabIndex = .Idx_Tab
                  TemplateId = .Cve_Doc
                  Unique = IIf(.Unico = "1", True, False)
                  Coord_X = .Coord_X
                  Coord_Y = .Coord_Y
                  Width = .Width
                  MultiLine = .Multilinea
                  IsEmail = IIf(.Field_is_Email = 1, True, False)
                  EnvironmentVariable = .EnvironmentVariable
                  DisplayFormat = .DisplayFormat
                  FunctionInParameters = .FunctionInParameters
                  FunctionOutParameters = .FunctionOutParameters

               End With
            End If
         Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATE_FIELDS.getfield: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Sub

      ''' <summary>
      ''' Copies a clave record field by field. Its flags are already typed, so no text conversion
      ''' happens. Length is forced to 50. Properties this record does not supply keep their current
      ''' values, including ActualizaChecka, Formula, Letter, CalculationOrder, MultiLine, IsEmail,
      ''' HourType and UseColor.
      ''' </summary>
      Private Sub GetField(ByVal Clave As CLS_TemplateFieldInfo)
         Try
            If Not Clave Is Nothing Then
               With Clave
                  AutomaticSpecialFunction = .AutomaticSpecialFunction
                  BaseField = .BaseField
                  BindingField = .BindingField
                  BindingTable = .BindingTable
                  DefaultValue = .DefaultValue
                  Definitive = .Definitive
                  Description = .Description
                  Documentation = .Documentation
                  FieldName = .FieldName
                  FieldType = .FieldType
                  FilterField = .FilterField
                  HelpId = .HelpId
                  Hide = .Hide
                  Id = .Id
                  isKeyField = .IsKeyField
                  isMandatory = .IsMandatory
                  isPassword = .IsPassword
                  Length = 50
                  PageIndex = .PageIndex
                  ParentField = .ParentField
                  PasswordTable = .PasswordTable
                  Read_Only = .ReadOnly
                  SectionType = .SectionType
                  SpecialFunction = .SpecialFunction
                  SpecialValidation = .SpecialValidation
                  TabIndex = .TabIndex
                  TemplateId = .TemplateId
                  Unique = .Unique
                  WebService = .WebService
                  Coord_X = .Coord_X
                  Coord_Y = .Coord_Y
                  Width = .Width
                  EnvironmentVariable = .EnvironmentVariable
                  DisplayFormat = .DisplayFormat
                  FunctionInParameters = .FunctionInParameters
                  FunctionOutParameters = .FunctionOutParameters

               End With
            End If
         Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATE_FIELDS.getField: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Sub

      ''' <summary>
      ''' Uses the same text-to-boolean conversions as the general loader, but FieldType is always
      ''' NUMERO, Description comes from Dato_Num and HelpId from C_Num. It also reads number-only
      ''' data such as Formula, Letter, CalculationOrder, LinkToBook, View and Totalizable. Length
      ''' is forced to 50, and ActualizaChecka, HourType, MultiLine and IsEmail are not read.
      ''' </summary>
      Private Sub GetField(ByVal Numero As CLS_Doc_Num03)
         Try
            If Not Numero Is Nothing Then
               With Numero

                  AutomaticSpecialFunction = IIf(.FuncionAutomatica.Trim.ToUpper() = "SI", True, False)
                  If .CmpBase <> "" AndAlso IsNumeric(.CmpBase) AndAlso CInt(.CmpBase.ToString()) > 0 Then BaseField = .CmpBase.ToString()
                  BindingField = .Cmp_Binding
                  BindingTable = .Tab_Bng
                  DefaultValue = .DefValue
                  Definitive = IIf(.Rel_Def = "1", True, False)
                  Description = .Dato_Num
                  Documentation = .Documentacion
                  FieldName = .Nombre
                  FieldType = "NUMERO"
                  FilterField = .Cmp_Filtro
                  HelpId = .C_Num
                  Hide = IIf(.Oculto.Trim.ToUpper() = "SI", True, False)
                  Id = .Id_Num
                  isKeyField = IIf(.Llave.Trim.ToUpper() = "SI", True, False)
                  isMandatory = IIf(.O_Num = "1", True, False)
                  CalculationOrder = .OrdenCalculo
                  Formula = .Formula
                  Length = 50
                  PageIndex = .Page_Index
                  ParentField = .Cmp_Padre
                  Letter = .Letra
                  LinkToBook = .LinkBook
                  UseColor = .UseColor
                  Read_Only = IIf(.SoloLectura.Trim.ToUpper() = "SI", True, False)
                  SectionType = .Tipo_Sec
                  SpecialFunction = .FuncionEsp
                  SpecialValidation = .ValidacionEsp
                  TabIndex = .Idx_Tab
                  TemplateId = .Cve_Doc
                  ' The comparison result is assigned directly, so only the exact text "1" makes
                  ' the field unique.
                  Unique = .Unico = "1"
                  Validation = .Valida
                  View = .LinkVista
                  Coord_X = .Coord_X
                  Coord_Y = .Coord_Y
                  Width = .Width
                  isTotalizable = .Totalizable
                  EnvironmentVariable = .EnvironmentVariable
                  DisplayFormat = .DisplayFormat
                  FunctionInParameters = .FunctionInParameters
                  FunctionOutParameters = .FunctionOutParameters
               End With
            End If
         Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATE_FIELDS.getField: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Sub

      ''' <summary>
      ''' Returns the field's help catalogue, loading it through CLS_HELP only when HelpId is above
      ''' zero. The loaded object goes into m_HelpInfo before its Id is tested. A later call
      ''' therefore returns the cached object as it is, without repeating that test. With HelpId
      ''' zero nothing is loaded and Nothing is returned every time.
      ''' </summary>
      Public Function Help() As CLS_TabEstInfo
         Dim hlp As CLS_TabEstInfo = Nothing
         If m_HelpInfo Is Nothing Then
            If m_configuracion > 0 Then
               With New CLS_HELP
                  m_HelpInfo = .GetHelp(m_configuracion)
                  If m_HelpInfo.Id > 0 Then
                     hlp = m_HelpInfo
                  Else
                     hlp = Nothing
                  End If
               End With
            Else
               hlp = Nothing
            End If
         Else
            hlp = m_HelpInfo
         End If
         Return hlp
      End Function

      ''' <summary>
      ''' Works like Help(), but the lookup runs against the given connection string. Both overloads
      ''' share m_HelpInfo, so whichever runs first decides where the cached catalogue came from;
      ''' once the cache is filled, the argument has no effect.
      ''' </summary>
      Public Function Help(connectionString As String) As CLS_TabEstInfo
         Dim hlp As CLS_TabEstInfo = Nothing
         If m_HelpInfo Is Nothing Then
            If m_configuracion > 0 Then
               With New CLS_HELP()
                  .ConnectionString = connectionString
                  m_HelpInfo = .GetHelp(m_configuracion)
                  If m_HelpInfo.Id > 0 Then
                     hlp = m_HelpInfo
                  Else
                     hlp = Nothing
                  End If
               End With
            Else
               hlp = Nothing
            End If
         Else
            hlp = m_HelpInfo
         End If
         Return hlp
      End Function

      ''' <summary>
      ''' Returns an empty string when Data is acceptable, otherwise a message for the user. The
      ''' check depends on FieldType: CLAVE and TEXTO values must exist in the help catalogue, FECHA
      ''' must parse as a date, and NUMERO goes to the catalogue or to NumberIsValid. ARCHIVO and
      ''' SINO pass unchecked. Blank data fails only when the field is mandatory. Data must not be
      ''' Nothing, since Trim is called on it first.
      ''' </summary>
      Public Function dataIsValid(ByVal Data As String) As String
         Dim err As String = ""

         If Data.Trim <> "" Then
            ' Non-blank values on read-only or hidden fields are accepted without any type or
            ' catalogue check.
            If Me.Read_Only Or Me.Hide Then
               'No Validamos los campos que son del sistema o de solo lectura
               err = ""
            Else
               Select Case Me.FieldType.Trim.ToUpper
                  Case "CLAVE", "TEXTO"
                     ' Help fills m_HelpInfo as a side effect. The condition below reads that
                     ' field rather than this local, so with HelpId zero m_HelpInfo stays Nothing
                     ' and the existence check is skipped.
                     Dim hlp As CLS_TabEstInfo = Me.Help()
                     ' Unique fields skip the catalogue test; LookforDuplicateData is where Unique
                     ' is acted on.
                     If Me.Unique Then
                     Else
                        With New CLS_HELP
                           ' The check runs only when a catalogue was loaded and the field does
                           ' not allow multiple values. The trimmed data is searched, while the
                           ' message shows it untrimmed.
                           If Not m_HelpInfo Is Nothing AndAlso Me.Multiple = False AndAlso
                              Not .ChkifExistsinHelp(m_HelpInfo, Data.Trim) Then
                              err = $"No encuentro {Data} en {m_HelpInfo.Description}"
                           End If
                        End With
                     End If


                  Case "FECHA"
                     ' IsDate parses with the current culture, so which day and month order is
                     ' accepted depends on the machine's settings.
                     If Not IsDate(Data) Then err = "Debe teclear una fecha válida."

                  Case "NUMERO"
                     ' A catalogue takes precedence: with HelpId above zero, the range or list
                     ' rule in Validation is never consulted.
                     If Me.HelpId > 0 Then
                        'Verificamos que el valor exista en el catálogo. 
                        m_HelpInfo = Me.Help()
                        If Me.Unique Then
                        Else
                           With New CLS_HELP
                              If Not m_HelpInfo Is Nothing AndAlso Me.Multiple = False AndAlso
                                 Not .ChkifExistsinHelp(m_HelpInfo, Data.Trim) Then
                                 err = $"No encuentro {Data} en {m_HelpInfo.Description}"
                              End If
                           End With
                        End If
                     Else
                        ' Without a catalogue, the number must parse and satisfy the rule in
                        ' Validation.
                        err = NumberIsValid(Data)

                     End If
               End Select

            End If
         Else
            'sólo validamos si es obligatorio, ya que es una cadena vacía
            If Me.isMandatory Then
               err = $"El campo {Me.Description} es obligatorio."
            Else
            End If
         End If

         Return err

      End Function

      ''' <summary>
      ''' Same rules as the one-argument dataIsValid, but both the catalogue load and the existence
      ''' check run against connectionString.
      ''' </summary>
      Public Function dataIsValid(ByVal Data As String, connectionString As String) As String
         Dim err As String = ""

         If Data.Trim <> "" Then
            If Me.Read_Only Or Me.Hide Then
               'No Validamos los campos que son del sistema o de solo lectura
               err = ""
            Else
               Select Case Me.FieldType.Trim.ToUpper
                  Case "CLAVE", "TEXTO"
                     Dim hlp As CLS_TabEstInfo = Me.Help(connectionString)
                     If Me.Unique Then
                     Else
                        With New CLS_HELP()
                           .ConnectionString = connectionString
                           If Not m_HelpInfo Is Nothing AndAlso Me.Multiple = False AndAlso
                              Not .ChkifExistsinHelp(m_HelpInfo, Data.Trim) Then
                              err = $"No encuentro {Data} en {m_HelpInfo.Description}"
                           End If
                        End With
                     End If


                  Case "FECHA"
                     If Not IsDate(Data) Then err = "Debe teclear una fecha válida."

                  Case "NUMERO"
                     If Me.HelpId > 0 Then
                        'Verificamos que el valor exista en el catálogo. 
                        m_HelpInfo = Me.Help(connectionString)
                        If Me.Unique Then
                        Else
                           With New CLS_HELP
                              .ConnectionString = connectionString
                              If Not m_HelpInfo Is Nothing AndAlso Me.Multiple = False AndAlso
                                 Not .ChkifExistsinHelp(m_HelpInfo, Data.Trim) Then
                                 err = $"No encuentro {Data} en {m_HelpInfo.Description}"
                              End If
                           End With
                        End If
                     Else
                        err = NumberIsValid(Data)

                     End If
               End Select

            End If
         Else
            'sólo validamos si es obligatorio, ya que es una cadena vacía
            If Me.isMandatory Then
               err = $"El campo {Me.Description} es obligatorio."
            Else
            End If
         End If

         Return err

      End Function

      ''' <summary>
      ''' Returns an empty string or a message. Blank input passes, and non-numeric input fails
      ''' first. After that, the first marker found in Validation picks the rule, tested in the
      ''' order "&gt;", "&lt;", "-", ","; an empty rule or one with none of these accepts any
      ''' number. Exit Try leaves the block with the message set and falls through to Return. A
      ''' badly formed rule that fails to parse comes back as a wrapped exception, not a message.
      ''' </summary>
      Private Function NumberIsValid(ByVal number As String) As String
         Dim err As String = ""
         Dim isValidResolution As Boolean = False

         Try

            If number.Trim <> "" Then

               If Not IsNumeric(number.Trim) Then
                  err = $"La expresión capturada en {Me.Description} no es un valor numérico."
                  Exit Try
               Else
               End If

               If Me.Validation.Trim <> "" Then
                  'Validamos que se ajuste a una regla
                  If Me.Validation.Trim.LastIndexOf(">") > -1 Then
                     'No incluir
                     Dim val() As Char
                     If Me.Validation.Trim.LastIndexOf("^") > -1 Then
                        ' For ">10" the bound is taken from index 1 with length Length-1, giving
                        ' "10". When a "^" is present the last character is also dropped, so
                        ' ">10^" also gives "10". The test stays strict either way: 10 fails and
                        ' 10.5 passes.
                        val = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 2)
                     Else
                        val = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 1)
                     End If
                     If Double.Parse(number.Trim) <= Double.Parse(val) Then
                        err = "El número debe ser mayor a " & New String(val)
                        Exit Try
                     End If
                  ElseIf Me.Validation.Trim.LastIndexOf("<") > -1 Then
                     Dim val() As Char
                     If Me.Validation.Trim.LastIndexOf("^") > -1 Then
                        ' Mirrors the ">" branch. For "<100" or "<100^" the bound is "100", and
                        ' any number of 100 or more fails.
                        val = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 2)
                     Else
                        val = Me.Validation.Trim.ToCharArray(1, Me.Validation.Trim.Length - 1)
                     End If
                     If Double.Parse(number.Trim) >= Double.Parse(val) Then
                        err = "El número debe ser menor a " & New String(val)
                        Exit Try
                     End If
                  ElseIf Me.Validation.Trim.LastIndexOf("-") > -1 Then

                     ' The text before the last "-" is the minimum; for "5-20" that is "5".
                     ' Because LastIndexOf is used, "-5-20" gives a minimum of "-5".
                     Dim val() As Char = Me.Validation.Trim.ToCharArray(0, Me.Validation.Trim.LastIndexOf("-"))
                     Dim numMin As Double = Double.Parse(New String(val))

                     If Me.Validation.Trim.LastIndexOf("^") > -1 Then
                        ' The text after the last "-" is the maximum. For "5-20" the start is 2
                        ' and the length is 4-1-1 = 2, giving "20". For "5-20^" the extra -1 drops
                        ' the "^" and also gives "20".
                        val = Me.Validation.Trim.ToCharArray(Me.Validation.Trim.LastIndexOf("-") + 1, Me.Validation.Trim.Length - Me.Validation.Trim.LastIndexOf("-") - 2)
                     Else
                        val = Me.Validation.Trim.ToCharArray(Me.Validation.Trim.LastIndexOf("-") + 1, Me.Validation.Trim.Length - Me.Validation.Trim.LastIndexOf("-") - 1)
                     End If

                     Dim numMax As Double = Double.Parse(New String(val))

                     ' Both bounds are inclusive here: with "5-20", 5 and 20 pass while 4.9 and
                     ' 20.1 fail. Or evaluates both sides, so the input is parsed twice.
                     If numMin > Double.Parse(number.Trim) Or Double.Parse(number.Trim) > numMax Then
                        err = $"El número debe estar en el rango de {numMin} y {numMax}"
                        Exit Try
                     Else

                     End If

                  ElseIf Me.Validation.Trim.LastIndexOf(",") > -1 Then
                     'Se formó con base en una lista

                     Dim rangos() As String = Me.Validation.Trim.Split(",")
                     ' Split uses "," alone, so any spaces stay inside each entry, and " 2" never
                     ' equals a trimmed input of "2".
                     Dim i As Integer
                     For i = 0 To rangos.Length - 1
                        ' Entries are compared as text, not as numbers. With "1,2,3^" the input
                        ' "3" matches because "3" & "^" equals "3^", but "2.0" does not match "2".
                        If rangos(i).LastIndexOf("^") > -1 Then
                           If (number.Trim & "^") = rangos(i) Then
                              isValidResolution = True
                              Exit For
                           End If
                        Else
                           If number.Trim = rangos(i) Then
                              isValidResolution = True
                              Exit For
                           End If
                        End If
                     Next
                     If isValidResolution = False Then
                        err = $"El número no se encuentra en la lista: {Me.Validation.Trim}"
                        Exit Try
                     End If
                  End If

               End If

            End If

         Catch ex As Exception
            Dim msg As String = String.Format("CLS_TEMPLATE_FIELDS.numberIsValid: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try

         Return err
      End Function

      ''' <summary>
      ''' Looks in TableName for a document whose FieldName column, right-trimmed, equals the
      ''' trimmed value, and returns that document's num_doc. It returns 0 when the field is not
      ''' Unique, the value is blank, nothing matches, or the first returned row is the current
      ''' document. Only the first row is examined. For example, when editing document 12, a first
      ''' row holding 12 gives 0 and one holding 15 gives 15.
      ''' </summary>
      Public Function LookforDuplicateData(ByVal ActualNumDoc As String, ByVal TableName As String, ByVal ActualData As String) As Integer
         Dim DupNumDoc As Integer
         Dim tab As DataTable
         Dim CurrentNumDoc As Integer = 0

         Try
            Dim Cols() As String = {"num_doc"}
            If Not String.IsNullOrEmpty(TableName) Then


               ' A blank or non-numeric ActualNumDoc leaves CurrentNumDoc at 0. Because the filter
               ' requires num_doc > 0, any match then counts as a duplicate, as for a new
               ' document.
               If Not ActualNumDoc Is Nothing AndAlso ActualNumDoc.Trim <> "" AndAlso IsNumeric(ActualNumDoc) Then CurrentNumDoc = ActualNumDoc

               If Me.Unique AndAlso Not ActualData Is Nothing AndAlso ActualData.Trim <> "" Then

                  ' Single quotes in the value are doubled so it stays one SQL string literal.
                  ' FieldName is inserted into the filter as it is, so it must be a valid column
                  ' name of TableName.
                  tab = GetSimpleQueryTable(Cols, TableName, $"rtrim({Me.FieldName}) = '{ActualData.Trim.Replace("'", "''")}' and num_doc > 0")
                  ' IsDBNull is tested first, so the comparison below only ever sees a non-null
                  ' num_doc.
                  If Not tab Is Nothing AndAlso tab.Rows.Count > 0 AndAlso Not IsDBNull(tab.Rows(0).Item("num_doc")) Then
                     ' The row value is converted to Integer at run time for both the comparison
                     ' and the result.
                     If CurrentNumDoc <> tab.Rows(0).Item("NUM_DOC") Then
                        DupNumDoc = tab.Rows(0).Item("num_doc")
                        Exit Try
                     End If

                  End If

               End If

            Else
               Console.WriteLine("LookforDuplicateData: No recibí el nombre de la tabla a validar.")

            End If

         Catch ex As Exception
            Dim msg As String = $"CLS_TEMPLATE_FIELDS.LookforDuplicateData: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)

         End Try

         Return DupNumDoc
      End Function

      ''' <summary>
      ''' Behaves the same as the four-argument LookforDuplicateData, running the query on the given
      ''' connection string.
      ''' </summary>
      Public Function LookforDuplicateDataExternal(ByVal ActualNumDoc As String, ByVal TableName As String, ByVal ActualData As String, ByVal ConnectionString As String) As Integer
         Dim DupNumDoc As Integer
         Dim tab As DataTable
         Dim CurrentNumDoc As Integer = 0

         Try
            Dim Cols() As String = {"num_doc"}
            If Not String.IsNullOrEmpty(TableName) Then


               If Not ActualNumDoc Is Nothing AndAlso ActualNumDoc.Trim <> "" AndAlso IsNumeric(ActualNumDoc) Then CurrentNumDoc = ActualNumDoc

               If Me.Unique AndAlso Not ActualData Is Nothing AndAlso ActualData.Trim <> "" Then

                  tab = GetSimpleQueryTable(Cols, TableName, $"rtrim({Me.FieldName}) = '{ActualData.Trim.Replace("'", "''")}' and num_doc > 0", ConnectionString)
                  If Not tab Is Nothing AndAlso tab.Rows.Count > 0 AndAlso Not IsDBNull(tab.Rows(0).Item("num_doc")) Then
                     If CurrentNumDoc <> tab.Rows(0).Item("NUM_DOC") Then
                        DupNumDoc = tab.Rows(0).Item("num_doc")
                        Exit Try
                     End If

                  End If

               End If

            Else
               Console.WriteLine("LookforDuplicateData: No recibí el nombre de la tabla a validar.")

            End If

         Catch ex As Exception
            Dim msg As String = $"CLS_TEMPLATE_FIELDS.LookforDuplicateData: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)

         End Try

         Return DupNumDoc
      End Function

      ''' <summary>
      ''' Same search as the three-argument overload, run on ConnectionString.
      ''' </summary>
      Public Function LookforDuplicateData(ByVal ActualNumDoc As String, ByVal TableName As String, ByVal ActualData As String, ConnectionString As String) As Integer
         Dim DupNumDoc As Integer
         Dim tab As DataTable
         Dim CurrentNumDoc As Integer = 0

         Try
            Dim Cols() As String = {"num_doc"}
            If Not String.IsNullOrEmpty(TableName) Then


               If Not ActualNumDoc Is Nothing AndAlso ActualNumDoc.Trim <> "" AndAlso IsNumeric(ActualNumDoc) Then CurrentNumDoc = ActualNumDoc

               If Me.Unique AndAlso Not ActualData Is Nothing AndAlso ActualData.Trim <> "" Then

                  tab = GetSimpleQueryTable(Cols, TableName, $"rtrim({Me.FieldName}) = '{ActualData.Trim.Replace("'", "''")}' and num_doc > 0", ConnectionString)
                  If Not tab Is Nothing AndAlso tab.Rows.Count > 0 AndAlso Not IsDBNull(tab.Rows(0).Item("num_doc")) Then
                     If CurrentNumDoc <> tab.Rows(0).Item("NUM_DOC") Then
                        DupNumDoc = tab.Rows(0).Item("num_doc")
                        Exit Try
                     End If

                  End If

               End If

            Else
               Console.WriteLine("LookforDuplicateData: No recibí el nombre de la tabla a validar.")

            End If

         Catch ex As Exception
            Dim msg As String = $"CLS_TEMPLATE_FIELDS.LookforDuplicateData: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)

         End Try

         Return DupNumDoc
      End Function

      ''' <summary>
      ''' Saves with the global system connection string.
      ''' </summary>
      Public Function Save() As Integer
         Return Save(Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
      End Function

      ''' <summary>
      ''' Validates first. ActualConfigIsValid throws instead of returning False, so an incomplete
      ''' field surfaces here as a wrapped exception. An Id of 0 goes to Insert and any other Id to
      ''' Update, and the data layer's return value is passed back. A FieldType outside the known
      ''' names returns 0 without saving.
      ''' </summary>
      Public Function Save(ConnString As String) As Integer
         Try
            If Me.ActualConfigIsValid Then

               Select Case Me.FieldType
                  Case "TEXTO", "FECHA", "ARCHIVO", "SINO"
                     ' General and number records save themselves with the connection passed in.
                     ' The clave path instead hands its record to a CLS_DOC_CVE02 whose
                     ' ConnectionString is set.
                     With CType(ConvertToDataField(), CLS_DOC_GRL01)
                        If Me.Id = 0 Then
                           Return .Insert(ConnString)
                        Else
                           Return .Update(ConnString)
                        End If
                     End With

                  Case "CLAVE"
                     With New CLS_DOC_CVE02 With {.ConnectionString = ConnString}
                        ' ConvertToDataField returns Object, so this assignment converts it to the
                        ' typed record at run time.
                        Dim ClaveInfo As CLS_TemplateFieldInfo = ConvertToDataField()
                        If Me.Id = 0 Then
                           Return .Insert(ClaveInfo)
                        Else
                           Return .Update(ClaveInfo)
                        End If
                     End With

                  Case "NUMERO"
                     With CType(ConvertToDataField(), CLS_Doc_Num03)
                        If Me.Id = 0 Then
                           Return .Insert(ConnString)
                        Else
                           Return .Update(ConnString)
                        End If
                     End With
               End Select

            End If

         Catch ex As Exception
            Dim msg As String = $"CLS_TEMPLATE_FIELDS.Save: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try

      End Function

      ''' <summary>
      ''' Builds the storage record that matches FieldType, encoding booleans the way the GetField
      ''' loaders decode them. Text flags become "Si"/"No", and mandatory, definitive, multiple and
      ''' unique become "1"/"0", so a save followed by a load keeps the values. FieldName is written
      ''' to both Nom_Col and Nombre. An unrecognized type returns Nothing.
      ''' </summary>
      Friend Function ConvertToDataField() As Object

         Dim Field As Object = Nothing

         Try
            Dim TextField As CLS_DOC_GRL01
            Dim NumField As CLS_Doc_Num03

            Select Case Me.FieldType
               Case "TEXTO", "FECHA", "ARCHIVO", "SINO"

                  TextField = New CLS_DOC_GRL01
                  With TextField
                     .C_Dato = Me.HelpId
                     .Cmp_Binding = Me.BindingField
                     .Cmp_Filtro = Me.FilterField
                     .Cmp_Padre = Me.ParentField
                     .CmpBase = Me.BaseField.ToString()
                     .Coord_X = Me.Coord_X
                     .Coord_Y = Me.Coord_Y
                     .Cve_Doc = Me.TemplateId
                     .Dato_Gen = Me.Description
                     .DefValue = Me.DefaultValue
                     .Documentacion = Me.Documentation

                     ' Reverse of the F_Obs decoding in GetField: TEXTO is 0, FECHA 1, ARCHIVO 2,
                     ' SINO 3.
                     Select Case Me.FieldType.Trim.ToUpper
                        Case "TEXTO"
                           .F_Obs = "0"
                        Case "FECHA"
                           .F_Obs = "1"
                        Case "ARCHIVO"
                           .F_Obs = "2"
                        Case "SINO"
                           .F_Obs = "3"
                     End Select

                     ' Written as a number here, and compared with 1 when the record is loaded.
                     .Field_is_Email = IIf(Me.IsEmail, 1, 0)
                     .FuncionAutomatica = IIf(Me.AutomaticSpecialFunction, "Si", "No")
                     .FuncionEsp = Me.SpecialFunction
                     .HourType = Me.HourType
                     .Id_Dato01 = Me.Id
                     .Idx_Tab = Me.TabIndex
                     .Llave = IIf(Me.isKeyField, "Si", "No")
                     ' Only the general record receives Length; the clave and number records get
                     ' none, and their loaders fix Length at 50.
                     .Longitud = Me.Length
                     .Multilinea = Me.MultiLine
                     .Multiple = IIf(Me.Multiple, "1", "0")
                     .Nom_Col = Me.FieldName
                     .Nombre = Me.FieldName
                     .O_Dato = IIf(Me.isMandatory, "1", "0")
                     .Oculto = IIf(Me.Hide, "Si", "No")
                     .Page_Index = Me.PageIndex
                     .Plantilla = Me.TemplateId
                     .Rel_Def = IIf(Me.Definitive, "1", "0")
                     .SoloLectura = IIf(Me.Read_Only, "Si", "No")
                     .Tab_Bng = Me.BindingTable
                     .Tipo_Sec = Me.SectionType
                     .Unico = IIf(Me.Unique, "1", "0")
                     .ValidacionEsp = Me.SpecialValidation
                     .Width = Me.Width
                     .EnvironmentVariable = Me.EnvironmentVariable
                     .DisplayFormat = Me.DisplayFormat
                     .FunctionInParameters = Me.FunctionInParameters
                     .FunctionOutParameters = Me.FunctionOutParameters
                     'PROPIEDADES PARA CUANDO UNA FUNCION ACTUALICE UNA PROPIEDAD DE UN CHECKBOX
                     .ActualizaChecka = IIf(Me.ActualizaChecka, "Si", "No")
                  End With
                  Field = TextField


               Case "CLAVE"

                  Dim ClaveInfo As New CLS_TemplateFieldInfo
                  With ClaveInfo
                     ' Clave info already uses typed properties, so no "Si"/"No" or "1"/"0"
                     ' encoding is needed; FieldType is fixed to CLAVE.
                     .FieldType = "CLAVE"
                     .HelpId = Me.HelpId
                     .Description = Me.Description
                     .BindingField = Me.BindingField
                     .FilterField = Me.FilterField
                     .ParentField = Me.ParentField
                     .BaseField = Me.BaseField
                     .Coord_X = Me.Coord_X
                     .Coord_Y = Me.Coord_Y
                     .TemplateId = Me.TemplateId
                     .DefaultValue = Me.DefaultValue
                     .Documentation = Me.Documentation
                     .AutomaticSpecialFunction = Me.AutomaticSpecialFunction
                     .SpecialFunction = Me.SpecialFunction
                     .Id = Me.Id
                     .TabIndex = Me.TabIndex
                     .IsKeyField = Me.isKeyField
                     .FieldName = Me.FieldName
                     .IsMandatory = Me.isMandatory
                     .Hide = Me.Hide
                     .PageIndex = Me.PageIndex
                     .IsPassword = Me.isPassword
                     .Definitive = Me.Definitive
                     .ReadOnly = Me.Read_Only
                     .BindingTable = Me.BindingTable
                     .PasswordTable = Me.PasswordTable
                     .SectionType = Me.SectionType
                     .Unique = Me.Unique
                     .SpecialValidation = Me.SpecialValidation
                     .WebService = Me.WebService
                     .Width = Me.Width
                     .EnvironmentVariable = Me.EnvironmentVariable
                     .DisplayFormat = Me.DisplayFormat
                     .FunctionInParameters = Me.FunctionInParameters
                     .FunctionOutParameters = Me.FunctionOutParameters
                     'PROPIEDADES PARA CUANDO UNA FUNCION ACTUALICE UNA PROPIEDAD DE UN CHECKBOX
                     .ActualizaChecka = Me.ActualizaChecka

                  End With
                  Field = ClaveInfo


               Case "NUMERO"
                  ' The number record carries the calculation data that only NUMERO fields use:
                  ' Formula, Letra, OrdenCalculo, Totalizable and Valida.
                  NumField = New CLS_Doc_Num03
                  With NumField
                     .C_Num = Me.HelpId
                     .Cmp_Binding = Me.BindingField
                     .Cmp_Filtro = Me.FilterField
                     .Cmp_Padre = Me.ParentField
                     .CmpBase = Me.BaseField.ToString()
                     .Coord_X = Me.Coord_X
                     .Coord_Y = Me.Coord_Y
                     .Cve_Doc = Me.TemplateId
                     .Dato_Num = Me.Description
                     .DefValue = Me.DefaultValue
                     .Documentacion = Me.Documentation
                     .Formula = Me.Formula
                     .FuncionAutomatica = IIf(Me.AutomaticSpecialFunction, "Si", "No")
                     .FuncionEsp = Me.SpecialFunction
                     .Id_Num = Me.Id
                     .Idx_Tab = Me.TabIndex
                     .Letra = Me.Letter
                     .LinkBook = Me.LinkToBook
                     .UseColor = Me.UseColor
                     .LinkVista = Me.View
                     .Llave = IIf(Me.isKeyField, "Si", "No")
                     .Nom_Col = Me.FieldName
                     .Nombre = Me.FieldName
                     .O_Num = IIf(Me.isMandatory, "1", "0")
                     .Oculto = IIf(Me.Hide, "Si", "No")
                     .OrdenCalculo = Me.CalculationOrder
                     .Page_Index = Me.PageIndex
                     .Plantilla = Me.TemplateId
                     .Rel_Def = IIf(Me.Definitive, "1", "0")
                     .SoloLectura = IIf(Me.Read_Only, "Si", "No")
                     .Tab_Bng = Me.BindingTable
                     .Tipo_Sec = Me.SectionType
                     .Totalizable = Me.isTotalizable
                     .Valida = Me.Validation
                     .ValidacionEsp = Me.SpecialValidation
                     .Width = Me.Width

                     .FunctionInParameters = Me.FunctionInParameters
                     .FunctionOutParameters = Me.FunctionOutParameters
                     .DisplayFormat = Me.DisplayFormat
                     .EnvironmentVariable = Me.EnvironmentVariable
                     'PROPIEDADES PARA CUANDO UNA FUNCION ACTUALICE UNA PROPIEDAD DE UN CHECKBOX
                     .ActualizaChecka = Me.ActualizaChecka
                  End With
                  Field = NumField


            End Select


         Catch ex As Exception
            Dim msg As String = $"CLS_Template_Fields.ConvertToDataField: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try

         Return Field

      End Function

      ''' <summary>
      ''' Returns True, or throws a message naming the first missing setting. The checks run in
      ''' order: field name, field type, section, a template id above zero, and a letter for NUMERO
      ''' fields. The exception is logged and rethrown unchanged for the caller to wrap.
      ''' </summary>
      Private Function ActualConfigIsValid() As Boolean
         Try

            If Me.FieldName.Trim = "" Then Throw New Exception("Debe especificar el nombre del campo.")
            If Me.FieldType.Trim = "" Then Throw New Exception("Debe especificar el tipo del campo.")
            ' Char defaults to the null character, so a SectionType that was never set fails here.
            If Me.SectionType = ControlChars.NullChar Then Throw New Exception("Debe especificar la sección a la que pertenece el campo.")
            If Not Me.TemplateId > 0 Then Throw New Exception("Debe especificar la plantilla a la cual pertenece este campo.")
            If Me.FieldType.Trim.ToUpper() = "NUMERO" AndAlso Me.Letter.Trim() = "" Then Throw New Exception("Debe especificar una letra para este número.")

            Return True


         Catch ex As Exception
            Console.WriteLine($"CLS_TEMPLATE_FIELDS.ActualConfigIsValid: {ex.Message}")
            Throw ex
         End Try

      End Function

      ''' <summary>
      ''' Deletes the stored record of the given type and id, dispatching like GetField. It returns
      ''' True for any non-empty type name, including one that matches no case and deletes nothing.
      ''' The result of the data-layer Delete is not examined. It returns False only for a Nothing
      ''' or empty type.
      ''' </summary>
      Public Function Delete(ByVal FieldType As String, ByVal Id As Integer) As Boolean
         If Not String.IsNullOrEmpty(FieldType) Then
            Select Case FieldType.Trim.ToUpper
               Case "CLAVE"
                  With New CLS_DOC_CVE02
                     .Delete(Id)
                  End With

               Case "TEXTO", "FECHA", "ARCHIVO", "SINO"
                  With New CLS_DOC_GRL01(Id)
                     .Delete()
                  End With

               Case "NUMERO"
                  With New CLS_Doc_Num03(Id)
                     .Delete()
                  End With

            End Select

            Return True
         Else

            Return False
         End If
      End Function

#End Region

#Region "Shared Methods"
      ''' <summary>
      ''' Query by example across all three record kinds. Each property of Field that differs from a
      ''' new default instance becomes a search criterion on the matching record templates;
      ''' properties still at their defaults are left out. The three FindBy results are converted
      ''' and appended in a fixed order: general records, then clave records, then number records.
      ''' Returns Nothing when Field is Nothing.
      ''' </summary>
      Public Shared Function FindBy(ByVal Field As CLS_Template_Fields) As CLS_Template_Field_Collection
         Dim c As CLS_Template_Field_Collection = Nothing
         Try
            If Not Field Is Nothing Then
               ' A fresh instance supplies the defaults, so the comparisons below follow the field
               ' initializers instead of repeating their values.
               Dim db_default As New CLS_Template_Fields
               Dim FieldBook As CLS_DOC_GRL01
               Dim FieldCVE As CLS_TemplateFieldInfo
               Dim FieldNUM As CLS_Doc_Num03

               Dim f_grl() As CLS_DOC_GRL01
               Dim f_num() As CLS_Doc_Num03
               Dim t_grl As New CLS_DOC_GRL01()
               Dim t_cve As New CLS_TemplateFieldInfo
               Dim t_num As CLS_Doc_Num03

               t_num = New CLS_Doc_Num03

               With Field
                  If Not .AutomaticSpecialFunction = db_default.AutomaticSpecialFunction Then
                     t_grl.FuncionAutomatica = IIf(.AutomaticSpecialFunction, "SI", "NO")
                     t_cve.AutomaticSpecialFunction = .AutomaticSpecialFunction
                     t_num.FuncionAutomatica = IIf(.AutomaticSpecialFunction, "SI", "NO")

                  End If

                  If Not .BaseField = db_default.BaseField Then
                     t_grl.CmpBase = .BaseField.ToString()
                     t_cve.BaseField = .BaseField
                     t_num.CmpBase = .BaseField.ToString()

                  End If

                  ' Text criteria compare case-insensitively and ignore padding. Since the default
                  ' is "", a blank or all-space BindingField adds no criterion.
                  If .BindingField.Trim.ToUpper() <> db_default.BindingField.Trim.ToUpper() Then
                     t_grl.Cmp_Binding = .BindingField
                     t_cve.BindingField = .BindingField
                     t_num.Cmp_Binding = .BindingField

                  End If

                  If Not .BindingTable = db_default.BindingTable Then
                     t_grl.Tab_Bng = .BindingTable
                     t_cve.BindingTable = .BindingTable
                     t_num.Tab_Bng = .BindingTable

                  End If

                  If Not .Definitive = db_default.Definitive Then
                     t_grl.Rel_Def = IIf(.Definitive, "1", "0")
                     t_cve.Definitive = .Definitive
                     t_num.Rel_Def = IIf(.Definitive, "1", "0")

                  End If

                  If .Description.Trim.ToUpper() <> db_default.Description.Trim.ToUpper() Then
                     t_grl.Dato_Gen = .Description
                     t_cve.Description = .Description
                     t_num.Dato_Num = .Description

                  End If

                  If .FieldName.Trim.ToUpper() <> db_default.FieldName.Trim.ToUpper() Then
                     t_grl.Nombre = .FieldName
                     t_cve.FieldName = .FieldName
                     t_num.Nombre = .FieldName

                  End If

                  If Not .HelpId = db_default.HelpId Then
                     t_grl.C_Dato = .HelpId
                     t_cve.HelpId = .HelpId
                     t_num.C_Num = .HelpId
                  End If

                  If Not .Hide = db_default.Hide Then
                     t_grl.Oculto = IIf(.Hide, "SI", "NO")
                     t_cve.Hide = .Hide
                     t_num.Oculto = IIf(.Hide, "SI", "NO")
                  End If

                  If Not .Id = db_default.Id Then
                     t_grl.Id_Dato01 = .Id
                     t_cve.Id = .Id
                     t_num.Id_Num = .Id
                  End If

                  ' Some criteria reach only the record kinds that hold them: IsEmail and
                  ' MultiLine apply to general records only, and isTotalizable and Letter to
                  ' number records only.
                  If Not .IsEmail = db_default.IsEmail Then
                     t_grl.Field_is_Email = IIf(.IsEmail, "1", "0")
                  End If


                  If Not .isKeyField = db_default.isKeyField Then
                     t_grl.Llave = IIf(.isKeyField, "SI", "NO")
                     t_cve.IsKeyField = .isKeyField
                     t_num.Llave = IIf(.isKeyField, "SI", "NO")
                  End If

                  If Not .isMandatory = db_default.isMandatory Then
                     t_grl.O_Dato = IIf(.isMandatory, "1", "0")
                     t_cve.IsMandatory = IIf(.isMandatory, "1", "0")
                     t_num.O_Num = IIf(.isMandatory, "1", "0")
                  End If

                  If Not .isTotalizable = db_default.isTotalizable Then
                     t_num.Totalizable = .isTotalizable
                  End If

                  If Not .Letter = db_default.Letter Then
                     t_num.Letra = .Letter
                  End If

                  If Not .MultiLine = db_default.MultiLine Then
                     t_grl.Multilinea = .MultiLine
                  End If

                  If Not .PageIndex = db_default.PageIndex Then
                     t_grl.Page_Index = .PageIndex
                     t_cve.PageIndex = .PageIndex
                     t_num.Page_Index = .PageIndex
                  End If

                  If Not .TemplateId = db_default.TemplateId Then
                     t_grl.Cve_Doc = .TemplateId
                     t_cve.TemplateId = .TemplateId
                     t_num.Cve_Doc = .TemplateId
                  End If


                  ' All three searches run whatever the criteria are; a kind that has no column
                  ' for a criterion is searched without it.
                  c = New CLS_Template_Field_Collection
                  f_grl = CLS_DOC_GRL01.FindBy(t_grl)
                  Dim o As New CLS_DOC_CVE02
                  Dim lista As List(Of CLS_TemplateFieldInfo) = o.FindBy(t_cve)
                  f_num = CLS_Doc_Num03.FindBy(t_num)


                  If Not f_grl Is Nothing AndAlso f_grl.Length > 0 Then
                     For Each FieldBook In f_grl
                        ' Each record goes through the matching constructor, so results carry the
                        ' same conversions as a normal load.
                        c.Add(New CLS_Template_Fields(FieldBook))
                     Next
                  End If

                  If Not lista Is Nothing AndAlso lista.Count > 0 Then
                     For Each FieldCVE In lista
                        c.Add(New CLS_Template_Fields(FieldCVE))
                     Next
                  End If


                  If Not f_num Is Nothing AndAlso f_num.Length > 0 Then
                     For Each FieldNUM In f_num
                        c.Add(New CLS_Template_Fields(FieldNUM))
                     Next
                  End If

                  Return c

               End With

            End If

         Catch ex As Exception
            Console.WriteLine(String.Format("CLS_TEMPLATE_FIELDS.FindBy: {0}", ex.Message))
            Throw ex
         End Try
      End Function

      ''' <summary>
      ''' Maps a zero-based counter to a column-style letter code: 0 gives "A" and 25 gives "Z".
      ''' From 26 up, Counter \ 26 picks the first letter and Counter Mod 26 the second, so 26 gives
      ''' "AA", 27 "AB", 51 "AZ" and 52 "BA". Two letters cover counters up to 701 ("ZZ"). A
      ''' negative counter fails the conversion to UInt16 and comes back as a wrapped exception.
      ''' </summary>
      Public Shared Function GetLetter(ByVal Counter As Int16) As String
         Try
            Dim CharIndex As UInt16 = 65
            Dim letraFila As UInt16
            Dim Letra As String

            If Counter >= 0 AndAlso Counter < 26 Then
               'A=65  Z=90
               Letra = Chr(CharIndex + Counter)
            Else
               letraFila = Counter \ 26
               Dim letraColumna As UInt16 = Counter Mod 26
               Letra = Chr(CharIndex - 1 + letraFila) & Chr(CharIndex + letraColumna)
            End If

            Return Letra

         Catch ex As Exception
            Dim msg As String = $"CLS_Template_Fields.GetLetter: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Function

      ''' <summary>
      ''' Builds unsaved fields from a schema table whose rows carry ColumnName, DataType and
      ''' ColumnSize, like the one a data reader's GetSchemaTable returns. Fields are stacked in one
      ''' column: x stays 5, and y starts at 5 and grows by 20, so the third row sits at y = 45.
      ''' Numeric columns draw letters from their own sequence, so the first numeric column gets "A"
      ''' wherever it appears. Every field goes to section "E". Returns Nothing when TableStruct is
      ''' Nothing.
      ''' </summary>
      Public Shared Function GetFieldCollection(ByVal TableStruct As DataTable) As CLS_Template_Field_Collection
         Dim FieldCollection As CLS_Template_Field_Collection = Nothing
         Try
            If TableStruct IsNot Nothing Then
               FieldCollection = New CLS_Template_Field_Collection
               Dim x As Integer = 5
               Dim y As Integer = 5
               Dim LetterIndex As Integer = 0
               Dim Field As CLS_Template_Fields

               For Each r As DataRow In TableStruct.Rows
                  Field = New CLS_Template_Fields()
                  With Field
                     .Coord_X = x
                     .Coord_Y = y
                     .Description = r("ColumnName").ToString.Trim
                     .FieldName = r("ColumnName").ToString.Trim
                     .FieldType = GetBookType(r("DataType").ToString.Trim)
                     If .FieldType.Trim.ToUpper = "NUMERO" Then
                        .Letter = GetLetter(LetterIndex)
                        LetterIndex += 1
                     End If
                     ' ColumnSize can exceed what the Int16-backed Length can hold, so it is
                     ' clamped to 32767; non-text fields get 50.
                     If .FieldType.Trim.ToUpper = "TEXTO" Then .Length = Math.Min(CType(r("ColumnSize"), Integer), CInt(Int16.MaxValue)) Else .Length = 50
                     .SectionType = "E"c
                  End With
                  FieldCollection.Add(Field)
                  y += 20

               Next
               Return FieldCollection
            End If

         Catch ex As Exception
            Dim msg As String = $"CLS_Template_Field_Collection.GetFieldCollection: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Function

      ''' <summary>
      ''' Builds one unsaved field from a DataColumn, using the same type and letter rules as
      ''' GetFieldCollection. Coordinates stay 0, and the section is "E" for Header and "D" for
      ''' anything else. LetterIndex is passed by value, so the increment below is lost on return
      ''' and the caller must advance its own counter. Text fields take Column.MaxLength, which is
      ''' -1 when the column sets no limit.
      ''' </summary>
      Public Shared Function GetFieldConfiguration(
         ByVal Column As DataColumn,
         ByVal Section As eSectionType,
         ByVal LetterIndex As Integer) As CLS_Template_Fields

         Try
            Dim BookField As New CLS_Template_Fields
            With BookField
               .Description = Column.ColumnName.ToString.Trim
               .FieldName = Column.ColumnName.ToString.Trim
               .FieldType = GetBookType(Column.DataType.ToString.Trim)
               If .FieldType.Trim.ToUpper = "NUMERO" Then
                  .Letter = GetLetter(LetterIndex)
                  LetterIndex += 1
               End If
               If .FieldType.Trim.ToUpper = "TEXTO" Then .Length = Column.MaxLength Else .Length = 50

               If Section = eSectionType.Header Then
                  .SectionType = "E"
               Else
                  .SectionType = "D"
               End If

            End With

            Return BookField

         Catch ex As Exception
            Dim msg As String = $"CLS_.: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try

      End Function

      ''' <summary>
      ''' Loads a template's fields with the global system connection string.
      ''' </summary>
      Shared Function GetFields(ByVal TemplateId As Integer) As List(Of CLS_Template_Fields)
         Try
            Return GetFields(Global.LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString, TemplateId)
         Catch ex As Exception
            Dim msg As String = $"CLS_Template_Fields.GetFields: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try

      End Function

      ''' <summary>
      ''' Copies the template's field collection into a list. A missing or empty collection gives an
      ''' empty list, not Nothing.
      ''' </summary>
      Shared Function GetFields(ByVal ConnectionString As String, ByVal TemplateId As Integer) As List(Of CLS_Template_Fields)
         Try
            Dim book_coll As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields(ConnectionString, TemplateId)
            Dim fields As New List(Of CLS_Template_Fields)
            If Not book_coll Is Nothing AndAlso book_coll.Count > 0 Then
               For Each f As CLS_Template_Fields In book_coll
                  fields.Add(f)

               Next f
            End If
            Return fields
         Catch ex As Exception
            Dim msg As String = $"CLS_Template_Fields.GetFields: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Function

      ''' <summary>
      ''' Same as the two-argument version, but filtered by section through the collection's
      ''' two-argument loader, which takes no connection string.
      ''' </summary>
      Shared Function GetFields(ByVal TemplateId As Integer, ByVal SectionType As String) As List(Of CLS_Template_Fields)
         Try
            Dim book_coll As CLS_Template_Field_Collection = CLS_Template_Field_Collection.getTemplateFields(TemplateId, SectionType)
            Dim fields As New List(Of CLS_Template_Fields)
            If Not book_coll Is Nothing AndAlso book_coll.Count > 0 Then
               For Each f As CLS_Template_Fields In book_coll
                  fields.Add(f)
               Next f
            End If
            Return fields
         Catch ex As Exception
            Dim msg As String = $"CLS_Template_Fields.GetFields: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Function

      ''' <summary>
      ''' Maps a .NET type name such as "System.Int32" to a field type by comparing upper-cased full
      ''' names. DateTime gives FECHA, Boolean gives SINO, the listed numeric types give NUMERO, and
      ''' anything else, such as Byte or Guid, gives TEXTO. Select Case takes the first matching
      ''' case, so Boolean is decided before the NUMERO list. Integer and Int32 name the same type.
      ''' A Nothing argument throws on Trim and is rethrown wrapped.
      ''' </summary>
      Private Shared Function GetBookType(ByVal FieldType As String) As String
         Dim g As String = "TEXTO"
         Try
            Select Case FieldType.Trim.ToUpper

               Case GetType(Date).ToString.Trim.ToUpper
                  g = "FECHA"

               Case GetType(Boolean).ToString.Trim.ToUpper
                  g = "SINO"

               Case GetType(Decimal).ToString.Trim.ToUpper,
                    GetType(Double).ToString.Trim.ToUpper,
                    GetType(Int16).ToString.Trim.ToUpper,
                    GetType(Integer).ToString.Trim.ToUpper,
                    GetType(Int64).ToString.Trim.ToUpper,
                    GetType(Int32).ToString.Trim.ToUpper,
                    GetType(Single).ToString.Trim.ToUpper,
                    GetType(UInt16).ToString.Trim.ToUpper,
                    GetType(UInt32).ToString.Trim.ToUpper,
                    GetType(UInt64).ToString.Trim.ToUpper,
                    GetType(UInteger).ToString.Trim.ToUpper,
                    GetType(Boolean).ToString.Trim.ToUpper
                  g = "NUMERO"

               Case Else
                  g = "TEXTO"

            End Select


            Return g
         Catch ex As Exception
            Dim msg As String = $"CLS_Template_Field_Collection.GetBookType: {ex.Message}"
            Console.WriteLine(msg)
            Throw New Exception(msg)
         End Try
      End Function

#End Region

   End Class
End Namespace
