' Dialog that collects a start date, an end date, or both. The caller sets ShowStartDate and
' ShowEndDate before the form loads, because Load reads them once to decide which date fields
' appear. Accept runs FormIsValid on the visible fields, then copies both editors' dates into
' StartDate and EndDate and closes with OK, after which the caller reads those properties. Cancel
' closes without changing them.
Namespace eBOOK.Forms
Public Class xEBD630010 : Inherits eBookGeneralRibbonForm

    ' *********************************************************************************
    ' Inicio de la Definición de Propiedades
    ' *********************************************************************************
#Region "Definición de Propiedades"

    Private Sub xEBD630010_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '...Name of form.
        FormNameBarStaticItem.Caption = Me.Name

        ' Layout changes are batched so that hiding and re-showing the items causes a single
        ' relayout.
        GeneralLayoutControl.BeginUpdate()

        ' Both items start hidden, so a field appears only when its flag is True.
        StartDateLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        EndDateLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

        '...Showing those controls that are defined by the user.
        If Me.ShowStartDate Then StartDateLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        If Me.ShowEndDate Then EndDateLayoutControlItem.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always

        GeneralLayoutControl.EndUpdate()

    End Sub

    Public Property ShowStartDate As Boolean
    Public Property ShowEndDate As Boolean

    Public Property StartDate As Date
    Public Property EndDate As Date

#End Region
    ' *********************************************************************************
    ' Fin de la Definición de Propiedades
    ' *********************************************************************************

#Region "Definición de Eventos"

    Private Sub AceptarSimpleButton_Click(sender As Object, e As EventArgs) Handles AceptarSimpleButton.Click

        Try

            ' On failure FormIsValid has already shown the message and focused the offending
            ' editor, so the dialog simply stays open.
            If Me.FormIsValid Then

                '...Here I'm overriding the Start and End dates.
                Me.StartDate = Me.StartDateDateEdit.DateTime.Date
                ' Both dates are copied whether or not their fields are visible. The .Date call
                ' drops any time of day, keeping only the calendar day.
                Me.EndDate = Me.EndDateDateEdit.DateTime.Date

                ' Setting DialogResult closes a modally shown form and returns OK from ShowDialog.
                Me.DialogResult = DialogResult.OK

            End If

        Catch ex As Exception
            MessageBox.Show(String.Format("AceptarSimpleButton_Click: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub CancelarSimpleButton_Click(sender As Object, e As EventArgs) Handles CancelarSimpleButton.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

#End Region

    ' *********************************************************************************
    ' Inicio de la Definición de Métodos del Sistema
    ' *********************************************************************************

    Private Function FormIsValid() As Boolean

        Try

            ' Any date before this floor counts as empty, so a value such as DateTime.MinValue
            ' fails the check.
            Dim DefaultStartDate As Date = New Date(1900, 1, 1)

            '...Start date.
            If Me.ShowStartDate Then

                ' Hidden fields are skipped. The start date is checked first, so when both are
                ' empty only its message appears.
                If Me.StartDateDateEdit.DateTime.Date < DefaultStartDate.Date Then
                    Me.StartDateDateEdit.Focus()
                    Throw New Exception("El campo [Fecha Inicial] es obligatorio.")
                End If

            End If

            '...End date.
            If Me.ShowEndDate Then

                If Me.EndDateDateEdit.DateTime.Date < DefaultStartDate.Date Then
                    Me.EndDateDateEdit.Focus()
                    Throw New Exception("El campo [Fecha Final] es obligatorio.")
                End If

            End If

            FormIsValid = True

        Catch ex As Exception
            ' Validation failures are thrown only so they reach this single message box and the
            ' False result.
            MessageBox.Show(ex.Message, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FormIsValid = False
        End Try

    End Function

End Class
End Namespace
