' Holds a list of template field objects and builds it from three separate lookups keyed by a
' template id and, optionally, a section. The public shared getTemplateFields and
' getTemplateFields_SimpleHelp overloads only fill query objects (CLS_DOC_GRL01,
' CLS_TemplateFieldInfo, CLS_Doc_Num03). They then hand these to private overloads that run the
' three FindBy or SimpleHelp_FindBy calls and turn each returned row into a CLS_Template_Fields.
' The getTemplateFields path skips names already collected, so the earlier source wins, while the
' SimpleHelp path copies every row and stamps a type string on it. Instance methods look up or
' filter the loaded list by name, section, page or email flag, and shared helpers sort or filter a
' given collection into a new one. Filtered and sorted results hold the same field objects as
' their source, not copies.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.Collections
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Imports LORVAVEX.EVRERA.GLOBAL

Namespace eBOOK.BusinessLayer
    ''' <summary>
    ''' Wraps an untyped ArrayList behind ICollection so it can be enumerated and copied like any
    ''' collection, while Add, Remove, IndexOf and the indexer are typed to CLS_Template_Fields.
    ''' </summary>
    Public Class CLS_Template_Field_Collection
        Implements System.Collections.ICollection

#Region "Local variables"
        ''' <summary>
        ''' Backing store for every member; it is created with the instance and never reassigned
        ''' here, so the Is Nothing checks below always see a list. Add accepts Nothing, and several
        ''' methods skip null entries for that reason.
        ''' </summary>
        Private m_Fields As New ArrayList
        Private m_ConnectionString As String
#End Region


        Public Property ConnectionString As String
            Get
                Return m_ConnectionString
            End Get
            Set(value As String)
                m_ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' Indexes straight into the list; an index below zero or at or past Count raises the
        ''' ArrayList range exception, and the getter's Object result is converted to
        ''' CLS_Template_Fields on return.
        ''' </summary>
        Default Public Property Item(index As Integer) As CLS_Template_Fields
            Get
                Return m_Fields.Item(index)
            End Get
            Set(value As CLS_Template_Fields)
                m_Fields.Item(index) = value
            End Set
        End Property

