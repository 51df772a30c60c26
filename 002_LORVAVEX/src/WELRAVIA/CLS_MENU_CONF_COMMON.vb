' Fills a text box by letting the user pick an item from a pick list chosen by an element-type
' string. getHelp dispatches on that string to a private helper. Each helper loads candidate rows,
' either through the BOOK connection string or from a business-layer class, and shows them with
' Minetra_Funciones.ayudaF4x_. On a pick, the helper writes the display text into the box's Text
' and the key into its Tag. Views also need a book, so the view helpers store a "book view" pair
' in Tag, taking the book from the view's parent template when the view row has none. Errors
' surface as message boxes instead of being thrown, and the only state touched is the text box
' passed in.
#Region "Imports"

Imports LORVAVEX.MINETRA.WinForms.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Imports Procnasa = LORVAVEX.EVRERA
Imports Minetra_Funciones = LORVAVEX.EVRERA.Funciones

Imports System.Data.Sql
Imports System.Data.SqlClient

#End Region

Namespace WELRAVIA
    ''' <summary>
    ''' Holds only shared methods and no fields, so callers need no instance and every routine works
    ''' only on the control it is handed.
    ''' </summary>
    Public Class CLS_MENU_CONF_COMMON

        ''' <summary>
        ''' sender must be a TextBox: the cast on the next line runs before any branch, so another
        ''' control type throws InvalidCastException even for "WEB". ofdFile is used only in the
        ''' final fallback branch.
        ''' </summary>
        Public Shared Sub getHelp(ByVal sender As Object, ByVal elementType As String, ByRef taskListId As Integer, ByVal ofdFile As OpenFileDialog)
            '^ Here control is set for the method to be able to change the control value
            '^ coming from the calling code as the parameter is based
            '^ on System.Object class
            Dim tbxActualControl As System.Windows.Forms.TextBox = CType(sender, System.Windows.Forms.TextBox)

            ' Several types share one helper. BOOK, CALCS and DELREC use the plain active-book
            ' list, REF_WS and MOD_WS use the work-area book list, and TAB_EX uses the "R" subset
            ' of dashboards.
            If elementType = "BOOK" Then
                ayudaBOOKs_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "TABLA" Then
                BooksPlusViewsHelp(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "REPORTE" Then
                ayudaREPORTES_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "VISTA" Then
                ayudaVISTAs_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "TABLERO" Then
                ayudaTABLEROS_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "TAB_EX" Then
                DashboardHelp_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "WEB" Then
                'No hay ayuda analizar omisión a hipervínculos
                Return
            ElseIf elementType = "IMPORTAR" Then
                TemplateHelp(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "REF_WS" Then
                ayudaWS_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "MOD_WS" Then
                ayudaWS_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "LISTA" Then
                ' LISTA, SUBSET and OLAPCUBE pass sender uncast, so their helpers reach Text and
                ' Tag late-bound.
                TaskListHelp(sender)
            ElseIf elementType = "CALCS" Then
                ayudaBOOKs_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "DELREC" Then
                ayudaBOOKs_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "ACT_BV" Then
                ayudaVIRTUALBOOKs_(CType(sender, System.Windows.Forms.TextBox))
            ElseIf elementType = "SUBSET" Then
                LORVAVEX.MINETRA.WinForms.eBOOK.CLS_BasicHelps.SubSetHelp(sender)
            ElseIf elementType = "OLAPCUBE" Then
                LORVAVEX.MINETRA.WinForms.eBOOK.CLS_BasicHelps.OLAPCubeHelp(sender)
            ElseIf elementType = "CAPTURA" Then
                ayudaCAPTURAS_(CType(sender, System.Windows.Forms.TextBox))
            Else
                'Cualquier otro tipo de hipervínculo
                If ofdFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    tbxActualControl.Text = ofdFile.FileName
                End If
            End If
        End Sub

        ''' <summary>
        ''' Lists active books with FOL_INIT &gt; 0 that are not internal. On a pick, Text gets the
        ''' trimmed DES_BLOQ and Tag gets the raw CVE_BLOQ value. When ayudaF4x_ returns Nothing,
        ''' the box is left untouched.
        ''' </summary>
        Private Shared Sub ayudaBOOKs_(ByRef txtArchivo0 As TextBox)
            Dim sSql As String
            Dim sConexion As SqlConnection = Nothing
            Dim adp As SqlDataAdapter = Nothing
            Try
                sConexion = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                sSql = "SELECT * FROM dbCONF_BLOQ WHERE ESTATUS = 'A' AND FOL_INIT > 0 and INTERNO=0;"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                Dim dt As DataTable = New DataTable
                ' Fill opens the closed connection itself and closes it again, so no explicit Open
                ' is needed here.
                adp.Fill(dt)

                ' The box's current text is handed to the pick list along with the table and the
                ' DES_BLOQ column with its caption.
                Dim Libros As DataRow = Minetra_Funciones.ayudaF4x_(dt, txtArchivo0.Text, "Ayuda de Books", "DES_BLOQ", "Descripción", "", "", "", "", "", "")
                If Not Libros Is Nothing Then
                    txtArchivo0.Text = Libros("DES_BLOQ").trim
                    txtArchivo0.Tag = Libros("CVE_BLOQ")
                End If

            Catch ex As Exception
                ' Errors are only reported. Because Text and Tag are assigned last, a failure
                ' while loading leaves the box unchanged.
                MessageBox.Show("Error en ayudaBOOKs_: " & ex.Message, "Aviso")
            Finally
                sConexion.Dispose()
                adp.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' Same flow as the plain book help, but restricted to BOOKVIRTUAL = 1. Only CVE_BLOQ and
        ''' DES_BLOQ are selected, which are the two columns read afterwards.
        ''' </summary>
        Private Shared Sub ayudaVIRTUALBOOKs_(ByRef txtArchivo0 As TextBox)
            Dim sSql As String
            Dim sConexion As SqlConnection = Nothing
            Dim adp As SqlDataAdapter = Nothing
            Try
                sConexion = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                sSql = "SELECT CVE_BLOQ, DES_BLOQ FROM dbCONF_BLOQ WHERE ESTATUS = 'A' AND FOL_INIT > 0 and INTERNO=0 AND BOOKVIRTUAL = 1;"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                Dim dt As DataTable = New DataTable
                adp.Fill(dt)

                Dim Libros As DataRow = Minetra_Funciones.ayudaF4x_(dt, txtArchivo0.Text, "Ayuda de Books Virtuales", "DES_BLOQ", "Descripción", "", "", "", "", "", "")
                If Not Libros Is Nothing Then
                    txtArchivo0.Text = Libros("DES_BLOQ").trim
                    txtArchivo0.Tag = Libros("CVE_BLOQ")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en ayudaVIRTUALBOOKs_: " & ex.Message, "Aviso")
            Finally
                sConexion.Dispose()
                adp.Dispose()
            End Try

        End Sub


        ''' <summary>
        ''' Same flow as the plain book help, but restricted to books with AREATRABAJO = 1. It
        ''' serves both REF_WS and MOD_WS.
        ''' </summary>
        Private Shared Sub ayudaWS_(ByRef txtArchivo0 As TextBox)
            Dim sSql As String
            Dim sConexion As SqlConnection = Nothing
            Dim adp As SqlDataAdapter = Nothing
            Try
                sConexion = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                sSql = "SELECT * FROM dbCONF_BLOQ WHERE ESTATUS = 'A' AND FOL_INIT > 0 and AREATRABAJO=1 and INTERNO=0;"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                Dim dt As DataTable = New DataTable
                adp.Fill(dt)

                Dim Libros As DataRow = Minetra_Funciones.ayudaF4x_(dt, txtArchivo0.Text, "Ayuda de Books", "DES_BLOQ", "Descripción", "", "", "", "", "", "")
                If Not Libros Is Nothing Then
                    txtArchivo0.Text = Libros("DES_BLOQ").trim
                    txtArchivo0.Tag = Libros("CVE_BLOQ")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en ayudaWS_: " & ex.Message, "Aviso")
            Finally
                sConexion.Dispose()
                adp.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' Templates come from CLS_EXCEL_IMPORT_LIST rather than a query here. Unlike the book
        ''' helpers, Tag receives ID_DOC as a trimmed string, not the raw column value.
        ''' </summary>
        Private Shared Sub TemplateHelp(ByRef txtarchivo0 As TextBox)
            Dim dt As New DataTable


            Try
                dt = CLS_EXCEL_IMPORT_LIST.getAllCommonTemplatesList()

                ' The column is named "desc_doc" here but read as "DESC_DOC" below; DataRow name
                ' lookup ignores case when no two columns differ only by case.
                Dim libro As DataRow = Minetra_Funciones.ayudaF4x_(dt, txtarchivo0.Text, "Ayuda de Plantillas", "desc_doc", "Descripcion", "", "", "", "", "", "")
                If Not libro Is Nothing Then
                    txtarchivo0.Text = libro("DESC_DOC").ToString.Trim
                    txtarchivo0.Tag = libro("ID_DOC").ToString.Trim
                End If

            Catch ex As Exception
                MessageBox.Show("Error en SC210030.TemplateHelp: " & ex.Message, "Aviso")
            Finally
            End Try
        End Sub

        ''' <summary>
        ''' Merges active books and views into one pick list, marking each row's kind in Tipo. For a
        ''' book, Tag gets its key; for a view, Tag gets "book view", so the book must be settled
        ''' before the box is filled.
        ''' </summary>
        Private Shared Sub BooksPlusViewsHelp(ByRef txtarchivo0 As TextBox)
            Dim sSql As String
            Dim sConexion As SqlConnection = Nothing
            Dim adp As SqlDataAdapter = Nothing
            Try
                Dim dtComplete As New DataTable
                Dim iterador As Integer
                Dim dr As DataRow
                Dim col As DataColumn

                ' The columns are created without a DataType, so they default to String and every
                ' copied value is stored as text.
                col = New DataColumn("Tipo")
                dtComplete.Columns.Add(col)
                col = New DataColumn("ObjectId")
                dtComplete.Columns.Add(col)
                col = New DataColumn("Description")
                dtComplete.Columns.Add(col)
                col = New DataColumn("BookId")
                dtComplete.Columns.Add(col)
                col = New DataColumn("PlantillaPadre")
                dtComplete.Columns.Add(col)

                sConexion = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                sSql = "SELECT * FROM dbCONF_BLOQ WHERE ESTATUS = 'A' AND FOL_INIT > 0 and INTERNO=0;"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                Dim dtTemp As DataTable = New DataTable
                adp.Fill(dtTemp)

                ' The loop is 1-based and offsets by one when indexing. An empty result simply
                ' adds no rows.
                For iterador = 1 To dtTemp.Rows.Count
                    dr = dtComplete.NewRow
                    dr("Tipo") = "Book"
                    dr("ObjectId") = dtTemp.Rows(iterador - 1).Item("CVE_BLOQ")
                    dr("Description") = dtTemp.Rows(iterador - 1).Item("DES_BLOQ")
                    dr("BookId") = 0 'Se ignora en books, pero necesita un valor para que no pete el find 
                    dtComplete.Rows.Add(dr)
                Next

                ' Views are active dbCONF_DOC rows with PLANTILLAPADRE > 0. The connection from
                ' the book query is reused. Book rows leave PlantillaPadre as DBNull.
                sSql = "SELECT * FROM dbCONF_DOC WHERE PLANTILLAPADRE > 0 AND ESTATUS = 'A';"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                dtTemp = New DataTable
                adp.Fill(dtTemp)

                For iterador = 1 To dtTemp.Rows.Count
                    dr = dtComplete.NewRow
                    dr("Tipo") = "Vista"
                    dr("ObjectId") = dtTemp.Rows(iterador - 1).Item("CVE_DOC")
                    dr("Description") = dtTemp.Rows(iterador - 1).Item("DESC_DOC")
                    ' BookId is whatever CVE_BLOQ holds on the view row and may be DBNull, which
                    ' the check after the pick treats as "no book".
                    dr("BookId") = dtTemp.Rows(iterador - 1).Item("CVE_BLOQ")
                    dr("PlantillaPadre") = dtTemp.Rows(iterador - 1).Item("PLANTILLAPADRE")
                    dtComplete.Rows.Add(dr)
                Next

                ' Shows Description plus the Tipo column so the user can tell books and views
                ' apart.
                Dim Libros As DataRow = Minetra_Funciones.ayudaF4x_(dtComplete, txtarchivo0.Text, "Ayuda de Books o Vistas", "Description", "Descripción", "Tipo", "Tipo", "", "", "", "")
                If Not Libros Is Nothing Then
                    ' As in the view help, a view whose own CVE_BLOQ is not a positive number takes
                    ' the book of its PLANTILLAPADRE: one is taken, among several the user picks one,
                    ' and with none (or no pick) the box is cleared.
                    If Libros("Tipo") = "Vista" AndAlso Not (IsNumeric(Libros("BookId")) AndAlso Libros("BookId") > 0) Then
                        ' Example: BookId "12" is numeric and greater than 0, so this lookup is
                        ' skipped. BookId DBNull fails IsNumeric, so the books whose CVE_DOC
                        ' equals the view's PlantillaPadre are fetched here with a parameter.
                        sSql = "SELECT CVE_BLOQ, DES_BLOQ FROM dbCONF_BLOQ WHERE CVE_DOC = @CVE_DOC"
                        Dim adpBooksVista As New SqlClient.SqlDataAdapter(sSql, sConexion)
                        adpBooksVista.SelectCommand.Parameters.AddWithValue("@CVE_DOC", Libros("PlantillaPadre"))
                        Dim dtBooksVista As New DataTable
                        adpBooksVista.Fill(dtBooksVista)
                        If dtBooksVista.Rows.Count > 1 Then
                            Dim libroTemp As DataRow = Minetra_Funciones.ayudaF4x_(dtBooksVista, "", "Ayuda de Books", "DES_BLOQ", "Descripción", "", "", "", "", "", "")
                            If libroTemp Is Nothing Then
                                MessageBox.Show("Es necesario elegir un book", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                txtarchivo0.Text = ""
                                txtarchivo0.Tag = ""
                                Return
                            End If
                            ' The resolved book is written back into the picked row of the local
                            ' merged table only; nothing is saved to the database.
                            Libros("BookId") = libroTemp("CVE_BLOQ")
                        ElseIf dtBooksVista.Rows.Count = 1 Then
                            Libros("BookId") = dtBooksVista.Rows(0).Item("CVE_BLOQ")
                        Else
                            MessageBox.Show("Esta vista no puede ser utilizada debido a que no tiene un book", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            txtarchivo0.Text = ""
                            txtarchivo0.Tag = ""
                            Return
                        End If
                    End If
                    txtarchivo0.Text = Libros("Description").trim
                    txtarchivo0.Tag = Libros("ObjectId")
                    If Libros("Tipo") = "Vista" Then
                        ' Worked example: a view with BookId 12 and ObjectId 45 yields Tag "12
                        ' 45", while a book yields just its CVE_BLOQ. Text is the trimmed
                        ' description in both cases.
                        txtarchivo0.Tag = Libros("BookId") & " " & txtarchivo0.Tag
                    End If
                End If

            Catch ex As Exception
                MessageBox.Show("Error en BooksPlusViewsHelp: " & ex.Message)
            Finally
                sConexion.Dispose()
                adp.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' Reports come from CLS_Reportes.getAllReports. A Nothing or empty table shows a "no data"
        ''' notice instead of an empty pick list. On a pick, Tag gets the report's ID.
        ''' </summary>
        Private Shared Sub ayudaREPORTES_(ByRef txtarchivo0 As TextBox)

            Try
                Dim dt As New DataTable
                dt = CLS_Reportes.getAllReports


                If Not (dt Is Nothing) AndAlso dt.Rows.Count > 0 Then
                    Dim Reportes As DataRow = Minetra_Funciones.ayudaF4x_(dt, txtarchivo0.Text, "Ayuda de Reportes", "NOMBRE", "Reporte", "", "", "", "", "", "")
                    If Not Reportes Is Nothing Then
                        txtarchivo0.Text = Reportes("NOMBRE").trim
                        txtarchivo0.Tag = Reportes("ID")

                    End If
                Else
                    MsgBox("No existen datos para ser desplegados.")
                End If


            Catch ex As Exception
                MessageBox.Show("Error en ayudaREPORTES_: " & ex.Message, "Aviso")
            Finally

            End Try
        End Sub

        ''' <summary>
        ''' Lists only views and always stores "book view" in Tag. The prior Text and Tag are kept
        ''' so that an exception can put them back.
        ''' </summary>
        Private Shared Sub ayudaVISTAs_(ByRef txtarchivo0 As TextBox)
            Dim sSql As String
            Dim textoPrevio As String = txtarchivo0.Text
            Dim tagPrevio As Object = txtarchivo0.Tag
            Dim sConexion As SqlConnection = Nothing
            Dim adp As SqlDataAdapter = Nothing
            Try
                sConexion = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                sSql = "SELECT * FROM dbCONF_DOC WHERE PLANTILLAPADRE > 0 AND ESTATUS = 'A';"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                Dim dt As DataTable = New DataTable
                adp.Fill(dt)

                Dim Libros As DataRow = Minetra_Funciones.ayudaF4x_(dt, txtarchivo0.Text, "Ayuda de Vistas", "DESC_DOC", "Descripción", "", "", "", "", "", "")
                If Not Libros Is Nothing Then
                    txtarchivo0.Text = Libros("DESC_DOC").trim
                    ' Concatenating with "" forces Tag to a string holding CVE_DOC, which later
                    ' steps prefix with the book key.
                    txtarchivo0.Tag = "" & Libros("CVE_DOC")
                    ' IsDBNull is tested first and AndAlso short-circuits, so the numeric
                    ' comparison only runs on a real number. Example: CVE_BLOQ 7 and CVE_DOC 45
                    ' give Tag "7 45".
                    If Not IsDBNull(Libros("CVE_BLOQ")) AndAlso IsNumeric(Libros("CVE_BLOQ")) AndAlso Libros("CVE_BLOQ") > 0 Then
                        txtarchivo0.Tag = Libros("CVE_BLOQ") & " " & txtarchivo0.Tag
                    Else
                        ' The view has no usable book of its own, so the books are looked up by
                        ' the view's PLANTILLAPADRE through a parameter.
                        sSql = "SELECT CVE_BLOQ, DES_BLOQ FROM dbCONF_BLOQ WHERE CVE_DOC = @CVE_DOC"
                        Dim adpBooksVista As New SqlClient.SqlDataAdapter(sSql, sConexion)
                        adpBooksVista.SelectCommand.Parameters.AddWithValue("@CVE_DOC", Libros("PLANTILLAPADRE"))
                        Dim dtBooksVista As New DataTable
                        adpBooksVista.Fill(dtBooksVista)
                        ' With several books the user picks one in a second list. Cancelling that
                        ' list clears the box instead of restoring it, because only exceptions
                        ' restore the prior values.
                        If dtBooksVista.Rows.Count > 1 Then
                            Dim libroTemp As DataRow = Minetra_Funciones.ayudaF4x_(dtBooksVista, "", "Ayuda de Books", "DES_BLOQ", "Descripción", "", "", "", "", "", "")
                            If Not libroTemp Is Nothing Then
                                txtarchivo0.Tag = libroTemp("CVE_BLOQ") & " " & txtarchivo0.Tag
                            Else
                                MessageBox.Show("Es necesario elegir un book", "Alerta", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                txtarchivo0.Text = ""
                                txtarchivo0.Tag = ""
                            End If
                        Else
                            ' Exactly one book is used without asking. With none, the view is
                            ' rejected and the box is cleared.
                            If dtBooksVista.Rows.Count = 1 Then
                                txtarchivo0.Tag = dtBooksVista.Rows(0).Item("CVE_BLOQ") & " " & txtarchivo0.Tag
                            Else
                                MessageBox.Show("Esta vista no puede ser utilizada debido a que no tiene un book", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                txtarchivo0.Text = ""
                                txtarchivo0.Tag = ""
                            End If

                        End If
                    End If
                End If

            Catch ex As Exception
                ' On any exception, the box returns to what it held before the help opened,
                ' including a partly written Tag.
                txtarchivo0.Text = textoPrevio
                txtarchivo0.Tag = tagPrevio
                MessageBox.Show("Error en ayudaVISTAs_: " & ex.Message, "Aviso")
            Finally
                sConexion.Dispose()
                adp.Dispose()
            End Try
        End Sub

        ''' <summary>
        ''' Lists every active dashboard, ordered by FORREP20 then NOMBRE20. An empty string is
        ''' passed instead of the box's text. The pick list shows ID, NOMBRE20 and FORREP20 under
        ''' their captions. Tag is set to the ID as a string.
        ''' </summary>
        Private Shared Sub ayudaTABLEROS_(ByRef txtarchivo0 As TextBox)
            Dim sSql As String
            Dim sConexion As SqlConnection = Nothing
            Dim adp As SqlDataAdapter = Nothing
            Try

                sConexion = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                sSql = "SELECT ID, NOMBRE20, FORREP20 FROM dbEFCONF20 WHERE ESTATUS = 'A' ORDER BY FORREP20, NOMBRE20;"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                Dim dt As DataTable = New DataTable
                adp.Fill(dt)

                Dim Lista As DataRow = Minetra_Funciones.ayudaF4x_(dt, "", "Ayuda de Tableros", "ID", "ID", "NOMBRE20", "TABLERO", "FORREP20", "TIPO", "", "")
                If Not Lista Is Nothing Then
                    txtarchivo0.Text = Lista("NOMBRE20").trim
                    txtarchivo0.Tag = "" & Lista("ID")
                End If

            Catch ex As Exception
                ' TargetSite.Name adds the name of the method that actually threw, which may be
                ' deeper than this helper.
                MessageBox.Show("Error en la función AyudaTABLEROS_(" & ex.TargetSite.Name & "): " & ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Finally
                sConexion.Dispose()
                adp.Dispose()
            End Try
        End Sub
        ''' <summary>
        ''' Same as the dashboard help, but limited to rows whose forrep20 is 'R' and ordered by
        ''' name alone. It serves the TAB_EX type.
        ''' </summary>
        Private Shared Sub DashboardHelp_(ByRef txtarchivo0 As TextBox)
            Dim sSql As String
            Dim sConexion As SqlConnection = Nothing
            Dim adp As SqlDataAdapter = Nothing
            Try

                sConexion = New SqlClient.SqlConnection(LORVAVEX.EVRERA.GLOBAL.CONFIG.CONN_STRING_BOOK)
                sSql = "SELECT ID, NOMBRE20, FORREP20 FROM dbEFCONF20 WHERE ESTATUS = 'A' and forrep20='R' ORDER BY NOMBRE20;"
                adp = New SqlClient.SqlDataAdapter(sSql, sConexion)
                Dim dt As DataTable = New DataTable
                adp.Fill(dt)

                Dim Lista As DataRow = Minetra_Funciones.ayudaF4x_(dt, "", "Ayuda de Tableros", "ID", "ID", "NOMBRE20", "TABLERO", "FORREP20", "TIPO", "", "")
                If Not Lista Is Nothing Then
                    txtarchivo0.Text = Lista("NOMBRE20").trim
                    txtarchivo0.Tag = "" & Lista("ID")
                End If

            Catch ex As Exception
                MessageBox.Show("Error en la función DashboardHelp_(" & ex.TargetSite.Name & "): " & ex.Message, "Error", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            Finally
                sConexion.Dispose()
                adp.Dispose()
            End Try
        End Sub


        ''' <summary>
        ''' Public and late-bound: sender can be any object with Text and Tag properties. The
        ''' columns are used by position, 0 for the key and 2 for the name, so the table from
        ''' GetSimpleHelpTable needs at least three columns in that order. Otherwise the index fails
        ''' and the error is shown.
        ''' </summary>
        Public Shared Sub TaskListHelp(ByVal sender As Object)
            Try
                Dim taskListData As New LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer.CLS_TaskList
                Dim dtTaskListData As DataTable
                Dim lista As DataRow

                dtTaskListData = taskListData.GetSimpleHelpTable

                lista = Minetra_Funciones.ayudaF4x_(dtTaskListData, sender.Text, "Ayuda de Listas de Tareas", dtTaskListData.Columns(0).ColumnName, "ID", dtTaskListData.Columns(2).ColumnName, "Nombre", "", "", "", "")

                If (Not lista Is Nothing) Then
                    ' Text gets the trimmed value of column 2, and Tag gets column 0 as a string.
                    sender.Text = lista(dtTaskListData.Columns(2).ColumnName).ToString.Trim()
                    sender.Tag = "" & lista(dtTaskListData.Columns(0).ColumnName)
                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("TaskListHelp: {0}", ex.Message))
            End Try
        End Sub

        ''' <summary>
        ''' Capture headers and details come from CLS_PolicyBAL.GetSimpleHelpTable. The pick list
        ''' shows NOMBRE and ID. On a pick, both Text and Tag receive trimmed strings.
        ''' </summary>
        Private Shared Sub ayudaCAPTURAS_(ByRef txtarchivo0 As TextBox)
            Dim dtCaptureList As New DataTable

            Try
                Dim policyBAL As New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_PolicyBAL
                Dim Policy As DataRow


                dtCaptureList = policyBAL.GetSimpleHelpTable
                Policy = Minetra_Funciones.ayudaF4x_(dtCaptureList, txtarchivo0.Text, "Ayuda de Capturas Enc/Detalle", "NOMBRE", "Descripción", "ID", "Id", "", "", "", "")

                If Not Policy Is Nothing Then
                    txtarchivo0.Text = Policy("NOMBRE").ToString().Trim()
                    txtarchivo0.Tag = Policy("ID").ToString().Trim()
                End If
            Catch ex As Exception
                MessageBox.Show("Error en SC210030.TemplateHelp: " & ex.Message, "Aviso")
            Finally
            End Try
        End Sub
    End Class
End Namespace
