Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace eBook
''' <summary>
''' Help for the parameters of a process: the variables of CLS_MENU.GetParameterOptions, checked
''' when the text already holds them; Parametros returns the checked ones separated by spaces.
''' </summary>
Public Class EC240020

    Public Property Parametros As String

    Public Sub New(ByVal Parametros As String)
        InitializeComponent()
        Me.Parametros = Parametros
    End Sub

    Private Sub EC240020_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim present As String() = If(Parametros, "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        For Each entry As DictionaryEntry In (New CLS_MENU).GetParameterOptions()
            clbParametros.Items.Add(CStr(entry.Key), present.Contains(CStr(entry.Key)))
        Next
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Parametros = String.Join(" ", clbParametros.CheckedItems.Cast(Of String)())
    End Sub

End Class
End Namespace
