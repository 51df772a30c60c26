' Lists stored procedures in a DevExpress grid and lets the user add, edit, delete, print, export
' or run the focused one. Every action handler reads the focused row's "Id", loads its records
' through the business-layer classes, and then calls LoadData again so the grid shows the new
' state. The fields hold the focused entry's procedure record and parameter list, and Edit and
' Execute overwrite them. Handlers that open dialogs or touch data clear bEnableEvents first, so a
' second click while one is running does nothing.
Namespace eBook.Forms
Public Class xEBD140010
    ''' <summary>
    ''' Holds the procedure record last loaded by Edit or Execute, and Reportinfo exposes it.
    ''' </summary>
    Private m_PoceduresDbInfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
    ''' <summary>
    ''' Holds the parameter list loaded with m_PoceduresDbInfo. Execute decides from its count
    ''' whether to show a parameter dialog or run the procedure directly.
    ''' </summary>
    Private m_ProgramParametersInfo As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)

    ''' <summary>
    ''' Exposes the field directly, so reading it after an edit or run gives that row's record, not
    ''' whatever a caller set before.
    ''' </summary>
    Property Reportinfo As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo
        Set(ByVal value As CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProceduresDbInfo)
            m_PoceduresDbInfo = value
        End Set
        Get
            Return m_PoceduresDbInfo
        End Get
    End Property

    Public Property ReportQuestionInfo As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo)
        Set(ByVal value As List(Of CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_ProgramParametersInfo))
            m_ProgramParametersInfo = value
        End Set
        Get
            Return m_ProgramParametersInfo
        End Get
    End Property

    ''' <summary>
    ''' Clears bStart and bEnableEvents before the work and sets them back in Finally. An error
    ''' during the first load is shown in a message box and does not leave the form locked.
    ''' </summary>
    Private Sub xEBD140010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            If bEnableEvents Then
                bEnableEvents = False
                Try
                    Cursor = Cursors.WaitCursor
                    ProcessGridView.ShowFindPanel()
                    Me.SetProgramMessage("Obteniendo información ...")
                    Me.FormNameBarStaticItem.Caption = Me.Name
                    ' Fills the grid last, after the find panel and status bar are set up.
                    LoadData()
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Finally
                    bEnableEvents = True
                    bStart = True
                    SetProgramMessage("")
                    Cursor = Cursors.Default
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens an empty xEBD130010 dialog for a new entry. The grid is reloaded after the dialog
    ''' closes, whatever the dialog returned.
    ''' </summary>
    Private Sub AddBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Agregando un nuevo registro....")
                Using F As New xEBD130010
                    F.ShowDialog()
                    LoadData()
                End Using
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the focused row's procedure and its parameters into the fields and passes both to
    ''' xEBD130010. Nothing happens when no row is focused or the Id is not positive.
    ''' </summary>
    Private Sub EditBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                Me.SetProgramMessage("Editando el elemanto seleccionado....")
                If ProcessGridView.GetFocusedRow IsNot Nothing Then
                    Using F As New xEBD130010
                        ' The cell value is converted to Integer implicitly.
                        Dim Id As Integer = ProcessGridView.GetFocusedRowCellValue("Id")
                        If Id > 0 Then
                            Dim oProcedureDbBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
                            Dim oProgramParamsBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
                            m_PoceduresDbInfo = oProcedureDbBal.GetEntityObjects(Id)
                            m_ProgramParametersInfo = oProgramParamsBal.GetEntityObjectsList(Id)

                            With F
                                .ProceduresDbInfo = m_PoceduresDbInfo
                                .ProgramParametersInfo = m_ProgramParametersInfo
                                .ShowDialog()
                                ' Reloads inside the With block, after ShowDialog returns, so
                                ' changes made in the dialog appear in the grid.
                                LoadData()
                            End With
                        End If
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with the Id in the text, then deletes through CLS_ProceduresDbBAL.
    ''' </summary>
    Private Sub DeleteBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            Try
                If ProcessGridView.GetFocusedRow IsNot Nothing Then
                    Me.SetProgramMessage("Eliminando registro...")
                    Dim oProcedureDbBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
                    Dim oProgramParamsBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
                    Dim Id As Integer = ProcessGridView.GetFocusedRowCellValue("Id")
                    If Id > 0 Then
                        If MessageBox.Show(String.Format("Confirma que desea eliminar el registro {0}?", Id), "Informacion", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                            Dim FlagMaster As Integer = oProcedureDbBal.Delete(Id)
                            ' The grid is refreshed only when Delete returns a positive value. A
                            ' zero result gives no message and no reload.
                            If FlagMaster > 0 Then
                                MessageBox.Show("Eliminado correcta mente..")
                                LoadData()
                            End If
                        End If

                    End If
                    
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                bEnableEvents = True
                SetProgramMessage("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Prints and exports act on the grid control as currently shown, including any find-panel
    ''' filter.
    ''' </summary>
    Private Sub PreviewBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles PreviewBarButtonItem.ItemClick
        ProcessGridControl.ShowPrintPreview()
    End Sub

    Private Sub Export2ExcelBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles Export2ExcelBarButtonItem.ItemClick
        WinForms.Common.Classes.CLS_Excel.ExportAndOpenExcelFile(ProcessGridControl)
    End Sub

    Private Sub SearchBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SearchBarButtonItem.ItemClick
        ProcessGridView.ShowFindPanel()
    End Sub

    ''' <summary>
    ''' Runs the focused procedure. If it has parameters, xEBD190010 gets the record and the list,
    ''' and this form runs nothing itself. Otherwise this form calls the stored procedure directly.
    ''' </summary>
    Private Sub ExecuteProcedureBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles ExecuteProcedureBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            ' The cursor is set outside Try, but Finally still restores it on any exception.
            Cursor = Cursors.WaitCursor
            Try
                If ProcessGridView.GetFocusedRow IsNot Nothing Then
                    Dim Id As Integer = ProcessGridView.GetFocusedRowCellValue("Id")
                    If Id > 0 Then
                        Dim oProcedureDbBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
                        Dim oProgramParamsBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProgramParametersBAL
                        m_PoceduresDbInfo = oProcedureDbBal.GetEntityObjects(Id)
                        m_ProgramParametersInfo = oProgramParamsBal.GetEntityObjectsList(Id)

                        Dim tblParams As Hashtable = Nothing
                        ' A Nothing list and an empty list are treated the same way: both take the
                        ' direct-run path.
                        If m_ProgramParametersInfo IsNot Nothing AndAlso m_ProgramParametersInfo.Count > 0 Then
                            Using F As New xEBD190010
                                With F
                                    .ProcedureInfo = m_PoceduresDbInfo
                                    .ProgramParameters = m_ProgramParametersInfo
                                    .ShowDialog()
                                End With
                            End Using
                        Else
                            ' Lets the wait cursor show before the blocking database call. Because
                            ' bEnableEvents is already False, clicks handled here are ignored by
                            ' the guards.
                            Application.DoEvents()

                            ' Builds the stored procedure name by adding "usp_" in front of the
                            ' record's Name, so Name "CloseMonth" runs usp_CloseMonth, using the
                            ' system connection string.
                            PROCNASA.DataAccess.SqlHelper.ExecuteStoredProcedure(String.Format("usp_{0}", m_PoceduresDbInfo.Name), tblParams, PROCNASA.GLOBAL.CONFIG.SystemConnectionString, 0)

                            MessageBox.Show("Proceso terminado correctamente.", "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If

                    End If

                End If

            Catch ex As Exception
                ' The message starts with the handler name, unlike the other handlers' messages.
                MessageBox.Show(String.Format("ExecuteProcedureBarButtonItem_ItemClick: {0}", ex.Message))
            Finally
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the grid from GetSimpleHelpTable on every call by replacing the DataSource. The
    ''' other handlers call it after each change.
    ''' </summary>
    Private Sub LoadData()
        Dim oProcedureDbBal As New CoreFoundation.eBook.BusinessLayer.InternalBooks.CLS_ProceduresDbBAL
        Dim tbl As DataTable = oProcedureDbBal.GetSimpleHelpTable()
        ProcessGridControl.DataSource = tbl
    End Sub


End Class
End Namespace
