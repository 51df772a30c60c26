' Two internal books wrap data-layer records and copy values between their own properties and
' those records. CLS_WSMAXDETAIL loads one workspace's detail settings (detail book, detail view,
' NumDoc column) by workspace id and writes them back as an insert or an update.
' CLS_HEADERDETAILBOOKIMPORT loads a header/detail import configuration and splits its flat field
' rows into three relation lists by ConfigType. Save and UpdateBook validate those lists and
' flatten them back into rows. Property changes reach storage only through Save or UpdateBook,
' because each class keeps its data-layer object and overwrites it just before persisting. Each
' GetTemplateFieldStruct describes the fields as header ("E") and, for imports, detail ("D")
' template entries.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Keeps the data-layer record it loaded in objMaxDetail, and Save writes this object's
    ''' property values back into that same record.
    ''' </summary>
    Public Class CLS_WSMAXDETAIL
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Set by getWSMaxDetail or created by Save on first use. It stays Nothing after the
        ''' parameterless constructor until Save runs. Its own Id, not this class's Id, decides
        ''' between insert and update.
        ''' </summary>
        Private objMaxDetail As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_WSMAXDETAIL

        ''' <summary>
        ''' Exposed through BookName and BookDescription for the IInternalBook contract.
        ''' </summary>
        Private Const m_BookName As String = "WSMaxDetail_Sist" 'Nombre del Book
        Private Const m_BookDescription As String = "Maximo Detalle de los Tableros de Control" 'Descripcion del Book

        Private m_id As Integer
        Private m_WsId As Integer
        Private m_DetailBook As Integer
        Private m_DetailView As Integer
        ''' <summary>
        ''' Starts as an empty string, so NumDocColumn does not return Nothing unless a caller
        ''' assigns Nothing.
        ''' </summary>
        Private m_numdoccolumn As String = ""

        ''' <summary>
        ''' Returned unchanged by Version.
        ''' </summary>
        Private Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Leaves every value at 0 or empty and objMaxDetail at Nothing, so the first Save creates
        ''' a data-layer object before choosing insert or update.
        ''' </summary>
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Loads the stored settings for the workspace. If nothing is stored, the properties keep
        ''' their defaults but objMaxDetail is still kept, so a later Save inserts through that
        ''' object.
        ''' </summary>
        Public Sub New(ByVal Ws_Id As Integer)
            getWSMaxDetail(Ws_Id)
        End Sub

        ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Property Id() As Integer
            Get
                Return m_id
            End Get
            Set(ByVal value As Integer)
                m_id = value
            End Set
        End Property

        ''' <summary>
        ''' Filled from the stored record's WS_Id, not from the constructor argument, and Save
        ''' writes it back as WS_Id.
        ''' </summary>
        Property WsId() As Integer
            Get
                Return m_WsId
            End Get
            Set(ByVal value As Integer)
                m_WsId = value
            End Set
        End Property

        Property DetailBook() As Integer
            Get
                Return m_DetailBook
            End Get
            Set(ByVal value As Integer)
                m_DetailBook = value
            End Set
        End Property

        Property DetailView() As Integer
            Get
                Return m_DetailView
            End Get
            Set(ByVal value As Integer)
                m_DetailView = value
            End Set
        End Property

        Property NumDocColumn() As String
            Get
                Return m_numdoccolumn
            End Get
            Set(ByVal value As String)
                m_numdoccolumn = value
            End Set
        End Property


        ''' <summary>
        ''' Values are copied only when the data-layer Id is above 0, so a workspace with no stored
        ''' record leaves this object's properties unchanged. A failure is written to the console
        ''' and rethrown.
        ''' </summary>
        Public Sub getWSMaxDetail(ByVal Ws_Id As Integer)
            Try
                ' Each call replaces objMaxDetail, so Save always targets the record from the most
                ' recent lookup. If that lookup found nothing, Save inserts.
                objMaxDetail = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_WSMAXDETAIL(Ws_Id)

                With objMaxDetail
                    If .Id > 0 Then
                        Me.Id = .Id
                        ' WsId comes from the stored record, so it matches what an update will
                        ' write back.
                        Me.WsId = .WS_Id
                        Me.DetailBook = .DetailBookId
                        Me.DetailView = .DetailViewId
                        Me.NumDocColumn = .NumDocColumn
                    End If
                End With
            Catch ex As Exception
                ' TargetSite names the method that threw, which may be inside the data layer
                ' rather than this method.
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.getWSMaxDetail(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try
        End Sub

        Public Function Save() As Integer
            Try
                ' Nothing here only when the object was built without a workspace id, or when
                ' every load attempt failed before assigning.
                If IsNothing(objMaxDetail) Then
                    objMaxDetail = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_WSMAXDETAIL
                End If

                With objMaxDetail
                    ' All four values overwrite the data-layer object, so any edits made since
                    ' loading are persisted. This class's Id is not copied.
                    .DetailBookId = m_DetailBook
                    .DetailViewId = m_DetailView
                    .NumDocColumn = m_numdoccolumn
                    .WS_Id = m_WsId

                    ' The choice depends on the data-layer Id. Setting Me.Id by itself does not
                    ' turn an insert into an update. The number given to the new record is kept
                    ' as that Id, so a second Save updates it.
                    If .Id > 0 Then
                        ' The update result is passed through unchanged, while the insert branch
                        ' returns the new record's Id instead.
                        Return .update
                    Else
                        .Id = .insert
                        Return .Id
                    End If
                End With
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_WSMAXDETAIL.Save(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try

        End Function

        ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds four read-only, mandatory header fields at X 5. Y steps by 20 (5, 25, 45, 65) and
        ''' TabIndex steps by 4 (0, 4, 8, 12). The text column has Length 50 and an empty Letter.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim RetStruct As CLS_Template_Field_Collection = Nothing
            Try
                RetStruct = New CLS_Template_Field_Collection
                Dim TFStruct As CLS_Template_Fields

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "WorkSpace Id"
                    .FieldName = "WSId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Book a detallar"
                    .FieldName = "DetailBook"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Vista a detallar"
                    .FieldName = "DetailView"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Columna NumDoc"
                    .FieldName = "NumDocColumn"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 12
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

            Catch ex As Exception
                Console.WriteLine("CLS_WSMAXDETAIL.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            ' Reached only when every Add succeeded, because an exception is rethrown before this
            ' point, so a caller never receives a partial collection.
            Return RetStruct
        End Function
    End Class

    ''' <summary>
    ''' Keeps header, detail and header-to-detail field relations as separate lists. It stores them
    ''' as one flat list of typed rows in a CLS_HEADERDETAIL_IMPORT object, and Delete forwards to
    ''' that object's logical delete.
    ''' </summary>
    Public Class CLS_HEADERDETAILBOOKIMPORT
        Inherits CLS_InternalBook
        Implements IInternalBook
        Private Const m_BookName As String = "HdrDetImport_Sist" 'Nombre del Book
        Private Const m_BookDescription As String = "Configuraciones de importacion de encabezado y detalle" 'Descripcion del Book

        ''' <summary>
        ''' Set when loading or on the first Save or UpdateBook, and then reused by both of them and
        ''' by Delete. It is Nothing after the parameterless constructor.
        ''' </summary>
        Private m_Config As CLS_HEADERDETAIL_IMPORT
        Private m_Id As Integer
        Private m_HeaderBook As Integer
        Private m_DetailBook As Integer
        Private m_ImportBook As Integer
        ''' <summary>
        ''' These three lists can be Nothing until a property getter, a load or a setter fills them.
        ''' The private code checks for Nothing wherever it reads the field directly.
        ''' </summary>
        Private m_HeaderFieldRelations As List(Of CLS_FIELDRELATION)
        Private m_DetailFieldRelations As List(Of CLS_FIELDRELATION)
        Private m_SourceRelationships As List(Of CLS_FIELDRELATION)
        Private Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName As Boolean = True
        Public Property Id As Integer
            Get
                Return m_Id
            End Get
            Set(value As Integer)
                m_Id = value
            End Set
        End Property
        Public Property HeaderBook As Integer
            Get
                Return m_HeaderBook
            End Get
            Set(value As Integer)
                m_HeaderBook = value
            End Set
        End Property
        Public Property DetailBook As Integer
            Get
                Return m_DetailBook
            End Get
            Set(value As Integer)
                m_DetailBook = value
            End Set
        End Property
        Public Property ImportBook As Integer
            Get
                Return m_ImportBook
            End Get
            Set(value As Integer)
                m_ImportBook = value
            End Set
        End Property
        ''' <summary>
        ''' The getter creates an empty list when needed, so callers can Add without a null check.
        ''' The setter stores whatever it is given, including Nothing, which the next Get replaces
        ''' with an empty list.
        ''' </summary>
        Public Property HeaderFieldRelations As List(Of CLS_FIELDRELATION)
            Get
                If m_HeaderFieldRelations Is Nothing Then m_HeaderFieldRelations = New List(Of CLS_FIELDRELATION)
                Return m_HeaderFieldRelations
            End Get
            Set(value As List(Of CLS_FIELDRELATION))
                If m_HeaderFieldRelations Is Nothing Then m_HeaderFieldRelations = New List(Of CLS_FIELDRELATION)
                m_HeaderFieldRelations = value
            End Set
        End Property
        Public Property DetailFieldRelations As List(Of CLS_FIELDRELATION)
            Get
                If m_DetailFieldRelations Is Nothing Then m_DetailFieldRelations = New List(Of CLS_FIELDRELATION)
                Return m_DetailFieldRelations
            End Get
            Set(value As List(Of CLS_FIELDRELATION))
                If m_DetailFieldRelations Is Nothing Then m_DetailFieldRelations = New List(Of CLS_FIELDRELATION)
                m_DetailFieldRelations = value
            End Set
        End Property
        Public Property SourceRelationships As List(Of CLS_FIELDRELATION)
            Get
                If m_SourceRelationships Is Nothing Then m_SourceRelationships = New List(Of CLS_FIELDRELATION)
                Return m_SourceRelationships
            End Get
            Set(value As List(Of CLS_FIELDRELATION))
                If m_SourceRelationships Is Nothing Then m_SourceRelationships = New List(Of CLS_FIELDRELATION)
                m_SourceRelationships = value
            End Set
        End Property
        ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Loads the configuration stored under this Id and splits its rows into the relation
        ''' lists.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            GetConfig(Id)
        End Sub

        ''' <summary>
        ''' Wraps a configuration that is already loaded. FindBy uses this for each result, so no
        ''' second lookup is made.
        ''' </summary>
        Public Sub New(ByVal Config As CLS_HEADERDETAIL_IMPORT)
            GetConfig(Config)
        End Sub


        ''' <summary>
        ''' Builds the data-layer object by Id, then hands it to the overload, which assigns
        ''' m_Config again and does the copying.
        ''' </summary>
        Private Sub GetConfig(ByVal Id As Integer)
            Try
                m_Config = New CLS_HEADERDETAIL_IMPORT(Id)
                GetConfig(m_Config)
            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAILBOOKIMPORT.GetConfig: " & ex.Message)
                Throw ex
            End Try

        End Sub

        Private Sub GetConfig(ByVal Config As CLS_HEADERDETAIL_IMPORT)
            Try
                ' A Nothing config raises an exception, which the Catch below writes to the
                ' console and rethrows.
                If Not IsNothing(Config) Then
                    m_Config = Config
                    With m_Config
                        Me.DetailBook = .DetailBook
                        Me.HeaderBook = .HeaderBook
                        Me.Id = .Id
                        Me.ImportBook = .ImportBook

                        ' When there are no rows, all three relation lists stay Nothing on a newly
                        ' constructed object.
                        If Not IsNothing(.FieldConfig) AndAlso .FieldConfig.Count > 0 Then
                            Dim NewRelationship As CLS_FIELDRELATION
                            ' Rows are appended to the lists. Because only the constructors call
                            ' this method, the lists start out Nothing and each stored row appears
                            ' once.
                            For Each aRelation As CLS_HeaderDetailImportFieldConfiguration In .FieldConfig
                                If Not IsNothing(aRelation) Then
                                    With aRelation
                                        ' Trimming and upper-casing let " header " match "HEADER".
                                        ' Rows with any other type are dropped without error. A
                                        ' row whose ConfigType is Nothing throws, and that fails
                                        ' the whole load.
                                        Select Case .ConfigType.Trim.ToUpper
                                            Case "HEADER"
                                                If m_HeaderFieldRelations Is Nothing Then m_HeaderFieldRelations = New List(Of CLS_FIELDRELATION)
                                                NewRelationship = New CLS_FIELDRELATION
                                                ' Only the two field names are copied, into a new
                                                ' relation object, so later edits to the lists do
                                                ' not change the rows held by m_Config until Save
                                                ' rebuilds them.
                                                NewRelationship.SourceField = .SourceField
                                                NewRelationship.TargetField = .TargetField
                                                m_HeaderFieldRelations.Add(NewRelationship)

                                            Case "DETAIL"
                                                If m_DetailFieldRelations Is Nothing Then m_DetailFieldRelations = New List(Of CLS_FIELDRELATION)
                                                NewRelationship = New CLS_FIELDRELATION
                                                NewRelationship.SourceField = .SourceField
                                                NewRelationship.TargetField = .TargetField
                                                m_DetailFieldRelations.Add(NewRelationship)

                                            Case "RELATIONSHIP"
                                                If m_SourceRelationships Is Nothing Then m_SourceRelationships = New List(Of CLS_FIELDRELATION)
                                                NewRelationship = New CLS_FIELDRELATION
                                                NewRelationship.SourceField = .SourceField
                                                NewRelationship.TargetField = .TargetField
                                                m_SourceRelationships.Add(NewRelationship)

                                        End Select
                                    End With
                                End If
                            Next
                        End If
                    End With
                Else
                    Throw New Exception("CLS_HEADERDETAILBOOKIMPORT.GetConfig: No recibí una referencia al objecto CLS_HEADERDETAIL_IMPORT.")
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAILBOOKIMPORT.GetConfig: " & ex.Message)
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' CurrentDataisValid either returns True or throws. An invalid object therefore reaches
        ''' the caller as an exception from this method, not as a return value.
        ''' </summary>
        Public Function Save() As Integer
            Try
                If CurrentDataisValid() Then
                    If m_Config Is Nothing Then
                        m_Config = New CLS_HEADERDETAIL_IMPORT
                    End If
                    Dim FieldConfig As CLS_HeaderDetailImportFieldConfiguration
                    With m_Config
                        .DetailBook = Me.DetailBook
                        .HeaderBook = Me.HeaderBook
                        .Id = Me.Id
                        .ImportBook = Me.ImportBook
                        ' The row list is rebuilt from scratch on every save, so relations removed
                        ' from the lists are also removed from the configuration. Rows are added
                        ' in the order HEADER, DETAIL, RELATIONSHIP.
                        .FieldConfig = New List(Of CLS_HeaderDetailImportFieldConfiguration)
                        ' There is no Nothing check here because validation has already required
                        ' at least one header relation.
                        For Each aRelationship As CLS_FIELDRELATION In m_HeaderFieldRelations
                            If Not IsNothing(aRelationship) Then
                                FieldConfig = New CLS_HeaderDetailImportFieldConfiguration
                                FieldConfig.ConfigType = "HEADER"
                                FieldConfig.SourceField = aRelationship.SourceField
                                FieldConfig.TargetField = aRelationship.TargetField
                                .FieldConfig.Add(FieldConfig)
                            End If
                        Next

                        ' Detail relations are optional, since validation does not require them,
                        ' so the field may still be Nothing.
                        If Not m_DetailFieldRelations Is Nothing Then
                            For Each aRelationship As CLS_FIELDRELATION In m_DetailFieldRelations
                                If Not IsNothing(aRelationship) Then
                                    FieldConfig = New CLS_HeaderDetailImportFieldConfiguration
                                    FieldConfig.ConfigType = "DETAIL"
                                    FieldConfig.SourceField = aRelationship.SourceField
                                    FieldConfig.TargetField = aRelationship.TargetField
                                    .FieldConfig.Add(FieldConfig)
                                End If
                            Next
                        End If

                        ' The getter never returns Nothing, so this check always passes.
                        ' Validation has already required at least one entry.
                        If Not Me.SourceRelationships Is Nothing Then
                            For Each aRelationship As CLS_FIELDRELATION In Me.SourceRelationships
                                If Not IsNothing(aRelationship) Then
                                    FieldConfig = New CLS_HeaderDetailImportFieldConfiguration
                                    FieldConfig.ConfigType = "RELATIONSHIP"
                                    FieldConfig.SourceField = aRelationship.SourceField
                                    FieldConfig.TargetField = aRelationship.TargetField
                                    .FieldConfig.Add(FieldConfig)
                                End If
                            Next
                        End If

                        ' An Id of 0 means insert. Any other value, including a negative one, goes
                        ' to Update. The number given to the new record is kept as Id, so a second
                        ' Save updates it.
                        If Me.Id = 0 Then
                            Me.Id = .Insert
                            Return Me.Id
                        Else
                            Return .Update
                        End If

                    End With
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAILBOOKIMPORT.Save: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Returns DeleteLogic's result unchanged. It returns -1 only when no configuration object
        ''' is held, which happens for an object built without an Id or config and never saved.
        ''' </summary>
        Public Function Delete() As Integer
            Try
                If Not IsNothing(m_Config) Then
                    Return m_Config.DeleteLogic
                Else
                    Return -1
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAILBOOKIMPORT.Delete: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' All three book ids must be positive, and the header relations and source relationships
        ''' each need at least one entry. Detail relations may be empty. A failed rule throws with
        ''' its own message instead of returning False.
        ''' </summary>
        Private Function CurrentDataisValid() As Boolean
            Try
                If m_HeaderBook <= 0 Then Throw New Exception("No ha especificado el book de encabezado.")
                If m_DetailBook <= 0 Then Throw New Exception("No ha especificado el book de detalle.")
                If m_ImportBook <= 0 Then Throw New Exception("No ha especificado el book de importación.")
                If m_HeaderFieldRelations Is Nothing OrElse m_HeaderFieldRelations.Count <= 0 Then Throw New Exception("No ha especificado la relación de los campos entre el origen y el destino.")
                If m_SourceRelationships Is Nothing OrElse m_SourceRelationships.Count <= 0 Then Throw New Exception("No ha especificado la relación entre el book de encabezado y el de detalle.")
                Return True
            Catch ex As Exception
                Console.WriteLine("CLS_REPORT_QUESTION.CurrentDataisValid: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Validates and rebuilds the rows exactly as Save does, but then calls the data layer's
        ''' UpdateBook with the truncate flag instead of insert or update. Me.Id is not changed.
        ''' </summary>
        Public Function UpdateBook(ByVal TruncateBookTables As Boolean) As Integer
            Try
                If CurrentDataisValid() Then
                    If m_Config Is Nothing Then
                        m_Config = New CLS_HEADERDETAIL_IMPORT
                    End If
                    Dim FieldConfig As CLS_HeaderDetailImportFieldConfiguration
                    With m_Config
                        .DetailBook = Me.DetailBook
                        .HeaderBook = Me.HeaderBook
                        .Id = Me.Id
                        .ImportBook = Me.ImportBook
                        .FieldConfig = New List(Of CLS_HeaderDetailImportFieldConfiguration)
                        For Each aRelationship As CLS_FIELDRELATION In m_HeaderFieldRelations
                            If Not IsNothing(aRelationship) Then
                                FieldConfig = New CLS_HeaderDetailImportFieldConfiguration
                                FieldConfig.ConfigType = "HEADER"
                                FieldConfig.SourceField = aRelationship.SourceField
                                FieldConfig.TargetField = aRelationship.TargetField
                                .FieldConfig.Add(FieldConfig)
                            End If
                        Next

                        If Not m_DetailFieldRelations Is Nothing Then
                            For Each aRelationship As CLS_FIELDRELATION In m_DetailFieldRelations
                                If Not IsNothing(aRelationship) Then
                                    FieldConfig = New CLS_HeaderDetailImportFieldConfiguration
                                    FieldConfig.ConfigType = "DETAIL"
                                    FieldConfig.SourceField = aRelationship.SourceField
                                    FieldConfig.TargetField = aRelationship.TargetField
                                    .FieldConfig.Add(FieldConfig)
                                End If
                            Next
                        End If

                        ' Unlike Save, there is no Nothing check here. That is equivalent, because
                        ' this getter always returns a list.
                        For Each aRelationship As CLS_FIELDRELATION In Me.SourceRelationships
                            If Not IsNothing(aRelationship) Then
                                FieldConfig = New CLS_HeaderDetailImportFieldConfiguration
                                FieldConfig.ConfigType = "RELATIONSHIP"
                                FieldConfig.SourceField = aRelationship.SourceField
                                FieldConfig.TargetField = aRelationship.TargetField
                                .FieldConfig.Add(FieldConfig)
                            End If
                        Next
                        ' The data layer's result is returned as is, and its meaning is defined
                        ' there.
                        Return .UpdateBook(TruncateBookTables)
                    End With
                End If

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAILBOOKIMPORT.UpdateBook: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Queries by example. Only the book ids and Id that differ from a new object's values
        ''' become criteria, and the relation lists are ignored.
        ''' </summary>
        Public Shared Function FindBy(ByVal Config As CLS_HEADERDETAILBOOKIMPORT) As List(Of CLS_HEADERDETAILBOOKIMPORT)
            Dim RetList As List(Of CLS_HEADERDETAILBOOKIMPORT) = Nothing
            Try
                If Not IsNothing(Config) Then
                    ' DefaultVal supplies the unset values (all 0). For example, a Config with
                    ' only HeaderBook 7 produces a query that filters on HeaderBook 7 alone.
                    Dim DefaultVal As New CLS_HEADERDETAILBOOKIMPORT
                    Dim QueryObj As New CLS_HEADERDETAIL_IMPORT
                    With Config
                        If Not .DetailBook = DefaultVal.DetailBook Then QueryObj.DetailBook = .DetailBook
                        If Not .HeaderBook = DefaultVal.HeaderBook Then QueryObj.HeaderBook = .HeaderBook
                        If Not .Id = DefaultVal.Id Then QueryObj.Id() = .Id
                        If Not .ImportBook = DefaultVal.ImportBook Then QueryObj.ImportBook = .ImportBook
                    End With
                    Dim RetData As List(Of CLS_HEADERDETAIL_IMPORT) = CLS_HEADERDETAIL_IMPORT.FindBy(QueryObj)

                    ' When the data layer returns Nothing or no rows, control falls past the Try
                    ' and the function returns Nothing, not an empty list.
                    If Not RetData Is Nothing AndAlso RetData.Count > 0 Then
                        RetList = New List(Of CLS_HEADERDETAILBOOKIMPORT)
                        For Each ConfigInstance As CLS_HEADERDETAIL_IMPORT In RetData
                            If Not ConfigInstance Is Nothing Then
                                ' Each result is wrapped through the config constructor, so its
                                ' relations are split by ConfigType just as they are on load.
                                RetList.Add(New CLS_HEADERDETAILBOOKIMPORT(ConfigInstance))
                            End If
                        Next
                        Return RetList
                    End If
                Else
                    Throw New Exception("CLS_HEADERDETAILBOOKIMPORT.FindBy: No recibí correctamente una referencia a un objecto CLS_HEADERDETAILBOOKIMPORT")
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAILBOOKIMPORT.FindBy: " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Forwards to the data layer without changing anything.
        ''' </summary>
        Public Shared Function GetSimpleReportTable() As DataTable
            Return CLS_HEADERDETAIL_IMPORT.GetSimpleReportTable
        End Function


        ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Returns the literal True rather than reading m_FixedTableName.
        ''' </summary>
        ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds three header fields ("E") with the same X 5, Y 5/25/45 layout as CLS_WSMAXDETAIL.
        ''' It then adds three detail fields ("D") without coordinates for one relation row, with
        ''' TabIndex 0, 4, 8. ConfigType is typed "CLAVE", and its values must be HEADER, DETAIL or
        ''' RELATIONSHIP for GetConfig to keep the row.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim RetStruct As CLS_Template_Field_Collection = Nothing
            Try
                RetStruct = New CLS_Template_Field_Collection
                Dim TFStruct As CLS_Template_Fields
                'Book
                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Book Encabezado"
                    .FieldName = "HeaderBook"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 0
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Book Detalle"
                    .FieldName = "DetailBook"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Book Importación"
                    .FieldName = "ImportBook"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Description = "Campo Origen"
                    .FieldName = "SourceField"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 0
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Description = "Campo Destino"
                    .FieldName = "TargetField"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 4
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

                TFStruct = New CLS_Template_Fields
                With TFStruct
                    .Description = "Tipo Configuración"
                    .FieldName = "ConfigType"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Read_Only = True
                    .SectionType = "D"c
                    .TabIndex = 8
                End With
                RetStruct.Add(TFStruct)
                TFStruct = Nothing

            Catch ex As Exception
                Console.WriteLine("CLS_HEADERDETAILBOOKIMPORT.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            Return RetStruct
        End Function
    End Class
End Namespace
