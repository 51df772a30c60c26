' A dialog-style ribbon form that lists active help records, shows a grid preview of the one
' selected, and lets the user add, edit or delete helps before picking one. Each list load goes
' through LoadHelps, which fills the list box through CLS_HELP.FindBy. Each selection change then
' asks CLS_HELP for a preview table. Add and edit open an xEBA110012 dialog and reload the list
' only when it returns OK. Selecting closes with DialogResult OK so the caller can read
' SelectedHelp, and CurrentHelp must be set before the first activation for LoadHelps to preselect
' that Id.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.Forms
Public Class xEBC140012
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

#Region "Propiedades Publicas"
    ''' <summary>
    ''' Only toggles the visibility of pnlSelection; there is no getter, so callers cannot read the
    ''' state back.
    ''' </summary>
    Public WriteOnly Property DisplaySelectionPanel() As Boolean
        Set(ByVal value As Boolean)
            Me.pnlSelection.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene la ayuda seleccionada de la lista de ayudas registradas.
    ''' </summary>
    ''' <remarks>Devuelve el objeto CLS_TabEstInfo seleccionado; de lo contrario devuelve Nothing.</remarks>
    Public ReadOnly Property SelectedHelp() As CLS_TabEstInfo
        Get
            ' Returns Nothing when nothing is selected, so callers should read it only after the
            ' dialog returned OK.
            If ActualHelpsListBoxControl IsNot Nothing AndAlso ActualHelpsListBoxControl.SelectedItem IsNot Nothing Then
                Return CType(ActualHelpsListBoxControl.SelectedItem, CLS_TabEstInfo)
            Else
                Return Nothing
            End If
        End Get
    End Property

    Public Property FormName As String
        Get
            ' The form name lives only in the ribbon caption; Activated overwrites it with the
            ' control's Name on first activation.
            Return Me.FormNameBarStaticItem.Caption()
        End Get
        Set(ByVal value As String)
            Me.FormNameBarStaticItem.Caption() = value
        End Set
    End Property
#End Region

#Region "Propiedades Privadas"
    ''' <summary>
    ''' Id of the help to preselect in LoadHelps; zero or negative means no preselection, and a
    ''' change takes effect only on the next reload.
    ''' </summary>
    Private m_CurrentHelp As Integer
    Public WriteOnly Property CurrentHelp() As Integer
        Set(ByVal value As Integer)
            m_CurrentHelp = value
        End Set
    End Property
#End Region

