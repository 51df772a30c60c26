' Compares the tables and columns a system is expected to have with what its SQL Server database
' actually holds. Chk_Tabla walks the tables dtTABLAS_ lists for one system and asks
' ValidaTablaExista whether each exists. It runs the stored CREATETABLE script when a table is
' absent, and otherwise compares the GeneraStruct column list with the columns FillSchema reads.
' Expected but absent columns are gathered in the shared dtnuevos table, cleared on each call.
Imports System.Data.SqlClient
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.EVRERA.DataResults
Partial Public Class CLS_Struct
    ''' <summary>
    ''' Appends one WELRAVIA row with an empty command to the shared dtUPDATES_ table and returns
    ''' that same table, so every call adds another row.
    ''' </summary>
    Public Function GeneraUpdates() As DataTable


        Dim drUpdate As DataRow
        drUpdate = dtUPDATES_.NewRow
        drUpdate("SQLCOMMAND") = ""
        drUpdate("SYSTEM") = "WELRAVIA"
        dtUPDATES_.Rows.Add(drUpdate)
        Return dtUPDATES_
    End Function

    ''' <summary>
    ''' Reports whether the table name appears in INFORMATION_SCHEMA.TABLES of the chosen system's
    ''' database. Any failure yields False, including an unrecognised system, where DataAccess stays
    ''' Nothing and the first call on it throws inside the Try.
    ''' </summary>
    Public Function ValidaTablaExista(Tabla As String, Sistema As String) As Boolean
        Dim DataAccess As CLS_DATA = Nothing

        Dim ds As New DataSet("DS_")
        Select Case UCase(Trim(Sistema))
            Case "EBOOK"
                DataAccess = New CLS_DATA(gCONFIG.SystemConnectionString)
            Case "ABCP"
                DataAccess = New CLS_DATA(gCONFIG.PassConnectionString)
            Case "WELRAVIA"
                DataAccess = New CLS_DATA(gCONFIG.WelraviaConnectionString)
        End Select
        ds.Tables.Add(Tabla)
        Try
            ' Single quotes are doubled so a name such as O'X stays inside the string literal.
            DataAccess.SetDataAdapter_("SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME='" & Replace(Tabla, "'", "''") & "'")
            DataAccess.DataAdapter.Fill(ds.Tables(Tabla))
            If ds.Tables(Tabla).Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns dtnuevos holding the missing columns. An unknown system returns it empty; after an
    ''' error the message is shown and the function returns Nothing.
    ''' </summary>
    Public Function Chk_Tabla(Sistema As String) As DataTable
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim tmpDA As CLS_DATA
        Dim ds As New DataSet("DS_")
        Dim dtSchema As New DataTable
        Dim dtCol As DataColumn
        Dim dr, drx() As DataRow
        Dim drC As DataRow = Nothing

        Try
            dtnuevos.Clear()
            Select Case UCase(Trim(Sistema))
                Case "ABCP"
                    cn = New SqlConnection(gCONFIG.PassConnectionString)
                    tmpDA = New CLS_DATA(gCONFIG.PassConnectionString)
                Case "WELRAVIA"
                    cn = New SqlConnection(gCONFIG.WelraviaConnectionString)
                    tmpDA = New CLS_DATA(gCONFIG.WelraviaConnectionString)
                Case "EBOOK"
                    cn = New SqlConnection(gCONFIG.SystemConnectionString)
                    tmpDA = New CLS_DATA(gCONFIG.SystemConnectionString)
                Case Else
                    Return dtnuevos
            End Select

            cmd = New SqlCommand
            cmd.Connection = cn
            drx = dtTABLAS_.Select("SISTEMA = '" & UCase(Trim(Sistema)) & "'")

            ' For Each took drx's array here, so reassigning drx below for column matching does
            ' not change which tables are visited.
            For Each drC In drx
                If ValidaTablaExista(drC("TABLA"), drC("SISTEMA")) = True Then
                    dtSchema.Clear()
                    dtSchema = GeneraStruct(UCase(Trim(drC("TABLA"))), UCase(Trim(Sistema))).Copy
                    If dtSchema IsNot Nothing Then
                        If dtSchema.Rows.Count > 0 Then
                            ' A table name listed twice for the system would make this Add throw
                            ' and end the whole scan in the Catch.
                            ds.Tables.Add(drC("TABLA"))
                            tmpDA.SetDataAdapter_("SELECT * FROM " & Trim(drC("TABLA")))
                            tmpDA.DataAdapter.FillSchema(ds.Tables(drC("TABLA")), SchemaType.Mapped)
                            ' A table that exists but yields no columns is handled like a missing
                            ' one and gets its CREATETABLE script.
                            If ds.Tables(drC("TABLA")).Columns.Count > 0 Then
                                For Each dtCol In ds.Tables(drC("TABLA")).Columns
                                    drx = dtSchema.Select("CAMPO = '" & dtCol.ColumnName.ToUpper.Trim & "'")
                                    If drx.Length > 0 Then
                                        For cnt As Integer = 0 To drx.Length - 1
                                            drx(cnt)("EXISTE") = "Si"
                                        Next
                                    End If
                                Next

                                ' Rows whose EXISTE is still empty were never matched to a
                                ' database column, so each one becomes a row in dtnuevos.
                                drx = dtSchema.Select("EXISTE = ''")
                                If drx.Length > 0 Then
                                    For cnt As Integer = 0 To drx.Length - 1
                                        dr = dtnuevos.NewRow
                                        dr("TABLA") = Trim(drC("TABLA"))
                                        dr("CAMPO") = drx(cnt)("CAMPO")
                                        dr("TIPO") = drx(cnt)("TIPO")
                                        dr("INFEXTRA") = drx(cnt)("INFEXTRA")
                                        dr("LLENAR") = drx(cnt)("LLENAR")
                                        dtnuevos.Rows.Add(dr)
                                    Next
                                End If
                            Else
                                cmd.CommandText = drC("CREATETABLE")
                                cmd.Connection.Open()
                                cmd.ExecuteNonQuery()
                                cmd.Connection.Close()
                            End If
                        End If
                    End If
                Else
                    ' The table is absent, so its stored CREATETABLE statement runs on a
                    ' connection opened and closed just for it.
                    cmd.CommandText = drC("CREATETABLE")
                    cmd.Connection.Open()
                    cmd.ExecuteNonQuery()
                    cmd.Connection.Close()
                End If
            Next
            Return dtnuevos
        Catch ex As Exception
            MessageBox.Show("Error en función ChkTabla(" & If(drC Is Nothing, "", drC("TABLA")) & ")" & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
        End Try

    End Function

End Class
