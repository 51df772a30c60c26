' Business rules for help (lookup) configurations stored as CLS_TabEstInfo. Data access goes
' through one data-layer CLS_HELP instance whose ConnectionString this class exposes, plus
' CLS_Book, CLS_Template and CLS_Template_Fields where books and templates are involved. Save
' chooses insert or update by Id. DeleteLogic refuses while a CLAVE or TEXTO field of an active
' template still uses the help; otherwise it retires any linked book and its template before
' marking the help deleted. GetHelpTable merges the caller's filter with a saved template filter
' before querying, and ChkifExistsinHelp rebuilds a workspace book's table first so the check sees
' current rows. CLS_IDRELACIONAL wraps shared save and update calls for document links.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.LogicLayer

Namespace eBook.BusinessLayer
    Public Class CLS_HELP
        Private objHelp As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_HELP

        Public Property ConnectionString() As String
            Get
                Return objHelp.ConnectionString
            End Get
            Set(ByVal value As String)
                objHelp.ConnectionString = value
            End Set
        End Property

        ''' <summary>
        ''' An Id of 0 means a new configuration and is inserted. Any other Id, negative ones
        ''' included, is updated. Returns whatever Insert or Update returns, and a Nothing argument
        ''' throws.
        ''' </summary>
        Public Function Save(ByVal HelpInfo As CLS_TabEstInfo) As Integer
            If HelpInfo IsNot Nothing Then
                With HelpInfo
                    'Si se trata de una nueva configuración de ayuda...
                    If .Id = 0 Then
                        Return objHelp.Insert(HelpInfo)
                        'Si se trata de una configuración que ya existe...
                    Else
                        Return objHelp.Update(HelpInfo)
                    End If
                End With
            Else
                Throw New Exception("No recibí la configuración de la ayuda que desea guardar.")
            End If
        End Function

        ''' <summary>
        ''' The order of steps matters. The usage check runs first and throws if the help is in use.
        ''' The linked book is then read before it is deleted, so its TemplateId is still available;
        ''' the template is set to status D, and only then is the help itself logically deleted. Any
        ''' error, including the in-use message, is logged and rethrown with the
        ''' CLS_HELP.DeleteLogic prefix.
        ''' </summary>
        Public Function DeleteLogic(ByVal HelpInfo As CLS_TabEstInfo) As Integer
            Try
                If Not Me.HelpIsInUse(HelpInfo.Id) Then
                    If HelpInfo IsNot Nothing Then
                        ' A MultipleBookId above zero means the help has its own book, which is
                        ' retired along with it.
                        If HelpInfo.MultipleBookId > 0 Then ' Marcamos el book como borrado.
                            Dim helpBook As New BusinessLayer.CLS_Book
                            Dim bookInfo As CLS_BookInfo = helpBook.GetBook(HelpInfo.MultipleBookId)
                            helpBook.DeleteLogic(HelpInfo.MultipleBookId)
                            Dim tempBo As New CLS_Template(bookInfo.TemplateId)
                            tempBo.Status = "D"
                            tempBo.Save()
                        End If
                        Return objHelp.DeleteLogic(HelpInfo.Id)
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_HELP.DeleteLogic: " & ex.Message)
                Throw New Exception("CLS_HELP.DeleteLogic: " & ex.Message)
            End Try
        End Function

        ''' <summary>
        ''' When the help is in use, this throws with the field and template names. Otherwise it
        ''' reaches End Function and returns the Boolean default False, so callers see either False
        ''' or an exception, never True.
        ''' </summary>
        Private Function HelpIsInUse(ByVal HelpId As Integer) As Boolean
            Dim oTempFields = New CLS_Template_Fields
            oTempFields.HelpId = HelpId
            Dim oTempFieldCollection = CLS_Template_Fields.FindBy(oTempFields)

            If (oTempFieldCollection IsNot Nothing AndAlso oTempFieldCollection.Count > 0) Then
                For Each oTempFields In oTempFieldCollection
                    ' The type is compared after Trim and ToUpper, so values such as "clave " or
                    ' "Texto" count. Fields of any other type never block deletion.
                    If oTempFields IsNot Nothing AndAlso (oTempFields.FieldType.Trim().ToUpper() = "CLAVE" OrElse oTempFields.FieldType.Trim().ToUpper() = "TEXTO") Then
                        Dim oTemp As New CLS_Template(oTempFields.TemplateId)

                        ' The comparison ignores case, so only templates whose Status is A or a
                        ' block deletion; templates set to D by DeleteLogic do not.
                        If String.Compare(oTemp.Status, "A", True) = 0 Then
                            Throw New Exception("La ayuda está siendo utilizada en el campo [" & oTempFields.Description & "] de la plantilla [" & oTemp.Description & "]")
                        End If
                    End If
                Next
            End If
        End Function

        ' Obtener los datos de una ayuda especifica
        Public Function GetHelp(ByVal HelpId As Integer) As CLS_TabEstInfo
            Dim HelpInfo As CLS_TabEstInfo = Nothing

            ' An Id of zero or less returns Nothing without a database call.
            If HelpId > 0 Then
                HelpInfo = objHelp.GetHelp(HelpId)
            End If

            Return HelpInfo
        End Function

        Public Function GetHelpId(ByVal HelpName As String) As Integer
            Dim HelpId As Integer = 0

            ' In VB, Nothing compares equal to "", so both a null name and an empty name return 0
            ' without a lookup.
            If HelpName <> "" Then
                HelpId = objHelp.GetHelpId(HelpName)
            End If

            Return HelpId
        End Function

        ''' <summary>
        ''' Returns the data layer's answer only when Field1 and TableName are both set. Otherwise
        ''' the function ends without Return and yields False.
        ''' </summary>
        Public Function ChkifExistsinHelp(ByVal HelpInfo As CLS_TabEstInfo, ByVal sOption As String) As Boolean
            If HelpInfo IsNot Nothing Then
                With HelpInfo
                    If Not String.IsNullOrEmpty(.Field1) AndAlso Not String.IsNullOrEmpty(.TableName) Then
                        'Actualizamos el libro o workspace antes de revisar si está relacionado con el libro...
                        If Not String.IsNullOrEmpty(.TableName) Then
                            Dim bookbal As BusinessLayer.CLS_Book
                            Dim bookinfo As CLS_BookInfo = Nothing
                            ' The CLS_Book created here uses this object's connection string when
                            ' one is set, and its own default otherwise.
                            If Not String.IsNullOrWhiteSpace(Me.ConnectionString) Then
                                bookbal = New BusinessLayer.CLS_Book() With {
                                    .ConnectionString = Me.ConnectionString
                                }
                                bookinfo = bookbal.GetBook(bookbal.GetBookId(.TableName))
                            Else
                                bookbal = New BusinessLayer.CLS_Book
                                bookinfo = bookbal.GetBook(bookbal.GetBookId(.TableName))
                            End If

                            ' A workspace book has its table rebuilt from its SqlStatement first,
                            ' so the existence check runs against current data.
                            If bookinfo IsNot Nothing AndAlso bookinfo.IsWorkSpace Then
                                Dim WorkSpace As New CLS_WORKSPACE(bookinfo.Id)
                                WorkSpace.ReBuildTable(WorkSpace.SqlStatement)
                            End If
                        End If

                        Return objHelp.ChkifExistsinHelp(HelpInfo, sOption)
                    End If
                End With
            End If
        End Function

        ''' <summary>
        ''' Returns Nothing when HelpInfo is Nothing or when TableName or Field1 is empty. Errors
        ''' are logged and rethrown as a new exception with a CLS_HELP.GetHelpTable prefix.
        ''' </summary>
        Public Function GetHelpTable(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As DataTable
            Dim dtHelpTable As DataTable = Nothing

            Try
                If HelpInfo IsNot Nothing Then
                    With HelpInfo

                        ' A saved template filter changes sFilter only when FilterId is above
                        ' zero, and only in this branch is sFilter normalized from Nothing to "".
                        If (HelpInfo.FilterId > 0) Then
                            Dim oTemplateFilters As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_TemplateFilters(HelpInfo.FilterId)

                            If sFilter Is Nothing Then sFilter = ""
                            ' Environment variables are applied before FilterSelection is read
                            ' below.
                            If oTemplateFilters.HasEnvironmentVariables Then oTemplateFilters.ApplyEnvironmentVariables()


                            'Si la consulta está modificada, se utiliza dicha instrucción. En caso contrario, si
                            'la consulta no tiene preguntas, se agrega su filtro.
                            If oTemplateFilters.ModifiedQuery Then
                                sFilter = oTemplateFilters.FilterSelection
                            ElseIf Not oTemplateFilters.HasQuestions Then
                                If sFilter <> "" Then
                                    ' For example, an sFilter of "A = 1" and a FilterSelection of
                                    ' "B = 2" give "A = 1 and B = 2", while an empty sFilter gives
                                    ' just "B = 2". A filter that has questions and no modified
                                    ' query leaves sFilter as it was passed.
                                    sFilter = sFilter & " and " & oTemplateFilters.FilterSelection
                                Else
                                    sFilter &= oTemplateFilters.FilterSelection
                                End If
                            End If
                        End If

                        If Not String.IsNullOrEmpty(.TableName) AndAlso Not String.IsNullOrEmpty(.Field1) Then
                            Return objHelp.GetHelpTable(HelpInfo, sFilter)
                        End If
                    End With
                End If
            Catch ex As Exception
                Dim sMessage As String = String.Format("CLS_HELP.GetHelpTable: {0}", ex.Message)
                Console.WriteLine(sMessage)
                Throw New Exception(sMessage)
            End Try
        End Function

        ''' <summary>
        ''' Returns 0, the Integer default, when HelpInfo is Nothing or when TableName or Field1 is
        ''' empty. sFilter is passed on as is, without the template-filter merge that GetHelpTable
        ''' does.
        ''' </summary>
        Public Function GetHelpTableLength(ByVal HelpInfo As CLS_TabEstInfo, ByVal sFilter As String) As Integer
            If HelpInfo IsNot Nothing Then
                With HelpInfo
                    If Not String.IsNullOrEmpty(.TableName) AndAlso Not String.IsNullOrEmpty(.Field1) Then
                        Return objHelp.GetHelpTableLength(HelpInfo, sFilter)
                    End If
                End With
            End If
        End Function

        ''' <summary>
        ''' Returns Nothing under the same missing-name conditions as GetHelpTableLength.
        ''' </summary>
        Public Function getHelpTableSchema(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
            If HelpInfo IsNot Nothing Then
                With HelpInfo
                    If Not String.IsNullOrEmpty(.TableName) AndAlso Not String.IsNullOrEmpty(.Field1) Then
                        Return objHelp.GetHelpTableSchema(HelpInfo)
                    End If
                End With
            End If
        End Function

        ''' <summary>
        ''' Unlike the other table getters, this one screens only for a Nothing HelpInfo, so an
        ''' empty TableName or Field1 still reaches the data layer.
        ''' </summary>
        Public Function GetTop10HelpTable(ByVal HelpInfo As CLS_TabEstInfo) As DataTable
            If HelpInfo IsNot Nothing Then
                Return objHelp.GetTop10HelpTable(HelpInfo)
            End If
        End Function

        Public Function GetBookRelations() As DataTable
            Return objHelp.GetBookRelations()
        End Function
        ''' <summary>
        ''' This overload returns only the relations of MasterBookId, while the parameterless
        ''' overload passes no book.
        ''' </summary>
        Public Function GetBookRelations(ByVal MasterBookId As Integer) As DataTable
            Return objHelp.GetBookRelations(MasterBookId)
        End Function

        Public Function FindBy(ByVal Help As CLS_TabEstInfo) As List(Of CLS_TabEstInfo)
            Return objHelp.FindBy(Help)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return objHelp.GetSimpleHelpTable()
        End Function

    End Class

    ''' <summary>
    ''' Records links between documents. Both methods write any error to the console and rethrow it,
    ''' so the caller learns that a save or update failed.
    ''' </summary>
    Public Class CLS_IDRELACIONAL

        Public Shared Sub Save(ByVal cve_bloq As Integer, ByVal num_doc As Integer)
            Try
                LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_IDRELACIONAL.GUARDAR_(cve_bloq, num_doc)
            Catch ex As System.Exception
                ' TargetSite names the method where the exception was raised, and the bare Throw
                ' then rethrows the original exception with its stack trace intact.
                Console.WriteLine("Error en la función CLS_IDRELACIONAL.Save(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw
            End Try
        End Sub

        Public Shared Sub Update(ByVal cve_bloq As Integer, ByVal num_doc As Integer, ByVal cve_enc As Integer)
            Try
                LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_IDRELACIONAL.ACTUALIZAR_(cve_bloq, num_doc, cve_enc)
            Catch ex As System.Exception
                Console.WriteLine("Error en la función CLS_IDRELACIONAL.Update(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw
            End Try
        End Sub
    End Class
End Namespace
