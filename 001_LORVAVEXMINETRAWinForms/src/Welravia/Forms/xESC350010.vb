' Copies the six documentation fields of an iDocumentable into editors on Load and writes them
' back on OK. With no FormularioDocumentado, both steps do nothing. When the documented object is
' a Form, its Name is added to the dialog title.
Imports LORVAVEX.EVRERA.Interfaces

Namespace Welravia.Forms
''' <summary>
''' Shows and edits the documentation data of the form that opened it (Ctrl+P on an eBook form).
''' </summary>
Public Class xESC350010

    Public Property FormularioDocumentado As iDocumentable

    Private Sub xESC350010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If FormularioDocumentado Is Nothing Then Return
        With FormularioDocumentado
            UrlDocumentationTextEdit.Text = .UrlDocumentation
            DescripcionMemoEdit.Text = .DescripcionFormulario
            ProgramadorAutorTextEdit.Text = .ProgramadorAutor
            FechaCreacionDateEdit.EditValue = .FechaCreacionFormulario
            ProgramadorUltimaModificacionTextEdit.Text = .ProgramadorUltimaModificacion
            FechaModificacionDateEdit.EditValue = .FechaModificacionFormulario
        End With
        If TypeOf FormularioDocumentado Is Form Then Me.Text = String.Format("{0} - {1}", Me.Text, CType(FormularioDocumentado, Form).Name)
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        If FormularioDocumentado Is Nothing Then Return
        With FormularioDocumentado
            ' Every text field is trimmed except the description, which keeps its spacing and line
            ' breaks.
            .UrlDocumentation = UrlDocumentationTextEdit.Text.Trim
            .DescripcionFormulario = DescripcionMemoEdit.Text
            .ProgramadorAutor = ProgramadorAutorTextEdit.Text.Trim
            ' A date is written only when the editor holds one, so an empty date editor leaves the
            ' object's date unchanged.
            If FechaCreacionDateEdit.EditValue IsNot Nothing Then .FechaCreacionFormulario = CDate(FechaCreacionDateEdit.EditValue)
            .ProgramadorUltimaModificacion = ProgramadorUltimaModificacionTextEdit.Text.Trim
            If FechaModificacionDateEdit.EditValue IsNot Nothing Then .FechaModificacionFormulario = CDate(FechaModificacionDateEdit.EditValue)
        End With
    End Sub

End Class
End Namespace
