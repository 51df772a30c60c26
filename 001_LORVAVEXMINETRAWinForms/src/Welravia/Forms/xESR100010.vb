' Shows the log rows from CLS_Bitacora.GetSimpleReport for a date range in a grid. The past seven
' days are loaded on the first Load, and the query runs again on each click of the query button.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer

Namespace Welravia.Forms
''' <summary>
''' Bitácora: the activity log of the project between two dates (last week by default).
''' </summary>
Public Class xESR100010

    Private Sub xESR100010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If bStart Then
            bStart = False
            FormNameBarStaticItem.Caption = Me.Name
            InitialDateEdit.EditValue = Date.Today.AddDays(-7)
            FinalDateEdit.EditValue = Date.Today
            LoadLog()
        End If
    End Sub

    Private Sub LoadLog()
        ' bEnableEvents is cleared during the query and set back in Finally. A call made while a
        ' query runs returns at once, and an error does not leave the screen blocked.
        If Not bEnableEvents Then Return
        bEnableEvents = False
        Me.Cursor = Cursors.WaitCursor
        Try
            SetProgramMessage("Consultando bitácora...")
            BitacoraGridControl.DataSource = (New CLS_Bitacora).GetSimpleReport(CDate(InitialDateEdit.EditValue), CDate(FinalDateEdit.EditValue))
            ' The columns are rebuilt from each new result.
            BitacoraGridView.PopulateColumns()
        Catch ex As Exception
            MessageBox.Show(String.Format("LoadLog: {0}", ex.Message))
        Finally
            SetProgramMessage("")
            bEnableEvents = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub QueryBarButtonItem_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles QueryBarButtonItem.ItemClick
        LoadLog()
    End Sub

End Class
End Namespace
