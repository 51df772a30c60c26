' Shows release notes for a range of versions in a vertical grid. SatelliteName, OldVersion and
' NewVersion must be set before the form loads, because the Load handler calls LoadData, which
' passes them to CLS_ProductsProcess.GetVersiones. Each returned version becomes a category row
' holding a date row, a bulletin row with its HTML stripped, and a link row. Each helper rethrows
' failures with its own name prefixed, so the Load handler's message shows the chain of methods
' where the error arose.
Imports DevExpress.XtraVerticalGrid.Rows
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.ProductsService
Imports LORVAVEX.MINETRA.WinForms.Chk_Net.Classes
Imports System.Text.RegularExpressions
Imports DevExpress.XtraEditors.Repository


Namespace Forms
Public Class xCNC290010

    Public Property SatelliteName As String
    Public Property OldVersion As String
    Public Property NewVersion As String

    ''' <summary>
    ''' Builds a plain editor row with a caption and a value; passing AllowEdit False makes the
    ''' value display-only.
    ''' </summary>
    Private Function CreateRowToVGrid(AllowEdit As Boolean, caption As String, value As Object) As DevExpress.XtraVerticalGrid.Rows.EditorRow
        Try
            Dim ret_val = New EditorRow
            With ret_val
                .Properties.Caption = caption
                .Properties.Value = value
                .Properties.AllowEdit = AllowEdit
            End With
            Return ret_val
        Catch ex As Exception
            Throw New Exception($"CreateRowToVGrid: {ex.Message}")
        End Try
    End Function


    Private Function CreateBoletinRowToVGrid(value As Object) As DevExpress.XtraVerticalGrid.Rows.EditorRow
        Try
            ' The non-greedy pattern removes each tag on its own, so "<b>Hola</b> y <i>mas</i>"
            ' becomes "Hola y mas" and the text between tags is kept.
            Dim htmlString = Regex.Replace(value, "<.*?>", String.Empty)
            Dim ret_val As String = htmlString.ToString()
            ' Only the listed entities are decoded, and others such as &amp; stay literal; the
            ' order of the replacements doesn't matter because none of them produces an ampersand.
            ret_val = ret_val.Replace("&quot;", """")
            ret_val = ret_val.Replace("&nbsp;", " ")
            ret_val = ret_val.Replace("&apos;", "'")
            ret_val = ret_val.Replace("&ntilde;", "ñ")
            ret_val = ret_val.Replace("&Ntilde;", "Ñ")
            ret_val = ret_val.Replace("&aacute;", "á")
            ret_val = ret_val.Replace("&Aacute;", "Á")
            ret_val = ret_val.Replace("&eacute;", "é")
            ret_val = ret_val.Replace("&Eacute;", "É")
            ret_val = ret_val.Replace("&iacute;", "í")
            ret_val = ret_val.Replace("&Iacute;", "Í")
            ret_val = ret_val.Replace("&oacute;", "ó")
            ret_val = ret_val.Replace("&Oacute;", "Ó")
            ret_val = ret_val.Replace("&uacute;", "ú")
            ret_val = ret_val.Replace("&Uacute;", "Ú")


            Dim row = CreateRowToVGrid(False, "Boletin", ret_val)
            ' Each call adds a new memo editor to the grid's repository, so every bulletin row
            ' gets its own read-only, word-wrapped editor for long text.
            Dim editor As RepositoryItemMemoEdit = VersionesVGridControl.RepositoryItems.Add("MemoEdit")
            editor.AllowHtmlDraw = False
            editor.WordWrap = True
            editor.ReadOnly = True
            editor.AutoHeight = True
            editor.Appearance.TextOptions.WordWrap = True

            row.Properties.RowEdit = editor

            Return row
        Catch ex As Exception
            Throw New Exception($"CreateBoletinRowToVGrid: {ex.Message}")
        End Try
    End Function


    Private Function CreateURLRowToVGrid(value As Object) As DevExpress.XtraVerticalGrid.Rows.EditorRow
        Try
            ' Unlike the date and bulletin rows, this row is created with AllowEdit True, so the
            ' hyperlink editor is active rather than display-only.
            Dim row = CreateRowToVGrid(True, "Mas Información", value)
            Dim editor As RepositoryItemHyperLinkEdit = VersionesVGridControl.RepositoryItems.Add("HyperLinkEdit")
            editor.AutoHeight = True

            row.Properties.RowEdit = editor

            Return row
        Catch ex As Exception
            Throw New Exception($"CreateURLRowToVGrid: {ex.Message}")
        End Try
    End Function

    Public Sub LoadData()
        Try
            Dim versiones() = CLS_ProductsProcess.GetVersiones(SatelliteName, OldVersion, NewVersion)
            ' Reverses the order returned by the service, so the version that GetVersiones lists
            ' last appears at the top of the grid.
            versiones = versiones.Reverse().ToArray()
            If versiones.Length > 0 Then
                For Each version In versiones
                    Dim verRow = New CategoryRow($"Version: {version.Version}")
                    ' Shows the full weekday and month names of the current culture, with a
                    ' two-digit day.
                    verRow.ChildRows.Add(CreateRowToVGrid(False, "Fecha", version.Fecha.ToString("dddd, dd MMMM yyyy")))
                    verRow.ChildRows.Add(CreateBoletinRowToVGrid(version.Boletin))
                    verRow.ChildRows.Add(CreateURLRowToVGrid(version.URLBoletin))
                    VersionesVGridControl.Rows.Add(verRow)
                Next

                ' These layout steps run only when at least one version was returned; setting
                ' RecordWidth after BestFit replaces whatever width BestFit computed.
                VersionesVGridControl.Dock = DockStyle.Fill
                VersionesVGridControl.BestFit()
                VersionesVGridControl.RecordWidth = 620
            End If
        Catch ex As Exception
            Throw New Exception($"LoadData: {ex.Message}")
        End Try
    End Sub

    Private Sub xCNC290010_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' The flag prevents this handler from re-entering while it loads, and the Finally block
        ' restores it and the cursor even when LoadData throws.
        If Me.bEnableEvents Then
            Me.bEnableEvents = False

            Me.Cursor = Cursors.WaitCursor

            Try

                ' Se muestra el nombre del formulario en el panel de información
                FormNameBarStaticItem.Caption = Me.Name


                ' Carga la información en los controles del formulario
                LoadData()



            Catch ex As Exception

                MessageBox.Show(String.Format("xCNC290010_Load: {0}", ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)


            Finally

                Me.bEnableEvents = True
                Me.Cursor = Cursors.Default

            End Try

        End If
    End Sub

End Class
End Namespace
