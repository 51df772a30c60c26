' A user control that shows one report prompt taken from a DataRow. It labels itself with the
' row's PROMPT text and places itself in a shared panel to the right of the prompt controls
' already there. On Load it builds a help lookup from the row's HELPID. F4 or a double-click in
' the text box opens that help and copies the chosen value into the box. Validation accepts an
' empty box or text found in the help and then raises My_AffectSonsEvent. While the box has focus,
' a status bar on a frmInputReportQuestions host shows the help description.
Namespace eBook
Public Class CTRL_SELPROMPT
    Inherits System.Windows.Forms.UserControl

#Region "CTRL_SELPROMPT_Declare"
    Private Row_ As DataRow
    Private pnlAreaTrabajo_ As Panel
    ''' <summary>
    ''' Stays Nothing until Load finds a non-null HELPID, and every help, validation and status-bar
    ''' step checks it first, so until then those steps do nothing.
    ''' </summary>
    Private objHelp As CLS_TAB_EST
    Private IdCtrl_ As Integer = 0
 
#End Region
#Region "New"
    Sub New(ByVal pnlAreaTrabajo As Panel, ByVal RowPrompt As DataRow, ByVal idCtrl As Integer)
        MyBase.New()
        InitializeComponent()
        Row_ = RowPrompt
        pnlAreaTrabajo_ = pnlAreaTrabajo
        IdCtrl_ = idCtrl
    End Sub
#End Region

#Region "Eventos"
    ''' <summary>
    ''' Raised only after validation accepts the text, either empty or found in the help, so
    ''' listeners can update dependent prompts; a rejected value never raises it.
    ''' </summary>
    Public Shadows Event My_AffectSonsEvent(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region
#Region "Propiedades"
    Public ReadOnly Property PROMPT() As String
        Get
            If Not Row_ Is Nothing Then
                ' Returns an empty string when no row was supplied.
                Return Row_("PROMPT").ToString.Trim
            Else
                Return ""
            End If

        End Get
    End Property
    Public ReadOnly Property idCtrl() As Integer
        Get
            Return IdCtrl_
        End Get
    End Property
    Public ReadOnly Property HELP() As CLS_TAB_EST
        Get
            Return objHelp
        End Get
    End Property
#End Region

#Region "Métodos"
    Public Sub addControl()
        Try
            If Not Row_ Is Nothing Then
                Me.lblPrompt.Text = Row_("PROMPT").ToString.Trim
                ' The X offset is computed before this control joins the panel, so it sums only
                ' the earlier prompts; widths 120 and 150 place this one at X = 270, always at Y =
                ' 5.
                Me.Location = New Point(getXLocation, 5)
                Me.pnlAreaTrabajo_.Controls.Add(Me)
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_SELPROMPT.addControl(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "Eventos_Controles"
    Private Sub CTRL_SELPROMPT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A missing row and a DBNull HELPID both leave objHelp Nothing and show the same
            ' message.
            If Not Row_ Is Nothing AndAlso Not IsDBNull(Row_("HELPID")) Then
                objHelp = New CLS_TAB_EST(Row_("HELPID"))
            Else
                MessageBox.Show("No recibí correctamente el registro del prompt deseado", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_SELPROMPT.CTRL_SELPROMPT_Load(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub txtPrompt_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrompt.DoubleClick
        MuestraAyuda(sender)
    End Sub


    Private Sub txtPrompt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrompt.KeyDown
        If e.KeyCode = Keys.F4 Then MuestraAyuda(sender)
    End Sub
    Private Sub txtPrompt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrompt.Leave
        Try
            Dim frm As Form
            frm = Me.FindForm

            ' Only an exact type match counts; on any other host form the status bar is left
            ' alone.
            If GetType(eBook.frmInputReportQuestions).Equals(frm.GetType) Then

                ' Clears the hint that GotFocus wrote into the second status panel.
                CType(frm, eBook.frmInputReportQuestions).StaBar.Panels(1).Text = ""

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_SELPROMPT.txtPrompt_GotFocus(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub txtPrompt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtPrompt.Validating
        Try

            If Not objHelp Is Nothing Then
                ' Calls on sender are late-bound, because it is typed Object.
                If sender.text.trim <> String.Empty Then

                    'Verifico que el texto ingresado exista en la ayuda
                    If Not objHelp.ExisteenAyuda(sender.Text.Trim) Then

                        MessageBox.Show("El valor capturado no existe en la ayuda, presione F4 para elegir una de las opciones.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Cancelling keeps focus in the box, so the user cannot move on with a
                        ' value the help does not contain.
                        e.Cancel = True
                        sender.focus()
                    Else
                        RaiseEvent My_AffectSonsEvent(Me, e)
                    End If
                Else
                    RaiseEvent My_AffectSonsEvent(Me, e)
                End If
            End If


        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_SELPROMPT.txtPrompt_Leave(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtPrompt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrompt.GotFocus
        Try
            Dim frm As Form
            frm = Me.FindForm
            If GetType(eBook.frmInputReportQuestions).Equals(frm.GetType) AndAlso Not objHelp Is Nothing Then

                ' The hint shows the F4 shortcut followed by the help's description.
                CType(frm, eBook.frmInputReportQuestions).StaBar.Panels(1).Text = "<F4> " & objHelp.DESCRIP

            End If


        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_SELPROMPT.txtPrompt_GotFocus(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
#Region "Funciones"
    Private Sub MuestraAyuda(ByVal sender As System.Object)
        Try

            If Not Row_ Is Nothing Then
                If Not objHelp Is Nothing Then
                    ' When showSimpleHelp returns Nothing, the box text stays unchanged.
                    Dim R_ As DataRow = objHelp.showSimpleHelp

                    If Not R_ Is Nothing Then
                        ' CAMPO1 names the column of the selected help row that fills the box, the
                        ' same text that validation later looks up.
                        sender.text = R_(objHelp.CAMPO1).ToString.Trim
                    End If


                End If

            End If


        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_SELPROMPT.MuestraAyuda(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Function getXLocation() As Integer
        Dim Var_ As Integer = 0

        Try

            ' The typed loop variable casts every panel child, so any control of another type
            ' makes the cast fail. The error is then shown and the function returns 0.
            For Each c As CTRL_SELPROMPT In Me.pnlAreaTrabajo_.Controls
                Var_ = Var_ + c.Width

            Next

            getXLocation = Var_
            Exit Function
        Catch ex As Exception
            MessageBox.Show("Error en la función CTRL_SELPROMPT.getXLocation(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region
End Class
End Namespace
