' Reads and writes template control records for the internal book named by BookName, using a
' header table for each control and a detail table for its source-field-to-prompt relations. The
' getters resolve the table names through CLS_MAESTRA, while Insert and Update look them up in
' dbMaestra joined with dbconf_bloq. Insert and Update each build one multi-statement SQL batch
' that writes the header row first and the detail rows after it, and run it with a single
' ExecuteScalar call. FindBy builds a query-by-example filter from every property that differs
' from a new default instance. Instances share only ConnectionString, which the constructor takes
' from CONFIG.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA

Namespace eBook.DataLayer.InternalBooks
    Public Class CLS_ComplementaryTemplateControls

#Region "Propiedades de Clase"
        ''' <summary>
        ''' Names this book's configuration entry. Insert and Update repeat the same text as a
        ''' literal in their des_bloq filters, so a rename has to change both places.
        ''' </summary>
        Public Const BookName As String = "CompControls_Sist"
        Public Property ConnectionString() As String
#End Region

#Region "Constructor"
        ''' <summary>
        ''' ConnectionString stays Nothing when CONFIG or its SystemConnectionString is missing.
        ''' Insert and Update then throw, but the getters do not check it first.
        ''' </summary>
        Public Sub New()
            If Not CONFIG Is Nothing AndAlso Not String.IsNullOrEmpty(CONFIG.SystemConnectionString) Then
                ConnectionString = CONFIG.SystemConnectionString
            End If
        End Sub
#End Region

#Region "Getters"
        ''' <summary>
        ''' Returns Nothing when the header table name is empty or no row has num_doc equal to Id.
        ''' Otherwise it maps the first matching row and attaches the relations loaded from the
        ''' detail table for the same Id. Any exception is written to the console and rethrown.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo
            Try
                Dim hMaestraTns As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim tableName As String = hMaestraTns.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(tableName) Then
                    Dim qry As String = "select * from " & tableName.Trim & " where num_doc = " & Id
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(qry, Me.ConnectionString)

                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim Template = New EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo

                        Template = GetEntityObject(dt.Rows(0))
                        Template.Relations = GetControlRelations(Id)

                        Return Template
                    End If
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_COMPLEMENTARY_TEMPLATECONTROLS.GetConfig: " & ex.Message)
                Throw ex
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Maps one header row. A DBNull numeric column leaves that property at its default, and a
        ''' DBNull name or caption becomes an empty string through ToString. The integer controltype
        ''' and sourcetype columns are cast straight to their enums. A missing row is an error, not
        ''' a Nothing result.
        ''' </summary>
        Public Function GetEntityObject(ByVal Row As DataRow) As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo
            If Not Row Is Nothing Then
                Dim Template As New EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo

                With Template
                    If Not IsDBNull(Row("num_doc")) Then .Id = CInt(Row("num_doc"))
                    If Not IsDBNull(Row("controltype")) Then .ControlType = CType(CInt(Row("controltype")), EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eTemplateComplementaryControlTypes)
                    .Name = Row("name").ToString.Trim
                    .Caption = Row("Caption").ToString.Trim
                    If Not IsDBNull(Row("coordx")) Then .CoordX = CShort(Row("coordx"))
                    If Not IsDBNull(Row("coordy")) Then .CoordY = CShort(Row("coordy"))
                    If Not IsDBNull(Row("templateid")) Then .TemplateId = CInt(Row("templateid"))
                    If Not IsDBNull(Row("pageindex")) Then .PageIndex = CShort(Row("pageindex"))
                    If Not IsDBNull(Row("height")) Then .Height = CShort(Row("height"))
                    If Not IsDBNull(Row("width")) Then .Width = CShort(Row("width"))
                    If Not IsDBNull(Row("sourcetype")) Then .SourceType = CType(CInt(Row("sourcetype")), EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo.eControlSourceTypes)
                    If Not IsDBNull(Row("sourceid")) Then .SourceId = CInt(Row("sourceid"))
                    If Not IsDBNull(Row("TabIndex")) Then .TabIndex = CInt(Row("TabIndex"))
                End With

                Return Template
            End If
            Throw New Exception("No recibí la información de datos del control.")
        End Function

        ''' <summary>
        ''' Returns Nothing, not an empty list, when the detail table is unknown or has no rows for
        ''' this num_doc. If every row is skipped, the result is an empty list instead.
        ''' </summary>
        Public Function GetControlRelations(ByVal Id As Integer) As List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlRelationInfo)
            Dim hMaestraTns As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            Dim tableName As String = hMaestraTns.GetDetailTableName(BookName)
            If Not String.IsNullOrEmpty(tableName) Then
                Dim Qry As String = "select * from " & tableName & " where num_doc = " & Id
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(Qry, ConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    Dim availableRelations As New List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlRelationInfo)

                    For Each dr As DataRow In dt.Rows
                        ' A relation is kept only when both booksourcefield and targetprompt are
                        ' non-blank after trimming. The stored values are the trimmed ones.
                        If dr("booksourcefield").ToString.Trim <> "" AndAlso dr("targetprompt").ToString.Trim <> "" Then
                            availableRelations.Add(New EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlRelationInfo(dr("booksourcefield").ToString.Trim, dr("targetprompt").ToString.Trim))
                        End If
                    Next

                    Return availableRelations
                End If
            End If
            Return Nothing
        End Function
