' Lists every group from CLS_GROUP.GetAllGroups_ in a grid. It drives the group editor
' (xPWC170011), deletion, printing, search, Excel export and the permission menu screen for the
' focused row. The editor receives the row's ID as GroupCodeParm, while the permission screen
' receives the row's Clave. After each edit or delete, LoadData re-reads the whole list.
Imports DevExpress.XtraBars
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.WinForms.Common.Classes
Imports LORVAVEX.MINETRA.WinForms.Welravia.Forms

Namespace ABCP.Forms
''' <summary>
''' Maintenance form for user groups: lists them in a grid and opens the forms that add, edit,
''' delete and configure them.
''' </summary>
Public Class xPWC290010

#Region "Variables"

#End Region

#Region "Form Events"

    Private Sub xPWC290010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Setup runs only when bStart and bEnableEvents allow it; Finally sets both back to True
        ' even if loading fails.
        If bStart Then
            bStart = False

            If bEnableEvents Then
                bEnableEvents = False

                Me.Cursor = Cursors.WaitCursor
                FormNameBarStaticItem.Caption = Me.Name

                ' The find panel is opened up front so the list can be searched at once.
                GruposGridView.ShowFindPanel()

                SetProgramMessage("Obteniendo Permisos...")

                Try
                    LoadData()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    bStart = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub

#End Region

#Region "Ribbon Events"

    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        ' An editor with an empty GroupCodeParm opens for a new group.
        With New xPWC170011

            ' As an MDI child, Show returns at once, so the LoadData below runs before the user
            ' saves; only the modal path reloads after the editor closes.
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If

            LoadData()
        End With
    End Sub

    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        With New xPWC170011

            ' Nothing happens when no row is focused.
            If GruposGridView.GetFocusedDataRow IsNot Nothing Then

                ' The grid ID is passed as text because GroupCodeParm takes a string.
                Dim id = CInt(GruposGridView.GetFocusedRowCellValue(IdGridColumn))
                .GroupCodeParm = CStr(id)
                ' Modal, so LoadData runs only after the editor is closed.
                .ShowDialog()
                LoadData()
            End If
        End With
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        Try
            If GruposGridView.GetFocusedRow IsNot Nothing Then

                Dim Id = CInt(GruposGridView.GetFocusedRowCellValue(IdGridColumn))
                ' AndAlso skips the confirmation for an id of 0 or less.
                If Id > 0 AndAlso
                       MessageBox.Show("Confirma que desea eliminar el grupo?", "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.Yes Then

                    Dim objGROUP = CLS_GROUP.GetGroupById_(Id)
                    ' Delete is given the group's code. A result above 0 is taken as success, and
                    ' the grid reloads either way.
                    Dim result = objGROUP.Delete(objGROUP.Clave)
                    If result > 0 Then
                        MessageBox.Show("Grupo eliminado.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    LoadData()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        GruposGridView.ShowPrintPreview()
    End Sub

    Private Sub FindBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles FindBarButtonItem.ItemClick
        GruposGridView.ShowFindPanel()
    End Sub

    Private Sub Export2ExcelBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        CLS_Excel.ExportAndOpenExcelFile(GruposGridControl)
    End Sub

#End Region

#Region "Grid Events"

    Private Sub GruposGridControl_DoubleClick(sender As Object, e As EventArgs) Handles GruposGridControl.DoubleClick
        ' A double click does the same as the edit button.
        With New xPWC170011

            If GruposGridView.GetFocusedDataRow IsNot Nothing Then

                Dim id = CInt(GruposGridView.GetFocusedRowCellValue(IdGridColumn))
                .GroupCodeParm = CStr(id)
                .ShowDialog()
                LoadData()
            End If
        End With
    End Sub

    Private Sub MenuPermisonBarButtonItem_ItemClick(sender As Object, e As ItemClickEventArgs) Handles MenuPermisonBarButtonItem.ItemClick
        If GruposGridView.GetFocusedRow IsNot Nothing Then

            ' This form receives the group code from the Clave column, not its ID.
            Dim optVal = GruposGridView.GetFocusedRowCellValue(ClaveGridColumn).ToString()

            ' Modal, so Dispose runs once the user closes the screen.
            Dim frm As New xESC140011
            frm.suggestedUser = optVal
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Rebinds the grid to a freshly read table on each call and sizes the columns to their
    ''' content.
    ''' </summary>
    Private Sub LoadData()
        Dim data = CLS_GROUP.GetAllGroups_()
        GruposGridControl.DataSource = data
        GruposGridView.BestFitColumns()
    End Sub

#End Region
End Class
End Namespace
