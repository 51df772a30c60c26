' Resolves the physical header tables behind two CRM books and queries them by list id. Each class
' finds its table with a private GetHDRTableName, which joins dbmaestra to dbconf_bloq on the
' block key and filters by book description, interno = 1 and active status. The public methods
' call it first and then build their query against the name it returns. All queries run through
' SqlHelper on the system connection string, and errors are caught and reported rather than
' thrown, so callers get a default value (empty string, False, 0 or Nothing).
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer
    Public Class CLS_CRM
        ''' <summary>
        ''' Holds the same book name that CLS_CRM_LISTCATALOG.BookName and its lookup query use.
        ''' </summary>
        Public Const ListCatalog As String = "CRM02_SISTEMA"
    End Class

    Public Class CLS_CRM_LISTCATALOG
        Public Const BookName As String = "CRM02_SISTEMA"
        ''' <summary>
        ''' Returns the trimmed tab_enc of the first matching row, or an empty string when no row
        ''' matches or the query throws; if several rows match, only the first counts.
        ''' </summary>
        Private Shared Function GetHDRTableName() As String
            Dim hdr_tab_enc As String = ""
            Try
                Dim strSQL As String = "select m.tab_enc from dbmaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'CRM02_SISTEMA' and b.interno = 1 and estatus = 'A';"
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    hdr_tab_enc = dt.Rows(0).Item("tab_enc").ToString.Trim
                    Return hdr_tab_enc
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_CRM_LISTCATALOG.GetHDRTableName: " & ex.Message)
            End Try
            Return hdr_tab_enc
        End Function
        ''' <summary>
        ''' A list counts as CRM when the catalog table holds at least one num_doc row with that
        ''' list_id; an empty table name, a zero count or any error all give False, and an error
        ''' also shows a message box.
        ''' </summary>
        Public Shared Function isCRMList(ByVal bookId As Integer) As Boolean
            Try
                Dim tableName As String = GetHDRTableName()
                If Not tableName Is Nothing AndAlso tableName.Trim <> "" Then
                    ' list_id is compared as a quoted string, so bookId 42 produces where
                    ' list_id='42'.
                    Dim strSQLSelect As String = "select count(num_doc) from " & tableName & " where list_id='" & bookId & "'"
                    Dim efoliosCount As Integer = SqlHelper.ExecuteScalar(strSQLSelect, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                    If efoliosCount > 0 Then
                        Return True
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("Error en funcion CLS_CRM_LISTCATALOG.isCRMList: " & ex.Message, "Aviso")
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Maps a list to the cve_bloq of the book whose des_bloq equals the list's master_book;
        ''' after a caught exception the function ends without a Return, so it yields the Integer
        ''' default 0.
        ''' </summary>
        Public Shared Function GetCRMMasterBookId(ByVal listId As Integer) As Integer
            Try
                Dim strSQL As String = "select b.cve_bloq from dbconf_bloq b inner join " & GetHDRTableName() & " l on b.des_bloq = l.master_book where l.list_id = '" & listId & "';"
                Return SqlHelper.ExecuteScalar(strSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_CRM_LISTCATALOG.InGetCRMMasterBookIdsert: " & ex.Message)
            End Try
        End Function


    End Class

    ''' <summary>
    ''' Carries values for one field of a list; only List_Name, List_Id and Field_Name are exposed
    ''' as properties.
    ''' </summary>
    Public Class CLS_CRM_LISTMASTERFIELDS
        Public Const BookName As String = "CRM06_SISTEMA"
        Private m_List_Name As String = ""
        Public Property List_Name() As String
            Get
                Return Me.m_List_Name
            End Get
            Set(ByVal value As String)
                Me.m_List_Name = value
            End Set
        End Property
        Private m_List_Id As Integer
        Public Property List_Id() As Integer
            Get
                Return Me.m_List_Id
            End Get
            Set(ByVal value As Integer)
                Me.m_List_Id = value
            End Set
        End Property
        Private m_Field_Name As String = ""
        Public Property Field_Name() As String
            Get
                Return Me.m_Field_Name
            End Get
            Set(ByVal value As String)
                Me.m_Field_Name = value
            End Set
        End Property
        Private m_Field_Id As Integer
        Private m_Column_Name As String = ""
        Private m_Parent_Book As String = ""
        Private m_Parent_Id As Integer
        ''' <summary>
        ''' Uses the same lookup as the catalog class but for CRM06_SISTEMA, returning an empty
        ''' string when nothing matches.
        ''' </summary>
        Private Shared Function GetHDRTableName() As String
            Dim hdr_tab_enc As String = ""
            Try
                Dim strSQL As String = "select m.tab_enc from dbmaestra m inner join dbconf_bloq b on m.cve_bloq = b.cve_bloq where b.des_bloq = 'CRM06_SISTEMA' and b.interno = 1 and estatus = 'A';"
                Dim dt As DataTable = SqlHelper.ExecuteDatatable(strSQL, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                    hdr_tab_enc = dt.Rows(0).Item("tab_enc").ToString.Trim
                    Return hdr_tab_enc
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_CRM_LISTMASTERFIELDS.GetHDRTableName: " & ex.Message)
            End Try
            Return hdr_tab_enc
        End Function
        ''' <summary>
        ''' Returns every column of the rows for listid from the fields table, or Nothing when the
        ''' table name is empty or the query fails, so callers must check for Nothing before reading
        ''' rows.
        ''' </summary>
        Public Shared Function GetFieldsInfo(listid As Integer) As DataTable
            Try
                Dim tableName As String = GetHDRTableName()
                If Not tableName Is Nothing AndAlso tableName.Trim <> "" Then
                    Dim strSQLSelect As String = "select * from " & tableName & " where list_id='" & listid & "'"
                    Return SqlHelper.ExecuteDatatable(strSQLSelect, LORVAVEX.EVRERA.GLOBAL.CONFIG.SystemConnectionString)
                End If
            Catch ex As Exception
                Console.WriteLine("Error en la función CLS_CRM_LISTMASTERFIELDS.GetFieldsInfo: " & ex.Message)
            End Try
            Return Nothing
        End Function
    End Class
End Namespace
