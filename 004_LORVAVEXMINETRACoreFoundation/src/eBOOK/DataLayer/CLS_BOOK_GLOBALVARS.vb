' Reads and writes the global-variable records kept in the header table of the book registered in
' dbconf_bloq as 'Book_GlobalVars_Sist'. Each call looks up that table's name again through
' dbMaestra. An instance holds one record (num_doc, book_id, book_field): the id constructor loads
' it, insert adds a new header row numbered from the block's current folio, and Delete marks a row
' by negating its num_doc. findBy turns the non-default properties of a sample instance into a
' WHERE clause, skips non-positive num_doc, and returns one loaded instance per match. Failures
' are mostly written to the console and returned as -1 or Nothing rather than thrown.
Imports System.ComponentModel
Imports System.Windows.Forms

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
Public Class CLS_BOOK_GLOBALVARS

#Region "Private objects"
    ''' <summary>
    ''' The queries below spell this text out literally, so changing the constant alone does not
    ''' change which block they read.
    ''' </summary>
    Public Const bookName_ = "Book_GlobalVars_Sist"

    ''' <summary>
    ''' Backs Id and holds the row's num_doc; Delete turns it negative in the table, and findBy only
    ''' returns rows where it is above zero.
    ''' </summary>
    Private m_num_doc As Integer
    Private m_bookId As Integer
    ''' <summary>
    ''' Starts empty rather than Nothing so Trim calls and findBy's comparison with a fresh instance
    ''' work on an unset value.
    ''' </summary>
    Private m_bookField As String = ""
#End Region

#Region "Interfaz de Propiedades"

    <Description("Indicates the Id of the variable."), Category("Datos"), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
    Public Property Id() As Integer
        Get
            Return m_num_doc
        End Get
        Set(ByVal value As Integer)
            m_num_doc = value
        End Set
    End Property

    <Description("Indicates the book where the variable is located."), Category("Datos"), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
    Public Property BOOK_Id() As Integer
        Get
            Return m_bookId
        End Get
        Set(ByVal value As Integer)
            m_bookId = value
        End Set
    End Property

    <Description("Indicates the name of the variable."), Category("Datos"), Browsable(False), [ReadOnly](True), Bindable(False), DesignOnly(False)>
    Public Property Book_Field() As String
        Get
            Return m_bookField
        End Get
        Set(ByVal value As String)
            m_bookField = value
        End Set
    End Property

#End Region

#Region "Interfaz de la Clase"
    ''' <summary>
    ''' Leaves the fields at 0 and "", which findBy treats as "no filter" for each property.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Loads the row whose num_doc equals id; if none is found, the fields keep their defaults and
    ''' a message box is shown.
    ''' </summary>
    Public Sub New(ByVal id As Integer)
        getGlobalVariable(id)
    End Sub

