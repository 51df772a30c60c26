' Fills the editors from a signing-cycle object and, on OK, writes them back and saves. The book
' is picked through a shared help, opened by F4 or by the editor's button. The chosen book id
' travels in the editor's Tag while its text shows the book name, so the Tag, not the text, is
' what gets saved. The cycle-type combo holds the enum's member names and is parsed back by name.
' The property grid edits the same object, so its changes are saved with the rest.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.Forms
''' <summary>
''' Adds or edits a signing cycle: code, name, description, the book it signs (F4) and its type;
''' the other options in the grid below. Saved on OK.
''' </summary>
Public Class xEBD270010

    Public Property CicloDeFirmasInfo As CLS_CicloDeFirmasInfo

    Private Sub xEBD270010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If CicloDeFirmasInfo Is Nothing Then CicloDeFirmasInfo = New CLS_CicloDeFirmasInfo
        ' Filled before the object's type is written to the combo, so that text matches one of the
        ' items.
        TipodeCicloComboBoxEdit.Properties.Items.AddRange([Enum].GetNames(GetType(CLS_CicloDeFirmasInfo.eTipoDeCiclo)))
        With CicloDeFirmasInfo
            ClaveTextEdit.Text = .Clave
            NombreTextEdit.Text = .Nombre
            DescripcionTextEdit.Text = .Descripcion
            If .BookId > 0 Then
                ' Tag holds the id and Text the name, e.g. id 12 shown under its book name. A
                ' cycle with BookId 0 or less shows an empty editor.
                BookIdButtonEdit.Tag = .BookId
                BookIdButtonEdit.Text = (New CoreFoundation.eBook.BusinessLayer.CLS_Book).GetBookName(.BookId)
            End If
            TipodeCicloComboBoxEdit.Text = .TipodeCiclo.ToString
        End With
        CicloPropertyGrid.SelectedObject = CicloDeFirmasInfo
    End Sub

    Private Sub BookIdButtonEdit_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles BookIdButtonEdit.ButtonClick
        ' OK reads the book id only from the editor's Tag.
        CLS_BasicHelps.BookHelp(BookIdButtonEdit)
    End Sub

    Private Sub BookIdButtonEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles BookIdButtonEdit.KeyDown
        If e.KeyCode = Keys.F4 Then CLS_BasicHelps.BookHelp(BookIdButtonEdit)
    End Sub

    Private Sub OkSimpleButton_Click(sender As Object, e As EventArgs) Handles OkSimpleButton.Click
        Try
            With CicloDeFirmasInfo
                .Clave = ClaveTextEdit.Text.Trim
                .Nombre = NombreTextEdit.Text.Trim
                .Descripcion = DescripcionTextEdit.Text.Trim
                ' BookId changes only when the Tag holds a number, so an empty editor keeps the
                ' object's previous BookId.
                If BookIdButtonEdit.Tag IsNot Nothing AndAlso IsNumeric(BookIdButtonEdit.Tag) Then .BookId = CInt(BookIdButtonEdit.Tag)
                ' Enum.Parse matches the combo text against member names. Text that is not a
                ' member throws, is reported by the catch, and keeps the dialog open.
                If TipodeCicloComboBoxEdit.Text <> "" Then .TipodeCiclo = CType([Enum].Parse(GetType(CLS_CicloDeFirmasInfo.eTipoDeCiclo), TipodeCicloComboBoxEdit.Text), CLS_CicloDeFirmasInfo.eTipoDeCiclo)
            End With
            If (New CLS_CicloDeFirmasBAL).Save(CicloDeFirmasInfo) > 0 Then DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(String.Format("xEBD270010.Save: {0}", ex.Message))
            DialogResult = DialogResult.None
        End Try
    End Sub

End Class
End Namespace
