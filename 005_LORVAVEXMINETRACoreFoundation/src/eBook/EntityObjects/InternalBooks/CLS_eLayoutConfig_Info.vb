' Describes a text layout: its name, description, file extension, how fields are split, the
' separator, the end-of-line string and the decimal separator. FieldNames gives each column.
Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_eLayoutConfig_Info

		Public Property Id As Integer
		Public Property Name As String
		Public Property Description As String
		Public Property FileExtention As String
		''' <summary>
		''' A plain Integer that holds a SeparationTypes value, 0 or 1.
		''' </summary>
		Public Property SeparationType As Integer
		Public Property Separator As String
		Public Property EndLine As String
		Public Property DecimalSeparator As String

		Class FieldNames
			Public Const Id As String = "NUM_DOC"
			Public Const Name As String = "Name"
			Public Const Description As String = "Description"
			Public Const FileExtention As String = "FileExtention"
			Public Const SeparationType As String = "SeparationType"
			Public Const Separator As String = "Separator"
			Public Const EndLine As String = "EndLine"
			Public Const DecimalSeparator As String = "DecimalSeparator"
		End Class

		''' <summary>
		''' The values are fixed at 0 and 1, so the stored integers keep their meaning even if
		''' members are reordered.
		''' </summary>
		Enum SeparationTypes
			Separador = 0
			Longitud = 1
		End Enum
	End Class

End Namespace
