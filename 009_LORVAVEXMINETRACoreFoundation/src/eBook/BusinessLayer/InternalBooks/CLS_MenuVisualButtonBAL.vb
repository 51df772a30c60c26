' Wraps a data-access object for visual menu buttons and describes how this book is stored. The
' constructor creates one DAL instance, and every query, save and delete passes straight through
' to it; the connection string reaches that DAL only through NewProperty. Save decides between
' insert and update from the entity's Id. GetBookStructure combines the table names, the class
' constants and the field list from GetTemplateFieldStruct into a CLS_BookStructure.
Option Strict Off

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_MenuVisualButtonBAL
        Inherits CLS_InternalBook
        Implements IInternalBook


        ''' <summary>
        ''' Data-access object created once in the constructor and used by every data method and by
        ''' NewProperty; nothing else in the class reassigns it.
        ''' </summary>
        Private m_MenuVisualButtonDAL As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_MenuVisualButtonDAL

#Region "Constantes Ampliadas"


        ''' <summary>
        ''' Nombre del libro que se esta construyendo.
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_BookName As String = "iMenuVisualButton"

        ''' <summary>
        ''' Descripcion del libro que se esta construyendo.
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_BookDescription As String = "Configuracion de Botones de Menus visuales."


        ''' <summary>
        ''' Version del libro que se esta construyendo.
        ''' </summary>
        ''' <remarks></remarks>
        Private Const m_Version As String = "4.4.7.7"

        ''' <summary>
        ''' Establece el nombre fijo de la tabla de almacenamiento de informacion
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_FixedTableName As Boolean = True

#End Region


        ''' <summary>
        ''' Keeps no value of its own: the getter reads the DAL's ConnectionString and the setter
        ''' writes it there, so a read returns whatever the DAL currently holds.
        ''' </summary>
        Public Property NewProperty() As String
            Get
                Return m_MenuVisualButtonDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                Me.m_MenuVisualButtonDAL.ConnectionString = value
            End Set
        End Property


        Public Sub New()
            MyBase.New()
            ' Runs after the base constructor; every data method and NewProperty dereference this
            ' field, so without it each of them would throw a NullReferenceException.
            m_MenuVisualButtonDAL = New DataLayer.InternalBooks.CLS_MenuVisualButtonDAL()
        End Sub


#Region "Metodos o Funciones Sobreescritas"


