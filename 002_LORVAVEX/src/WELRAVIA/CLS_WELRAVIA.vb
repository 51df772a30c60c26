' Stores which menu entries a user may open, taken from the checked state of a TreeView, and
' maintains the menu items and the files attached to them. CLS_WELRAVIA walks the tree from the
' children of the first root node and upserts one permission row per node into dbPERMITMENU, then
' reads those rows back by user. CLS_ITEMS maps its fields onto the columns of dbNIVMEN00 and
' builds its own SQL text; CLS_ITEMS_FILE adds file data for rows in dbDBFILE01 whose IDPADRE01 is
' the owning item's ID. The data methods catch exceptions and show them in a message box instead
' of rethrowing, so callers see Nothing, 0 or an empty string after a failure.
Imports Microsoft.VisualBasic
Imports System
Imports System.Linq
Imports System.Data
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.CLASSES
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace WELRAVIA

Public Class CLS_WELRAVIA

#Region "Usuarios"
#End Region

#Region "Acceso a Menu"
    Public Shared Sub SetPermisosMenu(Usuario As CLS_USUARIO, Tree As System.Windows.Forms.TreeView)
        Try

            ' Only the children of Tree.Nodes(0) are written; the root node itself gets no
            ' permission row. An empty tree makes Nodes(0) throw, which the Catch below reports.
            InsertMenuAccess(Usuario.Iniciales, Tree.Nodes(0))

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("CLS_WELRAVIA.SetPermisosMenu : " + ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Depth-first walk: each node's row is written before its own children are visited. Each
    ''' recursion level opens its own connection, so the parent's connection stays open while the
    ''' subtree is processed. An exception ends only the current level's loop; the caller's loop
    ''' then moves on to its next sibling.
    ''' </summary>
    Private Shared Sub InsertMenuAccess(Usuario As String, Parent As System.Windows.Forms.TreeNode)
        Dim query As String
        Dim Connection As SqlConnection = Nothing
        Dim Command As SqlCommand = Nothing
        Dim Item As System.Windows.Forms.TreeNode

        Try

            Connection = New SqlConnection(PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            Connection.Open()
            Command = New SqlCommand
            Command.Connection = Connection
            Command.CommandType = CommandType.Text

            For Each Item In Parent.Nodes
                ' Upsert keyed on user plus item. The first visit inserts a row and any later call
                ' updates permiso, so running it again never duplicates rows.
                query = "if not exists(select ID from dbPERMITMENU where (INICPW=@Usuario) and (ID_ITEM=@IdItem)) " & _
                "begin " & _
                "     insert into dbPERMITMENU(INICPW,ID_ITEM,permiso) values(@Usuario,@IdItem,@Permiso) " & _
                "end " & _
                "else " & _
                "begin " & _
                "     update dbPERMITMENU set permiso = @Permiso where (INICPW=@Usuario) and (ID_ITEM=@IdItem) " & _
                "end"
                Command.CommandText = query
                ' The same Command is reused for every node, so the previous node's parameters
                ' must be cleared before the three are added again.
                Command.Parameters.Clear()
                Command.Parameters.AddWithValue("@Usuario", Usuario.Trim)
                ' Item.Tag holds the menu item's ID and must be set on every node; a node without
                ' a Tag throws here and stops the rest of its level.
                Command.Parameters.AddWithValue("@IdItem", Item.Tag.ToString())
                ' Example: user " ABC " and a checked node whose Tag is "15" give a row with
                ' INICPW 'ABC', ID_ITEM '15' and permiso 1; an unchecked node writes 0.
                Command.Parameters.AddWithValue("@Permiso", IIf(Item.Checked = True, 1, 0))
                Command.ExecuteNonQuery()

                InsertMenuAccess(Usuario, Item)
            Next
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("CLS_WELRAVIA.InsertMenuAccess : " + ex.Message)
        Finally
            ' The connection is closed before the command and connection are disposed.
            If Connection IsNot Nothing Then Connection.Close()
            If Command IsNot Nothing Then Command.Dispose()
            If Connection IsNot Nothing Then Connection.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Returns every dbPERMITMENU row for the trimmed user as a DataTable. A user with no rows gets
    ''' an empty table, while a failed query or a Nothing user (Trim throws) gets Nothing.
    ''' </summary>
    Public Shared Function GetPermisosMenuByUsuario(Usuario As String) As DataTable
        Dim dt As New DataTable
        Dim query As String
        Dim Connection As SqlConnection = Nothing
        Dim Command As SqlCommand = Nothing
        Dim adapter As SqlDataAdapter = Nothing

        ' The result is preset to Nothing so the Catch path returns it.
        GetPermisosMenuByUsuario = Nothing
        Try
            query = "select * from dbPERMITMENU where INICPW=@Usuario"
            Dim UsuarioTrim As String = Usuario.Trim
            Connection = New SqlConnection(PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            Connection.Open()
            Command = New SqlCommand
            Command.Connection = Connection
            Command.CommandType = CommandType.Text
            Command.CommandText = query
            Command.Parameters.AddWithValue("@Usuario", UsuarioTrim)
            adapter = New SqlDataAdapter(Command)
            adapter.Fill(dt)
            GetPermisosMenuByUsuario = dt
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("CLS_WELRAVIA.GetPermisosMenuByUsuario : " + ex.Message)
        Finally
            If adapter IsNot Nothing Then adapter.Dispose()
            If Connection IsNot Nothing Then Connection.Close()
            If Command IsNot Nothing Then Command.Dispose()
            If Connection IsNot Nothing Then Connection.Dispose()
        End Try
    End Function
#End Region

End Class

#Region "ITEM"
''' <summary>
''' A menu item of dbNIVMEN00. Properties read and write private fields directly, and the SQL
''' methods build their statements from those fields.
''' </summary>
Public Class CLS_ITEMS


    ''' <summary>
    ''' Row key. Update and Deleted() use it in their WHERE clause, and Insert sets it.
    ''' </summary>
    Protected m_ID As Integer
    Private CVEITEM00 As String
    Protected OPCITEM00 As String
    Protected DESITEM00 As String
    Private ACTITEM00 As Boolean
    Private ACCITEM00 As Boolean
    Private PERITEM00 As Integer
    Private SISITEM00 As Integer
    ''' <summary>
    ''' ID of the parent menu item. It is exposed as Parent, and CLS_ITEMS_FILE uses it as the owner
    ''' key for its file rows.
    ''' </summary>
    Protected IDPADRE00 As Integer

    ''' <summary>
    ''' Used only by the Deleted overloads.
    ''' </summary>
    Private m_MenuBAL As New CLS_MENU

    Public Sub New()
    End Sub

    Public Sub New(Id As Integer)
    End Sub

    Public Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal Valor As Integer)
            m_ID = Valor
        End Set
    End Property

    Public Property [Parent]() As Integer
        Get
            Return IDPADRE00
        End Get
        Set(ByVal Valor As Integer)
            IDPADRE00 = Valor
        End Set
    End Property
    Public Property Clave() As String
        Get
            Return CVEITEM00
        End Get
        Set(ByVal Valor As String)
            CVEITEM00 = Valor
        End Set
    End Property
    Public Property Opcion() As String
        Get
            Return OPCITEM00
        End Get
        Set(ByVal Valor As String)
            OPCITEM00 = Valor
        End Set
    End Property
    Public Property Descripcion() As String
        Get
            Return DESITEM00
        End Get
        Set(ByVal Valor As String)
            DESITEM00 = Valor
        End Set
    End Property
    Public Property Activo() As Boolean
        Get
            Return ACTITEM00
        End Get
        Set(ByVal Valor As Boolean)
            ACTITEM00 = Valor
        End Set
    End Property
    Public Property Acceso() As Boolean
        Get
            Return ACCITEM00
        End Get
        Set(ByVal Valor As Boolean)
            ACCITEM00 = Valor
        End Set
    End Property
    Public Property Permiso() As Integer
        Get
            Return PERITEM00
        End Get
        Set(ByVal Valor As Integer)
            PERITEM00 = Valor
        End Set
    End Property
    Public Property Sistema() As Integer
        Get
            Return SISITEM00
        End Get
        Set(ByVal Valor As Integer)
            SISITEM00 = Valor
        End Set
    End Property

    ''' <summary>
    ''' Booleans are written as 1 or 0 and single quotes inside text are doubled before the values
    ''' are placed in the statement. If anything fails, the message is shown and the Integer default
    ''' 0 is returned.
    ''' </summary>
    Public Function Insert() As Integer
        Try
            Dim StrSQL As String
            ' The trailing SELECT makes the batch return the identity generated by the insert as a
            ' single scalar, which is converted into m_ID.
            StrSQL = "INSERT INTO dbNIVMEN00 (IDPADRE00,CLAVES00,OPCION00,DESCRI00,ACTIVA00,ACCESO00,PERMIT00,SISTEM00) " & _
                   "VALUES(" & IDPADRE00.ToString & ",'" & Replace(CVEITEM00, "'", "''") & "','" & Replace(OPCITEM00, "'", "''") & "','" & Replace(DESITEM00, "'", "''") & "'," & IIf(ACTITEM00 = True, "1", "0") & "," & IIf(ACCITEM00 = True, "1", "0") & "," & PERITEM00.ToString & "," & SISITEM00.ToString & ") " & _
                   "SELECT @@IDENTITY As 'Identity'"

            ' The new ID is stored in the ID property and is also returned.
            m_ID = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

            Return m_ID

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Insert: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes every field back to the row whose ID equals m_ID, so ID must be set first. It returns
    ''' the helper's result, or 0 after an exception.
    ''' </summary>
    Public Function Update() As Integer
        Try
            Dim StrSQL As String
            StrSQL = "UPDATE dbNIVMEN00 SET " & _
                   "IDPADRE00=" & IDPADRE00.ToString & "," & _
                   "CLAVES00='" & Replace(CVEITEM00, "'", "''") & "'," & _
                   "OPCION00='" & Replace(OPCITEM00, "'", "''") & "'," & _
                   "DESCRI00='" & Replace(DESITEM00, "'", "''") & "'," & _
                   "ACTIVA00=" & IIf(ACTITEM00 = True, "1", "0") & "," & _
                   "ACCESO00=" & IIf(ACCITEM00 = True, "1", "0") & "," & _
                   "PERMIT00=" & PERITEM00.ToString & "," & _
                   "SISTEM00=" & SISITEM00.ToString & " " & _
                   "WHERE ID=" & m_ID & ";"

            Dim resultado As Integer = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)

            Return resultado

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Update: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Deletes the item with the current ID through the Id overload.
    ''' </summary>
    Public Sub Deleted()
        Deleted(m_ID)
    End Sub
    Public Sub Deleted(Id As Integer)
        Try
            m_MenuBAL.Delete(Id)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Insert: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the direct children of the given parent item, ordered by CLAVES00. The result is
    ''' Nothing on failure.
    ''' </summary>
    Public Shared Function GetMenu_(Id As Integer) As DataTable
        GetMenu_ = Nothing
        Try
            Dim StrSQL As String = "SELECT * FROM dbNIVMEN00 WHERE IDPADRE00=" & Id.ToString & " ORDER BY CLAVES00;"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            GetMenu_ = dt
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetMenu_: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Looks up an item by its CLAVES00 text with quotes doubled. It returns the first matching
    ''' row, or Nothing when there is no match, no table or an error.
    ''' </summary>
    Public Shared Function GetItemByClave_(cClave As String) As DataRow
        GetItemByClave_ = Nothing
        Try
            Dim StrSQL As String = "SELECT * FROM dbNIVMEN00 WHERE CLAVES00='" & Replace(cClave.ToString, "'", "''") & "';"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            If dt Is Nothing = False Then
                If dt.Rows.Count > 0 Then
                    GetItemByClave_ = dt.Rows(0)
                Else
                    GetItemByClave_ = Nothing
                End If
            Else
                GetItemByClave_ = Nothing
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetItemByClave_: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows of dbDBEXEC02, the table that CLS_ITEMS_FILE.Tipo refers to by ID.
    ''' </summary>
    Public Shared Function GetTiposArchivo_() As DataTable
        GetTiposArchivo_ = Nothing
        Try
            Dim StrSQL As String = "SELECT * FROM dbDBEXEC02;"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            GetTiposArchivo_ = dt
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetItemOptions_: " & ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Gives the trimmed TIPO02 text for a type ID. An unknown ID or a failure returns an empty
    ''' string.
    ''' </summary>
    Public Shared Function GetTipoArchivobyId_(idTipo As Integer) As String
        GetTipoArchivobyId_ = ""
        Try
            Dim StrSQL As String = "SELECT TIPO02 FROM dbDBEXEC02 WHERE ID = " & idTipo & ";"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                GetTipoArchivobyId_ = dt.Rows(0)("TIPO02").ToString.Trim()
            Else
                GetTipoArchivobyId_ = ""
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetItemOptions_: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Lists the files attached to an item together with their type's TIPO02, RUTA02 and ICON02.
    ''' Because of the inner join, files whose TIPO01 has no dbDBEXEC02 row are left out.
    ''' </summary>
    Public Shared Function GetItemOptions_(Id As Integer, includeFile As Boolean) As DataTable
        GetItemOptions_ = Nothing
        Try
            Dim StrSQL As String = "SELECT     dbo.dbDBFILE01.id, dbo.dbDBFILE01.IDPADRE01,dbo.dbDBFILE01.tipo01,dbo.dbDBFILE01.archivo01,dbo.dbDBFILE01.DESCCT01,dbo.dbDBFILE01.DESCLG01,dbo.dbDBFILE01.PARAM01,dbo.dbDBFILE01.ICONO01,dbo.dbDBFILE01.FHAALTA01,dbo.dbDBFILE01.FHAMOD01,dbo.dbDBFILE01.USRALTA01,dbo.dbDBFILE01.USRMOD01,dbo.dbDBFILE01.FHAFILE01,dbo.dbDBFILE01.FILELEN01,dbo.dbDBFILE01.UrlDocumentation,"
            ' FILE01 holds the stored file bytes and is selected only when asked for. Each
            ' fragment must keep its trailing comma so the next one joins correctly.
            If includeFile = True Then
                StrSQL += "dbo.dbDBFILE01.FILE01,"
            End If
            StrSQL += "dbo.dbDBEXEC02.TIPO02, dbo.dbDBEXEC02.RUTA02, dbo.dbDBEXEC02.ICON02 FROM dbo.dbDBFILE01 INNER JOIN dbo.dbDBEXEC02 ON dbo.dbDBFILE01.TIPO01 = dbo.dbDBEXEC02.ID WHERE(dbo.dbDBFILE01.IDPADRE01 = " & Id.ToString & ")"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            GetItemOptions_ = dt
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetItemOptions_: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the parent ID of an item, or 0 when the item does not exist. A failure, including a
    ''' DBNull parent that cannot convert, also yields the Integer default 0.
    ''' </summary>
    Public Shared Function GetPadre_(Id As Integer) As Integer
        Try
            Dim StrSQL As String = "SELECT IDPADRE00 FROM dbNIVMEN00 WHERE ID=" & Id.ToString
            Dim dt As DataTable = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            If dt.Rows.Count > 0 Then
                GetPadre_ = dt.Rows(0)("IDPADRE00")
            Else
                GetPadre_ = 0
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetPadre_: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns all menu items ordered by CLAVES00, or Nothing on failure.
    ''' </summary>
    Public Shared Function GetMenu() As DataTable
        GetMenu = Nothing
        Try
            Dim StrSQL As String = "SELECT * FROM dbNIVMEN00 ORDER BY CLAVES00;"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            GetMenu = dt
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("CLS_ITEM.GetMenu: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The ID is taken as text and quoted, so SQL Server converts it for the comparison. It returns
    ''' the first row or Nothing.
    ''' </summary>
    Public Shared Function GetItemById_(id As String) As DataRow
        GetItemById_ = Nothing
        Try
            Dim StrSQL As String = "SELECT * FROM dbNIVMEN00 WHERE id='" & Replace(id, "'", "''") & "';"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            If dt Is Nothing = False Then
                If dt.Rows.Count > 0 Then
                    GetItemById_ = dt.Rows(0)
                Else
                    GetItemById_ = Nothing
                End If
            Else
                GetItemById_ = Nothing
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetItemById_: " & ex.Message)
        End Try
    End Function

End Class
''' <summary>
''' A file attached to a menu item. The inherited Parent is the owning item's ID, and Insert and
''' Clear act on dbDBFILE01 rows with that IDPADRE01.
''' </summary>
Public Class CLS_ITEMS_FILE
    Inherits CLS_ITEMS


    Private ARCHITEM00 As String
    Private TIPITEM00 As Integer
    Private PARITEM00 As String
    Private user00 As String
    Private fileLength00 As Integer
    Private fileDate00 As DateTime
    ''' <summary>
    ''' Optional icon bytes; when left as Nothing, ICONO01 is not set on insert.
    ''' </summary>
    Public Icono() As Byte
    ''' <summary>
    ''' Optional file content for FILE01; when left as Nothing, the column is not set on insert.
    ''' </summary>
    Public ActualFile() As Byte
    Private m_UrlDocumentation As String

    ''' <summary>
    ''' The parent is fixed here because Insert and Clear both key on it.
    ''' </summary>
    Public Sub New(ByVal IDparent As Integer)
        MyBase.New()
        Parent = IDparent
    End Sub

    Public Property Archivo() As String
        Get
            Return ARCHITEM00
        End Get
        Set(ByVal Valor As String)
            ARCHITEM00 = Valor
        End Set
    End Property
    Public Property Tipo() As Integer
        Get
            Return TIPITEM00
        End Get
        Set(ByVal Valor As Integer)
            TIPITEM00 = Valor
        End Set
    End Property
    Public Property FileLength() As Integer
        Get
            Return fileLength00
        End Get
        Set(ByVal Valor As Integer)
            fileLength00 = Valor
        End Set
    End Property
    Public Property Parametros() As String
        Get
            Return PARITEM00
        End Get
        Set(ByVal Valor As String)
            PARITEM00 = Valor
        End Set
    End Property
    Public Property User() As String
        Get
            Return user00
        End Get
        Set(ByVal value As String)
            user00 = value
        End Set
    End Property
    Public Property FileDate() As DateTime
        Get
            Return fileDate00
        End Get
        Set(ByVal Valor As DateTime)
            fileDate00 = Valor
        End Set
    End Property
    Public Property UrlDocumentation() As String
        Get
            Return m_UrlDocumentation
        End Get
        Set(ByVal value As String)
            m_UrlDocumentation = value
        End Set
    End Property
    ''' <summary>
    ''' This Insert hides the base one by name. A call through a CLS_ITEMS-typed reference still
    ''' runs the base version, which writes to dbNIVMEN00 instead.
    ''' </summary>
    Public Function Insert() As Integer
        Dim dt As New DataTable
        Dim da As PROCNASA.DataAccess.CLS_DATA
        Try

            da = New PROCNASA.DataAccess.CLS_DATA(PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            ' The condition is always false, so Fill loads only the column schema. This lets
            ' NewRow below create a row with every dbDBFILE01 column.
            da.SetDataAdapter_("SELECT * FROM dbDBFILE01 WHERE 1 > 2")
            da.DataAdapter.Fill(dt)
            Dim newRow As DataRow = dt.NewRow()
            newRow("IDPADRE01") = IDPADRE00.ToString.Trim
            newRow("TIPO01") = TIPITEM00.ToString.Trim
            newRow("ARCHIVO01") = ARCHITEM00
            ' Only the first 30 characters of Opcion go to DESCCT01; a 45-character option keeps
            ' characters 1 to 30.
            newRow("DESCCT01") = Mid(OPCITEM00, 1, 30)
            newRow("DESCLG01") = DESITEM00
            newRow("PARAM01") = PARITEM00
            If Icono IsNot Nothing Then
                newRow("ICONO01") = Icono
            End If
            ' The creation time is the local clock at insert time.
            newRow("FHAALTA01") = Now
            newRow("USRALTA01") = user00
            ' #1/1/0001# is the DateTime default, so an unset FileDate leaves FHAFILE01
            ' unassigned. The same holds for a FileLength of 0.
            If Not fileDate00 = #1/1/0001# Then
                newRow("FHAFILE01") = fileDate00
            End If
            If Not fileLength00 = 0 Then
                newRow("FILELEN01") = fileLength00
            End If
            If ActualFile IsNot Nothing Then
                newRow("FILE01") = ActualFile
            End If
            newRow("UrlDocumentation") = UrlDocumentation
            dt.Rows.Add(newRow)
            ' DataAdapter.Update sends the single added row and returns the number of rows it
            ' wrote, so success gives 1. After an exception the result is 0.
            Insert = da.DataAdapter.Update(dt)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Insert: " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Deletes every file row belonging to this object's parent item, not a single file.
    ''' </summary>
    Public Sub Clear()
        Try
            Dim StrSQL As String
            StrSQL = "DELETE FROM dbDBFILE01 WHERE IDPADRE01=" & IDPADRE00.ToString & ";"
            Dim resultado As Integer = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Insert: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns every column of the parent item's file rows, including the file bytes, with no type
    ''' join. The result is Nothing on failure.
    ''' </summary>
    Public Shared Function GetAllFiles_(Id As Integer) As DataTable
        GetAllFiles_ = Nothing
        Try
            Dim StrSQL As String = "SELECT * FROM dbDBFILE01 WHERE IDPADRE01=" & Id.ToString & ";"
            Dim dt As DataTable
            dt = PROCNASA.DataAccess.SqlHelper.ExecuteDatatable(StrSQL, PROCNASA.GLOBAL.CONFIG.WelraviaConnectionString)
            GetAllFiles_ = dt
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("GetAllFiles_: " & ex.Message)
        End Try
    End Function

End Class
#End Region


End Namespace
