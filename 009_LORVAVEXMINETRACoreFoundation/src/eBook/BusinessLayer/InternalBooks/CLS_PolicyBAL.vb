' Business layer for accounting-capture (policy) configurations. It forwards reads to two
' data-layer objects, one for the configuration header and one for its field list, and adds
' validation, saving, soft deletion and folio numbering on top. Save first runs
' ConfigurationIsValid, which uses the four Get*Field lookups to require a group, a charge, a
' credit and a capture-id field. Only then does Save write the header and replace the field rows.
' Both data objects share the connection string set through ConnectionString.
' GetNextFolio_Serie_AnioMesProceso takes its running counter from the matricula business object,
' and the IInternalBook members report the book's name, version and fixed header layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_PolicyBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Header data object; the ConnectionString getter reads only this object's value.
        ''' </summary>
        Private PolicyDAL As New DataLayer.InternalBooks.CLS_PolicyDAL
        ''' <summary>
        ''' Field-list data object; it receives its connection string only through the
        ''' ConnectionString setter, together with PolicyDAL.
        ''' </summary>
        Private PolicyFieldDAL As New DataLayer.InternalBooks.CLS_PolicyFieldConfigDAL
        Const m_BookName As String = "dbCONF_CAPTURAS"
        Const m_Version As String = "4.0.5.9"
        ''' <summary>
        ''' Public constant set to True; FixedHeaderTable returns its own literal True and does not
        ''' read this constant.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
        Public Property ConnectionString As String
            Get
                Return PolicyDAL.ConnectionString
            End Get
            Set(value As String)
                ' The setter writes both data objects so header and field calls use the same
                ' source; assigning only PolicyDAL would leave PolicyFieldDAL on whatever value it
                ' had.
                PolicyDAL.ConnectionString = value
                PolicyFieldDAL.ConnectionString = value
            End Set
        End Property

        Public Function GetAllConfigurations() As System.Collections.Generic.List(Of EntityObjects.InternalBooks.CLS_PolicyConfigInfo)
            Return PolicyDAL.GetAllConfigurations
        End Function

        Public Function GetPolicyInfo(ConfigId As Integer) As EntityObjects.InternalBooks.CLS_PolicyConfigInfo
            Return PolicyDAL.GetPolicyInfo(ConfigId)
        End Function
        ''' <summary>
        ''' Overload that looks the configuration up by its text Code instead of its numeric Id.
        ''' </summary>
        Public Function GetPolicyInfo(Code As String) As EntityObjects.InternalBooks.CLS_PolicyConfigInfo
            Return PolicyDAL.GetPolicyInfo(Code)
        End Function

        ''' <summary>
        ''' The configuration id is taken as a String here, while GetPolicyInfo takes an Integer.
        ''' </summary>
        Public Function GetFieldsConfiguration(ConfigurationId As String) As System.Collections.Generic.List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)
            Return PolicyFieldDAL.GetFieldsConfiguration(ConfigurationId)
        End Function
        ''' <summary>
        ''' Never returns False: every failed check throws an Exception with a user-facing Spanish
        ''' message, so callers such as Save see only True or an exception. Checks run in a fixed
        ''' order: null header, empty Code, null or empty field list, then the group, charge, credit
        ''' and capture-id fields. The first missing item decides the message.
        ''' </summary>
        Public Function ConfigurationIsValid(PolicyConfig As EntityObjects.InternalBooks.CLS_PolicyConfigInfo, PolicyFieldConfig As List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)) As Boolean
            If PolicyConfig Is Nothing Then
                Throw New Exception("No recibí un objeto con la configuración de la captura contable.")
            ElseIf String.IsNullOrEmpty(PolicyConfig.Code) Then
                Throw New Exception("No recibí la clave de la captura de póliza")
            ElseIf PolicyFieldConfig Is Nothing OrElse Not (PolicyFieldConfig.Count > 0) Then
                Throw New Exception("Debe configurar los campos de la configuración de la captura.")
            Else
                ' Each lookup takes the first flagged field, so a single field flagged for several
                ' roles satisfies each of those roles at once.
                Dim FieldGroup As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = GetGroupField(PolicyFieldConfig)
                If FieldGroup Is Nothing Then
                    Throw New Exception("No ha especificado un campo para agrupar los registros de la captura.")
                End If
                Dim FieldCharge As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = GetChargeField(PolicyFieldConfig)
                If FieldCharge Is Nothing Then
                    Throw New Exception("No ha especificado un campo para cargos de la captura contable.")
                End If
                Dim FieldCredit As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = GetCreditField(PolicyFieldConfig)
                If FieldCredit Is Nothing Then
                    Throw New Exception("No ha especificado un campo para cargos de la captura contable.")
                End If

                Dim IdCaptura As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = GetIdCapturaField(PolicyFieldConfig)
                If IdCaptura Is Nothing Then
                    Throw New Exception("No ha especificado un campo para especificar el id de la captura que genera.")
                End If
                Return True
            End If
        End Function
        ''' <summary>
        ''' Linear scan that returns the first field whose IsGroup is set, or Nothing for a null
        ''' list or no match. A Nothing element in the list makes OField.IsGroup throw. That error
        ''' is logged to the console and rethrown as a plain Exception prefixed with the method
        ''' name, so the original exception type is lost.
        ''' </summary>
        Public Function GetGroupField(PolicyFieldConfig As List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)) As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo
            Dim FieldGroup As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = Nothing
            Try
                If PolicyFieldConfig IsNot Nothing Then
                    For Each OField As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo In PolicyFieldConfig
                        If OField.IsGroup Then
                            FieldGroup = OField
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_PolicyBAL.GetGroupField: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
            Return FieldGroup

        End Function

        ''' <summary>
        ''' Same first-match scan and error handling as GetGroupField, keyed on IsCharge.
        ''' </summary>
        Public Function GetChargeField(PolicyFieldConfig As List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)) As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo
            Dim FieldCharge As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = Nothing
            Try
                If PolicyFieldConfig IsNot Nothing Then
                    For Each OField As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo In PolicyFieldConfig
                        If OField.IsCharge Then
                            FieldCharge = OField
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_PolicyBAL.GetChargeField: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
            Return FieldCharge

        End Function

        ''' <summary>
        ''' Same first-match scan and error handling as GetGroupField, keyed on IsCredit.
        ''' </summary>
        Public Function GetCreditField(PolicyFieldConfig As List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)) As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo
            Dim FieldCredit As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = Nothing
            Try
                If PolicyFieldConfig IsNot Nothing Then
                    For Each OField As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo In PolicyFieldConfig
                        If OField.IsCredit Then
                            FieldCredit = OField
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_PolicyBAL.GetCreditField: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
            Return FieldCredit

        End Function

        ''' <summary>
        ''' Same first-match scan and error handling as GetGroupField, keyed on IsIdCaptura.
        ''' </summary>
        Public Function GetIdCapturaField(PolicyFieldConfig As List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)) As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo
            Dim FieldIdCaptura As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo = Nothing
            Try
                If PolicyFieldConfig IsNot Nothing Then
                    For Each OField As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo In PolicyFieldConfig
                        If OField.IsIdCaptura Then
                            FieldIdCaptura = OField
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_PolicyBAL.GetIdCapturaField: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
            Return FieldIdCaptura

        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return PolicyDAL.GetSimpleHelpTable
        End Function
        ''' <summary>
        ''' Builds a folio number from the process year, month and capture id, drawing the running
        ''' counter from a matricula (series) record. The short series is the year's last two digits
        ''' plus a two-digit month, and the long series puts the capture id in front. Example: year
        ''' 2024, month 3 and id 7 give Serie "2403" and SerieLarga "72403".
        ''' </summary>
        Public Function GetNextFolio_Serie_AnioMesProceso(AnioProceso As Integer, MesProceso As Integer, m_IdCapturaContable As Integer) As Integer
            Dim Retorno As Integer = 0
            Try

                ' AnioProceso is converted to text implicitly, so characters 3 and 4 of 2024 give
                ' "24"; a year with fewer than three digits yields an empty string.
                Dim AnioProcesVal As String = Mid(AnioProceso, 3, 2)
                Dim MesProcesVal As String = Mid(MesProceso, 1, 2)
                ' Single-digit months are zero-padded, so 3 becomes "03" while 12 stays "12".
                If Len(MesProcesVal) = 1 Then
                    MesProcesVal = "0" & MesProceso.ToString.Trim
                End If
                Dim Serie As String = AnioProcesVal.ToString.Trim & MesProcesVal.ToString.Trim
                Dim SerieLarga As String = String.Format("{0}{1}{2}", m_IdCapturaContable, AnioProcesVal, MesProcesVal)
                Dim CurrentFolio As Integer = 0
                Dim BAL As New CLS_MatriculaBAL
                ' The short series is tried first. The long series is used only when the short one
                ' has no record, and it is created with NextFol 1 if missing, described as
                ' "Polizas: 7-2403" in the example.
                Dim MatriculasObj As EntityObjects.InternalBooks.CLS_MatriculaInfo = BAL.GetMatriculas(Serie)
                If MatriculasObj Is Nothing Then
                    'Buscamos si tenemos alguna matricula con la serie larga
                    MatriculasObj = BAL.GetMatriculas(SerieLarga)
                    If MatriculasObj Is Nothing Then
                        MatriculasObj = New EntityObjects.InternalBooks.CLS_MatriculaInfo
                        MatriculasObj.Serie = SerieLarga
                        MatriculasObj.Descripcion = "Polizas: " & Mid(SerieLarga, 1, 1) & "-" & Mid(SerieLarga, 2, 10)
                        MatriculasObj.NextFol = 1
                        BAL.Insert(MatriculasObj)
                    End If
                    ' The current folio is read before UpdateFol is called on the same series, so
                    ' this call gets the value stored before the update.
                    CurrentFolio = BAL.GetFolio(SerieLarga)
                    BAL.UpdateFol(SerieLarga)
                Else
                    CurrentFolio = BAL.GetFolio(Serie)
                    BAL.UpdateFol(Serie)
                End If

                Dim FolioAct As String = CurrentFolio.ToString.Trim
                ' The result always starts with the short Serie, even when the counter came from
                ' SerieLarga, followed by the folio padded to five digits. Folio 1 gives
                ' "240300001", which becomes 240300001. A folio above 99999 lengthens the string,
                ' and CInt throws once the value passes Integer.MaxValue, for example
                ' "2403100000".
                Dim SerieComp As String = Serie & FolioAct.PadLeft(5, "0"c)
                Retorno = CInt(SerieComp)
                Return Retorno
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_PolicyBAL.Save: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
        End Function
        ''' <summary>
        ''' Returns the configuration Id after validating, writing the header and replacing its
        ''' fields. Validation failures arrive as exceptions and are rewrapped here with a
        ''' "CLS_PolicyBAL.Save:" prefix.
        ''' </summary>
        Public Function Save(PolicyConfigInfo As EntityObjects.InternalBooks.CLS_PolicyConfigInfo, Fields As List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)) As Integer
            Try
                If ConfigurationIsValid(PolicyConfigInfo, Fields) Then
                    ' Id 0 marks a new configuration, and Insert's return value becomes the Id on
                    ' the caller's object, which the field rows below need. Any other Id,
                    ' including a negative one left by Delete, goes to Update.
                    If PolicyConfigInfo.Id = 0 Then
                        PolicyConfigInfo.Id = PolicyDAL.Insert(PolicyConfigInfo)
                    Else
                        'Update group table information
                        PolicyDAL.Update(PolicyConfigInfo)
                    End If
                    'ok now we have information about the policy configuration and we also have fields information let's save the fields
                    If Fields IsNot Nothing AndAlso Fields.Count > 0 Then
                        'clear fields
                        PolicyFieldDAL.ClearFields(PolicyConfigInfo.Id)
                        'Insert fields one by one
                        For Each FieldInfo As EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo In Fields
                            ' Fields are replaced, not merged: every stored field for this Id was
                            ' cleared just before. Each incoming field is stamped with the header
                            ' Id, new or existing, before insertion, so a freshly inserted header
                            ' gets its field rows too.
                            FieldInfo.ConfigurationId = PolicyConfigInfo.Id
                            PolicyFieldDAL.Insert(FieldInfo)
                        Next
                    End If
                    Return PolicyConfigInfo.Id
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_PolicyBAL.Save: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
        End Function
        ''' <summary>
        ''' Soft delete: the Id is made negative and the header is written back through Update, and
        ''' no row is removed here. The caller's object changes in place, so Id 15 becomes -15,
        ''' while an Id that is already negative is left as is and saved again. A null object or Id
        ''' 0 throws, and the catch below rewraps that error with the Delete prefix.
        ''' </summary>
        Public Function Delete(PolicyConfigInfo As EntityObjects.InternalBooks.CLS_PolicyConfigInfo) As Boolean
            Try
                If PolicyConfigInfo IsNot Nothing AndAlso PolicyConfigInfo.Id <> 0 Then
                    If PolicyConfigInfo.Id > 0 Then
                        PolicyConfigInfo.Id *= -1
                    End If
                    PolicyDAL.Update(PolicyConfigInfo)
                    Return True
                Else
                    Throw New Exception("No recibí la configuración de captura contable que desea eliminar.")
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_PolicyBAL.Delete: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
        End Function
        Public Function GetGroupHelpDocuments(PolicyConfigInfo As EntityObjects.InternalBooks.CLS_PolicyConfigInfo, PolicyFieldList As List(Of EntityObjects.InternalBooks.CLS_PolicyFieldConfigInfo)) As DataTable
            ' Forwards to the header data object, which receives the field list as well as the
            ' configuration.
            Return PolicyDAL.GetGroupHelpDocuments(PolicyConfigInfo, PolicyFieldList)
        End Function

        ''' <summary>
        ''' IInternalBook identity: the book is named by the m_BookName constant and versioned by
        ''' m_Version.
        ''' </summary>
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return "Configuracion de Captura Contable"
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Describes the book's fixed header layout as seven read-only, mandatory header-section
        ''' (E) fields. They are stacked in one column at X 5, with Y rising by 20 from 5 and tab
        ''' order stepping by 4. Only the first field, Code, is marked as base field and unique, and
        ''' the rest carry column letters A to E after the two unlettered fields. The collection is
        ''' returned only if every field is added; any error is logged and rethrown.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim Retorno As BusinessLayer.CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateArray As New BusinessLayer.CLS_Template_Field_Collection
                Dim AField As New CLS_Template_Fields
                With AField
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Clave:"
                    .FieldName = "Code"
                    .FieldType = "CLAVE"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 0
                    .Unique = True
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "NOMBRE"
                    .FieldName = "NOMBRE"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "BOOK"
                    .FieldName = "BOOK"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "PLANTILLA"
                    .FieldName = "PLANTILLA"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 12
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "ESTATUS"
                    .FieldName = "ESTATUS"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 16
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "FOLIOACT_GRUPO"
                    .FieldName = "FOLIOACT_GRUPO"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 20
                End With
                TemplateArray.Add(AField)

                AField = New CLS_Template_Fields
                With AField
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "SISTEMA CONTABLE"
                    .FieldName = "AccountingSystemId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "E"
                    .Read_Only = True
                    .SectionType = "E"c
                    .TabIndex = 20
                End With
                TemplateArray.Add(AField)


                Retorno = TemplateArray
            Catch ex As Exception
                Console.WriteLine("CLS_CONFCAPTURA.GetTemplateFieldStruct: " & ex.Message)
                Throw ex
            End Try
            Return Retorno
        End Function
    End Class
End Namespace
