' Wraps one stored document template: the constructors load a data-layer record by id, by name or
' from an existing record, and copy its columns into the properties, and Save copies them back to
' insert or update the record. Fields, header pages and complementary controls load on first read,
' filtered by the current id and then cached. Save stamps the resulting id on each child before
' saving it. VerifyTemplateStruct matches on Description and decides whether a save is needed. The
' shared finders build a data-layer filter only from properties that differ from a freshly
' constructed instance. Most methods log failures to the console and rethrow them wrapped with a
' method prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBook.BusinessLayer
Public Class CLS_Template
    ''' <summary>
    ''' Data-layer record that Save writes to and CheckRelatedBookStruct reads. The id, name and
    ''' id-plus-connection constructors assign it. Save or DeleteLogic create an empty one when none
    ''' exists. It stays Nothing after the parameterless constructor and after the constructor that
    ''' takes a data-layer record.
    ''' </summary>
    Private objTemplate As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
    ''' <summary>
    ''' Public field that also backs ConnectionString. Every constructor sets it, to
    ''' CONFIG.SystemConnectionString unless one is passed in. The Fields getter reads it to choose
    ''' which loader overload to call.
    ''' </summary>
    Public m_ConnectionString As String
    Property ConnectionString() As String
        Get
            Return m_ConnectionString
        End Get
        Set(ByVal value As String)
            m_ConnectionString = value
        End Set
    End Property

    Private m_id As Integer
    Property Id() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property
    Private m_description As String = ""
    Property Description() As String
        Get
            Return m_description
        End Get
        Set(ByVal value As String)
            m_description = value
        End Set
    End Property
    Private m_last_pasw As String = ""
    Property LastPassword() As String
        Get
            Return m_last_pasw
        End Get
        Set(ByVal value As String)
            m_last_pasw = value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to the current date when the instance is created. Save writes this value unchanged,
    ''' so the stored date only moves forward if a caller sets it.
    ''' </summary>
    Private m_Last_Mod As Date = Today
    Property LastModification() As Date
        Get
            Return m_Last_Mod
        End Get
        Set(ByVal value As Date)
            m_Last_Mod = value
        End Set
    End Property

    ''' <summary>
    ''' The default of 256 also serves as the "no filter" marker in FindBy and SimpleHelp_FindBy. A
    ''' search for PnlHeight = 256 therefore matches templates of any panel height.
    ''' </summary>
    Private m_pnlHeight As Integer = 256
    Property PnlHeight() As Integer
        Get
            Return m_pnlHeight
        End Get
        Set(ByVal value As Integer)
            m_pnlHeight = value
        End Set
    End Property
    Private m_parentTemplate As Integer
    Property ParentTemplate() As Integer
        Get
            Return m_parentTemplate
        End Get
        Set(ByVal value As Integer)
            m_parentTemplate = value
        End Set
    End Property
    Private m_bookid As Integer
    Property BookId() As Integer
        Get
            Return m_bookid
        End Get
        Set(ByVal value As Integer)
            m_bookid = value
        End Set
    End Property
    ''' <summary>
    ''' Default "A". FindBy compares it trimmed and upper-cased, so a Status of "a" or " A " is
    ''' treated as the default and is not sent as a filter.
    ''' </summary>
    Private m_estatus As String = "A"
    Property Status() As String
        Get
            Return m_estatus
        End Get
        Set(ByVal value As String)
            m_estatus = value
        End Set
    End Property

    ''' <summary>
    ''' Default 0. Like the other defaults, a CommonTemplate of 0 is never used as a search filter.
    ''' </summary>
    Private m_common_template As Integer = 0
    Property CommonTemplate() As Integer
        Get
            Return m_common_template
        End Get
        Set(ByVal value As Integer)
            m_common_template = value
        End Set
    End Property
    ''' <summary>
    ''' VerifyTemplateStruct compares this against the stored version as text, not as numbers, when
    ''' deciding whether to save.
    ''' </summary>
    Private m_Version As String = ""
    Property Version() As String
        Get
            Return m_Version
        End Get
        Set(ByVal value As String)
            m_Version = value
        End Set
    End Property
    ''' <summary>
    ''' Obtiene o establece el tipo de escaneo que se usará en la captura de documentos bajo esta plantilla.
    ''' </summary>
    Public Property TemplateType As CLS_TemplateInfo.eType

    Private m_fields As CLS_Template_Field_Collection
    Public Property Fields() As CLS_Template_Field_Collection
        Get
            ' Loads on first read using whatever m_id holds at that moment. If read before Id is
            ' set, it caches the fields for id 0, and a later change to Id does not reload them.
            If m_fields Is Nothing Then
                If ConnectionString IsNot Nothing Then
                    m_fields = CLS_Template_Field_Collection.getTemplateFields(m_id, ConnectionString)
                Else
                    m_fields = CLS_Template_Field_Collection.getTemplateFields(m_id)
                End If
            End If
            Return m_fields
        End Get
        Set(ByVal value As CLS_Template_Field_Collection)
            m_fields = value
        End Set
    End Property
    Private m_Pages As List(Of CLS_TemplateHeaderPageInfo)
    Public Property Pages() As List(Of CLS_TemplateHeaderPageInfo)
        Get
            ' The query is filtered only by TemplateId = m_id and the result is cached. Save reads
            ' this property, so saving a template whose pages were never read first loads them and
            ' then saves each one back.
            If m_Pages Is Nothing Then
                Dim parms As New CLS_TemplateHeaderPageInfo
                parms.TemplateId = m_id
                m_Pages = InternalBooks.CLS_Template_Header_Page.FindBy(parms)
            End If
            Return m_Pages
        End Get
        Set(ByVal value As List(Of CLS_TemplateHeaderPageInfo))
            m_Pages = value
        End Set
    End Property
    Private m_CompControls As List(Of CLS_ComplementaryTemplateControlInfo)
    ''' <summary>
    ''' Obtiene o establece los Controles complementarios para la plantilla actual.
    ''' </summary>
    ''' <returns>Lista genérica de tipo <see cref="CLS_ComplementaryTemplateControlInfo">CLS_ComplementaryTemplateControlInfo</see>.</returns>
    Public Property ComplementaryControls As List(Of CLS_ComplementaryTemplateControlInfo)
        Get
            ' Same lazy pattern as Pages. Because the property delegates to
            ' GetComplementaryControls, the first read runs a query with the current m_id.
            If m_CompControls Is Nothing Then
                m_CompControls = GetComplementaryControls()
            End If
            Return m_CompControls
        End Get
        Set(value As List(Of CLS_ComplementaryTemplateControlInfo))
            m_CompControls = value
        End Set
    End Property


    ''' <summary>
    ''' The finders also use this instance as their baseline. Changing any field initializer above
    ''' changes which property values are treated as "not set" in a search.
    ''' </summary>
    Sub New()
        ConnectionString = CONFIG.SystemConnectionString
    End Sub
    Sub New(ByVal Template_Id As Integer)
        ConnectionString = CONFIG.SystemConnectionString
        ' Loads through the data layer's id constructor, which takes no connection string. Only
        ' the stored ConnectionString comes from CONFIG.
        getTemplate(Template_Id)
    End Sub
    Sub New(ByVal Template_Name As String)
        ConnectionString = CONFIG.SystemConnectionString
        getTemplate(Template_Name)
    End Sub
    Sub New(ByVal Template As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template)
        ConnectionString = CONFIG.SystemConnectionString
        getTemplate(Template)
    End Sub
    ''' <summary>
    ''' The given connection string is used both for this load and for any later lazy loads of
    ''' Fields.
    ''' </summary>
    Sub New(ByVal Template_Id As Integer, ByVal pConnectionString As String)
        ConnectionString = pConnectionString
        getTemplate(Template_Id, pConnectionString)
    End Sub

    ''' <summary>
    ''' Creates the data-layer record by id and maps it. Because the inner mapping call wraps its
    ''' own errors, a mapping failure reaches callers with the prefix twice, as
    ''' "CLS_TEMPLATE.getTemplate: CLS_TEMPLATE.getTemplate: ...".
    ''' </summary>
    Private Sub getTemplate(ByVal TemplateId As Integer)
        Try
            objTemplate = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template(TemplateId)
            getTemplate(objTemplate)
        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.getTemplate: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub
    Private Sub getTemplate(ByVal TemplateId As Integer, ByVal ConnectionString As String)
        Try
            objTemplate = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template(TemplateId, ConnectionString)

            getTemplate(objTemplate)
        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.getTemplate: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads by template name. VerifyTemplateStruct relies on this to detect whether a template
    ''' with the same Description already exists; a returned Id of 0 or less means it does not.
    ''' </summary>
    Private Sub getTemplate(ByVal TemplateName As String)
        Try
            objTemplate = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template(TemplateName)
            getTemplate(objTemplate)
        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.getTemplate: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub
    ''' <summary>
    ''' Copies each column into its property. When Template is Nothing, the properties keep their
    ''' defaults. This method never assigns objTemplate.
    ''' </summary>
    Private Sub getTemplate(ByVal Template As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template)
        Try
            If Template IsNot Nothing Then
                With Template
                    BookId = .Cve_Bloq
                    CommonTemplate = .Common_Template
                    Description = .Desc_Doc
                    Id = .Cve_Doc
                    LastModification = .Ult_Acc
                    LastPassword = .Ult_Pasw
                    ParentTemplate = .PlantillaPadre
                    PnlHeight = .Alto_Pnlenc
                    Status = .Estatus
                    TemplateType = .Tipo_Doc
                    Version = .Version
                End With
            End If
        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.getTemplate: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves with the connection string stored on this instance.
    ''' </summary>
    Public Function Save() As Integer
        Return Save(ConnectionString)
    End Function
    Public Function Save(ByVal ConnString As String) As Integer
        Try
            Dim newTemplate As Boolean
            ' Without a loaded record, an empty one is created, so the key written below comes
            ' only from Id.
            If objTemplate Is Nothing Then
                objTemplate = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
            End If
            With objTemplate
                .Alto_Pnlenc = m_pnlHeight
                .Common_Template = m_common_template
                .Cve_Bloq = m_bookid
                .Cve_Doc = Id
                .Desc_Doc = m_description
                .Estatus = m_estatus
                .PlantillaPadre = m_parentTemplate
                .Ult_Acc = LastModification
                .Ult_Pasw = LastPassword
                .Tipo_Doc = TemplateType
                .Version = Version
                ' A key of 0 means insert, and the value Insert returns becomes the new id. For
                ' example, if Insert returns 57, then m_id, Id, the record key and the return
                ' value all become 57, so a second Save on the same instance takes the update
                ' path.
                If .Cve_Doc = 0 Then
                    newTemplate = True
                    Save = .Insert(ConnString)
                    m_id = Save
                    .Cve_Doc = m_id
                Else
                    ' The result of Update is discarded, so the update path always returns the
                    ' current id.
                    Save = .Update(ConnString)
                    Save = m_id
                End If
            End With
            ' All child saves are skipped unless the id is positive. If Insert returns 0, nothing
            ' beneath the template is saved.
            If m_id > 0 AndAlso Pages IsNot Nothing AndAlso Pages.Count > 0 Then
                For Each Page As CLS_TemplateHeaderPageInfo In Pages
                    If Page IsNot Nothing Then
                        Page.TemplateId = m_id
                        InternalBooks.CLS_Template_Header_Page.Save(Page)
                    End If
                Next
            End If
            ' Reads m_fields directly rather than Fields, so fields that were never loaded or
            ' assigned are not stamped or verified. Only a non-empty, already held collection is
            ' passed to VerifyTemplateFields.
            If m_id > 0 AndAlso m_fields IsNot Nothing AndAlso m_fields.Count > 0 Then
                For Each Field As CLS_Template_Fields In m_fields
                    If Field IsNot Nothing Then
                        Field.TemplateId = m_id
                    End If
                Next
                objTemplate.VerifyTemplateFields(ConnString, Fields.Convert2DataFields)
            End If
            ' Unlike the fields block, this reads the ComplementaryControls property, so controls
            ' not yet loaded are fetched by id and saved back.
            If m_id > 0 AndAlso ComplementaryControls IsNot Nothing AndAlso ComplementaryControls.Count > 0 Then
                Dim component As New InternalBooks.CLS_ComplementaryTemplateControls
                For Each complem As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo In ComplementaryControls
                    If complem IsNot Nothing Then
                        complem.TemplateId = m_id
                        component.Save(complem)
                    End If
                Next
            End If
            ' Only the update path runs this structure check; a template inserted by this call
            ' skips it.
            If Not newTemplate Then
                objTemplate.CheckRelatedBookStruct(ConnString)
            End If

        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.Save: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function
    ''' <summary>
    ''' Identical to Save(ConnString) except that byCheckaModule is passed on to
    ''' VerifyTemplateFields. A change to one overload usually needs the same change in the other.
    ''' </summary>
    Public Function Save(ByVal ConnString As String, ByVal byCheckaModule As Boolean) As Integer
        Try
            Dim newTemplate As Boolean
            If objTemplate Is Nothing Then
                objTemplate = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
            End If
            With objTemplate
                .Alto_Pnlenc = m_pnlHeight
                .Common_Template = m_common_template
                .Cve_Bloq = m_bookid
                .Cve_Doc = Id
                .Desc_Doc = m_description
                .Estatus = m_estatus
                .PlantillaPadre = m_parentTemplate
                .Ult_Acc = LastModification
                .Ult_Pasw = LastPassword
                .Tipo_Doc = TemplateType
                .Version = Version
                If .Cve_Doc = 0 Then
                    newTemplate = True
                    Save = .Insert(ConnString)
                    m_id = Save
                    .Cve_Doc = m_id
                Else
                    Save = .Update(ConnString)
                    Save = m_id
                End If
            End With
            If m_id > 0 AndAlso Pages IsNot Nothing AndAlso Pages.Count > 0 Then
                For Each Page As CLS_TemplateHeaderPageInfo In Pages
                    If Page IsNot Nothing Then
                        Page.TemplateId = m_id
                        InternalBooks.CLS_Template_Header_Page.Save(Page)
                    End If
                Next
            End If
            If m_id > 0 AndAlso m_fields IsNot Nothing AndAlso m_fields.Count > 0 Then
                For Each Field As CLS_Template_Fields In m_fields
                    If Field IsNot Nothing Then
                        Field.TemplateId = m_id
                    End If
                Next
                'Verificar los Doc_Bloq relacionados y los campos de la tabla para pasarles los nuevos datos
                'de la plantilla
                objTemplate.VerifyTemplateFields(ConnString, Fields.Convert2DataFields, byCheckaModule)

            End If
            If m_id > 0 AndAlso ComplementaryControls IsNot Nothing AndAlso ComplementaryControls.Count > 0 Then
                Dim component As New InternalBooks.CLS_ComplementaryTemplateControls
                For Each complem As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo In ComplementaryControls
                    If complem IsNot Nothing Then
                        complem.TemplateId = m_id
                        component.Save(complem)
                    End If
                Next
            End If
            If Not newTemplate Then
                objTemplate.CheckRelatedBookStruct(ConnString)
            End If

        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.Save: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function
    ''' <summary>
    ''' No properties are copied into the record before the call. It acts on the loaded record as it
    ''' stands, or on a newly created empty one when none was loaded.
    ''' </summary>
    Public Function DeleteLogic() As Boolean
        Try
            If objTemplate Is Nothing Then
                objTemplate = New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
            End If
            With objTemplate
                DeleteLogic = .DeleteLogic
            End With
        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.DeleteLogic: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function

    ''' <summary>
    ''' Verifica d acuerdo a una validación interna, 
    ''' que objetos de tipo <see cref="CLS_Fisic_Doc">CLS_Fisic_Doc</see> que tengan como referencia a 
    ''' esta plantilla, debenn verificar la estructura de documento, para lo cual es necesario que la 
    ''' estructura de la plantilla esté actualziada en la base de datos, ya que el proceso calcula los
    ''' archivos verificados en base a este parámetro.
    ''' </summary>
    ''' <returns><b>0 (Cero)</b> en caso de no existir documentos susceptibles de ser afectados por cambios en la 
    ''' estructura, y el total de documentos que deberían re-evaluar contra la plantilla actualizada, en caso
    ''' de que as¡ lo estén.</returns>
    Public Function CheckRelatedBookStruct() As Integer
        ' Returns 0 (the function's default value) when no record is held or its key is not
        ' positive. Otherwise it returns the data layer's count. It calls the data layer's
        ' overload without a connection string, unlike Save.
        Try
            If objTemplate IsNot Nothing Then
                If objTemplate.Cve_Doc > 0 Then
                    CheckRelatedBookStruct = objTemplate.CheckRelatedBookStruct
                End If
            End If

        Catch ex As Exception
            Dim message As String = String.Format("CLS_TEMPLATE.CheckRelatedBooksStruct: {0}", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function

    ''' <summary>
    ''' Obtiene los controles complementarios existentes para esta plantilla.
    ''' </summary>
    Public Function GetComplementaryControls() As List(Of CLS_ComplementaryTemplateControlInfo)
        ' Queries by the current m_id on every call without caching anything; caching happens in
        ' the ComplementaryControls property. Errors are logged and the same exception object is
        ' rethrown unwrapped.
        Dim controls As List(Of CLS_ComplementaryTemplateControlInfo) = Nothing
        Try
            Dim parms As New CLS_ComplementaryTemplateControlInfo With {.TemplateId = m_id}
            Dim comps As New DataLayer.InternalBooks.CLS_ComplementaryTemplateControls
            controls = comps.FindBy(parms)
        Catch ex As Exception
            Console.WriteLine("CLS_TEMPLATE.GetComplementaryControls: " & ex.Message)
            Throw ex
        End Try
        Return controls
    End Function

    ''' <summary>
    ''' Keeps a stored template in step with this instance by matching on Description. The lookup
    ''' uses the name constructor, so it always runs against CONFIG.SystemConnectionString, while
    ''' the save uses the ConnectionString parameter. The parameter hides the property of the same
    ''' name inside this method.
    ''' </summary>
    Public Function VerifyTemplateStruct(ByVal ConnectionString As String, ByRef bCreated As Boolean) As Integer
        Try
            If String.IsNullOrEmpty(ConnectionString) Then
                Throw New Exception("No especificó el string de conección para ejecutar esta función.")
            End If
            If String.IsNullOrEmpty(Description) Then
                Throw New Exception("No ha especificado el nombre de la plantilla a verificar.")
            End If

            ' If a match is found, its id is adopted so that Save updates it. If not, bCreated is
            ' set to True. Nothing here resets bCreated to False, so on a match the caller's
            ' incoming value stands.
            Dim oCurrentTemplate As New CLS_Template(Description)
            If oCurrentTemplate.Id > 0 Then
                Id = oCurrentTemplate.Id
            Else
                bCreated = True
            End If
            Dim newDoc As Integer = 0
            ' Saves when the template is new, when Version is empty, or when Version compares
            ' greater than the stored version, ignoring case. For example, stored "2" and local
            ' "3" gives a positive result, so it saves. Stored "1.9" and local "1.10" compares "1"
            ' against "9" at the third character, gives a negative result and skips the save.
            If Not (Not bCreated AndAlso Not String.IsNullOrEmpty(Version)) OrElse String.Compare(Version, oCurrentTemplate.Version, True) > 0 Then
                newDoc = Save(ConnectionString)
            End If
            ' On the created path the condition above always holds, so newDoc is the id from Save.
            ' Insert is chosen only if this instance's Id was still 0.
            If bCreated Then
                Id = newDoc
            End If
            Return Id
        Catch ex As Exception
            Dim sMsg As String = String.Format("{0}: {1}", "CLS_Template.VerifyTemplateStruct", ex.Message)
            System.Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function
    ''' <summary>
    ''' Same flow as the overload above, passing byCheckaModule through to Save.
    ''' </summary>
    Public Function VerifyTemplateStruct(ByVal ConnectionString As String, ByRef bCreated As Boolean, ByVal byCheckaModule As Boolean) As Integer
        Try
            If String.IsNullOrEmpty(ConnectionString) Then
                Throw New Exception("No especificó el string de conección para ejecutar esta función.")
            End If
            If String.IsNullOrEmpty(Description) Then
                Throw New Exception("No ha especificado el nombre de la plantilla a verificar.")
            End If

            Dim oCurrentTemplate As New CLS_Template(Description)
            If oCurrentTemplate.Id > 0 Then
                Id = oCurrentTemplate.Id
            Else
                bCreated = True
            End If
            Dim newDoc As Integer = 0
            If Not (Not bCreated AndAlso Not String.IsNullOrEmpty(Version)) OrElse String.Compare(Version, oCurrentTemplate.Version, True) > 0 Then
                newDoc = Save(ConnectionString, byCheckaModule)
            End If
            If bCreated Then
                Id = newDoc
            End If
            Return Id
        Catch ex As Exception
            Dim sMsg As String = String.Format("{0}: {1}", "CLS_Template.VerifyTemplateStruct", ex.Message)
            System.Console.WriteLine(sMsg)
            Throw New Exception(sMsg)
        End Try
    End Function

    ''' <summary>
    ''' Returns lightweight matches that carry only Id and Description. A Nothing input returns
    ''' Nothing. A query returning Nothing also gives Nothing, while an empty result gives an empty
    ''' array.
    ''' </summary>
    Public Shared Function SimpleHelp_FindBy(ByVal Template As CLS_Template) As CLS_Template()
        Dim Rvalue As CLS_Template() = Nothing
        SimpleHelp_FindBy = Nothing
        Try
            If Template IsNot Nothing Then
                Dim defaultObj As New CLS_Template
                Dim Nval As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template() 'Nueva colección de plantillas de datos
                Dim aplant As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
                ' Each comparison against a default instance decides whether a property becomes a
                ' filter. Description is compared exactly here, and LastPassword is included,
                ' unlike in FindBy.
                If Template.BookId <> defaultObj.BookId Then
                    aplant.Cve_Bloq = Template.BookId
                End If
                If Template.CommonTemplate <> defaultObj.CommonTemplate Then
                    aplant.Common_Template = Template.CommonTemplate
                End If
                If Template.Description <> defaultObj.Description Then
                    aplant.Desc_Doc = Template.Description
                End If
                If Template.Id <> defaultObj.Id Then
                    aplant.Cve_Doc = Template.Id
                End If
                If Template.LastPassword <> defaultObj.LastPassword Then
                    aplant.Ult_Pasw = Template.LastPassword
                End If
                If Template.ParentTemplate <> defaultObj.ParentTemplate Then
                    aplant.PlantillaPadre = Template.ParentTemplate
                End If
                If Template.PnlHeight <> defaultObj.PnlHeight Then
                    aplant.Alto_Pnlenc = Template.PnlHeight
                End If
                If Template.Status <> defaultObj.Status Then
                    aplant.Estatus = Template.Status
                End If

                Nval = LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template.SimpleHelp_FindBy(aplant)
                If Nval IsNot Nothing Then
                    Rvalue = New CLS_Template() {}
                    For i As Integer = 0 To Nval.Length - 1
                        If Nval(i) IsNot Nothing Then
                            ' The array grows by one slot for each non-null row, so null rows
                            ' leave no gaps in the result.
                            ReDim Preserve Rvalue(Rvalue.Length)
                            Rvalue(Rvalue.Length - 1) = New CLS_Template
                            With Rvalue(Rvalue.Length - 1)
                                .Id = Nval(i).Cve_Doc
                                .Description = Nval(i).Desc_Doc
                            End With
                        End If
                    Next
                End If
                SimpleHelp_FindBy = Rvalue
            End If
        Catch ex As Exception
            ' Errors are only logged, never rethrown. The function value is still Nothing here
            ' because it is assigned only after the loop completes.
            Console.WriteLine("Error en la función CLS_TEMPLATE.SimpleHelp_FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Delegates to the CLS_CONF_DOC data layer unchanged.
    ''' </summary>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_CONF_DOC.GetSimpleHelpTable
    End Function
    ''' <summary>
    ''' Returns fully mapped templates, or Nothing when the input is Nothing or the query finds no
    ''' rows; it never returns an empty list. Each result is built through the data-layer-record
    ''' constructor, so its objTemplate stays Nothing.
    ''' </summary>
    Public Shared Function FindBy(ByVal Template As CLS_Template) As List(Of CLS_Template)
        Dim Rvalue As List(Of CLS_Template) = Nothing
        Try
            If Template IsNot Nothing Then
                Dim defaultObj As New CLS_Template
                Dim Nval As LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template() 'Nueva colección de plantillas de datos
                Dim aplant As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template
                With Template
                    If .BookId <> defaultObj.BookId Then
                        aplant.Cve_Bloq = .BookId
                    End If
                    If .CommonTemplate <> defaultObj.CommonTemplate Then
                        aplant.Common_Template = .CommonTemplate
                    End If
                    ' Trimmed, upper-cased comparison, so a Description of "" or spaces is not a
                    ' filter. When it differs, the original untrimmed text is the filter that gets
                    ' sent. A Nothing Description or Status raises an error here, which is wrapped
                    ' and rethrown.
                    If .Description.Trim.ToUpper <> defaultObj.Description.Trim.ToUpper Then
                        aplant.Desc_Doc = .Description
                    End If
                    If .Id <> defaultObj.Id Then
                        aplant.Cve_Doc = .Id
                    End If
                    If .ParentTemplate <> defaultObj.ParentTemplate Then
                        aplant.PlantillaPadre = .ParentTemplate
                    End If
                    If .PnlHeight <> defaultObj.PnlHeight Then
                        aplant.Alto_Pnlenc = .PnlHeight
                    End If
                    ' With the default "A", only statuses other than "A" after trimming and
                    ' upper-casing are sent as filters.
                    If .Status.Trim.ToUpper <> defaultObj.Status.Trim.ToUpper Then
                        aplant.Estatus = .Status
                    End If

                    ' LastPassword and CommonTemplate behave differently here than in
                    ' SimpleHelp_FindBy: LastPassword is never a filter, and CommonTemplate is one
                    ' only when it differs from 0.
                    Nval = LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template.FindBy(aplant)
                    If Nval IsNot Nothing AndAlso Nval.Length > 0 Then
                        Dim new_templates As New Generic.List(Of CLS_Template)
                        For Each aplant In Nval
                            If aplant IsNot Nothing Then
                                new_templates.Add(New CLS_Template(aplant))
                            End If
                        Next
                        Rvalue = new_templates
                    End If
                End With
            End If
            Return Rvalue
        Catch ex As Exception
            ' The prefix is the literal "CLS_.FindBy", so log searches must use that text.
            Dim message As String = String.Format("{0}: {1}", "CLS_.FindBy", ex.Message)
            Console.WriteLine(message)
            Throw New Exception(message)
        End Try
    End Function
End Class
End Namespace
