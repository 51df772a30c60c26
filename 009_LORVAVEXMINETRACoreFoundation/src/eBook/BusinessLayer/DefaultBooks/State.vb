' Business-layer wrapper for a state record: it copies values between its own properties and a
' data-layer State object, and describes how the state book is laid out and linked to help
' lookups. A record is loaded by a constructor that calls GetData, edited through the properties,
' and written back with Save, which reuses the data object kept in objEstate. FindBy turns a
' filled-in State into a search probe and wraps each result it gets back. GetBookStructure,
' GetOrCreateHelp and VerifyHelpinFields cover the book itself: its template fields, its help
' entry, and the country help link on the CountryId field.
Option Strict On
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.DefaultBooks
Public Class State
    Inherits CLS_BaseDefaultBook

    ''' <summary>
    ''' Book name used to build the book info and template, to look up the book id and header table
    ''' in GetOrCreateHelp and VerifyHelpinFields, and returned by Book_Name.
    ''' </summary>
    Public Const BookName As String = "eEstate"
    ''' <summary>
    ''' Version stamped on the template built in GetBookStructure.
    ''' </summary>
    Public Const TemplateVersion As String = "3.6.6.8"

    ''' <summary>
    ''' Data-layer object that GetData copies from and Save copies into. It starts as a new empty
    ''' instance, so a State built with the parameterless constructor saves through a fresh data
    ''' object.
    ''' </summary>
    Protected objEstate As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State
#Region " Variables locales "
    ''' <summary>
    ''' The string backing fields below start empty, and FindBy treats those empty defaults as "no
    ''' filter".
    ''' </summary>
    Protected m_Id As Integer
    Protected m_Name As String = ""
    Protected m_Abbreviation As String = ""
    Protected m_CountryId As Integer
#End Region

