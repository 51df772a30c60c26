' A user control that lists templates in a grid and lets the host respond when a row with a
' positive id is double-clicked. On the first Load, and only when a system connection string is
' configured, it fills the type editor's items and calls LoadData. LoadData binds a working table
' to the grid and keeps a copy of it in OriginalDatatable. DeleteShowingTemplate removes rows from
' the working table, and ReactivateTemplate copies them back from that copy. LoadData must run
' before either of them.
Imports DevExpress.XtraGrid.Views.Grid
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.EVRERA


Namespace eBook.Controls
Public Class SelectTemplateXtraUserControl

#Region "Variables"

    ''' <summary>
    ''' Is cleared while Load runs and set again in its Finally block.
    ''' </summary>
    Private bEnableEvents As Boolean = True
    ''' <summary>
    ''' Makes the body of Load run only on the first Load event.
    ''' </summary>
    Private bStart As Boolean = True
    Private ShowingDatatable As DataTable

#End Region

#Region "Controls"

    Public Event SelectTemplateDoubleClick(sender As Object, e As EventArgs)

#End Region

#Region "Properties"

    Public ReadOnly Property SelectedTemplateId() As Integer
        Get
            ' If no row is focused or the id is DBNull, the getter ends without a Return, so it
            ' yields 0, which the double-click handler treats as no selection.
            If TemplatesGridView.GetFocusedRow IsNot Nothing AndAlso Not IsDBNull(TemplatesGridView.GetFocusedRowCellValue(Me.IdGridColumn)) Then
                Return CType(TemplatesGridView.GetFocusedRowCellValue(Me.IdGridColumn), Integer)
            End If
        End Get
    End Property

    Public ReadOnly Property SelectedTemplateName() As String
        Get
            If TemplatesGridView.GetFocusedRow IsNot Nothing Then
                Return TemplatesGridView.GetFocusedRowCellValue(Me.NameGridColumn).ToString.Trim
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' Snapshot made by LoadData; rows deleted from ShowingDatatable stay here, so
    ''' ReactivateTemplate can restore them.
    ''' </summary>
    Public Property OriginalDatatable() As DataTable

#End Region

#Region "Procedures"

    Private Sub SelectBookXtraUserControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            Cursor = Cursors.WaitCursor
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    ' Without a connection string nothing is loaded and ShowingDatatable stays
                    ' Nothing.
                    If [GLOBAL].CONFIG IsNot Nothing AndAlso Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then
                        ' Each item uses the text as both description and value; the third
                        ' argument is an image index.
                        TemplateTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("01_PlantillasDeUsuario", "01_PlantillasDeUsuario", 3))
                        TemplateTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("02_PlantillasImp. Excel", "02_PlantillasImp. Excel", 1))
                        TemplateTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("03_PlantillasDeLosModulos", "03_PlantillasDeLosModulos", 2))
                        TemplateTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("04_PlantillasMensuales", "04_PlantillasMensuales", 8))
                        TemplateTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("05_PlantillasVirtuales", "05_PlantillasVirtuales", 0))
                        TemplateTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("06_WorkSpace", "06_Workspace", 4))
                        TemplateTypesRepositoryItemImageComboBox.Items.Add(New DevExpress.XtraEditors.Controls.ImageComboBoxItem("07_PlantillasInternas", "07_PlantillasInternas", 6))
                        LoadData()
                    End If
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                Finally
                    Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub BooksGridControl_DoubleClick(sender As Object, e As EventArgs) Handles TemplatesGridControl.DoubleClick
        If SelectedTemplateId > 0 Then
            RaiseEvent SelectTemplateDoubleClick(sender, e)
        End If
    End Sub

    Public Sub DeleteShowingTemplate(ByVal TemplateId As Integer)
        ' Saves the focused visible position, so the same position is refocused after the change.
        ' For example, if the third row (index 2) is focused, MoveFirst then MoveBy(2) focuses
        ' whichever row is third after the refresh.
        Dim visibleIndex = TemplatesGridView.GetVisibleIndex(TemplatesGridView.GetRowHandle(TemplatesGridView.GetFocusedDataSourceRowIndex()))
        ' Builds a filter such as "Id = 42". Only current rows match, so deleting the same id
        ' twice finds nothing the second time.
        Dim oRows() As DataRow = ShowingDatatable.Select(String.Format("{0} = {1}", IdGridColumn.FieldName, TemplateId), "", DataViewRowState.CurrentRows)
        If oRows IsNot Nothing AndAlso oRows.Length > 0 Then
            oRows(0).Delete()
            TemplatesGridControl.RefreshDataSource()
        End If
        TemplatesGridView.MoveFirst()
        TemplatesGridView.MoveBy(visibleIndex)
    End Sub

    Public Sub ReactivateTemplate(ByVal TemplateId As Integer)
        Dim visibleIndex = TemplatesGridView.GetVisibleIndex(TemplatesGridView.GetRowHandle(TemplatesGridView.GetFocusedDataSourceRowIndex()))
        ' No check is made that the id is already shown, so reactivating a visible template adds a
        ' second row with that id.
        Dim oRows() As DataRow = OriginalDatatable.Select(String.Format("{0} = {1}", IdGridColumn.FieldName, TemplateId), "", DataViewRowState.CurrentRows)
        If oRows IsNot Nothing AndAlso oRows.Length > 0 Then
            ShowingDatatable.ImportRow(oRows(0))
            TemplatesGridControl.RefreshDataSource()
        End If
        TemplatesGridView.MoveFirst()
        TemplatesGridView.MoveBy(visibleIndex)
    End Sub

    Public Function ApplyFilterByType(ByVal TemplateType As String) As Boolean
        ' Replaces any earlier filter on this column and always returns True.
        TemplateTypeGridColumn.FilterInfo = New DevExpress.XtraGrid.Columns.ColumnFilterInfo(String.Format("[{0}] = '{1}'", TemplateTypeGridColumn.FieldName, TemplateType))
        Return True
    End Function

    Public Function LoadData() As Boolean
        Dim oBooks As New CLS_Template()
        ShowingDatatable = CLS_Template.GetSimpleHelpTable
        TemplatesGridControl.DataSource = ShowingDatatable
        TemplatesGridControl.RefreshDataSource()

        TemplatesGridView.BestFitColumns()

        ' The copy is taken right after loading, so later deletes from the bound table do not
        ' affect it.
        OriginalDatatable = ShowingDatatable.Copy
        Return True
    End Function

#End Region

End Class
End Namespace
