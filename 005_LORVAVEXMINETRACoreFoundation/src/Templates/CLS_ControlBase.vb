' Template fields are WinForms controls whose layout and settings are written to one of three
' storage classes. The header entry points (Insert, Update_) and the detail-grid ones on
' CLS_GridColumnBase differ only in the section letter, 'E' or 'D', and the column name. Both pass
' these down through InsertField or UpdateField to StoreField. StoreField chooses the storage by
' TipoCampo: NUMERO goes to CLS_Doc_Num03, CLAVE goes to a CLS_TemplateFieldInfo saved by
' CLS_DOC_CVE02, and every other type goes to CLS_DOC_GRL01. Position, width and tab index are
' read from the control itself, so it must be placed before it is stored.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.Common.EntityObjects

Namespace Templates

    ''' <summary>
    ''' Values of CLS_ControlBase.TipoCampo as the template tables read them.
    ''' </summary>
    Public Class TipoCampo
        ''' <summary>
        ''' StoreField trims and upper-cases TipoCampo and compares it with literals spelled like
        ''' these. So "numero " still selects the numeric storage, and FECHA also sets the general
        ''' table's F_Obs to '1'.
        ''' </summary>
        Public Const texto As String = "TEXTO"
        Public Const fecha As String = "FECHA"
        Public Const numero As String = "NUMERO"
        Public Const clave As String = "CLAVE"
    End Class

    ''' <summary>
    ''' Search order (CMPBASE) given to the fixed fields of the internal books.
    ''' </summary>
    Public Class esCampoBase
        ''' <summary>
        ''' These are values for the esCampoBase property, and Filter_Name and Page_Description
        ''' share "1". For CLAVE fields the string becomes the integer BaseField through Val.
        ''' </summary>
        Public Const Filter_Name As String = "1"
        Public Const Filter_SQL As String = "2"
        Public Const Page_Description As String = "1"
    End Class

    ''' <summary>
    ''' These are values of Obligatorio. Only the CLAVE storage interprets it, as mandatory when it
    ''' equals Si exactly; the other two store the string as given.
    ''' </summary>
    Public Class NecesarioCampo
        Public Const No As String = "0"
        Public Const Si As String = "1"
    End Class

    ''' <summary>
    ''' These are values of SoloLectura. The CLAVE storage compares with Si case-sensitively, so
    ''' "si" reads as not read-only; the other two store the text unchanged.
    ''' </summary>
    Public Class RO_Campo
        Public Const No As String = "No"
        Public Const Si As String = "Si"
    End Class

    ''' <summary>
    ''' A field of a template at design time (header control). Insert stores it in dbDOC_GRL01,
    ''' dbDOC_CVE02 or dbDOC_NUM03 according to TipoCampo.
    ''' </summary>
    Public Class CLS_ControlBase
        Inherits System.Windows.Forms.Control

        ''' <summary>
        ''' StoreField never writes this property; the stored row's id is ID_Datos.
        ''' </summary>
        Public Property ID As Integer
        Public Property TipoCampo As String = ""
        Public Property Descripcion As String = ""
        Public Property Nombre As String = ""
        Public Property Obligatorio As String = "0"
        ''' <summary>
        ''' Stored as C_Num or C_Dato, or as HelpId for CLAVE fields.
        ''' </summary>
        Public Property Configuracion As Integer
        Public Property Campo_Padre As String = ""
        Public Property Campo_Filtro As String = ""
        Public Property Tabla_BNG As Integer
        Public Property Nombre_Campo_BNG As String = ""
        ''' <summary>
        ''' Es_Campo_Llave_BNG, Oculto and Password hold "Si" or "No". The CLAVE storage turns each
        ''' one into a Boolean by exact comparison with "Si".
        ''' </summary>
        Public Property Es_Campo_Llave_BNG As String = "No"
        Public Property ID_Plantilla As Integer
        Public Property Oculto As String = "No"
        Public Property SoloLectura As String = "No"
        ''' <summary>
        ''' Only the general table (CLS_DOC_GRL01) writes this; numeric and CLAVE fields drop it.
        ''' </summary>
        Public Property ActualizaChecka As String = "Si"
        ''' <summary>
        ''' Only the general table stores it, narrowed to Short.
        ''' </summary>
        Public Property Longitud As Integer = 50
        ''' <summary>
        ''' This is the id of the stored row. It is copied into the storage object on both insert
        ''' and update, and it names the row that Update_ rewrites, so it must hold the id Insert
        ''' returned before Update_ is called.
        ''' </summary>
        Public Property ID_Datos As Integer
        ''' <summary>
        ''' Duplicado "1" becomes Unique for CLAVE fields and is stored raw as Unico in the general
        ''' table; numeric fields do not store it. Multiple likewise goes only to the general table.
        ''' </summary>
        Public Property Duplicado As String = "0"
        Public Property Multiple As String = "0"
        ''' <summary>
        ''' Kept as text. The CLAVE path converts it with Val, so "2" gives BaseField 2, while empty
        ''' or non-numeric text gives 0.
        ''' </summary>
        Public Property esCampoBase As String = "0"
        ''' <summary>
        ''' Relacional "1" becomes Definitive for CLAVE fields; the other two storages keep it as
        ''' the text Rel_Def.
        ''' </summary>
        Public Property Relacional As String = "0"
        Public Property Documentacion As String = ""
        Public Property ValidacionEspecial As String = ""
        Public Property FuncionEspecial As String = ""
        ''' <summary>
        ''' The CLAVE path compares it with "SI" after ToUpper, so "Si", "si" and "SI" all count as
        ''' true.
        ''' </summary>
        Public Property FuncionAutomatica As String = "No"
        Public Property DefValue As String = ""
        ''' <summary>
        ''' HourType, Multilinea and FieldIsEmail are written only by the general table.
        ''' </summary>
        Public Property HourType As Boolean
        Public Property Multilinea As Boolean
        Public Property FieldIsEmail As Short
        ''' <summary>
        ''' Password, TablaPassword and WebService are written only for CLAVE fields.
        ''' </summary>
        Public Property Password As String = "No"
        Public Property TablaPassword As Integer
        Public Property WebService As String = ""
        ''' <summary>
        ''' Validacion, Formula, OrdenCalculo and Letra are written only for NUMERO fields.
        ''' </summary>
        Public Property Validacion As String = ""
        Public Property Formula As String = ""
        Public Property OrdenCalculo As Integer
        Public Property Letra As String = ""
        ''' <summary>
        ''' LinkaVista, LinkToBook and UseColor are written only for NUMERO fields.
        ''' </summary>
        Public Property LinkaVista As Integer
        Public Property LinkToBook As Integer
        Public Property UseColor As Boolean
        ''' <summary>The tab page of the template that holds the field (PAGE_INDEX).</summary>
        Public Property PAGEINDEX As Integer
        ''' <summary>
        ''' EnvironmentVariable, DisplayFormat and both function-parameter strings are written by
        ''' all three storages.
        ''' </summary>
        Public Property EnvironmentVariable As CLS_EnvironmentVariables.eVariable
        Public Property DisplayFormat As String = ""
        Public Property FunctionInParameters As String = ""
        Public Property FunctionOutParameters As String = ""

        ''' <summary>
        ''' Stores the field in the header section of its template; returns the new id.
        ''' </summary>
        Public Function Insert() As Integer
            ' Header fields use their own Nombre as the column name. Insert is not Overridable, so
            ' calling it on a CLS_GridColumnBase still stores in the header section; grid columns
            ' go through Insert_.
            Return InsertField("E"c, Me.Nombre)
        End Function

        ''' <summary>
        ''' Rewrites the stored header field whose id is ID_Datos.
        ''' </summary>
        Public Overridable Function Update_() As Integer
            ' Overridable so that CLS_GridColumnBase can send updates to the detail section.
            ' Dispatch follows the runtime type, even through a CLS_ControlBase reference.
            Return UpdateField("E"c, Me.Nombre)
        End Function

        ''' <summary>
        ''' Shared by both section kinds: the caller fixes the section letter and the column name,
        ''' and StoreField does the rest.
        ''' </summary>
        Protected Function InsertField(ByVal section As Char, ByVal columnName As String) As Integer
            Return StoreField(section, columnName, False)
        End Function

        ''' <summary>
        ''' Rewrites the stored field whose id is ID_Datos in the given section.
        ''' </summary>
        Protected Function UpdateField(ByVal section As Char, ByVal columnName As String) As Integer
            ' Passes isUpdate = True, so StoreField calls Update rather than Insert on the chosen
            ' storage.
            Return StoreField(section, columnName, True)
        End Function

        ''' <summary>
        ''' Fills one storage object from this control's properties and calls Insert or Update on
        ''' it, returning that call's result unchanged. Which object gets filled depends only on
        ''' TipoCampo.
        ''' </summary>
        Private Function StoreField(ByVal section As Char, ByVal columnName As String, ByVal isUpdate As Boolean) As Integer
            ' Example: " fecha " trims and upper-cases to FECHA. It matches neither NUMERO nor
            ' CLAVE, so it lands in the general table with F_Obs '1'.
            Select Case Me.TipoCampo.Trim().ToUpper()
                Case "NUMERO"
                    Dim num As New CLS_Doc_Num03
                    With num
                        .Id_Num = Me.ID_Datos
                        .Cve_Doc = Me.ID_Plantilla
                        .Tipo_Sec = section
                        .Dato_Num = Me.Descripcion
                        .C_Num = Me.Configuracion
                        .O_Num = Me.Obligatorio
                        ' The numeric and general storages take Short values, so a position, width
                        ' or tab index above 32767 makes CShort throw an OverflowException.
                        .Coord_X = CShort(Me.Location.X)
                        .Coord_Y = CShort(Me.Location.Y)
                        .Idx_Tab = CShort(Me.TabIndex)
                        .Width = CShort(Me.Width)
                        ' Nom_Col takes the column name passed in; for a grid column this can
                        ' differ from the Nombre stored just below.
                        .Nom_Col = columnName
                        .Nombre = Me.Nombre
                        .Valida = Me.Validacion
                        .Cmp_Padre = Me.Campo_Padre
                        .Cmp_Filtro = Me.Campo_Filtro
                        .Plantilla = Me.ID_Plantilla
                        .Cmp_Binding = Me.Nombre_Campo_BNG
                        .Llave = Me.Es_Campo_Llave_BNG
                        .Tab_Bng = Me.Tabla_BNG
                        .Oculto = Me.Oculto
                        .Formula = Me.Formula
                        .Letra = Me.Letra
                        .OrdenCalculo = Me.OrdenCalculo
                        .SoloLectura = Me.SoloLectura
                        .CmpBase = Me.esCampoBase
                        .Rel_Def = Me.Relacional
                        .Documentacion = Me.Documentacion
                        .ValidacionEsp = Me.ValidacionEspecial
                        .FuncionEsp = Me.FuncionEspecial
                        .FuncionAutomatica = Me.FuncionAutomatica
                        .LinkVista = Me.LinkaVista
                        .DefValue = Me.DefValue
                        .LinkBook = Me.LinkToBook
                        .UseColor = Me.UseColor
                        .Page_Index = Me.PAGEINDEX
                        .EnvironmentVariable = Me.EnvironmentVariable
                        .DisplayFormat = Me.DisplayFormat
                        .FunctionInParameters = Me.FunctionInParameters
                        .FunctionOutParameters = Me.FunctionOutParameters
                    End With
                    ' The same filled object serves both operations; only isUpdate decides which
                    ' one is called.
                    Return If(isUpdate, num.Update(), num.Insert())
                Case "CLAVE"
                    Dim info As New CLS_TemplateFieldInfo
                    With info
                        .Id = Me.ID_Datos
                        .TemplateId = Me.ID_Plantilla
                        .SectionType = section
                        .Description = Me.Descripcion
                        .HelpId = Me.Configuracion
                        ' Mandatory only when Obligatorio is exactly "1"; any other text,
                        ' including "", reads as optional.
                        .IsMandatory = (Me.Obligatorio = NecesarioCampo.Si)
                        ' This entity takes the Integer values directly, so no Short narrowing
                        ' happens on this path.
                        .Coord_X = Me.Location.X
                        .Coord_Y = Me.Location.Y
                        .TabIndex = Me.TabIndex
                        .Width = Me.Width
                        .FieldName = columnName
                        .ParentField = Me.Campo_Padre
                        .FilterField = Me.Campo_Filtro
                        .BindingField = Me.Nombre_Campo_BNG
                        ' These are exact, case-sensitive comparisons, so "si" or " Si" yield
                        ' False.
                        .IsKeyField = (Me.Es_Campo_Llave_BNG = "Si")
                        .BindingTable = Me.Tabla_BNG
                        .IsPassword = (Me.Password = "Si")
                        .PasswordTable = Me.TablaPassword
                        .Hide = (Me.Oculto = "Si")
                        .WebService = Me.WebService
                        .Unique = (Me.Duplicado = "1")
                        .ReadOnly = (Me.SoloLectura = RO_Campo.Si)
                        .BaseField = CInt(Val(Me.esCampoBase))
                        .Definitive = (Me.Relacional = "1")
                        .Documentation = Me.Documentacion
                        .SpecialValidation = Me.ValidacionEspecial
                        .SpecialFunction = Me.FuncionEspecial
                        .AutomaticSpecialFunction = (Me.FuncionAutomatica.ToUpper() = "SI")
                        .DefaultValue = Me.DefValue
                        .PageIndex = Me.PAGEINDEX
                        .EnvironmentVariable = Me.EnvironmentVariable
                        .DisplayFormat = Me.DisplayFormat
                        .FunctionInParameters = Me.FunctionInParameters
                        .FunctionOutParameters = Me.FunctionOutParameters
                    End With
                    ' Unlike the other two paths, the entity is handed to a new CLS_DOC_CVE02
                    ' instance instead of saving itself.
                    Return If(isUpdate, New CLS_DOC_CVE02().Update(info), New CLS_DOC_CVE02().Insert(info))
                Case Else
                    ' Any type that is neither NUMERO nor CLAVE, including TEXTO and types not
                    ' listed here, is stored in the general table.
                    Dim grl As New CLS_DOC_GRL01
                    With grl
                        .Id_Dato01 = Me.ID_Datos
                        .Cve_Doc = Me.ID_Plantilla
                        .Tipo_Sec = section
                        .Dato_Gen = Me.Descripcion
                        ' F_Obs records the subtype within the general table: FECHA gives '1',
                        ' ARCHIVO '2', SINO '3', and anything else, TEXTO included, '0'.
                        Select Case Me.TipoCampo.Trim().ToUpper()
                            Case "FECHA" : .F_Obs = "1"c
                            Case "ARCHIVO" : .F_Obs = "2"c
                            Case "SINO" : .F_Obs = "3"c
                            Case Else : .F_Obs = "0"c
                        End Select
                        .C_Dato = Me.Configuracion
                        .O_Dato = Me.Obligatorio
                        .Coord_X = CShort(Me.Location.X)
                        .Coord_Y = CShort(Me.Location.Y)
                        ' Longitud is stored only on this path.
                        .Longitud = CShort(Me.Longitud)
                        .Idx_Tab = CShort(Me.TabIndex)
                        .Width = CShort(Me.Width)
                        .Nom_Col = columnName
                        .Nombre = Me.Nombre
                        .Cmp_Padre = Me.Campo_Padre
                        .Cmp_Filtro = Me.Campo_Filtro
                        .Plantilla = Me.ID_Plantilla
                        .Cmp_Binding = Me.Nombre_Campo_BNG
                        .Llave = Me.Es_Campo_Llave_BNG
                        .Tab_Bng = Me.Tabla_BNG
                        .Oculto = Me.Oculto
                        .ActualizaChecka = Me.ActualizaChecka
                        .Unico = Me.Duplicado
                        .Multiple = Me.Multiple
                        .SoloLectura = Me.SoloLectura
                        .CmpBase = Me.esCampoBase
                        .Rel_Def = Me.Relacional
                        .Documentacion = Me.Documentacion
                        .ValidacionEsp = Me.ValidacionEspecial
                        .FuncionEsp = Me.FuncionEspecial
                        .FuncionAutomatica = Me.FuncionAutomatica
                        .DefValue = Me.DefValue
                        .HourType = Me.HourType
                        .Multilinea = Me.Multilinea
                        .Field_is_Email = Me.FieldIsEmail
                        .Page_Index = Me.PAGEINDEX
                        .EnvironmentVariable = Me.EnvironmentVariable
                        .DisplayFormat = Me.DisplayFormat
                        .FunctionInParameters = Me.FunctionInParameters
                        .FunctionOutParameters = Me.FunctionOutParameters
                    End With
                    Return If(isUpdate, grl.Update(), grl.Insert())
            End Select
        End Function

    End Class

    ''' <summary>
    ''' A column of the detail grid of a template; Insert_ stores it in the detail section.
    ''' </summary>
    Public Class CLS_GridColumnBase
        Inherits CLS_ControlBase

        ''' <summary>
        ''' Column name for the detail section; when it is empty, Nombre is used instead.
        ''' </summary>
        Public Property NombreColumna As String = ""

        ''' <summary>
        ''' Needs a separate name because Insert cannot be overridden. It stores in section 'D' and
        ''' returns whatever the numeric, CLAVE or general insert returns.
        ''' </summary>
        Public Function Insert_() As Integer
            Return InsertField("D"c, If(Me.NombreColumna <> "", Me.NombreColumna, Me.Nombre))
        End Function

        ''' <summary>
        ''' Overrides the header update, so even a CLS_ControlBase reference to a grid column
        ''' updates the detail-section row.
        ''' </summary>
        Public Overrides Function Update_() As Integer
            Return UpdateField("D"c, If(Me.NombreColumna <> "", Me.NombreColumna, Me.Nombre))
        End Function

    End Class

End Namespace
