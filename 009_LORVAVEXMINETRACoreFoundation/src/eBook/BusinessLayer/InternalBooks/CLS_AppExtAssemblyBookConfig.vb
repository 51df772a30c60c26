' Keeps the link between an assembly (satellite) and a book as an internal book, including the
' per-field mapping from assembly field to book field. Business objects are filled from, and
' written back to, a data-layer object of the same name. Constructors load through GetData, and
' Save copies everything back, then inserts or updates depending on Id. FindBy builds a
' query-by-example filter from the properties that differ from a default instance.
' RegisterBookStruct ties these together: it finds or creates the mapping for an assembly and
' book, merges template fields into it, and saves. The installed-assembly queries go through the
' shared global configuration, which one overload overwrites.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Administración de las referencias entre los Reportes(Assembly) y los Books.
    ''' </summary>
    Public Class CLS_AppExtAssemblyBookConfig
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' BookName, BookDescription, Version and FixedHeaderTable only return these fixed values,
        ''' so every instance reports the same book identity whatever data it has loaded.
        ''' </summary>
        Private Const m_BookName As String = "AppExtAssembly_Sist"
        Private Const m_BookDescription As String = "Books de los Módulos"
        ''' <summary>
        ''' Data-layer counterpart kept after loading so that Save writes into the same object. It
        ''' stays Nothing for instances built with the parameterless constructor until Save or
        ''' DeleteAssemblyInformation creates one.
        ''' </summary>
        Private m_Assembly As eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig
        Private m_Version As String = "3.6.5.3"
        ''' <summary>
        ''' Public constant returned by FixedHeaderTable, so that property is always True.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
