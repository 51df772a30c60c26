' Defines two business-layer books for internal configuration data: one for button or process
' entries and one for stored-procedure entries. Each class derives from CLS_InternalBook and
' implements IInternalBook. Each exposes its book name, description and version through interface
' properties, and builds a fixed list of template fields that lays out the entry form. Reads,
' inserts, updates and deletes are forwarded to matching data-layer classes. The button class
' calls static data-layer methods, while the procedures class holds one data-layer instance
' created in its constructor and shares its connection string through it. Save in both classes
' inserts when Id is 0 and updates otherwise.
Imports LORVAVEX
Imports System.Reflection
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.BusinessLayer
Imports System.data.SqlClient

Namespace eBook.BusinessLayer.InternalBooks

#Region "Button"
    ''' <summary>
    ''' Business rules for button entries: validation before saving, icon upload and download
    ''' through the file attachment layer keyed by this book's id, and the template layout of the
    ''' entry form.
    ''' </summary>
    Public Class CLS_Button
        Inherits CLS_InternalBook
        Implements IInternalBook
        '' Declarar Variables de la Clase
        Public Const m_BookName As String = "iProcess"
        Public Const m_BookDescription As String = "Configuracion de Procesos"
        Const m_Version As String = "4.9.1.1"
        Public Const m_FixedTableName As Boolean = True

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

#Region "Constructor"

#End Region

#Region "SEGMENTOS_DE_PROCESAMIENTO"

        Public Function GetEntityObject(Id As Integer) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
            Return CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.GetEntityObject(Id)
        End Function
        ''' <summary>
        ''' Looks up an entry by program, section and prompt together, the same three values that
        ''' ConfigurationIsValid requires to be non-empty before a save.
        ''' </summary>
        Public Function GetEntityObject(ProgramName As String, SectionName As String, Prompt As String) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
            Return CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.GetEntityObject(ProgramName, SectionName, Prompt)
        End Function

        ''' <summary>
        ''' Validates and then persists an entry, returning its id. For a new entry this is the id
        ''' from Insert; for an existing one it is its own Id after Update. When ProcessInfo is
        ''' Nothing no branch returns, so the function yields the Integer default 0.
        ''' </summary>
        Public Function Save(ProcessInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo) As Integer
            Try

                If ProcessInfo IsNot Nothing Then
                    With ProcessInfo

                        ' ConfigurationIsValid either returns True or throws. A missing required
                        ' value therefore ends in the Catch below, not in a skipped save.
                        If ConfigurationIsValid(ProcessInfo) Then

                            ' Id 0 marks an unsaved entry. For example, an entry with Id 0 gets
                            ' the new id returned by Insert, while one with Id 17 is updated and
                            ' 17 is returned.
                            If .Id = 0 Then
                                Return CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.Insert(ProcessInfo)
                            Else
                                ' Update returns nothing that is used here; the caller receives
                                ' the entry's existing Id.
                                CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.Update(ProcessInfo)
                                Return ProcessInfo.Id
                            End If


                        End If
                    End With
                End If
            Catch ex As Exception
                ' Every failure, validation messages included, is logged to the console and
                ' rethrown with this prefix. A missing program name therefore reaches the caller
                ' as "CLS_Process.Save: CLS_Process.ConfigurationIsValid: Debe especificar el
                ' programa...", because the message is wrapped twice.
                Dim errMessage As String = String.Format("CLS_Process.Save: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
        End Function

        ''' <summary>
        ''' Deletes through a data-layer instance rather than a static call, and returns that call's
        ''' success flag.
        ''' </summary>
        Public Function Delete(Id As Integer) As Boolean
            Dim intdb As New CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button

            Return intdb.Delete(Id)
        End Function

        ''' <summary>
        ''' Attaches an icon file to an entry and returns whether the upload reported success. It
        ''' returns False without touching storage when ProcessId is not positive or no file exists
        ''' at IconPath. It throws when no book id can be found for BookName.
        ''' </summary>
        Public Function UploadIconImageFile(ProcessId As Integer, IconPath As String, UserInitials As String) As Boolean
            Dim RetVal As Boolean
            If ProcessId > 0 Then
                If System.IO.File.Exists(IconPath) Then
                    Dim BookId As Integer

                    Dim BusBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                    ' The book id is looked up on every call rather than kept in a field.
                    BookId = BusBook.GetId(BookName)

                    If BookId > 0 Then
                        Dim FileFieldAttachBAL As New CLS_FileFieldAttachmentBAL

                        ' The attachment is keyed by book id, section "E", the entry id and field
                        ' "eIconPath". This matches the eIconPath field declared in
                        ' GetTemplateFieldStruct, and DownloadIconImageFile reads with the same
                        ' key.
                        RetVal = FileFieldAttachBAL.UploadFile(BookId, "E", ProcessId, "eIconPath", UserInitials, IconPath)
                    Else
                        Throw New Exception(String.Format("No pude encontrar el id del book {0}", BookName))
                    End If
                Else
                    ' No Image avaialbe
                End If
            Else
                ' No Process Id sent
            End If

            Return RetVal

        End Function
        ''' <summary>
        ''' Returns the stored icon bytes for an entry, using the same book, section and field key
        ''' as UploadIconImageFile. Unlike the upload, ProcessId is not checked before the call.
        ''' </summary>
        Public Function DownloadIconImageFile(ProcessId As Integer) As Byte()

            Dim BookId As Integer

            Dim BusBook As New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            BookId = BusBook.GetId(BookName)

            ' A book id of 0 or less means the book name was not found, and this is treated as an
            ' error rather than as an empty result.
            If BookId > 0 Then
                Dim FileFieldAttachBAL As New CLS_FileFieldAttachmentBAL
                Return FileFieldAttachBAL.GetFileData(BookId, "E", ProcessId, "eIconPath")
            Else
                Throw New Exception(String.Format("No pude encontrar el id del book {0}", BookName))
            End If

        End Function

        ''' <summary>
        ''' Requires non-empty ProgramName, ProgramSectionName and Prompt, checked in that order, so
        ''' only the first missing one is reported. A Nothing argument returns True. Otherwise the
        ''' method returns True or throws; it never returns False.
        ''' </summary>
        Private Function ConfigurationIsValid(ProcessInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo) As Boolean
            Try
                If ProcessInfo IsNot Nothing Then
                    With ProcessInfo
                        If String.IsNullOrEmpty(.ProgramName) Then
                            Throw New Exception("Debe especificar el programa que utilizará esta conexion.")
                        End If
                        If String.IsNullOrEmpty(.ProgramSectionName) Then
                            Throw New Exception("Debe especificar la sección del programa que utilizará esta conexion.")
                        End If
                        If String.IsNullOrEmpty(.Prompt) Then
                            Throw New Exception("Debe especificar el nombre del proceso.")
                        End If
                    End With
                End If
                Return True
            Catch ex As Exception
                ' The validation message is prefixed, written to the console and thrown again as a
                ' new Exception, which Save wraps once more.
                Dim errMessage As String = String.Format("CLS_Process.ConfigurationIsValid: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try

        End Function

        ''' <summary>
        ''' Searches using the values set on the given entry; the data layer decides how they are
        ''' matched.
        ''' </summary>
        Public Function FindBy(ProcessInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo) As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)
            Return CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.FindBy(ProcessInfo)
        End Function

        ''' <summary>
        ''' Returns a new entry whose property values are copied from ProcessInfo through
        ''' CLS_Reflection.CopyPropertyValues, or Nothing when ProcessInfo is Nothing. Copy errors
        ''' are logged and rethrown with a prefix.
        ''' </summary>
        Public Function Copy(ProcessInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo
            Dim ProcessCopy As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo = Nothing
            Try
                If ProcessInfo IsNot Nothing Then
                    ProcessCopy = LORVAVEX.EVRERA.BusinessLayer.CLS_Reflection.CopyPropertyValues(ProcessInfo)
                End If
            Catch ex As Exception
                Dim errMessage As String = String.Format("CLS_Process.Copy: {0}", ex.Message)
                Console.WriteLine(errMessage)
                Throw New Exception(errMessage)
            End Try
            Return ProcessCopy
        End Function

        ''' <summary>
        ''' Resolves an entry's id from a code; the template declares the code as the "Code" field
        ''' of type CLAVE.
        ''' </summary>
        Public Shared Function GetId(Code As String) As Integer
            Return CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.GetId(Code)
        End Function

        ''' <summary>
        ''' True only when the id resolved for Code is positive, so both 0 and negative values count
        ''' as absent.
        ''' </summary>
        Public Shared Function Exists(Code As String) As Boolean
            Return GetId(Code) > 0
        End Function

        ''' <summary>
        ''' With no As clause, the result is typed Object, so callers must convert it to an id
        ''' themselves.
        ''' </summary>
        Public Shared Function FindId(ProcessInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ButtonInfo)
            Return CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_Button.FindId(ProcessInfo)
        End Function

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds the form layout for a button entry, adding one CLS_Template_Fields per column to
        ''' the collection in display order, all in section "E". Fields stack at Coord_X 5, with
        ''' Coord_Y stepping by 20 from 5 to 285 and then by 21 to 306 and 327. Only IdConfiguracion
        ''' sits beside the first field, at X 150. Any exception is logged and rethrown, so callers
        ''' get either the full collection or an exception.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TemplateObjects As CLS_Template_Field_Collection = Nothing

            Try
                Dim Template_Fields_Collection As New CLS_Template_Field_Collection

                '
                'Campos Generales
                '
                '###################################################################################################################################
                Dim Template_Fields As New CLS_Template_Fields
                With Template_Fields
                    ' Only this first field sets BaseField; the other fields leave it unset.
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Programa: "
                    .FieldName = "eProgramName"
                    .FieldType = "TEXTO"
                    ' isMandatory is set True only on eProgramName, eProgramSectionName and
                    ' eProcessType. ConfigurationIsValid enforces a different set (ProgramName,
                    ' ProgramSectionName and Prompt), so the form flags and the save-time checks
                    ' are defined in two separate places.
                    .isMandatory = True
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    ' TabIndex values mostly rise in steps of 4 from 4 to 48, with IdConfiguracion
                    ' at 2 between the first two rows and then 54 and 60. MinetraParameters
                    ' repeats 36, and GroupKey and Code both use 60.
                    .TabIndex = 0
                    .Width = 100
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 150
                    .Coord_Y = 5
                    .Description = "Id Configuracion: "
                    .FieldName = "IdConfiguracion"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 2
                    .Width = 50
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Sección de Programa: "
                    .FieldName = "eProgramSectionName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                    .Width = 100
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Tipo de Proceso: "
                    .FieldName = "eProcessType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    ' eProcessType is both read-only and mandatory, and like eOrder it sets no
                    ' Width.
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 8

                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Nombre: "
                    .FieldName = "ePrompt"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                    .Width = 300
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Descripcion: "
                    .FieldName = "eDescription"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                    .Width = 500
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Orden: "
                    .FieldName = "eOrder"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Ruta Exe: "
                    .FieldName = "ExeFullPath"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                    .Width = 500
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Stored Procedure: "
                    .FieldName = "StoredProcedure"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 28
                    .Width = 200
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "Ruta Icono: "
                    .FieldName = "eIconPath"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 32
                    .Width = 500
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "Parametros del Exe: "
                    .FieldName = "ExeParameters"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                    .Width = 300
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 205
                    .Description = "Tipo de Opción: "
                    ' This Documentation text lists the meanings of OptionType codes 1 to 19; no
                    ' other field in either layout sets Documentation.
                    .Documentation = "1.- Ejecutar aplicación; 2.- Editar Book; 3.- Visualizar Reporte; 4.- Editar Vista; 5.- Visualizar Tablero; 6.- Visitar página Web; 7.- Ejecutar archivo general; 8.- Importar archivo Excel con Plantillas Comunes; 9.- Editar de manera tabular; 10.- Ejecutar lista de tareas; 11.- Refrescar Workspace; 12.- Generar archivo Excel de Tablero; 13.- Refrescar cálculos de book; 14.- Construir Workspace; 15.- Eliminar registros de book; 16.- Actualizar un book virtual; 17.- OTROS; 18.- Ejecutar un subconjunto; 19.- Ejecutar un cubo de datos"
                    .FieldName = "OptionType"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 40
                    .Width = 50
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 225
                    .Description = "Id Tipo de Opción: "
                    .FieldName = "IdOptionType"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 44
                    .Width = 50
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 245
                    .Description = "Parametros Minetra: "
                    .FieldName = "MinetraParameters"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 36
                    .Width = 300
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 265
                    .Description = "Actualizar Datos"
                    ' UpdateAfterExecution and Enabled, like GroupKey and Code below, leave
                    ' isMandatory, Read_Only and Width unset.
                    .FieldName = "UpdateAfterExecution"
                    .FieldType = "NUMERO"
                    .Length = 50
                    .Letter = ""
                    .SectionType = "E"
                    .TabIndex = 48
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 285
                    .Description = "Mostrar Control"
                    .FieldName = "Enabled"
                    .FieldType = "NUMERO"
                    .Length = 50
                    .Letter = ""
                    .SectionType = "E"
                    .TabIndex = 54
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 306
                    .Description = "Clave de grupo"
                    .FieldName = "GroupKey"
                    .FieldType = "TEXTO"
                    .SectionType = "E"
                    .TabIndex = 60
                End With
                Template_Fields_Collection.Add(Template_Fields)

                Template_Fields = New CLS_Template_Fields
                With Template_Fields
                    .Coord_X = 5
                    .Coord_Y = 327
                    .Description = "Clave"
                    .FieldName = "Code"
                    ' Code is the only field of type CLAVE.
                    .FieldType = "CLAVE"
                    .SectionType = "E"
                    .TabIndex = 60
                End With
                Template_Fields_Collection.Add(Template_Fields)

                ' TemplateObjects is assigned only after every field is added. Since the Catch
                ' rethrows, a partly built collection is never returned.
                TemplateObjects = Template_Fields_Collection

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_Process.GetTemplateFieldStruct: {0}", ex.Message))
                Throw ex
            End Try

            Return TemplateObjects
        End Function

#End Region
    End Class
#End Region

#Region "Procedimientos Almacenados"
    ''' <summary>
    ''' Business rules for stored-procedure entries. Storage is delegated to one CLS_ProceduresDbDAL
    ''' instance, and a guarded execution is added for procedures that have no registered
    ''' parameters.
    ''' </summary>
    Public Class CLS_ProceduresDbBAL
        Inherits CLS_InternalBook
        Implements IInternalBook
        Public Const m_BookName As String = "ProceduresDb"
        Public Const m_BookDescription As String = "Procedimientos Almacenados"
        Public Const m_Version As String = "4.2.8.1"

        ''' <summary>
        ''' Created in the constructor and used by every data method and by ConnectionString, so all
        ''' calls on one instance share the same connection settings.
        ''' </summary>
        Private m_ProceduresDbDAL As CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ProceduresDbDAL

        Private m_ConnectionString As String
        Public Const m_FixedTableName As Boolean = True

#Region "Propiedades"
        ''' <summary>
        ''' Reads and writes the connection string held by the data-layer instance.
        ''' ExecuteProcedureDb passes this value to SqlHelper when running a procedure.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return m_ProceduresDbDAL.ConnectionString
            End Get
            Set(ByVal strConnectionString As String)
                m_ProceduresDbDAL.ConnectionString = strConnectionString
            End Set
        End Property

#End Region

#Region "Constructor"
        Public Sub New()
            m_ProceduresDbDAL = New CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ProceduresDbDAL
        End Sub

#End Region

#Region "Get"

        ''' <summary>
        ''' These overloads build an entry from a DataRow, by Id or by Code. GetEntityLists returns
        ''' a list for a code, and the parameterless overload returns a list from the data layer.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Row As DataRow) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
            Return m_ProceduresDbDAL.GetEntityObjects(Row)
        End Function

        Public Function GetEntityObjects(ByVal Id As Integer) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
            Return m_ProceduresDbDAL.GetEntityObjects(Id)
        End Function

        Public Function GetEntityObjects(ByVal Code As String) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
            Return m_ProceduresDbDAL.GetEntityObjects(Code)
        End Function

        Public Function GetEntityLists(Code As String) As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo)
            Return m_ProceduresDbDAL.GetEntityLists(Code)
        End Function

        Public Function GetEntityObjects() As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo)
            Return m_ProceduresDbDAL.GetEntityObjects()
        End Function