#Region "ICollection implementation"
        ''' <summary>
        ''' Appends without any duplicate check; code that needs unique names tests Contains first,
        ''' as the private getTemplateFields overloads do.
        ''' </summary>
        Public Sub Add(ByVal Field As CLS_Template_Fields)
            Me.m_Fields.Add(Field)
        End Sub

        ''' <summary>
        ''' Removes only the first entry equal to Field by Equals; nothing happens if no entry
        ''' matches.
        ''' </summary>
        Public Overloads Sub Remove(ByVal Field As CLS_Template_Fields)
            Me.m_Fields.Remove(Field)
        End Sub

        Public Overloads Sub RemoveAt(ByVal index As Integer)
            Me.m_Fields.RemoveAt(index)
        End Sub

        Public Overloads Sub Clear()
            Me.m_Fields.Clear()
        End Sub

        ''' <summary>
        ''' Returns the zero-based position of the first equal entry, or -1 when the field is not in
        ''' the list.
        ''' </summary>
        Public Function IndexOf(ByVal Field As CLS_Template_Fields) As Integer
            Return Me.m_Fields.IndexOf(Field)
        End Function

        ''' <summary>
        ''' Writes the entries into array one slot at a time, in list order, starting at index. The
        ''' array needs Count free slots from index and must accept the element type; otherwise
        ''' SetValue throws partway and the slots already written stay written.
        ''' </summary>
        Public Overloads Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements System.Collections.ICollection.CopyTo
            For Each Item As Object In m_Fields
                array.SetValue(Item, index)
                index += 1
            Next
        End Sub

        Public ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
            Get
                Return Me.m_Fields.Count
            End Get
        End Property

        Public ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Hands out the ArrayList enumerator, so adding or removing fields inside a For Each over
        ''' this collection makes the next step of the loop throw.
        ''' </summary>
        Public Overloads Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return m_Fields.GetEnumerator
        End Function

        ''' <summary>
        ''' Returning the instance itself means code that locks SyncRoot locks this collection; the
        ''' class does no locking of its own, which matches IsSynchronized returning False.
        ''' </summary>
        Public ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
            Get
                Return Me
            End Get
        End Property
#End Region


        ''' <summary>
        ''' Matches names ignoring surrounding spaces and letter case, so " total " and "TOTAL" are
        ''' equal. An empty list or no match leaves the Try without a Return and yields False, the
        ''' Boolean default. Section and page are not compared, so a name already present in another
        ''' section still counts as present.
        ''' </summary>
        Public Function Contains(ByVal FieldName As String) As Boolean
            Try
                If Not m_Fields Is Nothing AndAlso m_Fields.Count > 0 Then
                    For Each Field As CLS_Template_Fields In m_Fields
                        ' Null entries are skipped before FieldName is read; a FieldName argument
                        ' of Nothing makes Trim throw, and that exception is rethrown below.
                        If Not Field Is Nothing AndAlso Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper Then
                            Return True
                        End If
                    Next
                End If
            Catch ex As System.Exception
                ' Logs to the console and rethrows the same exception object to the caller.
                Console.WriteLine("CLS_TEMPLATE_FIELD_COLLECTION.Contains: " & ex.Message)
                Throw ex
            End Try
        End Function


        ''' <summary>
        ''' Returns Nothing for an empty collection, but an empty collection when fields exist and
        ''' none has IsEmail set, so callers must handle both results. Entries in the result are the
        ''' same objects as in this collection.
        ''' </summary>
        Public Function GetEmailFields() As CLS_Template_Field_Collection
            Dim FieldsCol As CLS_Template_Field_Collection = Nothing
            Try
                If Me.Count > 0 Then
                    FieldsCol = New CLS_Template_Field_Collection
                    For Each EmailField As CLS_Template_Fields In Me
                        If Not EmailField Is Nothing Then
                            If EmailField.IsEmail Then FieldsCol.Add(EmailField)
                        End If
                    Next
                End If
                Return FieldsCol
            Catch ex As System.Exception
                Console.WriteLine("CLS_TEMPLATE_FIELD_COLLECTION.GetEmailFields: " & ex.Message)
                Throw ex
            End Try
        End Function


        ''' <summary>
        ''' Converts each non-null field through its ConvertToDataField into an untyped ArrayList,
        ''' in list order, so the result can be shorter than Count. An empty collection reaches the
        ''' end of the function and yields Nothing rather than an empty list.
        ''' </summary>
        Friend Function Convert2DataFields() As ArrayList
            Try
                If Me.Count > 0 Then
                    Dim ColList As New System.Collections.ArrayList
                    For Each Field As CLS_Template_Fields In Me
                        If Not Field Is Nothing Then ColList.Add(Field.ConvertToDataField)
                    Next
                    Return ColList
                End If
            Catch ex As System.Exception
                Dim Message As String = "CLS_Template_Field_Collection.Convert2DataFields: " & ex.Message
                Console.WriteLine(Message)
                ' Failures are logged and rethrown as a new exception whose message starts with
                ' the method name followed by the original message.
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Returns the first field whose trimmed, upper-cased name matches and whose SectionType
        ''' equals the given character, or Nothing when none matches or the list is empty. Unlike
        ''' Contains, this does not skip null entries, so every entry must be a field for the loop
        ''' to complete.
        ''' </summary>
        Public Function GetField(ByVal FieldName As String, ByVal SectionType As Char) As CLS_Template_Fields
            Try
                If Me.Count > 0 Then
                    For Each Field As CLS_Template_Fields In m_Fields
                        If Field.FieldName.Trim.ToUpper = FieldName.Trim.ToUpper AndAlso Field.SectionType = SectionType Then
                            Return Field
                        End If
                    Next
                End If
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_Template_Field_Collection.GetField: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Copies references to the fields whose PageIndex equals the argument into a new
        ''' collection. An empty list yields Nothing, while a populated list with no field on that
        ''' page yields an empty collection; entries must not be Nothing because PageIndex is read
        ''' on each one.
        ''' </summary>
        Public Function GetPageFields(ByVal PageIndex As Integer) As CLS_Template_Field_Collection
            Try
                If Not m_Fields Is Nothing AndAlso m_Fields.Count > 0 Then
                    Dim ColPageFields As New CLS_Template_Field_Collection

                    For Each Field As CLS_Template_Fields In m_Fields
                        If Field.PageIndex = PageIndex Then ColPageFields.Add(Field)
                    Next

                    Return ColPageFields
                End If
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_Template_Field_Collection.GetPageFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' When both operands have fields, the result is a new collection with Fields1's non-null
        ''' entries followed by Fields2's. If Fields1 is Nothing or empty, the result is Fields2
        ''' itself, which may be Nothing; otherwise, if Fields2 is empty, it is Fields1 itself.
        ''' Example: A with 2 fields + an empty B returns the very instance A, so adding to the
        ''' result also adds to A. Any exception is logged and Nothing is returned instead of
        ''' throwing.
        ''' </summary>
        Public Shared Operator +(ByVal Fields1 As CLS_Template_Field_Collection, ByVal Fields2 As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
            Try
                Dim NewColFields As New CLS_Template_Field_Collection

                If Not Fields1 Is Nothing AndAlso Fields1.Count > 0 Then
                    If Not Fields2 Is Nothing AndAlso Fields2.Count > 0 Then
                        For Each Field1 As CLS_Template_Fields In Fields1
                            If Not Field1 Is Nothing Then NewColFields.Add(Field1)
                        Next
                        For Each Field2 As CLS_Template_Fields In Fields2
                            If Not Field2 Is Nothing Then NewColFields.Add(Field2)
                        Next
                    Else
                        Return Fields1
                    End If
                Else
                    Return Fields2
                End If

                Return NewColFields
            Catch ex As System.Exception
                Console.WriteLine("Error en la sobrecarga de operador +" & ex.Message)
                Return Nothing
            End Try
        End Operator

#Region "Overloaded Functions"
        ''' <summary>
        ''' Supplies CONFIG.SystemConnectionString to the connection-string overload. Each level
        ''' wraps errors again, so a lookup failure surfaces as
        ''' "CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: " repeated three times before the
        ''' original message.
        ''' </summary>
        Public Shared Function getTemplateFields(ByVal TemplateId As Integer) As CLS_Template_Field_Collection
            Try
                Return getTemplateFields(CONFIG.SystemConnectionString, TemplateId)
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Builds three query objects that carry only the template id, with no section set, and
        ''' passes them with the connection string to the private merging overload.
        ''' </summary>
        Public Shared Function getTemplateFields(ByVal ConnectionString As String, ByVal TemplateId As Integer) As CLS_Template_Field_Collection
            Try
                Dim FieldCol As CLS_Template_Field_Collection
                Dim DField As New CLS_DOC_GRL01
                DField.Cve_Doc = TemplateId

                Dim CveField As New CLS_TemplateFieldInfo
                CveField.TemplateId = TemplateId

                Dim NField As New CLS_Doc_Num03
                NField.Cve_Doc = TemplateId

                FieldCol = getTemplateFields(DField, CveField, NField, ConnectionString)
                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Same as the id-only load, but TipoSec is also set on all three query objects. No
        ''' connection string is passed, so the private overload calls the lookup variants that take
        ''' none.
        ''' </summary>
        Public Shared Function getTemplateFields(ByVal TemplateId As Integer, ByVal TipoSec As String) As CLS_Template_Field_Collection
            Try
                Dim FieldCol As CLS_Template_Field_Collection
                Dim DField As New CLS_DOC_GRL01
                DField.Cve_Doc = TemplateId
                DField.Tipo_Sec = TipoSec

                Dim CveField As New CLS_TemplateFieldInfo
                CveField.TemplateId = TemplateId
                CveField.SectionType = TipoSec

                Dim NField As New CLS_Doc_Num03
                NField.Cve_Doc = TemplateId
                NField.Tipo_Sec = TipoSec

                FieldCol = getTemplateFields(DField, CveField, NField)
                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Section-filtered load against an explicit connection string; here the connection string
        ''' is the last parameter, whereas the two-argument overload takes it first.
        ''' </summary>
        Public Shared Function getTemplateFields(ByVal TemplateId As Integer, ByVal TipoSec As String, ByVal mConnectionString As String) As CLS_Template_Field_Collection
            Try
                Dim FieldCol As CLS_Template_Field_Collection
                Dim DField As New CLS_DOC_GRL01
                DField.Cve_Doc = TemplateId
                DField.Tipo_Sec = TipoSec

                Dim CveField As New CLS_TemplateFieldInfo
                CveField.TemplateId = TemplateId
                CveField.SectionType = TipoSec

                Dim NField As New CLS_Doc_Num03
                NField.Cve_Doc = TemplateId
                NField.Tipo_Sec = TipoSec

                FieldCol = getTemplateFields(DField, CveField, NField, mConnectionString)
                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function