#Region "Atributos del Book"
        ''' <summary>
        ''' Save treats zero as "not yet stored" and inserts instead of updating.
        ''' </summary>
        Private m_Id As Integer
        Private m_AssemblyName As String = ""
        Private m_AssemblyBookName As String = ""
        Private m_AssemblyBookDescription As String = ""
        Private m_AssemblyBookId As Integer
        ''' <summary>
        ''' Left Nothing until first read. The property getter replaces Nothing with an empty list,
        ''' so callers such as RegisterBookStruct can Add without checking.
        ''' </summary>
        Private m_AssemblyBookFields As List(Of eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField)
#End Region

#Region "Properties del Book"
        <System.ComponentModel.Description("Indicates the name of the book.")>
        <System.ComponentModel.Category("Configuration")>
        <System.ComponentModel.Browsable(False)>
        <System.ComponentModel.ReadOnly(False)>
        <System.ComponentModel.Bindable(False)>
        <System.ComponentModel.DesignOnly(False)>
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

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property
        Public Property Id As Integer
            Get
                Return m_Id
            End Get
            Set(value As Integer)
                m_Id = value
            End Set
        End Property
        Public Property AssemblyName As String
            Get
                Return m_AssemblyName
            End Get
            Set(value As String)
                m_AssemblyName = value
            End Set
        End Property
        Public Property AssemblyBookName As String
            Get
                Return m_AssemblyBookName
            End Get
            Set(value As String)
                m_AssemblyBookName = value
            End Set
        End Property
        Public Property AssemblyBookDescription As String
            Get
                Return m_AssemblyBookDescription
            End Get
            Set(value As String)
                m_AssemblyBookDescription = value
            End Set
        End Property

        Public Property AssemblyBookId As Integer
            Get
                Return m_AssemblyBookId
            End Get
            Set(value As Integer)
                m_AssemblyBookId = value
            End Set
        End Property

        Public Property AssemblyBookFields As List(Of eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField)
            Get
                ' Because of this lazy creation, reading after assigning Nothing yields a fresh
                ' empty list rather than Nothing.
                If m_AssemblyBookFields Is Nothing Then m_AssemblyBookFields = New List(Of eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField)
                Return m_AssemblyBookFields
            End Get
            Set(value As List(Of eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField))
                If m_AssemblyBookFields Is Nothing Then m_AssemblyBookFields = New List(Of eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField)
                ' The given list is stored by reference, so later changes the caller makes to that
                ' list are seen by Save.
                m_AssemblyBookFields = value
            End Set
        End Property
#End Region

        ''' <summary>
        ''' Default instance: Id 0, empty strings, no data-layer object. FindBy also uses one as the
        ''' template of "unset" values.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal Id As Integer)
            MyBase.New()
            ' Builds the data-layer object from the Id and copies its values in. Any failure from
            ' the data layer propagates out of the constructor.
            GetData(New eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig(Id))
        End Sub

        Public Sub New(ByVal AssemblyCfg As eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig)
            MyBase.New()
            ' Used by FindBy to wrap each data-layer result.
            GetData(AssemblyCfg)
        End Sub

        ''' <summary>
        ''' Copies the scalar values and converts each data-layer field mapping into a
        ''' business-layer one. A Nothing argument leaves the instance at its defaults. When the
        ''' source has no fields, m_AssemblyBookFields is not touched and keeps what it held before:
        ''' Nothing right after construction, which is read back as an empty list.
        ''' </summary>
        Private Sub GetData(ByVal Assembly As eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig)
            Try
                If Assembly IsNot Nothing Then
                    Dim rel As eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField
                    m_Assembly = Assembly
                    With m_Assembly
                        Me.AssemblyBookId = .AssemblyBookId
                        Me.Id = .Id
                        Me.AssemblyBookName = .AssemblyBookName
                        Me.AssemblyBookDescription = .AssemblyBookDescription
                        Me.AssemblyName = .AssemblyName
                        If .AssemblyBookFields IsNot Nothing AndAlso .AssemblyBookFields.Count > 0 Then
                            m_AssemblyBookFields = New List(Of eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField)
                            For Each af As eBOOK.DataLayer.CLS_AppExtAssemblyBookField In .AssemblyBookFields
                                ' Null entries in the source list are dropped rather than copied.
                                If af IsNot Nothing Then
                                    rel = New eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField
                                    rel.AssemblyField = af.AssemblyField
                                    rel.BookField = af.BookField
                                    rel.SectionType = af.SectionType
                                    rel.FieldDocumentation = af.FieldDocumentation
                                    m_AssemblyBookFields.Add(rel)
                                End If
                            Next
                        End If
                    End With
                End If
            Catch ex As Exception
                ' Errors are written to the console and rethrown to the caller.
                Console.WriteLine("CLS_AppExtAssemblyBookConfig.GetData: " & ex.Message)
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Writes the current values into the data-layer object and stores it. Returns the new Id
        ''' after an insert, or whatever Update returns otherwise.
        ''' </summary>
        Public Function Save() As Integer
            Try
                ' Instances built without loading get a fresh data-layer object here, so Save can
                ' be called on any instance.
                If m_Assembly Is Nothing Then m_Assembly = New eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig
                With m_Assembly
                    .AssemblyBookId = Me.AssemblyBookId
                    .AssemblyBookName = Me.AssemblyBookName
                    .AssemblyBookDescription = Me.AssemblyBookDescription
                    .AssemblyName = Me.AssemblyName
                    .Id = Me.Id
                    ' The data-layer field list is rebuilt from scratch on each Save, so mappings
                    ' removed from AssemblyBookFields are not carried over from the loaded object.
                    ' Null entries are skipped.
                    .AssemblyBookFields = New List(Of eBOOK.DataLayer.CLS_AppExtAssemblyBookField)
                    If AssemblyBookFields IsNot Nothing AndAlso AssemblyBookFields.Count > 0 Then
                        Dim rel As eBOOK.DataLayer.CLS_AppExtAssemblyBookField
                        For Each af As eBOOK.BusinessLayer.CLS_AppExtAssemblyBookField In AssemblyBookFields
                            If af IsNot Nothing Then
                                rel = New eBOOK.DataLayer.CLS_AppExtAssemblyBookField
                                rel.AssemblyField = af.AssemblyField
                                rel.BookField = af.BookField
                                rel.SectionType = af.SectionType
                                rel.FieldDocumentation = af.FieldDocumentation
                                .AssemblyBookFields.Add(rel)
                            End If
                        Next
                    End If

                    ' Example: a new instance with Id 0 calls Insert. If Insert returns 17, Id
                    ' becomes 17, and a second Save on the same instance goes to Update instead of
                    ' inserting again.
                    If Me.Id = 0 Then
                        Dim _result As Integer = .Insert
                        Me.Id = _result
                        Return _result
                    Else
                        Return .Update
                    End If
                End With
            Catch ex As Exception
                Console.WriteLine("CLS_AppExtAssemblyBookConfig.Save: " & ex.Message)
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Elimina las referencias de la aplicación con el book.
        ''' </summary>
        Public Function DeleteAssemblyInformation(ByVal ProgramCode As String) As Boolean
            ' Replaces any loaded data-layer object with a new empty one, so the object read by
            ' GetData is no longer referenced. A later Save copies the current property values
            ' into this new object.
            m_Assembly = New eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig
            Return m_Assembly.DeleteAssemblyInformation(ProgramCode)
        End Function
        '  Agregado el 11 de Julio de 2008
        Public Shared Function FindBy(ByVal Assembly As CLS_AppExtAssemblyBookConfig) As List(Of CLS_AppExtAssemblyBookConfig)
            ' Query by example: each property of the argument that differs from a default instance
            ' is copied into the data-layer filter, and the rest are left unset. Returns Nothing,
            ' not an empty list, when nothing matches, and throws when the argument is Nothing.
            Dim _Return As List(Of CLS_AppExtAssemblyBookConfig) = Nothing
            Try
                If Assembly IsNot Nothing Then
                    Dim _List As List(Of CLS_AppExtAssemblyBookConfig)
                    Dim Template As New CLS_AppExtAssemblyBookConfig
                    Dim FindAsm As New eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig
                    Dim LstAsm As List(Of eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig)
                    With Assembly
                        If .AssemblyBookId <> Template.AssemblyBookId Then FindAsm.AssemblyBookId = .AssemblyBookId
                        If .AssemblyBookId <> Template.AssemblyBookId Then FindAsm.AssemblyBookId = .AssemblyBookId
                        ' Strings are compared trimmed and upper-cased against the default empty
                        ' value, so a name made only of spaces is not used as a filter, while a
                        ' real value is passed as given, untrimmed. Example: AssemblyName "Ventas"
                        ' with everything else at its default filters on AssemblyName alone.
                        If .AssemblyBookName.Trim.ToUpper <> Template.AssemblyBookName.Trim.ToUpper Then FindAsm.AssemblyBookName = .AssemblyBookName
                        If .AssemblyBookDescription.Trim.ToUpper <> Template.AssemblyBookDescription.Trim.ToUpper Then FindAsm.AssemblyBookDescription = .AssemblyBookDescription
                        If .AssemblyName.Trim.ToUpper <> Template.AssemblyName.Trim.ToUpper Then FindAsm.AssemblyName = .AssemblyName
                        ' AssemblyBookFields are never part of the filter.
                        If .Id <> Template.Id Then FindAsm.Id = .Id
                    End With
                    LstAsm = eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.FindBy(FindAsm)

                    If LstAsm IsNot Nothing AndAlso LstAsm.Count > 0 Then
                        _List = New List(Of CLS_AppExtAssemblyBookConfig)
                        For Each fb As eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig In LstAsm
                            ' Each result goes through the loading constructor, so its field
                            ' mappings come with it.
                            _List.Add(New CLS_AppExtAssemblyBookConfig(fb))
                        Next
                        _Return = _List
                    End If
                Else
                    ' Thrown inside the Try, so the Catch below logs it before it reaches the
                    ' caller.
                    Throw New Exception("CLS_AppExtAssemblyBookConfig.FindBy: No recibí correctamente una referencia del objecto CLS_SubSet")
                End If


            Catch ex As Exception
                Console.WriteLine("CLS_AppExtAssemblyBookConfig.FindBy: " & ex.Message)
                Throw ex
            End Try
            Return _Return
        End Function
        Public Shared Function GetInstalledAssemblies(ByVal Project As CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo) As List(Of String)
            Try
                If Project IsNot Nothing Then
                    ' Turns the project into its connection-strings configuration object and
                    ' delegates to the other overload.
                    Return GetInstalledAssemblies(New CoreFoundation.Chk_Net.BusinessLayer.CLS_Project().GetConnectionStringsObject(Project))
                Else
                    ' Caught just below and rethrown as a plain Exception, so callers never see
                    ' ArgumentNullException from either overload.
                    Throw New ArgumentNullException("No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                Dim _msg As String = "CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies: " & ex.Message
                Console.WriteLine(_msg)
                ' Wraps the error with a prefixed message. When the failure comes from the other
                ' overload, the prefix appears twice, because both Catch blocks add it.
                Throw New Exception(_msg)
            End Try
        End Function
        Public Shared Function GetInstalledAssemblies(ByVal ProjectCfg As PROCNASA.BusinessLayer.CLS_Config99) As List(Of String)
            Try
                If ProjectCfg IsNot Nothing Then
                    ' Overwrites the shared global configuration, and the change lasts beyond this
                    ' call. It is set before the data-layer query, which takes no configuration
                    ' argument.
                    [GLOBAL].CONFIG = ProjectCfg
                    Return eBOOK.DataLayer.CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies()
                Else
                    Throw New ArgumentNullException("No recibí los parámetros completos.")
                End If
            Catch ex As Exception
                Dim _msg As String = "CLS_AppExtAssemblyBookConfig.GetInstalledAssemblies: " & ex.Message
                Console.WriteLine(_msg)
                Throw New Exception(_msg)
            End Try
        End Function
        ''' <summary>
        ''' Checks the program code against the installed list obtained with the current global
        ''' configuration, using no instance state. If that configuration is Nothing, the overload
        ''' throws. The match is an exact, case-sensitive string comparison, unlike the trimmed
        ''' upper-case comparisons in FindBy and RegisterBookStruct.
        ''' </summary>
        Public Function SatelliteIsInstalled(ByVal ProgramCode As String) As Boolean

            ' Passing the current global configuration back to the overload reassigns it to
            ' itself, so nothing else changes.
            Dim Assemblies As List(Of String) = GetInstalledAssemblies([GLOBAL].CONFIG)
            If Assemblies IsNot Nothing AndAlso Assemblies.Contains(ProgramCode) Then Return True
            Return False

        End Function
        ''' <summary>
        ''' hace los enlaces de los datos.
        ''' </summary>
        ''' <param name="AssemblyName">Nombre del satélite</param>
        ''' <param name="BookId">Id del Book</param>
        ''' <param name="BookStructure">Libro</param>
        ''' <returns>si funcionó </returns>
        Public Shared Function RegisterBookStruct(ByVal AssemblyName As String, ByVal BookId As Integer, ByVal BookStructure As eBOOK.BusinessLayer.CLS_BookStructure) As Boolean
            ' Looks up the mapping by assembly name and book name, then merges the template fields
            ' into it or builds a new mapping, and saves. BookStructure, its Book and its Template
            ' must not be Nothing, though Template.Fields may be. It always returns True; failures
            ' from FindBy or Save propagate as exceptions.
            Dim bks As BusinessLayer.CLS_BookStructure = BookStructure
            Dim assembly As New CLS_AppExtAssemblyBookConfig
            assembly.AssemblyName = AssemblyName
            assembly.AssemblyBookName = bks.Book.Name
            Dim theList As List(Of CLS_AppExtAssemblyBookConfig)
            Dim foundField As Boolean
            ' Only AssemblyName and AssemblyBookName differ from the default here, so they are the
            ' only filters. An empty or blank book name drops that filter.
            theList = CLS_AppExtAssemblyBookConfig.FindBy(assembly)
            ' Si está el satélite registrado con el book 
            If theList IsNot Nothing AndAlso theList.Count > 0 Then
                'Tomamos el satélite
                assembly = theList(0)
                'recorremos cada campo registrado en el template
                If bks.Template.Fields IsNot Nothing AndAlso bks.Template.Fields.Count > 0 Then

                    ' Only the first match taken above is merged and saved. The BookId argument is
                    ' not applied on this path, so the stored AssemblyBookId stays.
                    For Each FlTemplate As CLS_Template_Fields In bks.Template.Fields
                        If FlTemplate IsNot Nothing Then
                            foundField = False
                            ' Buscamos en el satélite si el campo de este template ya existe
                            For Each fld As CLS_AppExtAssemblyBookField In assembly.AssemblyBookFields
                                If fld IsNot Nothing Then
                                    ' Assembly field names are matched trimmed and
                                    ' case-insensitively. On a match, the caller's template field
                                    ' is renamed to the mapped book field, so the BookStructure
                                    ' passed in is modified. Example: a mapping from "cliente" to
                                    ' "CUSTOMER" and a template field "Cliente " give FieldName
                                    ' "CUSTOMER" and no new mapping.
                                    If fld.AssemblyField.Trim.ToUpper = FlTemplate.FieldName.Trim.ToUpper Then
                                        ' Si existe, ya no lo colocamos
                                        FlTemplate.FieldName = fld.BookField
                                        foundField = True
                                        Exit For
                                    End If
                                End If
                            Next
                            ' El campo no está en el satélite
                            If foundField = False Then
                                ' Agrégalo
                                Dim newAppField As New CLS_AppExtAssemblyBookField
                                ' New mappings use the template field name on both sides; for
                                ' example, template field "Total" maps "Total" to "Total".
                                newAppField.AssemblyField = FlTemplate.FieldName
                                newAppField.BookField = FlTemplate.FieldName
                                ' Only "D" sets Detail; any other section type leaves the new
                                ' mapping's default SectionType. GetTemplateFieldStruct uses "D"
                                ' for its detail fields.
                                If FlTemplate.SectionType = "D" Then newAppField.SectionType = DataLayer.ModEnums.eSectionType.Detail
                                newAppField.FieldDocumentation = FlTemplate.Documentation
                                assembly.AssemblyBookFields.Add(newAppField)

                            End If
                        End If
                    Next
                End If
            Else
                ' No mapping found: the new one starts from the AssemblyName and AssemblyBookName
                ' set above, takes the given BookId, and receives every non-null template field as
                ' an identity mapping.
                assembly.AssemblyBookId = BookId
                If bks.Template.Fields IsNot Nothing AndAlso bks.Template.Fields.Count > 0 Then
                    For Each FlTemplate As CLS_Template_Fields In bks.Template.Fields
                        If FlTemplate IsNot Nothing Then
                            Dim newAppField As New CLS_AppExtAssemblyBookField
                            newAppField.AssemblyField = FlTemplate.FieldName
                            newAppField.BookField = FlTemplate.FieldName
                            If FlTemplate.SectionType = "D" Then newAppField.SectionType = DataLayer.ModEnums.eSectionType.Detail
                            newAppField.FieldDocumentation = FlTemplate.Documentation
                            assembly.AssemblyBookFields.Add(newAppField)
                        End If
                    Next
                End If

            End If
            ' On both paths, the description is replaced by the book documentation.
            assembly.AssemblyBookDescription = bks.BookDocumentation
            ' Id is 0 for a new mapping, so Save inserts; a mapping found by FindBy keeps its Id
            ' and is updated.
            assembly.Save()
            bks = Nothing
            Return True

        End Function

        ''' <summary>
        ''' Builds a fixed template describing this book's form: four header fields with section
        ''' type "E" and four detail fields with "D", each a new CLS_Template_Fields. Nothing is
        ''' read from the instance, so every call returns an equivalent collection.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim _return As BusinessLayer.CLS_Template_Field_Collection = Nothing
            Try
                Dim LstField As New BusinessLayer.CLS_Template_Field_Collection
                Dim newField As New CLS_Template_Fields
                ' First One. Campos de la sección. 
                With newField
                    ' Header fields sit in one column at X 5, stepping 20 on Y (5, 25, 45, 65),
                    ' with tab indexes stepping by 4 (0, 4, 8, 12). BaseField is set only on the
                    ' first two.
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Nombre Satelite"
                    .FieldName = "assemblyname"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                LstField.Add(newField)
                newField = New CLS_Template_Fields
                With newField
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre Book"
                    .FieldName = "AssemblyBookName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                LstField.Add(newField)
                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Description"
                    ' Field names here belong to the template and do not all match property names;
                    ' for example, AssemblyBookDesc stands for AssemblyBookDescription.
                    .FieldName = "AssemblyBookDesc"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                LstField.Add(newField)
                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Id del Book"
                    .FieldName = "AssemblyBookId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                LstField.Add(newField)
                ' Second One. Contiene los detalles. 
                newField = New CLS_Template_Fields
                With newField
                    ' Detail fields all use coordinates 0, 0 and are ordered only by tab index.
                    ' The last one also sets Width.
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Campo del Satelite"
                    .FieldName = "AssemblyField"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    ' "D" is the value RegisterBookStruct checks when it marks a new mapping as
                    ' Detail.
                    .SectionType = "D"
                    .TabIndex = 0
                End With
                LstField.Add(newField)
                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Campo del Book"
                    .FieldName = "BookField"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "D"
                    .TabIndex = 4
                End With
                LstField.Add(newField)
                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Tipo Sección"
                    .FieldName = "SectionType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "D"
                    .TabIndex = 8
                End With
                LstField.Add(newField)
                newField = New CLS_Template_Fields
                With newField
                    .Coord_X = 0
                    .Coord_Y = 0
                    .Description = "Documentation"
                    .FieldName = "Documentation"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 500
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "D"
                    .TabIndex = 12
                    .Width = 400
                End With
                LstField.Add(newField)

                _return = LstField
            Catch ex As Exception
                ' Errors are logged and rethrown; on success the filled collection is returned.
                Console.WriteLine("CLS_AppExtAssemblyBookConfig.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            Return _return
        End Function
    End Class
End Namespace
