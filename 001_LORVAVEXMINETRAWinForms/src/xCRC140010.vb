' Edits a campaign's name and description together with the list of companies linked to it. On the
' first activation, the form binds the text boxes to the campaign object. It then loads the
' campaign's detail rows, filtered by its Id, into a book dataset that feeds the detail grid, and
' fills the company lookup from the client help table. The add and remove buttons change only that
' in-memory table. Saving commits the text edits, validates, saves the campaign to obtain its id,
' stamps that id on the new rows and then writes the dataset. Each handler clears and restores the
' shared bEnableEvents flag, so a handler does nothing while another one is running.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks

Public Class xCRC140010
#Region "Propiedades"

    ''' <summary>
    ''' Created during the first activation, so every button handler relies on activation having run
    ''' first; its HeaderTable is the detail grid's data source, and Update writes pending row
    ''' changes.
    ''' </summary>
    Private CampainCompanyBookDataset As CLS_BookDataset

    Private m_Campain As CoreFoundation.CRM.EntityObjects.CLS_CampainInfo
    Public Property BaseObject() As CoreFoundation.CRM.EntityObjects.CLS_CampainInfo
        Set(ByVal value As CoreFoundation.CRM.EntityObjects.CLS_CampainInfo)
            m_Campain = value
        End Set
        Get
            Return m_Campain
        End Get
    End Property

#End Region


#Region "Funciones"

#Region "Formulario"
    Private Sub xCRR130011_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        ' bStart lets the setup run only on the first activation; later activations skip it
        ' entirely.
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False

                Me.Text = My.Resources.AssemblyName
                Me.StatusMinetraXtraStatusBar.FormName = Name

                Me.Cursor = Cursors.WaitCursor

                Try
                    SetProgramMessage("Cargando datos de las empresas...")
                    Application.DoEvents()

                    CompanySearchXtraUserControl1.MinetraStatusBar = Me.StatusMinetraXtraStatusBar
                    CompanySearchXtraUserControl1.InitLookUpEdit()


                    ' With no campaign assigned, an empty one is created; its Id builds the detail
                    ' filter, e.g. Id 7 gives "CampainId = 7".
                    If m_Campain Is Nothing Then m_Campain = New CoreFoundation.CRM.EntityObjects.CLS_CampainInfo

                    CampainCompanyBookDataset = New CLS_BookDataset("iCRM_CampainDetail", String.Format("{0} = {1}", "CampainId", m_Campain.Id))

                    With m_Campain
                        ' Edits reach m_Campain through these bindings; the save handler forces
                        ' them through with EndCurrentEdit.
                        txtName.DataBindings.Add("Text", m_Campain, "Name")
                        txtDescription.DataBindings.Add("Text", m_Campain, "Description")
                    End With

                    DetailGridControl.DataSource = CampainCompanyBookDataset.HeaderTable

                    Dim cCompany As New Client
                    Dim dtClient As DataTable = cCompany.GetSimpleHelpTable


                    With CompanyNameRepositoryItemLookUpEdit
                        .DataSource = dtClient
                        ' The lookup displays the table's third column and stores its first, so it
                        ' depends on the column order of GetSimpleHelpTable.
                        .DisplayMember = dtClient.Columns(2).ColumnName
                        .ValueMember = dtClient.Columns(0).ColumnName
                    End With

                Catch ex As Exception
                    MessageBox.Show(String.Format("xCRR130011_Activated: {0}", ex.Message))

                Finally
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try

            End If
        End If

    End Sub
#End Region
#End Region

#Region "Acciones Form"

    Private Sub btnSave_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnSave.ItemClick
        If bEnableEvents Then
            bEnableEvents = False

            Try

                ' Pushes any pending edit from the text boxes into m_Campain, so that validation
                ' and Save see the last typed value.
                txtName.DataBindings("Text").BindingManagerBase.EndCurrentEdit()
                txtDescription.DataBindings("Text").BindingManagerBase.EndCurrentEdit()

                If FormIsValid() Then
                    Try

                        ' The returned id is what links newly added company rows to this campaign.
                        Dim NewCampainId As Integer = CoreFoundation.CRM.BusinessLayer.CLS_CampainBAL.Save(m_Campain)

                        ' Only rows in the Added state receive the id; rows loaded from storage
                        ' already carry theirs.
                        Dim rowsAdded() As DataRow = CampainCompanyBookDataset.HeaderTable.Select("", "", DataViewRowState.Added)

                        If rowsAdded IsNot Nothing AndAlso rowsAdded.Length > 0 Then
                            For Each rowAdded As DataRow In rowsAdded
                                rowAdded.Item("CampainId") = NewCampainId
                            Next
                        End If

                        ' Runs only after the campaign save succeeded; if Save throws, no detail
                        ' rows are written.
                        CampainCompanyBookDataset.Update()

                        ' Tells the calling form that the campaign was stored.
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        MessageBox.Show("Campaña guardada correctamente.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Me.Close()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message)

                    End Try
                End If


            Catch ex As Exception
                MessageBox.Show("btnSave_ItemClick: " & ex.Message)

            Finally
                bEnableEvents = True
            End Try

        End If
    End Sub

    Private Sub btnExit_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnExit.ItemClick
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If bEnableEvents Then
            bEnableEvents = False

            Try
                If CompanySearchXtraUserControl1.ClientGridControl.DataSource IsNot Nothing AndAlso CompanySearchXtraUserControl1.ClientGridView.RowCount > 0 Then

                    ' The focused search row's num_doc is taken as the company id; a value of 0 or
                    ' less is ignored.
                    Dim CurrentCompany As Integer = CompanySearchXtraUserControl1.ClientGridView.GetFocusedRowCellValue("num_doc")

                    If CurrentCompany > 0 Then
                        Dim IsValid As Boolean = True

                        ' A linear scan keeps a company from being linked twice, e.g. focusing 15
                        ' while a detail row holds CompanyId 15 adds nothing.
                        For i As Integer = 0 To DetailGridView.RowCount - 1

                            If DetailGridView.GetRowCellValue(i, "CompanyId") = CurrentCompany Then
                                IsValid = False
                                Exit For

                            End If

                        Next i

                        If IsValid Then

                            Dim newRow As DataRow

                            ' The new row gets only CompanyId; CampainId is filled in at save
                            ' time, once the campaign id is known.
                            newRow = CampainCompanyBookDataset.HeaderTable.NewRow
                            newRow.Item("CompanyId") = CurrentCompany
                            CampainCompanyBookDataset.HeaderTable.Rows.Add(newRow)

                            DetailGridView.RefreshData()

                        End If

                    End If

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("btnAdd_Click: {0}", ex.Message))

            Finally
                bEnableEvents = True
            End Try

        End If
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If DetailGridView.DataSource IsNot Nothing AndAlso DetailGridView.DataRowCount > 0 Then
                    Dim CurrentCampainCompany As DataRow = DetailGridView.GetFocusedDataRow
                    ' Delete removes an Added row outright and marks a loaded row Deleted; storage
                    ' changes only when Update runs on save.
                    CurrentCampainCompany.Delete()

                End If

            Catch ex As Exception
                MessageBox.Show(String.Format("btnRemove_Click: {0}", ex.Message))

            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    Private Sub btnRemoveAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRemoveAll.Click

        If bEnableEvents Then
            bEnableEvents = False
            Me.Cursor = Cursors.WaitCursor
            Try
                If DetailGridView.DataSource IsNot Nothing AndAlso DetailGridView.DataRowCount > 0 Then

                    ' CurrentRows skips rows that are already deleted, so Delete is never called
                    ' twice on the same row.
                    Dim AllCompanyRows() As DataRow = CampainCompanyBookDataset.HeaderTable.Select("", "", DataViewRowState.CurrentRows)

                    If AllCompanyRows IsNot Nothing AndAlso AllCompanyRows.Length > 0 Then
                        For Each CampainCompany As DataRow In AllCompanyRows
                            CampainCompany.Delete()
                        Next
                    End If

                    DetailGridView.RefreshData()
                End If
            Catch ex As Exception
                MessageBox.Show(String.Format("btnRemoveAll_Click: {0}", ex.Message))

            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub


#End Region

#Region "Funciones Panatalla"
    Private Function FormIsValid() As Boolean
        Dim bIsValid As Boolean = False

        Try

            ' Checks the name first, then that at least one company is linked; the first failure
            ' shows its message and returns False.
            If txtName.Text = "" Then
                MessageBox.Show("Tiene que indicar el nombre de la campaña.")
                Return False
            End If

            ' The grid shows only current rows, so a list emptied by the remove buttons fails this
            ' check.
            If DetailGridView.RowCount = 0 Then
                MessageBox.Show("Tiene que seleccionar al menos una empresa.")
                Return False
            End If

            bIsValid = True

        Catch ex As Exception

        End Try

        ' If an exception occurs during the checks, the result stays False and no message is
        ' shown.
        Return bIsValid
    End Function
#End Region

End Class