#End Region

#Region "Save"
        ''' <summary>
        ''' Inserts when Id is 0 and returns the new id; otherwise it updates and returns the
        ''' existing Id. Unlike the button Save, there is no validation or Nothing check, so
        ''' ProceduresDbInfo must not be Nothing.
        ''' </summary>
        Public Function Save(ProceduresDbInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo) As Integer
            If ProceduresDbInfo.Id = 0 Then
                Return m_ProceduresDbDAL.Insert(ProceduresDbInfo)
            Else
                m_ProceduresDbDAL.Update(ProceduresDbInfo)
                Return ProceduresDbInfo.Id
            End If
        End Function

#End Region

#Region "Delete"

        ''' <summary>
        ''' First calls CLS_ProgramParametersBAL.Delete with the procedure's id, the same key
        ''' ExecuteProcedureDb uses to look up parameters, and only then deletes the procedure. The
        ''' first call's result is not checked; the return value is the data layer's result for the
        ''' procedure row.
        ''' </summary>
        Public Function Delete(Id As Integer) As Integer
            Dim ProgramParametersBAL As New CLS_ProgramParametersBAL
            ProgramParametersBAL.Delete(Id)

            Return m_ProceduresDbDAL.Delete(Id)
        End Function

#End Region

        Public Function GetSimpleHelpTable() As DataTable
            Return m_ProceduresDbDAL.GetSimpleTableHelp()
        End Function

        Public Function IsValidForInsert(ProceduresInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo) As Boolean

        End Function

        ''' <summary>
        ''' Forwards the entry to the data layer's UpdateBaseStoredProcedure and returns its flag.
        ''' </summary>
        Public Function UpdateBaseStoredProcedure(ProcedureInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo) As Boolean
            Return m_ProceduresDbDAL.UpdateBaseStoredProcedure(ProcedureInfo)
        End Function

        ''' <summary>
        ''' Runs a stored procedure only when it has no registered parameters and exists by name,
        ''' returning True after execution. When ProcedureInfo is Nothing, nothing runs and the
        ''' Boolean default False is returned.
        ''' </summary>
        Public Function ExecuteProcedureDb(ProcedureInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo) As Boolean
            Try
                If ProcedureInfo IsNot Nothing Then
                    Dim ParameterBAL As New CLS_ProgramParametersBAL
                    Dim ParameterInfo As New CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo

                    'Aqui esta la verificacion del BusinessLayer
                    ParameterInfo = ParameterBAL.GetEntityObjects(ProcedureInfo.Id)

                    ' Finding a parameter record for this procedure id blocks execution, because
                    ' SqlHelper is called below with no parameter set.
                    If ParameterInfo IsNot Nothing Then
                        Throw New Exception("No se puede ejecutar procedimientos con parametros en esta opcion.")
                    End If

                    ' Existence is checked by name before executing; a missing procedure raises an
                    ' error that quotes its name.
                    If LORVAVEX.EVRERA.DataAccess.SqlHelper.StoreProcedureExists(ProcedureInfo.Name) Then
                        ' Nothing is passed as the parameter set, and ConnectionString selects the
                        ' database.
                        LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteStoredProcedure(ProcedureInfo.Name, Nothing, ConnectionString)
                        Return True
                    Else
                        Throw New Exception("No encontre el stored procedure {'" & ProcedureInfo.Name & "'}")
                    End If
                End If
            Catch ex As Exception
                ' Any failure, including the two messages above, reaches the caller as a plain
                ' Exception that carries only the original message.
                Throw New Exception(ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' Looks up an entry by its Name, while GetEntityObjects(String) looks up by its Code
        ''' parameter.
        ''' </summary>
        Public Function GetEntityObjectsByName(Name As String) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
            Return m_ProceduresDbDAL.GetEntityObjectsByName(Name)
        End Function

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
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
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds the form layout for a stored-procedure entry: Name, Description, Code and
        ''' StoredProcedure, stacked at X 5 with Coord_Y 5, 25, 45 and 65, all in section "E". Only
        ''' Name is mandatory, and StoredProcedure allows the longest text, at a Length of 4000.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

            Dim Template_Fields_Collection As New CLS_Template_Field_Collection
            Dim Template_Fields As CLS_Template_Fields

            '
            'Campos Generales
            '
            '###################################################################################################################################
            Template_Fields = New CLS_Template_Fields
            With Template_Fields
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Nombre"
                .FieldName = "Name"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            Template_Fields_Collection.Add(Template_Fields)

            Template_Fields = New CLS_Template_Fields
            With Template_Fields
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Descripcion"
                .FieldName = "Description"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 200
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5
            End With
            Template_Fields_Collection.Add(Template_Fields)

            Template_Fields = New CLS_Template_Fields
            With Template_Fields
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Codigo"
                .FieldName = "Code"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            Template_Fields_Collection.Add(Template_Fields)

            Template_Fields = New CLS_Template_Fields
            With Template_Fields
                ' Code and StoredProcedure share BaseField 3 and TabIndex 15.
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Procedimiento almacenado"
                .FieldName = "StoredProcedure"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 4000
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            Template_Fields_Collection.Add(Template_Fields)

            Return Template_Fields_Collection
        End Function

    End Class
#End Region
End Namespace
