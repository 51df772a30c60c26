' Links a layout configuration id to a book id and book name.
Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_eLayoutBookConfig_Info
		Public Property Id As Integer
		Public Property eLayoutConfigId As Integer
		Public Property BookId As Integer
		Public Property BookName As String

		Class FieldNames

			''' <summary>
			''' Id is stored as "NUM_DOC".
			''' </summary>
			Public Const Id As String = "NUM_DOC"
			Public Const eLayoutConfigId As String = "eLayoutConfigId"
			Public Const BookId As String = "BookId"
			Public Const BookName As String = "BookName"

		End Class
	End Class

End Namespace
