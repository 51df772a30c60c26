' Grants menu permissions, caches menu item files on disk, extracts shell icons and checks the
' configured SQL Server databases. AgregaOpcionaTodos writes through PROCNASA.DataAccess.SqlHelper
' using PROCNASA.[GLOBAL].CONFIG.CONN_STRING_SIST, which GetConfiguracionGeneral fills, so that
' function has to run first. saveFile writes an item's stored bytes under MINETRATEMP beside the
' executable and returns the path, whose icon ExtraerIcono or ExtraerImagenIcono can then read
' through the shell32 and user32 declarations. Each routine catches its own errors and reports
' them by message box or by an empty or False result.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlClient

Namespace WELRAVIA
Module MOD_FUNCIONES

#Region "FUNCIONES Y PROCEDIMIENTOS SEGURIDAD"
    ''' <summary>
    ''' Sets PERMISO = 1 on the item for every user from CLS_USUARIO.GetAllUsuario_, then calls
    ''' itself for the item's parent, so the whole ancestor chain is granted. Example: option 12
    ''' under parent 5, whose parent is 0, grants 12, then 5, and stops. An empty or Nothing user
    ''' table writes nothing, but the parent is still processed.
    ''' </summary>
    Public Sub AgregaOpcionaTodos(ByVal opcion As Integer)

        Dim table As DataTable
        Dim sql As String, cant As Integer, id_padre As Integer

        Try

            table = CLS_USUARIO.GetAllUsuario_()

            If Not table Is Nothing AndAlso table.Rows.Count > 0 Then

                For Each Row As DataRow In table.Rows

                    ' Doubling single quotes keeps a user code with an apostrophe from breaking
                    ' the quoted literal in the concatenated SQL; opcion is an Integer and needs
                    ' no quoting.
                    Dim inicpw As String = Replace(Row("INICPW").ToString.Trim, "'", "''")

                    ' One batch updates an existing row or inserts a new one, so calling again for
                    ' the same user and option adds no duplicate row.
                    sql = "IF EXISTS(SELECT INICPW FROM dbPERMITMENU WHERE INICPW = '" & inicpw & "' AND ID_ITEM = " & opcion & _
                      ") UPDATE dbPERMITMENU SET PERMISO = 1 WHERE INICPW = '" & inicpw & "' AND ID_ITEM = " & opcion & _
                      "; ELSE INSERT INTO dbPERMITMENU (INICPW, ID_ITEM, PERMISO) VALUES('" & inicpw & "', " & opcion & _
                      ", 1)"

                    cant = PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(sql, PROCNASA.[GLOBAL].CONFIG.CONN_STRING_SIST)

                Next

            End If

            ' A parent of 0 or less ends the recursion at the top of the menu tree.
            id_padre = CLS_ITEMS.GetPadre_(opcion)

            If id_padre > 0 Then

                AgregaOpcionaTodos(id_padre)

            End If

        Catch ex As Exception

            MessageBox.Show("Error en la función AgregaPermiso(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub
#End Region


    ''' <summary>
    ''' Returns the local path of the file held in the item's first option row. Returns an empty
    ''' string when the item is missing or inactive, has no option rows, has a null FILE01, or any
    ''' step throws.
    ''' </summary>
    Function saveFile(ByVal menuItemId As Integer) As String
        Dim MyData As DataRow
        Dim MyTable As DataTable
        Dim SaveFilename As String
        Dim SendBytes() As Byte
        Dim LocalSize As Integer

        Try

            'obtener los datos del Item
            MyData = CLS_ITEMS.GetItemById_(menuItemId)
            If MyData Is Nothing Then
                Return ""
            End If

            'Verifica si el menu no esta activo, devolver cadena vacia
            If Not MyData("ACTIVA00") Then
                Return ""
            End If

            'obtener las Opciones del Item actual
            MyTable = CLS_ITEMS.GetItemOptions_(CInt(MyData("ID").ToString.Trim), True)

            'asegurarse que existe opciones
            If MyTable.Rows.Count > 0 Then

                'verificar si en el campo hay información
                If Not (IsDBNull(MyTable.Rows(0)("FILE01"))) Then
                    Dim FileLocal As String, fechaPadre As Date

                    FileLocal = MyTable.Rows(0)("ARCHIVO01").ToString.Trim
                    Dim shortFilename As String = Path.GetFileName(FileLocal)


                    ' Without FHAFILE01 the current time becomes the prefix, so every call builds
                    ' a new name and writes a fresh copy.
                    If Not (IsDBNull(MyTable.Rows(0)("FHAFILE01"))) Then
                        fechaPadre = MyTable.Rows(0)("FHAFILE01")
                    Else
                        fechaPadre = Now()
                    End If

                    Dim prefijo As String
                    prefijo = Format(fechaPadre, "yyyyMMddHHmmss")

                    'obtener el archivo binario
                    SendBytes = MyTable.Rows(0)("FILE01")
                    ' una ubicación temporal 
                    Dim strFic As String

                    Dim nuevoDirectorio As String = Application.StartupPath & "\MINETRATEMP\"
                    Dim dirInfo As New DirectoryInfo(nuevoDirectorio)

                    If Not (dirInfo.Exists) Then
                        dirInfo.Create()
                    End If

                    ' The name joins the 14-digit timestamp, the item id and the file name taken
                    ' from ARCHIVO01; item 7 with guia.pdf gives the timestamp followed by
                    ' 7guia.pdf. A changed FHAFILE01 therefore produces a new file rather than
                    ' reusing the old one.
                    strFic = nuevoDirectorio & prefijo & menuItemId & shortFilename

                    Dim infoReader As System.IO.FileInfo
                    infoReader = New System.IO.FileInfo(strFic)
                    If (infoReader.Exists) Then
                        LocalSize = infoReader.Length()
                    Else
                        LocalSize = 0
                    End If

                    'verificar si el archivo NO existe localmente 
                    If Not (infoReader.Exists) Then
                        ' Escribimos el FileStream con los bytes del archivo

                        Dim ms As New MemoryStream(SendBytes)
                        Dim fs As New FileStream(strFic, FileMode.Create)
                        ms.WriteTo(fs)
                        fs.Close()
                    End If

                    saveFile = strFic
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Catch ex As Exception
            MessageBox.Show("Error al tratar de salvar archivo: " & ex.Message)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Sets imgFic.Image through late binding, so any object with an Image property works and
    ''' anything else fails at run time into the message box. The icon handle can be destroyed after
    ''' ToBitmap because the bitmap is a separate copy.
    ''' </summary>
    Sub ExtraerIcono(ByVal txtFic As String, ByVal imgFic As Object)

        Dim hIcono As IntPtr
        Dim Icono As Icon
        Dim nIcono As Int32 = 1

        Try
            ' nIcono goes by reference as the icon index the API reads and may update.
            hIcono = ExtractAssociatedIcon(Process.GetCurrentProcess.Handle, txtFic, nIcono)
            Icono = SystemIcons.WinLogo
            Icono = Icon.FromHandle(hIcono)
            imgFic.Image = Icono.ToBitmap
            DestroyIcon(hIcono)
        Catch ex As Exception
            MessageBox.Show(String.Format("ExtraerIcono : {0}", ex.Message))
        End Try

    End Sub

    ''' <summary>
    ''' Returns a blank image if the icon cannot be extracted.
    ''' </summary>
    Function ExtraerImagenIcono(ByVal txtFic As String) As Image

        ' The blank 32x32 bitmap is created first so it is what comes back whenever extraction
        ' throws before imgFic is replaced.
        Dim hIcono As IntPtr, imgFic As Image = New Bitmap(32, 32)
        Dim Icono As Icon
        Dim nIcono As Int32 = 1

        Try
            hIcono = ExtractAssociatedIcon(Process.GetCurrentProcess.Handle, txtFic, nIcono)
            Icono = SystemIcons.WinLogo
            Icono = Icon.FromHandle(hIcono)
            imgFic = Icono.ToBitmap
            DestroyIcon(hIcono)
        Catch ex As DllNotFoundException
            ' Sin shell32 no hay icono: queda la imagen en blanco.
        Catch ex As Exception
            MessageBox.Show(String.Format("ExtraerIcono : {0}", ex.Message))
        End Try

        Return imgFic

    End Function

    ''' <summary>
    ''' Bound to the ANSI entry point, so the path is marshalled as an ANSI string.
    ''' </summary>
    Declare Function ExtractAssociatedIcon Lib "shell32.dll" Alias _
       "ExtractAssociatedIconA" (ByVal hInst As IntPtr, ByVal lpIconPath As _
       String, ByRef lpiIcon As Int32) As IntPtr

    ''' <summary>
    ''' Frees the icon handle that ExtractAssociatedIcon returns; Icon.FromHandle does not own it.
    ''' </summary>
    Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' Loads the configuration, copies its connection strings and the gSISTEMA key into both CONFIG
    ''' and PROCNASA.[GLOBAL].CONFIG, then returns True only if the system and user databases both
    ''' open.
    ''' </summary>
    Public Function GetConfiguracionGeneral() As Boolean

        Dim CONEXION As SqlConnection = Nothing

        Try

            CONFIG.Read
            CONFIG.CONN_STRING_SIST = PROCNASA.[GLOBAL].CONFIG.WelraviaConnectionString
            CONFIG.CONN_STRING_PASS = PROCNASA.[GLOBAL].CONFIG.PassConnectionString
            CONFIG.CONN_STRING_BOOK = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
            CONFIG.CLAVE_SISTEMA = [GLOBAL].gSISTEMA

            PROCNASA.[GLOBAL].CONFIG = CONFIG

            ' After the assignment the derived fields are set again from the assigned object's own
            ' connection strings, so they follow the new configuration regardless of what the
            ' earlier copy picked up.
            PROCNASA.[GLOBAL].CONFIG.CONN_STRING_SIST = PROCNASA.[GLOBAL].CONFIG.WelraviaConnectionString
            PROCNASA.[GLOBAL].CONFIG.CONN_STRING_PASS = PROCNASA.[GLOBAL].CONFIG.PassConnectionString
            PROCNASA.[GLOBAL].CONFIG.CONN_STRING_BOOK = PROCNASA.[GLOBAL].CONFIG.SystemConnectionString
            PROCNASA.[GLOBAL].CONFIG.CLAVE_SISTEMA = [GLOBAL].gSISTEMA
            PROCNASA.[GLOBAL].CONFIG.DbPass = PROCNASA.[GLOBAL].CONFIG.DbPass

            Try

                ' The system database is tested before the user database; the first that fails to
                ' open shows its warning and returns False without testing the next.
                CONEXION = New SqlConnection(PROCNASA.[GLOBAL].CONFIG.WelraviaConnectionString)

                CONEXION.Open()
                CONEXION.Close()

            Catch EX As Exception

                MessageBox.Show("No se encuentra disponible la Base de Datos del Sistema. Consulte con su administrador de sistemas", "Presione el boton para continuar", _
                                                            MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Return False

            Finally

                CONEXION.Dispose()

            End Try

            Try

                CONEXION = New SqlConnection(PROCNASA.[GLOBAL].CONFIG.PassConnectionString)

                CONEXION.Open()
                CONEXION.Close()

            Catch EX As Exception

                MessageBox.Show("No se encuentra disponible la Base de Datos de Usuarios. Consulte con su administrador de sistemas", "Presione el boton para continuar", _
                                                             MessageBoxButtons.OK, MessageBoxIcon.Warning)

                Return False

            Finally

                CONEXION.Close()

            End Try

            Return True

        Catch ex As Exception
            MessageBox.Show(String.Format("GetConfiguracionGeneral : {0}", ex.Message))
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns False without connecting when any of the seven configuration values is blank, and
    ''' silently returns False on the first connection that fails; True only when the BOOK, PASS and
    ''' SIST strings all open in that order.
    ''' </summary>
    Public Function validateDataBase_() As Boolean

        Dim cnTest As New SqlClient.SqlConnection

        Try

            'Probar conexion
            If (Trim(CONFIG.CONN_STRING_BOOK) <> "") AndAlso (Trim(CONFIG.CONN_STRING_PASS) <> "") AndAlso (Trim(CONFIG.CONN_STRING_SIST) <> "") AndAlso _
               (Trim(CONFIG.Server) <> "") AndAlso (Trim(CONFIG.DbWelravia) <> "") AndAlso (Trim(CONFIG.DbPass) <> "") AndAlso (Trim(CONFIG.DbSystem) <> "") Then

                ' The suffix gives each test a 99-second timeout; one SqlConnection serves all
                ' three because it is closed before its ConnectionString changes.
                cnTest.ConnectionString = CONFIG.CONN_STRING_BOOK & ";Connection Timeout=99"
                cnTest.Open()
                cnTest.Close()

                cnTest.ConnectionString = CONFIG.CONN_STRING_PASS & ";Connection Timeout=99"

                cnTest.Open()
                cnTest.Close()

                cnTest.ConnectionString = CONFIG.CONN_STRING_SIST & ";Connection Timeout=99"

                cnTest.Open()
                cnTest.Close()

            Else
                Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

End Module
End Namespace
