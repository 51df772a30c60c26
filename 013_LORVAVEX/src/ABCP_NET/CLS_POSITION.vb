' Keeps position records in the dbTABPUESS table and copies each change into a separate book of
' positions. Insert and Update write the row, reload it from the table, pass it to the eBook
' insert or update routine for the book named by bookName, and then store the permissions held in
' m_PERMISOS against the row's ID. GetPuestoByClave builds a position object from the first row
' matching a key. UpdateAllPositionsToBook sends the whole table to the book in one call. Errors
' are shown in a message box instead of being thrown.
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA

Namespace ABCP_NET
<Serializable()> Public Class CLS_POSITION
    Inherits CLS_PUESTO

    ''' <summary>
    ''' Name passed to GetBook to find the book that mirrors dbTABPUESS; its HeaderTableName and Id
    ''' are passed on to the eBook routines.
    ''' </summary>
    Dim bookName As String = "TabPuess_Sistema"

    ''' <summary>
    ''' Returns the new row ID, or 0 if the insert itself fails. A failure while copying to the book
    ''' is only reported; the ID is still returned and permissions are still set.
    ''' </summary>
    Overrides Function Insert() As Integer
        Dim sql As String
        Dim recID As Integer
        Dim dt As DataTable = New DataTable
        Dim sqlTmp As String
        Dim data As CLS_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

        Try
            ' This insert has no create date or user columns. Hours go in as "HH:mm:ss",
            ' the same format that Update writes.
            sql = "INSERT INTO dbTABPUESS (CVEPUESS,DESPUESS,NIVEL,DIAINI,DIAFIN,DIAS,HORAINI,HORAFIN) VALUES ('" & Replace(Clave, "'", "''") & "','" & Replace(Descripcion, "'", "''") & "'," & _
                                                        m_NIVEL.ToString & "," & _
                                                        m_DIAINI.ToString & "," & _
                                                        m_DIAFIN.ToString & "," & _
                                                        "'" & Replace(m_DIAS, "'", "''") & "'," & _
                                                        "'" & Format(m_HORAINI, "HH:mm:ss") & "'," & _
                                                        "'" & Format(m_HORAFIN, "HH:mm:ss") & "') " & _
                                                        "SELECT @@IDENTITY As 'Identity'"
            ' The SELECT @@IDENTITY appended to the INSERT makes ExecuteScalar return the new
            ' row's identity value.
            recID = SqlHelper.ExecuteScalar(sql, CONFIG.CONN_STRING_PASS)

            ' This inner Try keeps a book error from reaching the outer Catch, which would discard
            ' recID and return 0.
            Try
                Dim book As CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
                Dim bookdata As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)

                ' The book is written only when it exists with a positive Id and the insert
                ' produced a positive ID.
                If bookdata IsNot Nothing AndAlso bookdata.Id > 0 And recID > 0 Then
                    sqlTmp = "select * from dbTabPuess where id=" & recID & ";"
                    data.SetDataAdapter_(sqlTmp)
                    data.DataAdapter.Fill(dt)
                    CoreFoundation.eBook.ModFunciones.insertTabPuessBook(dt, bookdata.HeaderTableName, bookdata.Id)
                End If
            Catch ex As Exception
                MessageBox.Show("Error en CLS_POSITION.Insert: " & ex.Message)
            End Try

            ' Permissions are stored against the new ID, so they are saved only after the row
            ' exists.
            m_PERMISOS.SetPermisosPuesto_(recID)
            Return recID
        Catch ex As Exception
            MessageBox.Show("Error en CLS_POSITION.Insert: " & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Rows are matched by CVEPUESS, not by ID. The key itself is never changed here, and 0 is
    ''' returned on any error.
    ''' </summary>
    Overrides Function Update() As Integer
        Dim sql As String
        Dim rowCount As Integer
        Dim dt As DataTable = New DataTable
        Dim sqlTmp As String
        Dim data As CLS_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)
        Try
            sql = "UPDATE dbTABPUESS " & _
                                                    "SET DESPUESS='" & Replace(Descripcion, "'", "''") & "'," & _
                                                        "NIVEL=" & m_NIVEL.ToString & "," & _
                                                        "DIAINI=" & m_DIAINI.ToString & "," & _
                                                        "DIAFIN=" & m_DIAFIN.ToString & "," & _
                                                        "DIAS='" & Replace(m_DIAS, "'", "''") & "'," & _
                                                        "HORAINI='" & Format(m_HORAINI, "HH:mm:ss") & "'," & _
                                                        "HORAFIN='" & Format(m_HORAFIN, "HH:mm:ss") & "' " & _
                                                        " WHERE CVEPUESS='" & Replace(Clave, "'", "''") & "';"
            ' The number of rows matched by CVEPUESS is what is returned.
            rowCount = SqlHelper.ExecuteNonQuery(sql, CONFIG.CONN_STRING_PASS)

            Dim book As CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim bookdata As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)

            ' The row is reloaded by key after the update so the book receives the values as
            ' stored in the table.
            If bookdata IsNot Nothing AndAlso bookdata.Id > 0 Then
                sqlTmp = "select * from dbTabPuess where cvepuess='" & Replace(Clave, "'", "''") & "';"
                data.SetDataAdapter_(sqlTmp)
                data.DataAdapter.Fill(dt)
                CoreFoundation.eBook.ModFunciones.updateTabPuessBook(dt, bookdata.HeaderTableName, bookdata.Id)
            End If

            ' The ID is read again by key for the permission call instead of using the object's ID
            ' property.
            Using Query As New SqlClient.SqlCommand("SELECT ID FROM dbTABPUESS WHERE CVEPUESS = @CVEPUESS")
                Query.Parameters.AddWithValue("@CVEPUESS", Clave)
                m_PERMISOS.SetPermisosPuesto_(SqlHelper.ExecuteScalar(Query, CONFIG.CONN_STRING_PASS))
            End Using
            Return rowCount
        Catch ex As Exception
            MessageBox.Show("Error en CLS_POSITION.Update: " & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Looks a position up by its key and returns Nothing when no row matches.
    ''' </summary>
    Shared Function GetPuestoByClave(ByVal cCLAVE As String) As CLS_POSITION
        Dim sql As String
        sql = "SELECT * FROM dbTABPUESS WHERE CVEPUESS='" & Replace(cCLAVE, "'", "''") & "';"

        Return GetPuesto_(sql)
    End Function

    ''' <summary>
    ''' The return value is preset to Nothing. It stays Nothing if the table comes back as Nothing,
    ''' and also after an error message, so only a found row returns an object.
    ''' </summary>
    Private Shared Function GetPuesto_(ByVal sql As String) As CLS_POSITION
        Dim p As CLS_POSITION
        Dim dt As DataTable
        Dim row As DataRow
        p = New CLS_POSITION
        GetPuesto_ = Nothing
        Try
            dt = SqlHelper.ExecuteDatatable(sql, CONFIG.CONN_STRING_PASS)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    row = dt.Rows(0)
                    p.ID = row("ID")
                    p.Clave = row("CVEPUESS")
                    p.Descripcion = row("DESPUESS")

                    ' NULL columns take defaults: level 99, days 1 to 31, and both hours
                    ' "00:00:00".
                    p.m_NIVEL = IIf(IsDBNull(row("NIVEL")), 99, row("NIVEL"))
                    p.m_DIAINI = IIf(IsDBNull(row("DIAINI")), 1, row("DIAINI"))
                    p.m_DIAFIN = IIf(IsDBNull(row("DIAFIN")), 31, row("DIAFIN"))
                    p.m_HORAINI = IIf(IsDBNull(row("HORAINI")), "00:00:00", row("HORAINI"))
                    p.m_HORAFIN = IIf(IsDBNull(row("HORAFIN")), "00:00:00", row("HORAFIN"))
                    p.m_DIAS = IIf(IsDBNull(row("DIAS")), "       ", row("DIAS"))
                    ' Characters 1 to 7 of DIAS set the Monday to Sunday flags, and a blank
                    ' character means false. For example, "X X    " sets Monday and Wednesday
                    ' only. A NULL DIAS becomes seven spaces, so every flag is false, and missing
                    ' characters past the string's end also read as false.
                    p.m_LUNES = IIf(Trim(Mid(p.m_DIAS, 1, 1)) = "", False, True)
                    p.m_MARTES = IIf(Trim(Mid(p.m_DIAS, 2, 1)) = "", False, True)
                    p.m_MIERCOLES = IIf(Trim(Mid(p.m_DIAS, 3, 1)) = "", False, True)
                    p.m_JUEVES = IIf(Trim(Mid(p.m_DIAS, 4, 1)) = "", False, True)
                    p.m_VIERNES = IIf(Trim(Mid(p.m_DIAS, 5, 1)) = "", False, True)
                    p.m_SABADO = IIf(Trim(Mid(p.m_DIAS, 6, 1)) = "", False, True)
                    p.m_DOMINGO = IIf(Trim(Mid(p.m_DIAS, 7, 1)) = "", False, True)
                    Return p
                Else
                    Return Nothing
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en CLS_POSITION.GetPuesto_: {0}", ex.Message))
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Sends every dbTABPUESS row to the book in a single update call. Nothing happens when the
    ''' book is not found or has no positive Id.
    ''' </summary>
    Public Sub UpdateAllPositionsToBook()
        Dim sqlTmp As String
        Dim dt As DataTable = New DataTable
        Dim data As CLS_DATA = New CLS_DATA(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_PASS)

        Try
            Dim book As CoreFoundation.eBOOK.BusinessLayer.CLS_Book = New CoreFoundation.eBOOK.BusinessLayer.CLS_Book
            Dim bookdata As CoreFoundation.eBook.EntityObjects.CLS_BookInfo = book.GetBook(bookName)

            If bookdata IsNot Nothing AndAlso bookdata.Id > 0 Then
                sqlTmp = "select * from dbTabPuess;"
                data.SetDataAdapter_(sqlTmp)
                data.DataAdapter.Fill(dt)
                CoreFoundation.eBook.ModFunciones.updateTabPuessBook(dt, bookdata.HeaderTableName, bookdata.Id)
            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("Error en UpdateAllPositionsToBook: {0}", ex.Message))
        End Try
    End Sub

End Class
End Namespace