#Region " Propiedades "
    Public Property Id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Integer)
            m_Id = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal Value As String)
            m_Name = Value
        End Set
    End Property

    Public Property Abbreviation() As String
        Get
            Return m_Abbreviation
        End Get
        Set(ByVal Value As String)
            m_Abbreviation = Value
        End Set
    End Property

    Public Property CountryId() As Integer
        Get
            Return m_CountryId
        End Get
        Set(ByVal Value As Integer)
            m_CountryId = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Leaves every property at its default (Id 0, empty strings), so a later Save on this instance
    ''' inserts a new record.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Builds a data-layer State from the id and copies its values in through GetData.
    ''' </summary>
    Public Sub New(ByVal Id As Integer)
        GetData(New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State(Id))
    End Sub

    ''' <summary>
    ''' Wraps an existing data-layer record, as FindBy does for each result; passing Nothing makes
    ''' GetData throw.
    ''' </summary>
    Public Sub New(ByVal Estate As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State)
        GetData(Estate)
    End Sub

    ''' <summary>
    ''' Keeps the given data object as objEstate so that Save later writes to that same object, then
    ''' copies its columns into the properties. A Nothing argument raises an exception that is
    ''' logged to the console and rethrown to the caller.
    ''' </summary>
    Protected Overridable Sub GetData(ByVal Estate As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State)
        Try
            If Estate IsNot Nothing Then
                objEstate = Estate

                With objEstate
                    Abbreviation = .Abbreviation05
                    Id = .Id
                    Name = .Name05
                    CountryId = .CountryId05
                End With
            Else : Throw New Exception("No recibí una referencia de la clase Estate.")
            End If
        Catch ex As Exception
            Console.WriteLine("Estate.GetData: " & ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Copies the properties onto the data object, then inserts when Id is 0 and updates otherwise,
    ''' returning whatever Insert or Update returns. Failures are logged and rethrown as a new plain
    ''' Exception with an "Estate.Save: " prefix, so the original exception type is not kept.
    ''' </summary>
    Public Overridable Function Save() As Integer
        Try
            If objEstate Is Nothing Then objEstate = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State

            With objEstate
                .Abbreviation05 = Abbreviation
                .Id = Id
                .Name05 = Name
                .CountryId05 = CountryId

                ' Id 0 marks a record not yet stored; for example, a State made with New() and
                ' given only a Name goes to Insert.
                If Id = 0 Then
                    Return .Insert()
                Else
                    Return .Update()
                End If
            End With
        Catch ex As Exception
            Dim Msg As String = "Estate.Save: " & ex.Message
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Query by example: only the values of Estate that differ from a freshly constructed State are
    ''' copied into the data-layer probe, so untouched properties add no filter. Returns Nothing,
    ''' not an empty list, when nothing matches.
    ''' </summary>
    Public Shared Function FindBy(ByVal Estate As State) As List(Of State)
        Dim ListReturn As List(Of State) = Nothing
        Try
            If Estate IsNot Nothing Then
                Dim objStateData As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State
                ' Reference instance holding the default values (Id 0, CountryId 0, empty strings)
                ' that each criterion is compared against.
                Dim DefaultState As New State

                With Estate
                    ' The comparison ignores case and surrounding spaces, so an Abbreviation made
                    ' only of spaces counts as default and is not used as a filter. Abbreviation
                    ' and Name must not be Nothing, because Trim is called on them.
                    If .Abbreviation.Trim.ToUpper <> DefaultState.Abbreviation.Trim.ToUpper Then objStateData.Abbreviation05 = .Abbreviation
                    ' Id 0 and CountryId 0 equal the defaults and are skipped, so a search can
                    ' never filter on zero.
                    If .Id <> DefaultState.Id Then objStateData.Id = .Id
                    If .Name.Trim.ToUpper <> DefaultState.Name.Trim.ToUpper Then objStateData.Name05 = .Name
                    If .CountryId <> DefaultState.CountryId Then objStateData.CountryId05 = .CountryId
                End With

                Dim ListStateData As List(Of LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State)
                ListStateData = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.FindBy(objStateData)
                If ListStateData IsNot Nothing AndAlso ListStateData.Count > 0 Then
                    Dim ListReturnAux As New List(Of State)
                    For Each objState As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State In ListStateData
                        ' Entries that come back as Nothing from the data layer are dropped rather
                        ' than wrapped.
                        If objState IsNot Nothing Then ListReturnAux.Add(New State(objState))
                    Next
                    ListReturn = ListReturnAux
                End If
            Else : Throw New Exception("No recibí una referencia de la clase Estate.")
            End If
        Catch ex As Exception
            Console.WriteLine("Estate.FindBy: " & ex.Message)
            Throw ex
        End Try

        Return ListReturn
    End Function

    ''' <summary>
    ''' Both overloads pass straight through to the data layer, and the integer is forwarded
    ''' unchanged.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.GetSimpleHelpTable()
    End Function

    Public Shared Function GetSimpleHelpTable(ByVal i As Integer) As DataTable
        Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.GetSimpleHelpTable(i)
    End Function

    ''' <summary>
    ''' Describes the three template fields of the state book. All sit in column X 5 of section "E",
    ''' one per row 20 units apart (Y 5, 25, 45), with tab order 0, 4, 8; only Name sets BaseField.
    ''' </summary>
    Public Shared Function GetFieldCollection() As CLS_Template_Field_Collection
        Try
            Dim FieldCollection As New CLS_Template_Field_Collection
            Dim TemplateField As New CLS_Template_Fields

            With TemplateField
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Nombre"
                .Documentation = "Nombre del estado."
                ' FieldName comes from the data layer's column constant, trimmed, so the template
                ' and the table refer to the same column.
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.NameField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 100
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
            End With
            FieldCollection.Add(TemplateField)

            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Abreviación"
                .Documentation = "Abreviación del Estado."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.AbbreviationField.ToString.Trim
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 10
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4
            End With
            FieldCollection.Add(TemplateField)

            TemplateField = New CLS_Template_Fields
            With TemplateField
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Id de Pais"
                .Documentation = "Id del pais al que pertenece este estado."
                .FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.CountryIdField.ToString.Trim
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 8
            End With
            FieldCollection.Add(TemplateField)

            Return FieldCollection
        Catch ex As Exception
            Dim Msg As String = String.Format("State.GetFieldCollection: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns the count reported by the data layer's VerifyStateData; any failure is logged and
    ''' rethrown with a "State.VerifyStateData: " prefix.
    ''' </summary>
    Public Shared Function VerifyStateData() As Integer
        Dim iRecords As Integer = 0

        Try
            iRecords = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.VerifyStateData
        Catch ex As Exception
            Dim Msg As String = String.Format("State.VerifyStateData: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try

        Return iRecords
    End Function

    ''' <summary>
    ''' Packages this book for registration. The book info starts at folio 1, records the current
    ''' global user's login and is marked Active; the template is named BookName and carries the
    ''' fields from GetFieldCollection and TemplateVersion.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Try
            Dim Description As String = "Book para almacenar los estados."
            Dim bInfo As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo

            With bInfo
                .ActualFolio = 1
                .InitialFolio = 1
                .LastUser = Global.LORVAVEX.EVRERA.GLOBAL.gUsuario.Login
                .Name = BookName
                .Description = "Estados"
                .Status = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_BookInfo.eStatus.Active
            End With

            Dim Template As New CLS_Template

            With Template
                .Description = BookName
                .Fields = GetFieldCollection()
                .Version = TemplateVersion
            End With

            Return New CLS_BookStructure(AssemblyName, bInfo, Description, Template)
        Catch ex As Exception
            Dim Msg As String = String.Format("State.GetBookStructure: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Returns the id of this book's help entry, creating the entry on first use. It returns 0
    ''' while no book named BookName is registered, so it only does anything after the book exists.
    ''' </summary>
    Public Shared Function GetOrCreateHelp() As Integer
        Dim oBook As New CLS_Book
        Dim iBook As Integer = oBook.GetId(BookName)
        Dim cHeaderName As String = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Functions.GetHeaderTableName(BookName)

        If iBook > 0 Then
            Dim ayuda As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_HELP
            Dim Help As New LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo
            Help.Description = "AYUDA-eState"
            ' The probe has only its Description set here; if any entry matches, the first match's
            ' Id is returned.
            Dim Helps = ayuda.FindBy(Help)
            If Helps IsNot Nothing AndAlso Helps.Count > 0 Then
                'ya existe, regresamos el existente..
                Return Helps.Item(0).Id
            Else
                'no existe y lo creamos.. y liga..
                Help.Field1 = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.NameField
                ' Code joins a fixed prefix with the book id; for example, book id 7 gives
                ' "AF4-7".
                Help.Code = String.Format("AF4-{0}", iBook.ToString)
                Help.Header1 = "Estado"
                Help.TableName = cHeaderName
                Return ayuda.Insert(Help)
            End If
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Exposes the BookName constant through the base-class property.
    ''' </summary>
    Public Overrides ReadOnly Property Book_Name As String
        Get
            Return BookName
        End Get
    End Property

    ''' <summary>
    ''' Links the CountryId field of this book's template to the help entry from
    ''' Country.GetOrCreateHelp. Only the first matching field is examined, and a HelpId that is
    ''' already set is left alone, so running this again changes nothing further.
    ''' </summary>
    Public Overrides Sub VerifyHelpinFields()
        Try
            Dim iParentHelpId As Integer = Country.GetOrCreateHelp

            Dim oBook As New CLS_Book
            Dim oBookInfo As eBook.EntityObjects.CLS_BookInfo = oBook.GetBook(BookName)

            Dim oField As New CLS_Template_Fields
            oField.FieldName = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.DefaultBooks.State.CountryIdField
            oField.SectionType = "E"c
            oField.TemplateId = oBookInfo.TemplateId

            Dim fields As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(oField)
            If fields IsNot Nothing AndAlso fields.Count > 0 Then
                oField = fields.Item(0)
                If oField.HelpId = 0 Then
                    oField.HelpId = iParentHelpId
                    oField.Save()
                End If
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CompanyInfo.VerifyHelpinFields: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Sub
End Class
End Namespace