#End Region

        ''' <summary>
        ''' Runs all three lookups first and then merges their results in a fixed order:
        ''' CLS_DOC_GRL01 rows, then CLS_TemplateFieldInfo rows, then CLS_Doc_Num03 rows. A row is
        ''' added only if Contains finds no collected field with the same name, ignoring case and
        ''' surrounding spaces. Earlier sources therefore win, and later rows are dropped even when
        ''' their section differs. Example: if a GRL01 row built a field named "Total", a Num03 row
        ''' named "TOTAL " is skipped.
        ''' </summary>
        Private Shared Function getTemplateFields(ByVal DatoField As CLS_DOC_GRL01, ByVal CveField As CLS_TemplateFieldInfo, ByVal NumField As CLS_Doc_Num03, ByVal ConnectionString As String) As CLS_Template_Field_Collection
            Dim Fields As New CLS_Template_Field_Collection
            Try
                ' The CLS_DOC_CVE02 lookup is an instance method that takes its connection from
                ' this property, while the other two lookups receive the connection string as an
                ' argument.
                Dim CveBusinessObject As New CLS_DOC_CVE02 With {
                .ConnectionString = ConnectionString
            }
                Dim DField() As CLS_DOC_GRL01 = CLS_DOC_GRL01.FindBy(DatoField, ConnectionString)
                Dim CField As List(Of CLS_TemplateFieldInfo) = CveBusinessObject.FindBy(CveField)
                Dim NField() As CLS_Doc_Num03 = CLS_Doc_Num03.FindBy(NumField, ConnectionString)

                If Not DField Is Nothing AndAlso DField.Length > 0 Then
                    For Each Field As CLS_DOC_GRL01 In DField
                        ' Each surviving row becomes a field through the CLS_Template_Fields
                        ' constructor overload for its row type.
                        If Not Fields.Contains(Field.Nombre.Trim) Then Fields.Add(New CLS_Template_Fields(Field))
                    Next
                End If

                If Not CField Is Nothing AndAlso CField.Count > 0 Then
                    For Each Field As CLS_TemplateFieldInfo In CField
                        If Not Fields.Contains(Field.FieldName.Trim) Then Fields.Add(New CLS_Template_Fields(Field))
                    Next
                End If

                If Not NField Is Nothing AndAlso NField.Length > 0 Then
                    For Each Field As CLS_Doc_Num03 In NField
                        If Not Fields.Contains(Field.Nombre.Trim) Then Fields.Add(New CLS_Template_Fields(Field))
                    Next
                End If

                Return Fields
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Same merge and duplicate rule as the overload above, but every lookup runs without an
        ''' explicit connection string, including the CLS_DOC_CVE02 instance whose ConnectionString
        ''' is left unset.
        ''' </summary>
        Private Shared Function getTemplateFields(ByVal DatoField As CLS_DOC_GRL01, ByVal CveField As CLS_TemplateFieldInfo, ByVal NumField As CLS_Doc_Num03) As CLS_Template_Field_Collection
            Dim Fields As New CLS_Template_Field_Collection
            Try
                Dim CveBusinessObject As New CLS_DOC_CVE02
                Dim DField() As CLS_DOC_GRL01 = CLS_DOC_GRL01.FindBy(DatoField)
                Dim CField As List(Of CLS_TemplateFieldInfo) = CveBusinessObject.FindBy(CveField)
                Dim NField() As CLS_Doc_Num03 = CLS_Doc_Num03.FindBy(NumField)

                If Not DField Is Nothing AndAlso DField.Length > 0 Then
                    For Each Field As CLS_DOC_GRL01 In DField
                        If Not Fields.Contains(Field.Nombre.Trim) Then Fields.Add(New CLS_Template_Fields(Field))
                    Next
                End If

                If Not CField Is Nothing AndAlso CField.Count > 0 Then
                    For Each Field As CLS_TemplateFieldInfo In CField
                        If Not Fields.Contains(Field.FieldName.Trim) Then Fields.Add(New CLS_Template_Fields(Field))
                    Next
                End If

                If Not NField Is Nothing AndAlso NField.Length > 0 Then
                    For Each Field As CLS_Doc_Num03 In NField
                        If Not Fields.Contains(Field.Nombre.Trim) Then Fields.Add(New CLS_Template_Fields(Field))
                    Next
                End If

                Return Fields
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Id-only SimpleHelp load without a connection string; the result comes from the private
        ''' SimpleHelp builder, which does not remove duplicate names.
        ''' </summary>
        Public Shared Function getTemplateFields_SimpleHelp(ByVal TemplateId As Integer) As CLS_Template_Field_Collection
            Try
                Dim FieldCol As CLS_Template_Field_Collection
                Dim DField As New CLS_DOC_GRL01
                DField.Cve_Doc = TemplateId

                Dim CveField As New CLS_TemplateFieldInfo
                CveField.TemplateId = TemplateId

                Dim NField As New CLS_Doc_Num03
                NField.Cve_Doc = TemplateId

                FieldCol = getTemplateFields_SimpleHelp(DField, CveField, NField)
                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields_SimpleHelp: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Connection-string-first variant of the id-only SimpleHelp load; it fills the same query
        ''' objects and passes the connection string through.
        ''' </summary>
        Public Shared Function getTemplateFields_SimpleHelp(ByVal connectionString As String, ByVal TemplateId As Integer) As CLS_Template_Field_Collection
            Try
                Dim FieldCol As CLS_Template_Field_Collection
                Dim DField As New CLS_DOC_GRL01
                DField.Cve_Doc = TemplateId

                Dim CveField As New CLS_TemplateFieldInfo
                CveField.TemplateId = TemplateId

                Dim NField As New CLS_Doc_Num03
                NField.Cve_Doc = TemplateId

                FieldCol = getTemplateFields_SimpleHelp(DField, CveField, NField, connectionString)
                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields_SimpleHelp: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Section-filtered SimpleHelp load; Section is copied into Tipo_Sec or SectionType on each
        ''' of the three query objects.
        ''' </summary>
        Public Shared Function getTemplateFields_SimpleHelp(ByVal TemplateId As Integer, ByVal Section As String) As CLS_Template_Field_Collection
            Try
                Dim FieldCol As CLS_Template_Field_Collection
                'Buscar los campos de dato geográfico general
                Dim DField As New CLS_DOC_GRL01
                DField.Cve_Doc = TemplateId
                DField.Tipo_Sec = Section

                'Buscar los campos de dato abierto
                Dim CveField As New CLS_TemplateFieldInfo
                CveField.TemplateId = TemplateId
                CveField.SectionType = Section

                'Buscar los campos de dato numerico
                Dim NField As New CLS_Doc_Num03
                NField.Cve_Doc = TemplateId
                NField.Tipo_Sec = Section

                FieldCol = getTemplateFields_SimpleHelp(DField, CveField, NField)
                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields_SimpleHelp: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Same as the overload above but passes connectionString through; as in the matching
        ''' getTemplateFields overload, the connection string comes last.
        ''' </summary>
        Public Shared Function getTemplateFields_SimpleHelp(ByVal TemplateId As Integer, ByVal Section As String, ByVal connectionString As String) As CLS_Template_Field_Collection
            Try
                Dim FieldCol As CLS_Template_Field_Collection
                'Buscar los campos de dato geográfico general
                Dim DField As New CLS_DOC_GRL01
                DField.Cve_Doc = TemplateId
                DField.Tipo_Sec = Section

                'Buscar los campos de dato abierto
                Dim CveField As New CLS_TemplateFieldInfo
                CveField.TemplateId = TemplateId
                CveField.SectionType = Section

                'Buscar los campos de dato numerico
                Dim NField As New CLS_Doc_Num03
                NField.Cve_Doc = TemplateId
                NField.Tipo_Sec = Section

                FieldCol = getTemplateFields_SimpleHelp(DField, CveField, NField, connectionString)
                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields_SimpleHelp: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Builds fields by hand from the SimpleHelp_FindBy results instead of the row-type
        ''' constructors, and adds every row with no name check, so the same name can appear more
        ''' than once. All CLS_DOC_GRL01 fields come first, then CLS_TemplateFieldInfo, then
        ''' CLS_Doc_Num03, each in the order its lookup returned them.
        ''' </summary>
        Private Shared Function getTemplateFields_SimpleHelp(ByVal DatoField As CLS_DOC_GRL01, ByVal CveField As CLS_TemplateFieldInfo, ByVal NumField As CLS_Doc_Num03) As CLS_Template_Field_Collection
            Dim FieldCol As New CLS_Template_Field_Collection
            Try
                Dim NewField As CLS_Template_Fields
                'Método para encontrar los campos relacionados con ese template
                Dim ArrDatosGEN() As CLS_DOC_GRL01 = CLS_DOC_GRL01.SimpleHelp_FindBy(DatoField)
                Dim CveFieldsBusinessObject = New CLS_DOC_CVE02
                Dim ArrCvesOContext As List(Of CLS_TemplateFieldInfo) = CveFieldsBusinessObject.SimpleHelp_FindBy(CveField)
                Dim ArrNums() As CLS_Doc_Num03 = CLS_Doc_Num03.SimpleHelp_FindBy(NumField)

                If Not ArrDatosGEN Is Nothing AndAlso ArrDatosGEN.Length > 0 Then
                    For Each TmpDatoField As CLS_DOC_GRL01 In ArrDatosGEN
                        NewField = New CLS_Template_Fields
                        With NewField
                            .Id = TmpDatoField.Id_Dato01
                            .Description = TmpDatoField.Dato_Gen
                            .FieldName = TmpDatoField.Nombre
                            ' F_Obs selects the type string: "1" gives FECHA, "2" ARCHIVO, "3"
                            ' SINO, and any other value falls through to TEXTO.
                            Select Case TmpDatoField.F_Obs
                                Case "1" : .FieldType = "FECHA"
                                Case "2" : .FieldType = "ARCHIVO"
                                Case "3" : .FieldType = "SINO"
                                Case Else : .FieldType = "TEXTO"
                            End Select
                            .SectionType = TmpDatoField.Tipo_Sec
                            .TabIndex = TmpDatoField.Idx_Tab
                            ' Only a Multiple value equal to "1" gives True; every other value
                            ' gives False.
                            .Multiple = IIf(TmpDatoField.Multiple = "1", True, False)
                        End With
                        FieldCol.Add(NewField)
                    Next
                End If

                If Not ArrCvesOContext Is Nothing AndAlso ArrCvesOContext.Count > 0 Then
                    For Each TmpCveField As CLS_TemplateFieldInfo In ArrCvesOContext
                        NewField = New CLS_Template_Fields
                        With NewField
                            .Id = TmpCveField.Id
                            .Description = TmpCveField.Description
                            .FieldName = TmpCveField.FieldName
                            ' Rows from the CLS_DOC_CVE02 lookup are always typed CLAVE and never
                            ' marked Multiple, whatever the row holds.
                            .FieldType = "CLAVE"
                            .SectionType = TmpCveField.SectionType
                            .TabIndex = TmpCveField.TabIndex
                            .Multiple = False
                        End With
                        FieldCol.Add(NewField)
                    Next
                End If

                If Not ArrNums Is Nothing AndAlso ArrNums.Length > 0 Then
                    For Each TmpNumField As CLS_Doc_Num03 In ArrNums
                        NewField = New CLS_Template_Fields
                        With NewField
                            .Id = TmpNumField.Id_Num
                            .Description = TmpNumField.Dato_Num
                            .FieldName = TmpNumField.Nombre
                            ' Rows from the CLS_Doc_Num03 lookup are always typed NUMERO and never
                            ' marked Multiple.
                            .FieldType = "NUMERO"
                            .SectionType = TmpNumField.Tipo_Sec
                            .TabIndex = TmpNumField.Idx_Tab
                            .Multiple = False
                        End With
                        FieldCol.Add(NewField)
                    Next
                End If

                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Same construction as the overload above, with connectionString passed to both shared
        ''' lookups and set on the CLS_DOC_CVE02 instance before its lookup runs.
        ''' </summary>
        Private Shared Function getTemplateFields_SimpleHelp(ByVal DatoField As CLS_DOC_GRL01, ByVal CveField As CLS_TemplateFieldInfo, ByVal NumField As CLS_Doc_Num03, ByVal connectionString As String) As CLS_Template_Field_Collection
            Dim FieldCol As New CLS_Template_Field_Collection
            Try
                Dim NewField As CLS_Template_Fields
                'Método para encontrar los campos relacionados con ese template
                Dim ArrDatosGEN() As CLS_DOC_GRL01 = CLS_DOC_GRL01.SimpleHelp_FindBy(DatoField, connectionString)
                Dim CveFieldsBusinessObject = New CLS_DOC_CVE02 With {
                    .ConnectionString = connectionString
                }

                Dim ArrCvesOContext As List(Of CLS_TemplateFieldInfo) = CveFieldsBusinessObject.SimpleHelp_FindBy(CveField)
                Dim ArrNums() As CLS_Doc_Num03 = CLS_Doc_Num03.SimpleHelp_FindBy(NumField, connectionString)

                If Not ArrDatosGEN Is Nothing AndAlso ArrDatosGEN.Length > 0 Then
                    For Each TmpDatoField As CLS_DOC_GRL01 In ArrDatosGEN
                        NewField = New CLS_Template_Fields
                        With NewField
                            .Id = TmpDatoField.Id_Dato01
                            .Description = TmpDatoField.Dato_Gen
                            .FieldName = TmpDatoField.Nombre
                            Select Case TmpDatoField.F_Obs
                                Case "1" : .FieldType = "FECHA"
                                Case "2" : .FieldType = "ARCHIVO"
                                Case "3" : .FieldType = "SINO"
                                Case Else : .FieldType = "TEXTO"
                            End Select
                            .SectionType = TmpDatoField.Tipo_Sec
                            .TabIndex = TmpDatoField.Idx_Tab
                            .Multiple = IIf(TmpDatoField.Multiple = "1", True, False)
                        End With
                        FieldCol.Add(NewField)
                    Next
                End If

                If Not ArrCvesOContext Is Nothing AndAlso ArrCvesOContext.Count > 0 Then
                    For Each TmpCveField As CLS_TemplateFieldInfo In ArrCvesOContext
                        NewField = New CLS_Template_Fields
                        With NewField
                            .Id = TmpCveField.Id
                            .Description = TmpCveField.Description
                            .FieldName = TmpCveField.FieldName
                            .FieldType = "CLAVE"
                            .SectionType = TmpCveField.SectionType
                            .TabIndex = TmpCveField.TabIndex
                            .Multiple = False
                        End With
                        FieldCol.Add(NewField)
                    Next
                End If

                If Not ArrNums Is Nothing AndAlso ArrNums.Length > 0 Then
                    For Each TmpNumField As CLS_Doc_Num03 In ArrNums
                        NewField = New CLS_Template_Fields
                        With NewField
                            .Id = TmpNumField.Id_Num
                            .Description = TmpNumField.Dato_Num
                            .FieldName = TmpNumField.Nombre
                            .FieldType = "NUMERO"
                            .SectionType = TmpNumField.Tipo_Sec
                            .TabIndex = TmpNumField.Idx_Tab
                            .Multiple = False
                        End With
                        FieldCol.Add(NewField)
                    Next
                End If

                Return FieldCol
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.getTemplateFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Returns a new collection ordered by ascending TabIndex that holds the same field
        ''' objects; input that is Nothing or empty returns Nothing. A DataTable does the sorting:
        ''' each row stores a field's TabIndex and its original position, and after sorting that
        ''' position fetches the field back. Example: TabIndex values 3, 1, 2 give rows (3,0),
        ''' (1,1), (2,2); sorted, the idx values read 1, 2, 0, so the output is the second, third,
        ''' then first field.
        ''' </summary>
        Public Shared Function SortFieldsByTabIndex(ByVal Fields As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
            Dim NewColFields As CLS_Template_Field_Collection
            Try : NewColFields = New CLS_Template_Field_Collection
                If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                    Dim vDataTable As New DataTable("Fields")
                    vDataTable.Columns.Add("order", GetType(Integer))
                    vDataTable.Columns.Add("idx", GetType(Integer))
                    For Each Field As CLS_Template_Fields In Fields
                        ' TabIndex is read on every entry, so the input must not contain Nothing.
                        Dim Row As DataRow = vDataTable.NewRow
                        Row("order") = Field.TabIndex
                        ' Rows.Count before this row is added equals the field's zero-based
                        ' position in Fields, which the indexer uses after sorting.
                        Row("idx") = vDataTable.Rows.Count
                        vDataTable.Rows.Add(Row)
                    Next

                    ' An empty filter selects every current row, so only the sort string shapes
                    ' the result.
                    Dim ArDat As DataRow() = vDataTable.Select("", "order asc", DataViewRowState.CurrentRows)

                    If ArDat.Length > 0 Then
                        For Each dr As DataRow In ArDat
                            ' Each sorted row takes back its own field by its position.
                            NewColFields.Add(Fields(CInt(dr("idx"))))
                        Next
                    End If

                    Return NewColFields
                Else
                    Return Nothing
                End If
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_TEMPLATE_FIELD_COLLECTION.SortFieldsByTabIndex: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Keeps only non-null fields with BaseField greater than zero, ordered by ascending
        ''' BaseField, in a new collection of the same objects. Input that is Nothing or empty
        ''' returns Nothing. Input with no BaseField above zero also returns Nothing, because the
        ''' function reaches its end without a Return. Example: BaseField values 0, 2, 1 give the
        ''' third field, then the second.
        ''' </summary>
        Public Shared Function getBaseFields(ByVal Fields As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
            Dim vDataTbl As DataTable

            Try
                If Not Fields Is Nothing AndAlso Fields.Count > 0 Then
                    vDataTbl = New DataTable()

                    With vDataTbl
                        .Columns.Add("Field", GetType(CLS_Template_Fields))
                        .Columns.Add("Order", GetType(Integer))
                    End With

                    For Each Field As CLS_Template_Fields In Fields
                        If Not Field Is Nothing Then
                            If Field.BaseField > 0 Then
                                Dim vRow As DataRow
                                vRow = vDataTbl.NewRow()
                                vRow("Field") = Field
                                vRow("Order") = Field.BaseField
                                vDataTbl.Rows.Add(vRow)
                            End If
                        End If
                    Next

                    If vDataTbl.Rows.Count > 0 Then
                        Dim ColumnaDCampos As New CLS_Template_Field_Collection
                        ' DataTable column names are matched without regard to case here, so
                        ' "order" sorts on the Order column and "field" below reads the Field
                        ' column.
                        Dim ArrDat As DataRow() = vDataTbl.Select("", "order", DataViewRowState.CurrentRows)

                        If ArrDat.Length > 0 Then
                            For Each Dr As DataRow In ArrDat
                                If Not Dr("field") Is Nothing Then ColumnaDCampos.Add(Dr("field"))
                            Next
                        End If

                        Return ColumnaDCampos
                    End If
                Else
                    Return Nothing
                End If
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_Template_Field_Collectin.getBaseFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' Keeps non-null fields whose isMandatory is True in a new collection that holds the same
        ''' objects. Input that is Nothing or empty returns Nothing, and so does input with no
        ''' mandatory field, since the function then ends without a Return. As a result, a
        ''' non-Nothing result always holds at least one field.
        ''' </summary>
        Public Shared Function getMadatoryFields(ByVal Fields As CLS_Template_Field_Collection) As CLS_Template_Field_Collection
            Dim vDataTbl As DataTable

            Try
                If Not Fields Is Nothing AndAlso Fields.Count > 0 Then

                    vDataTbl = New DataTable()

                    With vDataTbl
                        .Columns.Add("Field", GetType(CLS_Template_Fields))
                    End With

                    For Each Field As CLS_Template_Fields In Fields
                        If Not Field Is Nothing Then
                            If Field.isMandatory Then
                                Dim vRow As DataRow
                                vRow = vDataTbl.NewRow()
                                vRow("Field") = Field
                                vDataTbl.Rows.Add(vRow)
                            End If
                        End If
                    Next

                    If vDataTbl.Rows.Count > 0 Then
                        Dim ColumnaDCampos As New CLS_Template_Field_Collection
                        ' Select with no arguments returns every row, with no filter or sort
                        ' string applied by this call.
                        Dim ArrDat As DataRow() = vDataTbl.Select()

                        If ArrDat.Length > 0 Then
                            For Each Dr As DataRow In ArrDat
                                If Not Dr("field") Is Nothing Then ColumnaDCampos.Add(Dr("field"))
                            Next
                        End If

                        Return ColumnaDCampos
                    End If
                Else
                    Return Nothing
                End If
            Catch ex As System.Exception
                Dim Message As String = String.Format("CLS_Template_Field_Collection.getMadatoryFields: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New System.Exception(Message)
            End Try
        End Function

    End Class
End Namespace