#End Region

#Region "Persistencia"
        ''' <summary>
        ''' Returns the num_doc given to the new control, which the batch selects last so that
        ''' ExecuteScalar gets it. Throws when ConnectionString is empty or the header and detail
        ''' table names cannot be found. Every exception is logged to the console and rethrown.
        ''' </summary>
        Public Function Insert(ByVal ComplementaryControlInfo As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo) As Integer
            Try
                If Not String.IsNullOrEmpty(ConnectionString) Then
                    ' Reads the header (tab_enc) and detail (tab_det) table names registered for
                    ' this book. Only the first returned row is used.
                    Dim qry As String = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'CompControls_Sist' and interno = 1 and estatus = 'A';"
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(qry, Me.ConnectionString)
                    Dim tbhTns As String = ""
                    Dim tbdTns As String = ""
                    Dim usrTns As String = ""
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        tbhTns = dt.Rows(0)("tab_enc").ToString.Trim
                        tbdTns = dt.Rows(0)("tab_det").ToString.Trim
                        usrTns = ""
                        ' The audit user is left empty unless a global user with a non-blank login
                        ' exists, in which case that user's initials are recorded.
                        If Not gUsuario Is Nothing AndAlso gUsuario.Login.Trim <> String.Empty Then
                            usrTns = gUsuario.Iniciales
                        End If

                        If tbhTns.Trim <> String.Empty AndAlso tbdTns.Trim <> String.Empty Then
                            With ComplementaryControlInfo
                                ' The new document number is the block's current fol_act counter,
                                ' and the counter is raised only later in the same batch. For
                                ' example, with fol_act = 41 the control is stored as num_doc 41
                                ' and fol_act becomes 42.
                                qry = "declare @num_doc numeric(18,0) ;" & vbCrLf & _
                                "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                "select @cve_bloq = cve_bloq, @num_doc = fol_act from dbconf_bloq where des_bloq = 'CompControls_Sist' and estatus = 'A' and interno = 1; " & vbCrLf
                                ' Enum properties are concatenated into the SQL as their numeric
                                ' values. Name and caption go through Funciones.sqlEscape before
                                ' they are quoted.
                                qry &= "insert into " & tbhTns & "(cve_bloq, num_doc, fha_alta, usuario, name, [caption], controltype, coordx, coordy, templateid, pageindex, height, width, sourcetype, sourceid, [tabindex]) values (@cve_bloq, @num_doc, getdate(), '" & usrTns & "', '" & Funciones.sqlEscape(.Name) & "', '" & Funciones.sqlEscape(.Caption) & "', " & .ControlType & ", " & .CoordX & ", " & .CoordY & ", " & .TemplateId & ", " & .PageIndex & ", " & .Height & ", " & .Width & ", " & .SourceType & ", " & .SourceId & ", " & .TabIndex & "); " & vbCrLf & _
                                "select @cve_enc = @@identity ;" & vbCrLf

                                If Not .Relations Is Nothing AndAlso .Relations.Count > 0 Then
                                    ' Null entries in Relations are skipped. Each remaining entry
                                    ' adds one detail insert that shares the header's cve_bloq,
                                    ' cve_enc and num_doc.
                                    For Each rel In .Relations
                                        If Not rel Is Nothing Then
                                            With rel
                                                qry &= "insert into " & tbdTns & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, booksourcefield, targetprompt) " & _
                                                       "values (@cve_bloq, @cve_enc, @num_doc, getdate(), '" & usrTns & "', '" & Funciones.sqlEscape(.BookSourceField) & "', '" & Funciones.sqlEscape(.TargetPrompt) & "'); " & vbCrLf
                                            End With
                                        End If
                                    Next
                                End If

                                ' The counter is increased after all inserts in the batch. This
                                ' keeps the value read at the start as the number returned by the
                                ' batch.
                                qry &= "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = @cve_bloq ;" & vbCrLf
                                qry &= "select @num_doc ; " & vbCrLf

                                ' When SqlHelper.CHKConnections is Nothing, the whole batch is
                                ' placed inside an explicit begin tran / commit tran. Otherwise it
                                ' is sent as built.
                                If SqlHelper.CHKConnections Is Nothing Then
                                    qry = "begin tran " & vbCrLf & qry & " commit tran"
                                End If

                                Return CInt(SqlHelper.ExecuteScalar(qry, Me.ConnectionString))
                            End With
                        Else
                            Console.WriteLine("No encontré la información de encabezado y detalle.")
                            Throw New Exception("CLS_COMPLEMENTARY_TEMPLATECONTROLS.Insert: No encontré la información de encabezado y detalle.")
                        End If
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                        Throw New Exception("CLS_COMPLEMENTARY_TEMPLATECONTROLS.Insert: No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                    Throw New Exception("CLS_COMPLEMENTARY_TEMPLATECONTROLS.Insert: No recibí los parametros de conexión (CONFIG).")
                End If
            Catch ex As Exception
                Console.WriteLine("CLS_COMPLEMENTARY_TEMPLATECONTROLS.Insert: " & ex.Message)
                Throw ex
            End Try
        End Function

        Public Function Update(ByVal ComplementaryControlInfo As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo) As Integer
            Try
                If Not String.IsNullOrEmpty(ConnectionString) Then
                    Dim qry As String = "select m.tab_enc, m.tab_det from dbMaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'CompControls_Sist' and interno = 1 and estatus = 'A';"
                    Dim dt As DataTable = SqlHelper.ExecuteDatatable(qry, Me.ConnectionString)
                    Dim tbhTns As String = ""
                    Dim tbdTns As String = ""
                    Dim usrTns As String = ""
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                        tbhTns = dt.Rows(0)("tab_enc").ToString.Trim
                        tbdTns = dt.Rows(0)("tab_det").ToString.Trim
                        usrTns = ""
                        If Not gUsuario Is Nothing AndAlso gUsuario.Login.Trim <> String.Empty Then
                            usrTns = gUsuario.Iniciales
                        End If

                        If tbhTns.Trim <> String.Empty AndAlso tbdTns.Trim <> String.Empty Then
                            With ComplementaryControlInfo
                                qry = "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                      "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                      "declare @actualizado int ; " & vbCrLf & _
                                      "select @cve_bloq = cve_bloq, @cve_enc = cve_enc from " & tbhTns & " where num_doc = " & Math.Abs(.Id) & " ; " & vbCrLf
                                ' The row is matched by Math.Abs(Id), but num_doc is written as Id
                                ' itself. A negative Id therefore stores a negative num_doc, which
                                ' FindBy's num_doc > 0 filter then leaves out.
                                qry &= "update " & tbhTns & " set fha_cambio = getdate(), ultimousr = '" & usrTns & "', " & _
                                                                  " num_doc = " & .Id & ", " & _
                                                                  " name = '" & Funciones.sqlEscape(.Name) & "', " & _
                                                                  " [caption] = '" & Funciones.sqlEscape(.Caption) & "', " & _
                                                                  " controltype = " & .ControlType & ", " & _
                                                                  " coordx = " & .CoordX & ", " & _
                                                                  " coordy = " & .CoordY & ", " & _
                                                                  " templateid = " & .TemplateId & ", " & _
                                                                  " pageindex = " & .PageIndex & ", " & _
                                                                  " height = " & .Height & ", " & _
                                                                  " width = " & .Width & ", " & _
                                                                  " sourcetype = " & .SourceType & ", " & _
                                                                  " [tabindex] = " & .TabIndex & ", " & _
                                                                  " sourceid = " & .SourceId & _
                                                                  " where num_doc = " & Math.Abs(.Id) & "; " & vbCrLf & _
                                      " select @actualizado = @@rowcount ;" & vbCrLf
                                ' Relations are replaced rather than merged. All detail rows for
                                ' the document are deleted, and the current Relations list is
                                ' inserted again. A null or empty list leaves the control with no
                                ' relations.
                                qry &= "delete " & tbdTns & " where num_doc = " & Math.Abs(.Id) & " ; " & vbCrLf

                                If Not .Relations Is Nothing AndAlso .Relations.Count > 0 Then
                                    For Each rel In .Relations
                                        If Not rel Is Nothing Then
                                            With rel
                                                ' Detail rows are written with num_doc taken from Id
                                                ' as given, not its absolute value.
                                                qry &= "insert into " & tbdTns & " (cve_bloq, cve_enc, num_doc, fha_alta, usuario, booksourcefield, targetprompt) " & _
                                                       "values (@cve_bloq, @cve_enc, " & ComplementaryControlInfo.Id & ", getdate(), '" & usrTns & "', '" & Funciones.sqlEscape(.BookSourceField) & "', '" & Funciones.sqlEscape(.TargetPrompt) & "'); " & vbCrLf
                                            End With
                                        End If
                                    Next
                                End If

                                ' Selected last so that ExecuteScalar returns the header update
                                ' count, not a result from the detail statements.
                                qry &= "select @actualizado ; " & vbCrLf

                                If SqlHelper.CHKConnections Is Nothing Then
                                    qry = "begin tran " & vbCrLf & qry & " commit tran"
                                End If
                                Return CInt(SqlHelper.ExecuteScalar(qry, Me.ConnectionString))
                            End With
                        Else
                            Console.WriteLine("No encontré la información de encabezado y detalle.")
                            Throw New Exception("CLS_COMPLEMENTARY_TEMPLATECONTROLS.update: No encontré la información de encabezado y detalle.")
                        End If
                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                        Throw New Exception("CLS_COMPLEMENTARY_TEMPLATECONTROLS.update: No encontré la información de encabezado y detalle.")
                    End If
                Else
                    Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                    Throw New Exception("CLS_COMPLEMENTARY_TEMPLATECONTROLS.update: No recibí los parametros de conexión (CONFIG).")
                End If
            Catch ex As Exception
                ' The log line includes the name of the method that raised the exception, taken
                ' from TargetSite, before the exception is rethrown.
                Console.WriteLine("CLS_COMPLEMENTARY_TEMPLATECONTROLS.update(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Returns Nothing when the header table name is empty or no rows match. Returned controls
        ''' do not have their Relations loaded. A null Control argument throws.
        ''' </summary>
        Public Function FindBy(ByVal Control As EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo) As List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
            Dim _Where As String = ""
            Dim dt As DataTable
            FindBy = Nothing

            Try
                Dim hMaestraTns As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
                Dim tableName As String = hMaestraTns.GetHeaderTableName(BookName)
                If Not String.IsNullOrEmpty(tableName) Then
                    If Not Control Is Nothing Then
                        Dim qry As String
                        ' A new default instance is the reference for query-by-example. A property
                        ' becomes a filter only when its value differs from the default, so a
                        ' property deliberately set to its default value cannot be searched on.
                        Dim _Template As New EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo
                        With Control
                            ' Each filter is added with "and" except the first. The filters appear
                            ' in the order checked here, not in the order the properties were set.
                            If (.ControlType <> _Template.ControlType) Then If _Where.Trim = String.Empty Then _Where &= "controltype = " & CInt(.ControlType) Else _Where &= " and controltype = " & CInt(.ControlType)
                            If (.CoordX <> _Template.CoordX) Then If _Where.Trim = String.Empty Then _Where &= "coordx = " & .CoordX Else _Where &= " and coordx = " & .CoordX
                            If (.CoordY <> _Template.CoordY) Then If _Where.Trim = String.Empty Then _Where &= "coordy = " & .CoordY Else _Where &= " and coordy = " & .CoordY
                            If (.Id <> _Template.Id) Then If _Where.Trim = String.Empty Then _Where &= "num_doc = " & .Id Else _Where &= " and num_doc = " & .Id
                            ' Name is compared with the default case-insensitively and filtered on
                            ' its trimmed value. Caption is not trimmed, and a null caption is
                            ' filtered as an empty string.
                            If (String.Compare(.Name, _Template.Name, True) <> 0) Then If _Where.Trim = String.Empty Then _Where &= "name = '" & Funciones.sqlEscape(.Name.Trim) & "'" Else _Where &= " and name = '" & Funciones.sqlEscape(.Name.Trim) & "'"
                            If (String.Compare(.Caption, _Template.Caption, True) <> 0) Then If _Where.Trim = String.Empty Then _Where &= "[caption] = '" & Funciones.sqlEscape(If(.Caption, String.Empty)) & "'" Else _Where &= " and [caption] = '" & Funciones.sqlEscape(If(.Caption, String.Empty)) & "'"
                            If (.PageIndex <> _Template.PageIndex) Then If _Where.Trim = String.Empty Then _Where &= "pageindex = " & .PageIndex Else _Where &= " and pageindex = " & .PageIndex
                            If (.TemplateId <> _Template.TemplateId) Then If _Where.Trim = String.Empty Then _Where &= "templateid = " & .TemplateId Else _Where &= " and templateid = " & .TemplateId
                            If (.Height <> _Template.Height) Then If _Where.Trim = String.Empty Then _Where &= "height = " & .Height Else _Where &= " and height = " & .Height
                            If (.Width <> _Template.Width) Then If _Where.Trim = String.Empty Then _Where &= "width = " & .Width Else _Where &= " and width = " & .Width
                            If (.SourceType <> _Template.SourceType) Then If _Where.Trim = String.Empty Then _Where &= "sourcetype = " & .SourceType Else _Where &= " and sourcetype = " & .SourceType
                            If (.SourceId <> _Template.SourceId) Then If _Where.Trim = String.Empty Then _Where &= "sourceid = " & .SourceId Else _Where &= " and sourceid = " & .SourceId
                            If (.TabIndex <> _Template.TabIndex) Then If _Where.Trim = String.Empty Then _Where &= "[tabindex] = " & .TabIndex Else _Where &= " and [tabindex] = " & .TabIndex
                        End With
                        ' num_doc > 0 is always added, so an object with only default values
                        ' returns every positive-numbered control. For example, TemplateId = 7 and
                        ' PageIndex = 2 give " where pageindex = 2 and templateid = 7 and num_doc
                        ' > 0".
                        If _Where.Trim <> String.Empty Then _Where = " where " & _Where & " and num_doc > 0" Else _Where = " where num_doc > 0"

                        qry = String.Format("select * from {0} {1}", tableName, _Where)
                        dt = SqlHelper.ExecuteDatatable(qry, Me.ConnectionString)

                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                            Dim _Templates As New List(Of EntityObjects.InternalBooks.CLS_ComplementaryTemplateControlInfo)
                            For Each dr As DataRow In dt.Rows
                                ' Rows with a null num_doc are skipped before mapping.
                                If Not IsDBNull(dr("num_doc")) Then _Templates.Add(GetEntityObject(dr))
                            Next
                            Return _Templates
                        End If
                    Else : Throw New Exception("FindBy: El objeto que se recibió no contiene referencia a objeto CompControls_Sist")
                    End If
                End If
            Catch ex As Exception
                ' Same logging as in Update: the name of the failing method and the exception
                ' message are printed, then the exception is rethrown.
                Console.WriteLine("CLS_COMPLEMENTARY_TEMPLATECONTROLS.FindBy(" & ex.TargetSite.Name & "): " & ex.Message)
                Throw ex
            End Try
        End Function

#End Region

    End Class
End Namespace
