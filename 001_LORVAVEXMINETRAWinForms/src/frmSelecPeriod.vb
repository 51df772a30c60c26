''' <summary>
''' Asks for a processing period (month and year); it opens on the current one.
''' </summary>
Public Class frmSelecPeriod

    Public ReadOnly Property MesElegido As Integer
        Get
            Return cboMes.SelectedIndex + 1
        End Get
    End Property

    Public ReadOnly Property AnioElegido As Integer
        Get
            Return CInt(nudAnio.Value)
        End Get
    End Property

    Private Sub frmSelecPeriod_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For iMes As Integer = 1 To 12
            cboMes.Items.Add(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(iMes))
        Next
        cboMes.SelectedIndex = Today.Month - 1
        nudAnio.Value = Today.Year
    End Sub

End Class
