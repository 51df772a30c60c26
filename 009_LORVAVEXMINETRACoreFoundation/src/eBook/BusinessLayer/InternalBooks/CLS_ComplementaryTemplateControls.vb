' Business layer for complementary template controls. The constructor creates one data-layer
' object of the same class name. Every lookup, search and save, and the connection string too, is
' passed straight to that object. Save chooses between insert and update from the record's Id.
' GetSourceName finds a display name for a control's data source through the book, view or report
' classes. The IInternalBook members return this book's name, description and version, and
' GetTemplateFieldStruct builds its fourteen-field layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Capa de negocio para el libro interno de controles complementarios en plantillas.
    ''' </summary>
    Public Class CLS_ComplementaryTemplateControls
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Name and description returned by the IInternalBook properties; they are instance fields
        ''' rather than constants, but nothing in this class reassigns them.
        ''' </summary>
        Private m_BookName As String = "CompControls_Sist"
        Private m_BookDescription As String = "Controles Complemantarios en Plantillas"

        ''' <summary>
        ''' The full Global path is required because, inside this class, the bare name
        ''' CLS_ComplementaryTemplateControls resolves to the business class itself. It is assigned
        ''' once in the constructor, so every data call and the connection string go through this
        ''' single instance.
        ''' </summary>
        Private m_ComplementaryTemplateControlDAL As Global.LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ComplementaryTemplateControls
        ''' <summary>
        ''' Returned by Version; as a Const it is fixed at compile time.
        ''' </summary>
        Private Const m_Version As String = "4.1.0.8"

        Public Const m_FixedTableName As Boolean = True

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Reads and writes go straight to the data-layer object, so this class keeps no copy of
        ''' its own and always reports what the data layer currently holds.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_ComplementaryTemplateControlDAL.ConnectionString
            End Get
            Set(value As String)
                m_ComplementaryTemplateControlDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Creates the data-layer object that every other member uses; ConnectionString and each
        ''' data method depend on it existing.
        ''' </summary>
        Public Sub New()
            m_ComplementaryTemplateControlDAL = New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ComplementaryTemplateControls
        End Sub

#Region  "Get information from ControlComplementario_Template_Sist"

        ''' <summary>
        ''' Regresa una representación en objeto VO
        ''' de un registro de control complementario en plantillas.
        ''' </summary>
        ''' <param name="Id"> Id del registro </param>
        ''' <returns> Un objeto tipo CLS_ComplementaryTemplateControlInfo con los datos del registro solicitado</returns>
        Public Function GetEntityObject(Id As Integer) As CLS_ComplementaryTemplateControlInfo
            ' The Id is passed unchanged, and the data layer decides what is returned for an Id it
            ' does not find.
            Return m_ComplementaryTemplateControlDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Devuelve las relaciones ligadas al control 
        ''' </summary>
        ''' <param name="Id">Id del control</param>
        ''' <returns>Una colección con las relaciones ligadas a ese control</returns>
        Public Function GetControlRelations(Id As Integer) As List(Of CLS_ComplementaryTemplateControlRelationInfo)
            Return m_ComplementaryTemplateControlDAL.GetControlRelations(Id)
        End Function

#End Region

#Region  "Save information to ControlComplementario_Template_Sist"

        ''' <summary>
        ''' Almacena un registro en el libro interno de controles complementario para 
        ''' plantillas. Si el objeto control complementario que se recibe no está definido
        ''' como registro entonces se realiza una inserción en el libro interno, en otro 
        ''' caso se realiza una actualización de los datos del registro.
        ''' </summary>
        ''' <param name="ComplementaryControlInfo">
        '''    Objeto control complementario a ser almacenado en el libro interno.
        ''' </param>
        ''' <returns>
        '''    Un entero que representa el Id del registro almacenado.
        ''' </returns>
        Public Function Save(ComplementaryControlInfo As CLS_ComplementaryTemplateControlInfo) As Integer
            ' An Id of 0 marks a record not yet stored. For example, Id 0 goes to Insert and Id 17
            ' goes to Update; any other value, negative ones included, is treated as existing. A
            ' Nothing argument fails on this line with a NullReferenceException before any data
            ' call.
            If ComplementaryControlInfo.Id = 0 Then
                Return m_ComplementaryTemplateControlDAL.Insert(ComplementaryControlInfo)
            Else
                Return m_ComplementaryTemplateControlDAL.Update(ComplementaryControlInfo)
            End If
        End Function