#End Region


        ''' <summary>
        ''' Looks up a single button by numeric Id; the entity comes from the DAL unchanged.
        ''' </summary>
        Function GetEntityObject(ByVal Id As Integer) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo

            Return m_MenuVisualButtonDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Same lookup keyed by the string Code instead of the Id.
        ''' </summary>
        Function GetEntityObject(ByVal Code As String) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo

            Return m_MenuVisualButtonDAL.GetEntityObject(Code)
        End Function


        ''' <summary>
        ''' Returns the Id the record has after saving. If MenuVisualButtonInfo is Nothing, the
        ''' empty Else branch reaches End Function without a Return, so the result is the Integer
        ''' default 0.
        ''' </summary>
        Function Save(ByVal MenuVisualButtonInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As Integer

            If Not MenuVisualButtonInfo Is Nothing Then

                ' Any Id of zero or below counts as a new record. For example, Id 0 with Insert
                ' returning 17 sets the entity's Id to 17 and returns 17, so the caller's object
                ' now carries the new key; a positive Id is updated and returned as it was.
                If MenuVisualButtonInfo.Id <= 0 Then
                    MenuVisualButtonInfo.Id = m_MenuVisualButtonDAL.Insert(MenuVisualButtonInfo)
                Else
                    m_MenuVisualButtonDAL.Update(MenuVisualButtonInfo)
                End If

                Return MenuVisualButtonInfo.Id
            Else
            End If

        End Function

        ''' <summary>
        ''' Passes the DAL's Boolean result through unchanged.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Boolean

            Return m_MenuVisualButtonDAL.Delete(Id)
        End Function

        Public Function GetSimpleHelpTable() As DataTable

            Return m_MenuVisualButtonDAL.GetSimpleHelpTable

        End Function

        ''' <summary>
        ''' Devuelve una lista de tipo CLS_MenuVisualBotonInfo a partir de un objeto extraido del libro de datos.
        ''' </summary>
        ''' <param name="MenuVisualButtonInfo"></param>
        ''' <returns></returns>
        ''' <remarks>System.Collections.Generic.List(Of CLS_MenuVisualBotonInfo) </remarks>
        Public Function FindBy(ByVal MenuVisualButtonInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo) As System.Collections.Generic.List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_MenuVisualBotonInfo)

            ' The entity is passed to the DAL as the search criteria, and the matching list is
            ' returned as the DAL builds it.
            Return m_MenuVisualButtonDAL.FindBy(MenuVisualButtonInfo)

        End Function


#Region "Metodos o Funciones Generales"

        ''' <summary>
        ''' Metodo o Funcion que me devuelve el nombre del libro
        ''' </summary>
        ''' <value></value>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                ' BookName, BookDescription, Version and FixedHeaderTable implement IInternalBook
                ' by returning the class constants, so they never vary per instance.
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property


        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                ' Same constant that GetBookStructure stamps on the template, so the reported
                ' version and the template version always agree.
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property


        ''' <summary>
        ''' AssemblyName is only passed through to the CLS_BookStructure constructor.
        ''' </summary>
        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim Template As CLS_Template

            ' This local text differs from m_BookDescription; it is what goes into both
            ' TableInfo.Description and the returned structure.
            Dim BookDescription As String = "Book que permite guardar la configuración de un botón de un menú visual."
            Dim TableInfo As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo = New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo

            With TableInfo
                .Description = BookDescription
                ' The header table is named after the book constant, and the detail table gets a
                ' fixed name of its own.
                .HeaderTableName = m_BookName
                .DetailTableName = "iMenuVisualButtonDet"
                .IsForModule = True
                .Name = Me.BookName
            End With

            'Aqui comienza a construir la plantilla de acuerdo a las tablas
            'requeridas.
            Template = New CLS_Template
            ' Template Description and the table's Name both come from BookName, so the template
            ' and the table info share one identifier.
            With Template
                .Description = Me.BookName
                .Fields = GetTemplateFieldStruct()
                ' Single-section template type, which matches every field below being placed in
                ' section "E".
                .TemplateType = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TemplateInfo.eType.Seccion_Unica
                .Version = m_Version
            End With

            Return New CLS_BookStructure(AssemblyName, TableInfo, BookDescription, Template)

        End Function


        ''' <summary>
        ''' Builds nine fields in section "E", added in screen order. All sit at X 5, with Y
        ''' starting at 5 and rising by 20 up to 165, and TabIndex running 5 to 45 in steps of 5.
        ''' The order of the Add calls fixes the collection order.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TemplateFields As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim Field As CLS_Template_Fields


            Field = New CLS_Template_Fields
            With Field
                ' BaseField is set to 0 through 3 only on the first four fields; the last five
                ' leave it at the CLS_Template_Fields default.
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "IdMenuVisual"
                .Documentation = "Campo que almacena el id del menu visual al que pertenece."
                .FieldName = "IdMenuVisual"
                .FieldType = "NUMERO"
                .isMandatory = 1
                .Letter = ""
                .SectionType = "E"
                .TabIndex = 5
                ' Unique is set to 1 only on Clave; Nombre, Descricion and the five later fields
                ' never set it.
                .Unique = 0
            End With
            TemplateFields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave"
                .Documentation = "Campo que almacena la clave del boton."
                .FieldName = "Clave"
                ' Clave is the only field of type CLAVE; together with Unique = 1 it acts as the
                ' button's distinct code.
                .FieldType = "CLAVE"
                .isMandatory = 1
                .Letter = ""
                .SectionType = "E"
                .TabIndex = 10
                .Unique = 1
            End With
            TemplateFields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Nombre"
                .Documentation = "Campo que almacena el nombre del boton."
                .FieldName = "Nombre"
                ' Nombre sets no Length, unlike Descricion below, so its size is whatever
                ' CLS_Template_Fields defaults to.
                .FieldType = "TEXTO"
                .isMandatory = 1
                .Letter = ""
                .SectionType = "E"
                .TabIndex = 15
            End With
            TemplateFields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Descripcion"
                .Documentation = "Campo que almacena la descripcion del botón."
                .FieldName = "Descricion"
                .FieldType = "TEXTO"
                ' One of only two optional fields, the other being ColorFoco; the remaining seven
                ' set isMandatory to 1.
                .isMandatory = 0
                .Length = 200
                .Letter = ""
                .SectionType = "E"
                .TabIndex = 20
            End With
            TemplateFields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Coordenada X"
                .Documentation = "Campo que almacena la coordenada X del campo."
                .FieldName = "CoordenadaX"
                .FieldType = "NUMERO"
                .isMandatory = 1
                .Length = 50
                ' The five numeric fields from CoordenadaX to ColorFoco get Letters "A" to "E" in
                ' order and a Length of 50; the earlier fields use an empty Letter.
                .Letter = "A"
                .SectionType = "E"
                .TabIndex = 25
            End With
            TemplateFields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Coordenada Y"
                .Documentation = "Campo que almacena la coordenada Y del campo."
                .FieldName = "CoordenadaY"
                .FieldType = "NUMERO"
                .isMandatory = 1
                .Length = 50
                .Letter = "B"
                .SectionType = "E"
                .TabIndex = 30
            End With
            TemplateFields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Id Opción"
                .Documentation = "Campo que almacena el id de la opción que debe ejecutar este menú."
                ' Numeric Id of the option this button runs.
                .FieldName = "IdOpcion"
                .FieldType = "NUMERO"
                .isMandatory = 1
                .Length = 50
                .Letter = "C"
                .SectionType = "E"
                .TabIndex = 35
            End With
            TemplateFields.Add(Field)

            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Tipo Botón"
                .Documentation = "Campo que almacena el Tipo de botón que debe mostrarse en el menu visual."
                ' Numeric code for the kind of button shown on the visual menu.
                .FieldName = "TipoBoton"
                .FieldType = "NUMERO"
                .isMandatory = 1
                .Length = 50
                .Letter = "D"
                .SectionType = "E"
                .TabIndex = 40
            End With
            TemplateFields.Add(Field)


            Field = New CLS_Template_Fields
            With Field
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Color de Foco"
                .Documentation = "Campo que almacena el color del foco que debe mostrarse en el menu visual."
                .FieldName = "ColorFoco"
                .FieldType = "NUMERO"
                ' Optional numeric focus colour; a record may be saved without it.
                .isMandatory = 0
                .Length = 50
                .Letter = "E"
                .SectionType = "E"
                .TabIndex = 45
            End With
            TemplateFields.Add(Field)

            ' The caller receives the fields in the order they were added, from IdMenuVisual first
            ' to ColorFoco last.
            Return TemplateFields

        End Function

#End Region

    End Class

End Namespace
