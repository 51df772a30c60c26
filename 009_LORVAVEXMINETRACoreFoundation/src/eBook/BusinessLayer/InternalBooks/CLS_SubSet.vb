' Business-layer front end for subset configurations. Almost every call forwards to a single
' data-layer CLS_Subset object, which the constructor creates and which ConnectionString reads and
' writes through. Save is the one path with logic of its own: it may clear stored processes, runs
' the record through ConfigurationIsValid, then inserts or updates depending on whether Id is 0.
' GetSourceId_BySourceTypeSourceName turns a source type and name into the SourceId that
' validation requires to be at least 1. The IInternalBook members return constant name,
' description and version values, plus a field layout that is rebuilt on every call.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_SubSet
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Returned unchanged by BookName; the description constant below is likewise returned by
        ''' BookDescription.
        ''' </summary>
        Const m_BookName As String = "SubSet_Sist"
        Const m_BookDescription As String = "Configuración de Subconjuntos"
        ''' <summary>
        ''' Shared by every data call in this class; it is only assigned in New, so all methods and
        ''' the ConnectionString property go through the same object.
        ''' </summary>
        Dim m_SubSetCfgDAL As DataLayer.CLS_Subset

        ''' <summary>
        ''' Reported through the Version property, and the constant below through FixedHeaderTable,
        ''' both for IInternalBook.
        ''' </summary>
        Const m_Version As String = "4.8.3.5"
        Public Const m_FixedTableName = True

        <System.ComponentModel.Description("Indicates the name of the book."), _
       System.ComponentModel.Category("Configuration"), _
       System.ComponentModel.Browsable(False), _
       System.ComponentModel.ReadOnly(False), _
       System.ComponentModel.Bindable(False), _
       System.ComponentModel.DesignOnly(False)> _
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
        ''' Holds no value of its own: get and set pass straight through to the data-layer object,
        ''' so a value set here lands on the same object every later data call in this class uses.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_SubSetCfgDAL.ConnectionString
            End Get
            Set(value As String)
                m_SubSetCfgDAL.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' The data-layer object must exist before ConnectionString or any data method is used,
        ''' since all of them dereference it without a check.
        ''' </summary>
        Public Sub New()
            Me.m_SubSetCfgDAL = New DataLayer.CLS_Subset
        End Sub

        ''' <summary>
        ''' Looks a configuration up by numeric Id; the overload further down takes its Code
        ''' instead, and both return whatever the data layer yields.
        ''' </summary>
        Public Function GetSubSetConfiguration(ByVal Id As Integer) As CLS_SubsetInfo
            Return m_SubSetCfgDAL.GetSubSetConfiguration(Id)
        End Function

        ''' <summary>
        ''' Returns the processes stored for the given subset Id, as read by the data layer.
        ''' </summary>
        Public Function GetSubsetProcessList(ByVal SubsetId As Integer) As List(Of CLS_SubsetProcessInfo)
            Return m_SubSetCfgDAL.GetSubsetProcessList(SubsetId)
        End Function

        Public Function GetSubSetConfiguration(ByVal Code As String) As CLS_SubsetInfo
            Return m_SubSetCfgDAL.GetSubSetConfiguration(Code)
        End Function

        ''' <summary>
        ''' Returns the record's Id: the value Insert returns for a new record, or the existing Id
        ''' after Update; validation failures surface as exceptions, not as a return value.
        ''' </summary>
        Public Function Save(ByVal SubSetInfo As CLS_SubsetInfo) As Integer

            Dim m_Result As Integer
            ' Only a non-null but empty process list triggers this; a Processes of Nothing leaves
            ' stored processes untouched. It uses the subset's own Id and runs before validation,
            ' so it still happens when ConfigurationIsValid then throws.
            If SubSetInfo.Processes IsNot Nothing AndAlso SubSetInfo.Processes.Count() < 1 Then
                Me.m_SubSetCfgDAL.DeleteProcess(SubSetInfo.Id)
            End If
            ' ConfigurationIsValid throws on the first failed check rather than returning False,
            ' so reaching the body means all four checks passed.
            If ConfigurationIsValid(SubSetInfo) = True Then

                ' Id 0 marks a new record. For example, Id 0 goes to Insert and its return value
                ' becomes the result, while Id 17 goes to Update and the result is 17.
                If SubSetInfo.Id = 0 Then
                    m_Result = Me.m_SubSetCfgDAL.Insert(SubSetInfo)
                Else
                    Me.m_SubSetCfgDAL.Update(SubSetInfo)
                    m_Result = SubSetInfo.Id
                End If

            End If
            Return m_Result
        End Function

        ''' <summary>
        ''' Returns the data layer's result unchanged.
        ''' </summary>
        Function Delete(ByVal ConfigurationID As Integer) As Integer
            Return Me.m_SubSetCfgDAL.Delete(ConfigurationID)
        End Function

        ''' <summary>
        ''' Checks run in a fixed order and the first failure throws, so an empty Code is reported
        ''' before a bad SourceId. A SourceId of 0, as produced by
        ''' GetSourceId_BySourceTypeSourceName for an unmatched source, fails the third check. The
        ''' method only ever returns True.
        ''' </summary>
        Public Function ConfigurationIsValid(ByVal SubsetInfo As CLS_SubsetInfo) As Boolean
            If SubsetInfo Is Nothing Then Throw New Exception("No recibí la configuración del subconjunto que desea guardar.")
            If String.IsNullOrEmpty(SubsetInfo.Code) Then Throw New Exception("Debe especificar la clave del subconjunto.")
            If SubsetInfo.SourceId < 1 Then Throw New Exception("No especificó el id del origen de datos del subconjunto.")
            If String.IsNullOrEmpty(SubsetInfo.Title) Then Throw New Exception("No especificó el titulo subconjunto.")
            Return True
        End Function

        ''' <summary>
        ''' The passed object acts as a filter and is handed to the data layer as is.
        ''' </summary>
        Function FindBy(ByVal SubSet As CLS_SubsetInfo) As List(Of CLS_SubsetInfo)
            Return Me.m_SubSetCfgDAL.FindBy(SubSet)
        End Function

        ''' <summary>
        ''' Returned straight from the data layer.
        ''' </summary>
        Public Function GetSimpleHelpTable() As DataTable
            Return m_SubSetCfgDAL.GetSimpleHelpTable
        End Function

        ''' <summary>
        ''' Builds a new Hashtable on each call, mapping three parameter tokens to their display
        ''' labels, so a caller that edits the returned table does not affect later calls.
        ''' </summary>
        Public Function GetParameterOptions() As Hashtable
            Dim Result As Hashtable = Nothing
            Try

                Dim m_Options As Hashtable = New Hashtable()
                With m_Options
                    .Add("&USR", "Usuario")
                    .Add("&PWD", "Password")
                    .Add("&NUM_DOC", "Folio")
                End With
                Result = m_Options

            Catch ex As Exception
                ' The failure is logged to the console and rethrown as a plain Exception whose
                ' message carries the method-name prefix; the original exception is not attached
                ' as an inner exception.
                Dim Message As String = String.Format("CLS_SubSet.GetParameterOptions: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return Result
        End Function

        ''' <summary>
        ''' Private wrapper that returns the data layer's DeleteProcess result; Save calls the data
        ''' layer directly rather than going through this method.
        ''' </summary>
        Private Function DeleteProcess(ProcessId As Integer) As Integer
            Return m_SubSetCfgDAL.DeleteProcess(ProcessId)
        End Function

        ''' <summary>
        ''' Resolves the numeric source id for a subset by asking the class that owns that kind of
        ''' source: books for Documental, reports for ReportTable and views for ViewDocument.
        ''' </summary>
        Public Function GetSourceId_BySourceTypeSourceName(ByVal SourceType As CLS_SubsetInfo.eSubSetSourceType, ByVal SourceName As String) As Integer
            ' Starting at 0 means the Nothing case, and any enum value no Case matches, return 0,
            ' which ConfigurationIsValid rejects if it is stored unchanged as SourceId.
            Dim SourceId As Integer = 0
            Select Case SourceType
                Case CLS_SubsetInfo.eSubSetSourceType.Nothing
                    SourceId = 0
                Case CLS_SubsetInfo.eSubSetSourceType.Documental
                    Dim BookExternalName As String = SourceName
                    ' Each branch creates a new lookup object per call and returns whatever its
                    ' GetId gives for the name, with no further checking here.
                    Dim _Book As New CLS_Book
                    Dim _BookId As Integer = _Book.GetId(BookExternalName)
                    SourceId = _BookId
                Case CLS_SubsetInfo.eSubSetSourceType.ReportTable
                    Dim ReportName As String = SourceName
                    Dim _Report As New CLS_ReportBAL
                    Dim _ReportId As Integer = _Report.GetId(ReportName)
                    SourceId = _ReportId
                Case CLS_SubsetInfo.eSubSetSourceType.ViewDocument
                    Dim ViewName As String = SourceName
                    Dim _View As New CLS_View
                    Dim _ViewId As Integer = _View.GetId(ViewName)
                    SourceId = _ViewId
            End Select
            Return SourceId
        End Function


        ''' <summary>
        ''' Returned straight from the data layer.
        ''' </summary>
        Public Function GetSimpleHelpTableActualizarProyectobyBiblioteca() As DataTable
            Return m_SubSetCfgDAL.GetSimpleHelpTableActualizarProyectobyBiblioteca
        End Function

        ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds the field layout from scratch on every call: 23 E entries for the subset record
        ''' followed by 5 D entries, added in the order they are listed here.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Assigned only after every field has been added; any exception is rethrown, so a
            ' caller never receives a partial collection.
            Dim Result As CLS_Template_Field_Collection = Nothing

            Try

                'SECTION TYPE: E

                Dim m_Result As CLS_Template_Field_Collection = New CLS_Template_Field_Collection
                ' E entries sit in one column at X 5. Coord_Y grows by 20 (5, 25 … 425) and
                ' TabIndex by 5 (0, 5 … 100), except the last entry, which is placed at Y 450 with
                ' TabIndex 300.
                Dim m_Field As CLS_Template_Fields = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave"
                    .FieldName = "Code"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 0
                End With

                m_Result.Add(m_Field)

                ' A new object is created before each block; editing the previous instance instead
                ' would also change the entry just added whenever the collection keeps that
                ' reference.
                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Titulo"
                    .FieldName = "Title"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 5
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Tipo Fuente"
                    .FieldName = "SourceType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    ' The NUMERO fields from SourceType to AllowEditOnGrid get letters A to M in
                    ' order; the text fields Code and Title get an empty letter.
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 10
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Id Fuente"
                    .FieldName = "SourceId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 15
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Id Filtros"
                    .FieldName = "FilterId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 20
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 105

                    .Description = "Permitir Nuevos"
                    .FieldName = "AllowNew"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 25
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Permitir Editar"
                    .FieldName = "AllowEdit"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "E"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 30
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Display Botón Excel"
                    .FieldName = "DisplayExcelButton"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "F"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 35
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 165
                    .Description = "MultiSelect"
                    .FieldName = "Multiselect"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "G"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 40
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 185
                    .Description = "Plantilla Email"
                    .FieldName = "EmailTemplate"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "H"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 45
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 205
                    .Description = "Display Botón Email"
                    .FieldName = "DisplayEmailButton"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "I"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 50
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 225
                    .Description = "Display Botón Vista Previa"
                    .FieldName = "DisplayPreviewButton"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "J"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 55
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 245
                    .Description = "Solo Lectura"
                    .FieldName = "ReadOnly"
                    .FieldType = "NUMERO"
                    ' From here isMandatory and Read_Only turn False. The first twelve E entries
                    ' are mandatory and read-only, while this one and the next three are optional
                    ' and editable.
                    .isMandatory = False
                    .Length = 50
                    .Letter = "K"
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 60
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 265
                    .Description = "Permitir Borrar"
                    .FieldName = "AllowDelete"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "L"
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 65
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 285
                    .Description = "Permitir Editar En Grid"
                    .FieldName = "AllowEditOnGrid"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "M"
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 70
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 305
                    .Description = "Id Ciclo De Firmas"
                    .FieldName = "IdCicloDeFirmas"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    ' Uses letter M and TabIndex 70, the same values as the AllowEditOnGrid entry
                    ' above.
                    .Letter = "M"
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 70
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 325
                    .Description = "Tipo Fuente Detalle"
                    .FieldName = "SourceTypeDetail"
                    .FieldType = "NUMERO"
                    ' SourceTypeDetail and every E entry after it leave isMandatory unset, so they
                    ' keep the CLS_Template_Fields default; from SourceIdDetail on, Read_Only is
                    ' left unset as well.
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 75
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 345
                    .Description = "Id Fuente Detalle"
                    .FieldName = "SourceIdDetail"
                    .FieldType = "NUMERO"
                    .Length = 50
                    .Letter = ""
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 80
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 365
                    .Description = "Permitir Detalle"
                    .FieldName = "SourceDetail"
                    .FieldType = "NUMERO"
                    .Length = 50
                    .Letter = ""
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 85
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 385
                    .Description = "Campo Relacion Detalle"
                    .FieldName = "RelationShipFieldDet"
                    .FieldType = "TEXTO"
                    ' The two relationship fields are the only E text entries with length 100
                    ' instead of 50.
                    .Length = 100
                    .Letter = ""
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 90
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 405
                    .Description = "Campo Relacion Encabezado"
                    .FieldName = "RelationShipFieldEnc"
                    .FieldType = "TEXTO"
                    .Length = 100
                    .Letter = ""
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 95
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 425
                    .Description = "Permiso ABC"
                    .FieldName = "PermisoABC"
                    .FieldType = "NUMERO"
                    .Length = 50
                    .Letter = ""
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 100


                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 450
                    .Description = "Generar Archivo"
                    .FieldName = "GenerateFile"
                    .FieldType = "NUMERO"
                    .Length = 50
                    .Letter = ""
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 300
                    ' GenerateFile is the only entry in this layout that is given a DefaultValue.
                    .DefaultValue = 1

                End With

                m_Result.Add(m_Field)

                'SECTION TYPE: D

                m_Field = New CLS_Template_Fields

                With m_Field

                    ' Every D entry sits at 0,0, so their order rests on TabIndex alone (0, 4, 8,
                    ' 12, 16); only FullPath and Parameters also set a Width.
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Nombre Proceso"
                    .FieldName = "ProcessName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.D
                    .TabIndex = 0
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Executable"
                    .FieldName = "FullPath"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 150
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.D
                    .TabIndex = 4
                    .Width = 400
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Parametros"
                    .FieldName = "Parameters"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 150
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.D
                    .TabIndex = 8
                    .Width = 200
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Actualizar Datos"
                    .FieldName = "UpdateDataAfter"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "J"
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.D
                    .TabIndex = 12
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Visualizar"
                    .FieldName = "Visible"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "K"
                    .Read_Only = False
                    .SectionType = Template_SectionTypes.D
                    .TabIndex = 16
                End With

                m_Result.Add(m_Field)

                Result = m_Result

            Catch ex As Exception
                ' Throw ex rethrows the same exception after logging; in .NET this resets its
                ' stack trace to this method.
                Console.WriteLine("CLS_SubSet.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            Return Result
        End Function

    End Class

End Namespace