#End Region

        ''' <summary>
        ''' Regresa el nombre del book o vista ligada al control dependiendo de cual de las dos es la fuente
        ''' de datos de un control complementario
        ''' </summary>
        ''' <param name="ComplementaryControlInfo"> Control complementario del que se quire obtener el nombre de la vista </param>
        ''' <returns> El nombre del book, de la vista o del reporte según el tipo de fuente del control, 
        ''' o "" en otro caso</returns>
        Public Function GetSourceName(ComplementaryControlInfo As CLS_ComplementaryTemplateControlInfo) As String
            ' Starts empty, so every path not matched below returns an empty string.
            Dim returnValue As String = ""
            Try
                With ComplementaryControlInfo
                    ' A SourceId of 0 or less means no source is linked, so no lookup is made and
                    ' the result stays empty.
                    If .SourceId > 0 Then
                        Select Case .ControlType
                            ' The FromProyect branch is empty, so such controls return an empty
                            ' string whatever their source; only External controls resolve a name.
                            Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.FromProyect
                            Case CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes.External
                                ' Only the three source types below are mapped, and any other
                                ' value leaves the result empty. Each branch creates a fresh
                                ' helper object on every call.
                                Select Case .SourceType
                                    Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.BOOK
                                        Dim book As New CLS_Book
                                        ' Example: an External control with SourceType BOOK and
                                        ' SourceId 12 returns whatever CLS_Book.GetBookName(12)
                                        ' gives.
                                        returnValue = book.GetBookName(.SourceId)
                                    Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.View
                                        ' Here the id goes to the constructor and the name is read
                                        ' from Description, whereas the book and report branches
                                        ' pass the id as a method argument.
                                        Dim view As New CLS_View(.SourceId)
                                        returnValue = view.Description
                                    Case CLS_ComplementaryTemplateControlInfo.eControlSourceTypes.Report
                                        Dim Report As New CLS_ReportBAL
                                        returnValue = Report.GetReportName(.SourceId)
                                End Select
                        End Select
                    End If
                End With
            Catch ex As Exception
                ' Every error is written to the console with the method name and then rethrown.
                ' This includes the NullReferenceException raised when the argument is Nothing.
                ' The caller still sees the failure rather than an empty name.
                Console.WriteLine("CLS_ComplementaryTemplateControls.GetSourceName: " + ex.Message)
                Throw ex
            End Try
            Return returnValue
        End Function

        ''' <summary>
        ''' Busca los controles complementarios que coincidan con la plantilla recibida
        ''' </summary>
        ''' <param name="Control"> Control complementario. En este caso se utilizan los campos: TemplateId y Name</param>
        ''' <returns> Una colección con los controles que coinciden con la busqueda</returns>
        Public Function FindBy(Control As CLS_ComplementaryTemplateControlInfo) As List(Of CLS_ComplementaryTemplateControlInfo)
            ' The filtering happens entirely in the data layer; this layer adds no checks, so the
            ' argument is passed on as received.
            Return m_ComplementaryTemplateControlDAL.FindBy(Control)
        End Function

#Region "IInternalBook Members"

        ''' <summary>
        ''' Regresa la version del libro interno
        ''' </summary>
        ''' <value> Un string con la version del libro</value>
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Columnas de control complementario en plantillas de sistema
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Returns a literal True rather than reading m_FixedTableName, so changing that
                ' constant does not change this property.
                Return True ''Es una tabla de columnas que esta determinada por el código
            End Get
        End Property


        ''' <summary>
        ''' Builds a new collection on every call, so callers never share an instance. Twelve fields
        ''' go in section E, stacked at X 5, with Y rising by 20 from 5 to 225 and TabIndex by 4
        ''' from 0 to 40, then 45. Two more go in section D at 0,0. Numeric fields take letters A to
        ''' J in order; text fields get an empty letter. Only Caption and TabIndex are editable and
        ''' optional; all others are read-only and mandatory.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Dim ComplementaryControlCol As CLS_Template_Field_Collection = Nothing
            Try
                ComplementaryControlCol = New CLS_Template_Field_Collection

                'Tabla del Control Complementario de Plantillas de Sistema
                Dim Complementary_Control_Template_Sist As New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Tipo"
                    .FieldName = "ControlType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = True
                    ' SectionType takes a Char, hence the c suffix on the literal.
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                ' The same local is reused for each field, but each New creates a separate object,
                ' so entries already added are not altered.
                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre"
                    .FieldName = "Name"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Coordenada X"
                    .FieldName = "CoordX"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Coordenada Y"
                    .FieldName = "CoordY"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 12
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Plantilla"
                    .FieldName = "TemplateId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 16
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Página"
                    .FieldName = "PageIndex"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "E"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 20
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Altura"
                    .FieldName = "Height"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "F"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 24
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Ancho"
                    .FieldName = "Width"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "G"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 28
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Tipo Fuente"
                    .FieldName = "SourceType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "H"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 32
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "Id de Fuente"
                    .FieldName = "SourceId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 36
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 205
                    .Description = "Descripcion"
                    .FieldName = "Caption"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    ' Caption is the only long text field, at 1000 characters, and one of just two
                    ' fields left editable and optional.
                    .Length = 1000
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 40
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 5
                    .Coord_Y = 225
                    .Description = "Orden Captura"
                    .FieldName = "TabIndex"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 100
                    .Letter = "J"
                    .Read_Only = False
                    .SectionType = "E"c
                    ' The value 45 departs from the step of 4 that the preceding fields follow
                    ' (36, 40).
                    .TabIndex = 45
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    ' The two section-D fields have no position; their TabIndex restarts at 0 and
                    ' steps by 4 within that section.
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Campo Book"
                    .FieldName = "BookSourceField"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 0
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

                Complementary_Control_Template_Sist = New CLS_Template_Fields
                With Complementary_Control_Template_Sist
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "TargetPrompt"
                    .FieldName = "TargetPrompt"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 4
                End With
                ComplementaryControlCol.Add(Complementary_Control_Template_Sist)

            Catch ex As Exception
                ' Logs with the method name and rethrows, so a failure never returns a partly
                ' filled collection.
                Console.WriteLine("CLS_ComplementaryTemplateControls.GetTemplateFieldStruct: " + ex.Message)
                Throw ex
            End Try

            Return ComplementaryControlCol
        End Function

#End Region

    End Class
End Namespace
