' Edits one workflow step record in a dialog. Load fills the editors from PasosFlujoTrabajoInfo;
' when the caller gave none, it first creates a record tied to the cycle id and ordered at
' OrdenPasoSig. The OK handler copies the editors back into that same record and saves it through
' the business layer. The caller must set OrdenPasoSig, or PasosFlujoTrabajoInfo for an edit,
' before the form loads.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds a step to a workflow (built with the cycle id) or edits one (built with the step's id and
''' given PasosFlujoTrabajoInfo). A new step takes OrdenPasoSig as its order. Saved on OK.
''' </summary>
Public Class xEBD410010

    ''' <summary>
    ''' Read only in Load, and only when it has to create a new record; an edit passes its own
    ''' record, and this id is then ignored.
    ''' </summary>
    Private ReadOnly m_Id As Integer
    Public Property OrdenPasoSig As Integer
    Public Property PasosFlujoTrabajoInfo As CLS_PasosFlujoDeTrabajoInfo

    Public Sub New(ByVal Id As Integer)
        InitializeComponent()
        m_Id = Id
    End Sub

    Private Sub xEBD410010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An existing record keeps its own IdCiclo and order. A new one stores the cycle id as
        ' text, so cycle 7 becomes "7".
        If PasosFlujoTrabajoInfo Is Nothing Then PasosFlujoTrabajoInfo = New CLS_PasosFlujoDeTrabajoInfo With {.IdCiclo = m_Id.ToString, .OrdenDelPaso = OrdenPasoSig}
        With PasosFlujoTrabajoInfo
            ClavePasoTextEdit.Text = .ClavePaso
            NombreTextEdit.Text = .Nombre
            DescripcionTextEdit.Text = .Descripcion
            OrdenDelPasoSpinEdit.EditValue = .OrdenDelPaso
            PermiteImportarDoctoCheckEdit.Checked = .PermiteImportarDocto
            DigitalizaParaFirmarCheckEdit.Checked = .DigitalizaParaFirmar
        End With
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            With PasosFlujoTrabajoInfo
                .ClavePaso = ClavePasoTextEdit.Text.Trim
                .Nombre = NombreTextEdit.Text.Trim
                .Descripcion = DescripcionTextEdit.Text.Trim
                ' Val turns the spin editor's value into a Double and CInt rounds it to the order
                ' number, so an EditValue of 3 gives order 3.
                .OrdenDelPaso = CInt(Val(OrdenDelPasoSpinEdit.EditValue))
                .PermiteImportarDocto = PermiteImportarDoctoCheckEdit.Checked
                .DigitalizaParaFirmar = DigitalizaParaFirmarCheckEdit.Checked
            End With
            ' The dialog closes with OK only when Save returns a positive number; any other result
            ' leaves DialogResult as it was.
            If (New CLS_PasosFlujoDeTrabajoBAL).Save(PasosFlujoTrabajoInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD410010.Save: {0}", ex.Message))
            ' Resetting to None keeps the dialog open after an error, so the user can correct the
            ' data and press OK again.
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
