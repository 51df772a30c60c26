' Edits which departments each accounting account is related to, using a check-box grid.
' CreateRelationTable builds a DataTable with one row per account whose key starts at 4 or above,
' plus one Boolean column per department key, and binds it to the grid. GetActualRelations then
' ticks the stored pairs and accepts changes, so later only the user's edits count as
' modifications. On save, only those modified rows go to
' CLS_CuentaContableBAL.SaveRelacionCuentaDepto, and the form closes. Load must run the two
' methods in that order, because the relations fill columns the first method creates.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.WinFormsLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.DefaultBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Namespace eBook.Forms
Public Class xEBD240010
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' Has a hidden Cuenta key column, a Descripcion column, and one Boolean column per trimmed
    ''' department key. Both load methods and the save handler share this table.
    ''' </summary>
    Private dtCuentaDepto As DataTable
    ''' <summary>
    ''' Must be set before Load. If it is Nothing, the table is created with no columns, the grid is
    ''' never bound, and the save has no book to write to.
    ''' </summary>
    Public Property AccountingSystemInfo As CLS_AccountingSystemInfo

#Region "Form level events"

    ''' <summary>
    ''' Runs only when both bStart and bEnableEvents are True. Both flags are cleared during the
    ''' work, so re-entrant events do nothing. Any exception from table building or relation loading
    ''' is shown as a message instead of stopping the form.
    ''' </summary>
    Private Sub xEBD240010_Load(sender As Object, e As EventArgs) Handles Me.Load

        If bStart = True Then
            bStart = False

            If bEnableEvents Then

                bEnableEvents = False
                FormNameBarStaticItem.Caption = Me.Name
                Me.Cursor = Cursors.WaitCursor

                Try

                    'Inicializamos la pantalla
                    SetProgramMessage("Creando la tabla...")
                    CreateRelationTable()

                    GetActualRelations()

                    'Maximizamos la pantalla
                    Me.WindowState = FormWindowState.Maximized

                Catch exExcept As Exception

                    MessageBox.Show(exExcept.Message, "Informacion",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)

                Finally
                    bStart = True
                    bEnableEvents = True
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                End Try
            End If
        End If

    End Sub

    Private Sub SaveBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles SaveBarButtonItem.ItemClick
        If bEnableEvents Then
            bEnableEvents = False
            FormNameBarStaticItem.Caption = Me.Name
            Me.Cursor = Cursors.WaitCursor

            Try

                ' Any cell still being edited is closed and its row posted to the table before
                ' the changed rows are read.
                RibbonControl.Focus()
                Me.CuentaDeptoGridView.CloseEditor()
                Me.CuentaDeptoGridView.UpdateCurrentRow()

                SetProgramMessage("Obteniendo información...")
                SplashScreenManager1.ShowWaitForm()
                SplashScreenManager1.SetWaitFormCaption("Guardando la información...")
                SplashScreenManager1.SetWaitFormDescription("Espere un momento por favor...")

                Dim modifiedRows As DataRow()

                ' DataViewRowState.ModifiedCurrent returns only rows changed since the
                ' AcceptChanges in GetActualRelations. For example, ticking two cells in one
                ' account row and one cell in another passes two rows, each with all its
                ' department columns.
                modifiedRows = dtCuentaDepto.Select("", "", DataViewRowState.ModifiedCurrent)

                Dim bal As New CLS_CuentaContableBAL()

                bal.SaveRelacionCuentaDepto(modifiedRows, Me.AccountingSystemInfo.BookRelacionCuentaDepto)

                MessageBox.Show("Relacion Cuenta-Departamento guardada correctamente",
                                "Información",
                                 MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Reached only when the save succeeds. On an exception the message is shown and
                ' the form stays open with the edits intact.
                Me.Close()

            Catch exExcept As Exception

                MessageBox.Show(exExcept.Message, "Informacion",
                    MessageBoxButtons.OK, MessageBoxIcon.Information)

            Finally

                ' The check keeps CloseWaitForm from running when the failure happened before the
                ' wait form was shown.
                If SplashScreenManager1.IsSplashFormVisible Then
                    SplashScreenManager1.CloseWaitForm()
                End If

                bStart = True
                bEnableEvents = True
                SetProgramMessage("")
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

#End Region

#Region "Class Level Methods"

    ''' <summary>
    ''' Returns no assigned value. The department catalog is read with the same account-level call
    ''' as the account catalog.
    ''' </summary>
    Private Function CreateRelationTable() As Boolean

        dtCuentaDepto = New DataTable("CuentaDepto")

        If Me.AccountingSystemInfo IsNot Nothing Then

            Dim bal2 As New CLS_CatalogoConfigBAL()
            Dim catalogCuentasInfo As CLS_CatalogoConfigInfo = bal2.GetEntityObject(Me.AccountingSystemInfo.IdCatalogoCuentas)
            Dim catalogDeptoInfo As CLS_CatalogoConfigInfo = bal2.GetEntityObject(Me.AccountingSystemInfo.IdCatalogoDeptos)

            Dim bal As New CLS_CuentaContableBAL()

            Dim dtCuentas As DataTable = bal.GetCuentasNivel8(catalogCuentasInfo.IdCatalog)

            ' With no accounts, no columns are added, but the empty table is still bound below.
            If dtCuentas IsNot Nothing AndAlso dtCuentas.Rows.Count > 0 Then

                dtCuentaDepto.Columns.Add("Cuenta", GetType(String))
                dtCuentaDepto.Columns.Add("Descripcion", GetType(String))

                Me.CuentaDeptoGridView.OptionsBehavior.AutoPopulateColumns = False

                Dim visibleIndex As Integer = 0

                ' The key stays hidden but is kept in the table, because GetActualRelations looks
                ' rows up by it.
                With Me.CuentaDeptoGridView.Columns().Add()
                    .Caption = "Cuenta Contable"
                    .FieldName = "Cuenta"
                    .OptionsColumn.AllowEdit = False
                    .OptionsColumn.ReadOnly = True
                    .Visible = False
                End With

                ' Only the combined key and description is shown, as the first visible column.
                With Me.CuentaDeptoGridView.Columns().Add()
                    .Caption = "Cuenta Contable"
                    .FieldName = "Descripcion"
                    .OptionsColumn.AllowEdit = False
                    .OptionsColumn.ReadOnly = True
                    .VisibleIndex = visibleIndex
                    visibleIndex += 1
                End With


                Dim dtDeptos As DataTable = bal.GetCuentasNivel8(catalogDeptoInfo.IdCatalog)

                If dtDeptos IsNot Nothing AndAlso dtDeptos.Rows.Count > 0 Then

                    For Each cuentaDepto As DataRow In dtDeptos.Rows
                        ' DefaultValue False makes every account row added later start unticked. A
                        ' repeated department key makes Columns.Add throw, and the Load handler
                        ' reports it.
                        dtCuentaDepto.Columns.Add(String.Format("{0}", cuentaDepto("CveCtaContable").ToString().Trim()), GetType(Boolean))
                        dtCuentaDepto.Columns(cuentaDepto("CveCtaContable").ToString().Trim()).DefaultValue = False

                        ''creando columnas en el grid
                        With Me.CuentaDeptoGridView.Columns().Add()
                            .Caption = cuentaDepto("CveCtaContable").ToString().Trim()
                            .FieldName = cuentaDepto("CveCtaContable").ToString().Trim()
                            .VisibleIndex = visibleIndex
                            visibleIndex += 1
                        End With

                    Next

                End If

                ''solo requerimos las cuentas a partir de la 4

                Dim requiredAccounts() As DataRow = dtCuentas.Select("substring(CveCtaContable,1,1)>=4")

                ' Rows are added after all department columns exist, so each new row receives
                ' False in every department column.
                For Each uRow As DataRow In requiredAccounts
                    Dim rowCuenta As DataRow = dtCuentaDepto.NewRow()
                    rowCuenta("Cuenta") = String.Format("{0}", uRow("CveCtaContable").ToString.Trim)
                    ' For example, key "4101 " with description "Sales" becomes "4101 - Sales",
                    ' while Cuenta holds just "4101".
                    rowCuenta("Descripcion") = String.Format("{0} - {1}", uRow("CveCtaContable").ToString.Trim, uRow("Descripcion").ToString.Trim)

                    dtCuentaDepto.Rows.Add(rowCuenta)

                Next
            End If

            Me.CuentaDeptoGridControl.DataSource = dtCuentaDepto
            Me.CuentaDeptoGridControl.RefreshDataSource()

            Me.CuentaDeptoGridView.BestFitColumns()

            ' Columns(0) is the hidden Cuenta column, the first one added, since auto-population
            ' is off.
            Me.CuentaDeptoGridView.Columns(0).OptionsColumn.ReadOnly = True
            Me.CuentaDeptoGridView.Columns(0).OptionsColumn.AllowEdit = False

        End If

    End Function

    Private Function GetActualRelations() As Boolean

        If Me.AccountingSystemInfo IsNot Nothing Then

            Dim bal As New CLS_CuentaContableBAL()
            Dim dtRelations As DataTable = bal.GetRelacionCuentaDepto(Me.AccountingSystemInfo.BookRelacionCuentaDepto)

            If dtRelations IsNot Nothing AndAlso dtRelations.Rows.Count > 0 Then

                For Each uRow As DataRow In dtRelations.Rows

                    ' Matches the stored account key, trimmed, against the Cuenta column, so
                    ' stored pairs for accounts below 4 find no row and are skipped.
                    Dim foundRows() As DataRow = dtCuentaDepto.Select(String.Format("Cuenta = '{0}'", uRow("CveCtaContable").ToString().Trim()), "", DataViewRowState.CurrentRows)
                    If foundRows IsNot Nothing AndAlso foundRows.Length > 0 Then

                        For Each auxRow As DataRow In foundRows
                            ' The stored department key must equal a column created from the
                            ' department catalog. An unknown key makes the indexer throw.
                            auxRow(uRow("CveDepartamento").ToString.Trim) = True
                        Next
                    End If
                Next

            End If

            Me.CuentaDeptoGridControl.RefreshDataSource()

        End If

        ' Marks every row Unchanged, so the ticks loaded from storage are not sent again. Only
        ' cells the user changes afterwards become ModifiedCurrent for the save.
        dtCuentaDepto.AcceptChanges()

    End Function

#End Region

End Class
End Namespace
