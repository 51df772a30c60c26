' Edits a procedure record in a property grid and its parameters in a bound grid. On OK the
' procedure is saved first, because its returned id is stamped on each parameter before that
' parameter is saved. The parameter grid works on a copy of the caller's list, and the caller's
' list is replaced only after the whole save succeeds. A refused or failed save keeps the dialog
' open.
Imports System.ComponentModel
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits a database procedure and its parameters; both are saved on OK.
''' </summary>
Public Class xEBD130010

    Public Property ProceduresDbInfo As CLS_ProceduresDbInfo
    Public Property ProgramParametersInfo As List(Of CLS_ProgramParametersInfo)
    ''' <summary>
    ''' Working copy bound to the grid; AllowNew lets the grid's new row append items to it.
    ''' </summary>
    Private m_Parameters As BindingList(Of CLS_ProgramParametersInfo)

    Private Sub xEBD130010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ProceduresDbInfo Is Nothing Then ProceduresDbInfo = New CLS_ProceduresDbInfo
        ProcedurePropertyGrid.SelectedObject = ProceduresDbInfo
        ' ToList copies the incoming list, so cancelling leaves ProgramParametersInfo as it was. A
        ' Nothing list starts an empty grid.
        m_Parameters = New BindingList(Of CLS_ProgramParametersInfo)(If(ProgramParametersInfo, New List(Of CLS_ProgramParametersInfo)).ToList())
        m_Parameters.AllowNew = True
        ParametersDataGridView.DataSource = m_Parameters
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            Dim procedures As New CLS_ProceduresDbBAL
            Dim id As Integer = procedures.Save(ProceduresDbInfo)
            ' A save result of 0 or less counts as a refusal: clearing DialogResult keeps the form
            ' open, and no parameter is written.
            If id <= 0 Then
                DialogResult = DialogResult.None
                Return
            End If
            ProceduresDbInfo.Id = id
            Dim parametersBal As New CLS_ProgramParametersBAL
            ' Only the parameters the user gave: the grid adds a blank item at a click in its new row.
            Dim given As List(Of CLS_ProgramParametersInfo) = m_Parameters.Where(Function(p) Not String.IsNullOrWhiteSpace(p.Name)).ToList()
            For Each parameter As CLS_ProgramParametersInfo In given
                parameter.ProcedureId = id
                parametersBal.Save(parameter)
            Next
            ' Runs after the parameters are saved, with the procedure now carrying its id.
            procedures.UpdateBaseStoredProcedure(ProceduresDbInfo)
            ' The caller gets the filtered list, not the grid's list, so blank rows never reach
            ' it.
            ProgramParametersInfo = given
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD130010.Save: {0}", ex.Message))
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