#Region "Eventos"
    Private Sub xEBC140012_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus; bStart limits the find panel and
        ' initial load to the first activation.
        If bStart Then
            bStart = False
            PreviewGridView.ShowFindPanel()
            If bEnableEvents Then
                Try
                    ' Clearing bEnableEvents stops the other handlers from re-entering while
                    ' loading, and Finally restores it even after an error.
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor
                    Me.FormName = Me.Name
                    Call LoadHelps()
                Catch ex As Exception
                    MessageBox.Show("xEBC140012_Activated: " & ex.Message)
                Finally
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub

    Private Sub ActualHelpsListBoxControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualHelpsListBoxControl.SelectedIndexChanged
        ' Assigning DataSource in LoadHelps can raise this event, so the guard skips it when there
        ' is no data source or no selection; bEnableEvents is not checked here, so previews also
        ' refresh during loads.
        If ActualHelpsListBoxControl.DataSource IsNot Nothing AndAlso ActualHelpsListBoxControl.SelectedItem IsNot Nothing Then
            Try
                ' Columns are cleared so the grid builds columns for the new table's schema
                ' instead of keeping those of the previous help.
                Me.PreviewGridView.Columns.Clear()

                Dim HelpBusiness As New CLS_HELP
                Me.PreviewGridControl.DataSource = HelpBusiness.GetTop10HelpTable(CType(ActualHelpsListBoxControl.SelectedItem, CLS_TabEstInfo))
                Me.PreviewGridControl.RefreshDataSource()

            Catch ex As Exception
                ' Any failure is reported as a changed or missing template field, whatever its
                ' actual cause.
                MessageBox.Show(String.Format("El formato de la plantilla se ha modificado o se elimino un campo de la ayuda. El error es el siguiente: {0}{1} ", vbCrLf, ex.Message), "Informacion", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Private Sub SelectSimpleButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectSimpleButton.Click
        ' OK is returned only with a selection, which keeps SelectedHelp non-null for a caller
        ' that checks DialogResult.
        If Me.ActualHelpsListBoxControl.SelectedItem IsNot Nothing Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            MessageBox.Show("Debe seleccionar una ayuda de la lista.")
        End If
    End Sub

    Private Sub AddBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles AddBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                Using AddForm As New xEBA110012

                    ' Cancelling the dialog leaves the list and its selection untouched.
                    If AddForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Call LoadHelps()
                    End If
                End Using
            Catch ex As Exception
                MessageBox.Show(" AddBarButtonItem_ItemClick: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub EditBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles EditBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Me.ActualHelpsListBoxControl.DataSource IsNot Nothing AndAlso Me.ActualHelpsListBoxControl.SelectedItem IsNot Nothing Then
                    Using EditForm As New xEBA110012
                        ' The selected entity is handed to the dialog through its Help property
                        ' before it is shown.
                        EditForm.Help = CType(Me.ActualHelpsListBoxControl.SelectedItem, CLS_TabEstInfo)
                        If EditForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Call LoadHelps()
                        End If
                    End Using
                End If
            Catch ex As Exception
                MessageBox.Show("EditBarButtonItem_ItemClick: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub

    Private Sub DeleteBarButtonItem_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles DeleteBarButtonItem.ItemClick
        If bEnableEvents Then
            Try
                bEnableEvents = False
                Me.Cursor = Cursors.WaitCursor
                If Me.ActualHelpsListBoxControl IsNot Nothing AndAlso Me.ActualHelpsListBoxControl.SelectedItem IsNot Nothing Then
                    Dim HelpBusiness As New CLS_HELP
                    Dim CurrentHelp As CLS_TabEstInfo = CType(Me.ActualHelpsListBoxControl.SelectedItem, CLS_TabEstInfo)

                    If MessageBox.Show("¿Desea eliminar la ayuda seleccionada [" & CurrentHelp.Description & "]?", _
                                        "Pregunta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        Try
                            ' A result of zero or more counts as success; a negative result skips
                            ' both the reload and the confirmation, with no message.
                            If HelpBusiness.DeleteLogic(CType(Me.ActualHelpsListBoxControl.SelectedItem, CLS_TabEstInfo)) >= 0 Then
                                Call LoadHelps()
                                MessageBox.Show("Ayuda borrada correctamente", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        Catch ex As Exception
                            ' This inner handler shows a delete failure without the method-name
                            ' prefix used by the outer handler.
                            MessageBox.Show(ex.Message)
                        End Try
                    End If
                    ' Only the local variable is cleared; the list item is not affected.
                    CurrentHelp = Nothing
                End If
            Catch ex As Exception
                MessageBox.Show("DeleteBarButtonItem_ItemClick: " & ex.Message)
            Finally
                Me.Cursor = Cursors.Default
                bEnableEvents = True
            End Try
        End If
    End Sub
#End Region

#Region "Metodos Privados"
    ''' <summary>
    ''' Carga las ayudas registradas en la lista.
    ''' </summary>
    Private Sub LoadHelps()
        Try
            Dim Filter As New CLS_TabEstInfo
            ' Only records with Active status are requested, so inactive helps never appear in the
            ' list.
            Filter.Status = CLS_TabEstInfo.eStatus.Active
            Dim HelpBusiness As New CLS_HELP
            Me.ActualHelpsListBoxControl.DataSource = HelpBusiness.FindBy(Filter)
            ' Description is the shown text and Id the value, which lets SelectedValue below match
            ' m_CurrentHelp against the Id.
            Me.ActualHelpsListBoxControl.DisplayMember = "Description"
            Me.ActualHelpsListBoxControl.ValueMember = "Id"

            'Seleccion de Ayuda
            If m_CurrentHelp > 0 AndAlso Me.ActualHelpsListBoxControl.DataSource IsNot Nothing Then
                Me.ActualHelpsListBoxControl.SelectedValue = m_CurrentHelp
            End If
        Catch ex As Exception
            ' Load errors are shown rather than thrown, so callers such as the add and edit
            ' handlers continue after a failed reload.
            MessageBox.Show("CLS_HELP.LoadHelps: " & ex.Message)
        End Try
    End Sub
#End Region
End Class
End Namespace