#Region "CRUD de la clase"
    ''' <summary>
    ''' Returns the num_doc given to the new row, or -1 when configuration, the book lookup or the
    ''' query fails. m_num_doc is not updated, so callers must keep the return value.
    ''' </summary>
    Public Function insert() As Integer
        Dim EncTableName As String = ""
        Dim DetTableName As String = ""
        Dim strScript As String = ""
        Dim dt_book As System.Data.DataTable
        Dim UserId As String = ""

        Try
            If CONFIG IsNot Nothing AndAlso CONFIG.SystemConnectionString.Trim() <> String.Empty Then
                ' Verificar que exista el book de variables globales
                ' ==========================================
                strScript = "select m.tab_enc, m.tab_det from dbMaestra m " & _
                            "inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq " & _
                            "where b.des_bloq = 'Book_GlobalVars_Sist' and interno = 1 and estatus = 'A';"

                dt_book = SqlHelper.ExecuteDatatable(strScript, CONFIG.SystemConnectionString)
                ' Only the first matching book row is used.
                If dt_book IsNot Nothing AndAlso dt_book.Rows.Count > 0 Then
                    EncTableName = dt_book.Rows(0)("tab_enc").ToString.Trim()
                    DetTableName = dt_book.Rows(0)("tab_det").ToString.Trim()

                    ' UserId stays empty when there is no logged-in user, and an empty name is
                    ' then stored in usuario.
                    If gUsuario IsNot Nothing AndAlso gUsuario.Login.Trim <> String.Empty Then
                        UserId = gUsuario.Iniciales
                    End If

                    ' Both names must be non-empty, although the script only writes to the header
                    ' table.
                    If EncTableName.Trim() <> String.Empty AndAlso DetTableName.Trim() <> String.Empty Then
                        ' Insertar en la tabla del encabezado.
                        ' =========================================================================================
                        strScript = "declare @num_doc numeric(18,0) ;" & vbCrLf & _
                                    "declare @cve_enc numeric(18,0) ;" & vbCrLf & _
                                    "declare @cve_bloq numeric(18,0) ;" & vbCrLf & _
                                    "select @cve_bloq = cve_bloq, @num_doc = fol_act from dbconf_bloq where des_bloq = 'Book_GlobalVars_Sist' and estatus = 'A' and interno = 1; " & vbCrLf

                        ' Doubles quotes in the user initials, cuts book_field to its first 50
                        ' characters before escaping, and inserts m_bookId as a bare number.
                        strScript &= "insert into " & EncTableName & "(cve_bloq, num_doc, fha_alta, usuario, book_id, book_field) " & _
                                     "values (@cve_bloq, @num_doc, getdate(), '" & Replace(UserId, "'", "''") & "', " & m_bookId & ", '" & ModFunciones.sqlEscape(Mid(m_bookField, 1, 50)) & "'); " & vbCrLf & _
                                     "select @cve_enc = @@identity ;" & vbCrLf

                        strScript &= "update dbconf_bloq set fol_act = fol_act + 1 where cve_bloq = @cve_bloq ;" & vbCrLf

                        strScript &= "select @num_doc ; " & vbCrLf

                        ' Ejecutar el script
                        ' --------------------------------------
                        strScript = "begin tran " & vbCrLf & _
                                     strScript & _
                                    " commit tran"
                        ' The scalar is the final select @num_doc, converted to Integer on return.
                        Return SqlHelper.ExecuteScalar(strScript, CONFIG.SystemConnectionString)

                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                        Return -1
                    End If

                Else
                    Console.WriteLine("No encontré la información de encabezado y detalle.")
                    Return -1
                End If

            Else
                Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                Return -1
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK_GLOBALVARS.insert(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try

    End Function
    ''' <summary>
    ''' Soft-deletes by negating num_doc on rows equal to Id. For example, 7 becomes -7, which
    ''' findBy then skips. A second call matches nothing, because -7 no longer equals 7. Returns -1
    ''' on the same failure paths as insert.
    ''' </summary>
    Public Function Delete() As Integer
        Dim EncTableName As String = ""
        Dim DetTableName As String = ""
        Dim strScript As String = ""
        Dim dt_book As System.Data.DataTable
        Dim UserId As String = ""

        Try
            If CONFIG IsNot Nothing AndAlso CONFIG.SystemConnectionString.Trim() <> String.Empty Then
                ' Verificar que exista el book de variables globales
                ' ==========================================
                strScript = "select m.tab_enc, m.tab_det from dbMaestra m " &
                            "inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq " &
                            "where b.des_bloq = 'Book_GlobalVars_Sist' and interno = 1 and estatus = 'A';"

                dt_book = SqlHelper.ExecuteDatatable(strScript, CONFIG.SystemConnectionString)
                If dt_book IsNot Nothing AndAlso dt_book.Rows.Count > 0 Then
                    EncTableName = dt_book.Rows(0)("tab_enc").ToString.Trim()
                    DetTableName = dt_book.Rows(0)("tab_det").ToString.Trim()

                    If gUsuario IsNot Nothing AndAlso gUsuario.Login.Trim <> String.Empty Then
                        UserId = gUsuario.Iniciales
                    End If

                    If EncTableName.Trim() <> String.Empty AndAlso DetTableName.Trim() <> String.Empty Then
                        ' Marcar como eliminado el registro en la tabla del encabezado.
                        strScript = "update " & EncTableName & " set num_doc = (num_doc * (-1)) where num_doc = " & m_num_doc
                        Return SqlHelper.ExecuteScalar(strScript, CONFIG.SystemConnectionString)

                    Else
                        Console.WriteLine("No encontré la información de encabezado y detalle.")
                        Return -1
                    End If

                Else
                    Console.WriteLine("No encontré la información de encabezado y detalle.")
                    Return -1
                End If

            Else
                Console.WriteLine("No recibí los parametros de conexión (CONFIG).")
                Return -1
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK_GLOBALVARS.insert(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End Try

    End Function
#End Region

    ''' <summary>
    ''' Copies the first returned row into the fields. A DBNull num_doc or book_id leaves the
    ''' current value in place, and a DBNull book_field becomes "" through ToString.
    ''' </summary>
    Private Sub getGlobalVariable(ByVal id As Integer)
        Try
            Dim mbg As System.Data.DataTable = getBookVarEnc(id)
            If mbg IsNot Nothing AndAlso mbg.Rows.Count > 0 Then

                If Not IsDBNull(mbg.Rows(0)("num_doc")) Then m_num_doc = CInt(mbg.Rows(0)("num_doc"))
                If Not IsDBNull(mbg.Rows(0)("book_id")) Then m_bookId = CInt(mbg.Rows(0)("book_id"))
                m_bookField = mbg.Rows(0)("book_field").ToString.Trim()

            Else
                ' Also reached when getBookVarEnc returns Nothing after an error.
                MessageBox.Show("No encontré la información de la página seleccionada seleccionado.")
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CLS_BOOK_GLOBALVARS.getPageConfig(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns all columns of header rows with the given num_doc, or Nothing if any exception is
    ''' raised.
    ''' </summary>
    Private Function getBookVarEnc(ByVal GlobalVarId As Integer) As System.Data.DataTable
        Try
            ' Obtener el nombre de la tabla de encabezado del book de variables globales
            Dim EncTableName As String = getEncTableName()

            Dim strScript As String = "select * from " & EncTableName & " where num_doc = " & GlobalVarId & " ; "
            Return SqlHelper.ExecuteDatatable(strScript, CONFIG.SystemConnectionString)

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK_GLOBALVARS.getBookVarEnc(" & ex.TargetSite.Name & "): " & ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shared so findBy can use it without an instance. Returns "" when CONFIG is missing, no book
    ''' row exists or the query fails; callers test for that value.
    ''' </summary>
    Private Shared Function getEncTableName() As String
        Try
            Dim strScript As String
            Dim dt_book As System.Data.DataTable

            If CONFIG IsNot Nothing AndAlso CONFIG.SystemConnectionString <> String.Empty Then
                ' Verificar que exista el book de variables globales
                strScript = "select m.tab_enc from dbMaestra m " & _
                            "inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq " & _
                            "where b.des_bloq = 'Book_GlobalVars_Sist' and interno = 1 and estatus = 'A';"

                dt_book = SqlHelper.ExecuteDatatable(strScript, CONFIG.SystemConnectionString)
                If dt_book IsNot Nothing AndAlso dt_book.Rows.Count > 0 Then Return dt_book.Rows(0)("tab_enc").ToString.Trim()
                Return ""
            Else
                Console.WriteLine("No recibí el objeto que contiene los parámetros de conexión (CONFIG)")
                Return ""
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK_GLOBALVARS.getEncTableName(" & ex.TargetSite.Name & "): " & ex.Message)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Filters on each property of GlobalVar that differs from a new instance's default, joining
    ''' the conditions with "and". Returns matching records in num_doc order.
    ''' </summary>
    Public Shared Function findBy(ByVal GlobalVar As CLS_BOOK_GLOBALVARS) As CLS_BOOK_GLOBALVARS()
        Dim whereCla As String = ""
        ' Stays Nothing when GlobalVar is Nothing, the table name is missing, no rows match or an
        ' error occurs; callers get Nothing rather than an empty array.
        findBy = Nothing

        Try
            If GlobalVar IsNot Nothing Then
                Dim GlobalVarCompare = New CLS_BOOK_GLOBALVARS()

                ' The comparison is trimmed and case-insensitive against "", so only a non-blank
                ' Book_Field filters. The untrimmed value, with its quotes doubled, goes into the
                ' SQL.
                If GlobalVar.Book_Field.Trim.ToUpper <> GlobalVarCompare.Book_Field.Trim.ToUpper Then
                    If whereCla.Trim() = String.Empty Then
                        whereCla &= "book_field = '" & Replace(GlobalVar.Book_Field, "'", "''") & "'"
                    Else
                        whereCla &= " and book_field = '" & Replace(GlobalVar.Book_Field, "'", "''") & "'"
                    End If
                End If

                ' Because 0 is the default, a search cannot filter on book 0 or num_doc 0.
                If GlobalVar.BOOK_Id <> GlobalVarCompare.BOOK_Id Then
                    If whereCla.Trim() = String.Empty Then
                        whereCla &= "book_id = " & GlobalVar.BOOK_Id
                    Else
                        whereCla &= " and book_id = " & GlobalVar.BOOK_Id
                    End If
                End If

                If GlobalVar.Id <> GlobalVarCompare.Id Then
                    If whereCla.Trim() = String.Empty Then
                        whereCla &= "num_doc = " & GlobalVar.Id
                    Else
                        whereCla &= " and num_doc = " & GlobalVar.Id
                    End If
                End If

                ' Example: Book_Field "TOTAL" with BOOK_Id 3 gives " where book_field = 'TOTAL'
                ' and book_id = 3 and num_doc > 0". A blank sample lists every non-deleted row.
                If whereCla.Trim() <> String.Empty Then
                    whereCla = " where " & whereCla & " and num_doc > 0"
                Else
                    whereCla = " where num_doc > 0"
                End If

                Dim strScript As String = ""
                Dim EncTableName As String = getEncTableName()
                If EncTableName IsNot Nothing AndAlso EncTableName.Trim() <> String.Empty Then
                    strScript = "select num_doc from " & EncTableName & " " & _
                                whereCla & " order by num_doc;"

                    Dim dt As System.Data.DataTable = SqlHelper.ExecuteDatatable(strScript, CONFIG.SystemConnectionString)
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim dataresults As CLS_BOOK_GLOBALVARS()
                        ' Starts as an empty array and grows by one slot per row.
                        ReDim dataresults(-1)
                        For Each dr As System.Data.DataRow In dt.Rows
                            ReDim Preserve dataresults(dataresults.Length)
                            ' Each result reloads its full row through the id constructor, costing
                            ' one extra table-name lookup and query per match.
                            dataresults(dataresults.Length - 1) = New CLS_BOOK_GLOBALVARS(dr("num_doc"))
                        Next
                        Return dataresults
                    End If

                Else
                    Console.WriteLine("No encontré la tabla de encabezado del book de variables globales para book.")
                End If

            Else
                Console.WriteLine("El objeto que se recibió no contiene referencia a objeto CLS_BOOK_GLOBALVARS")
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_BOOK_GLOBALVARS.findBy(" & ex.TargetSite.Name & "): " & ex.Message)
            findBy = Nothing
        End Try

    End Function

#End Region

End Class
End Namespace
