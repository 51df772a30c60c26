' Records a document discarded within a book as three integers; FieldName keys Id to "NUM_DOC" and
' the other two to their own names.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_CicloDocDescartadoInfo

	Public Sub New()
	End Sub

	Public Property Id() As Integer
	Public Property IdDocumento() As Integer
	Public Property BookId() As Integer

	Public Class FieldName
		Public Const Id As String = "NUM_DOC"
		Public Const IdDocumento As String = "IdDocumento"
		Public Const BookId As String = "BookId"
	End Class
End Class
End Namespace
