' Describes one validation rule on a layout field: a risk level, an alert message, a comparator
' type and value, and a regular expression.
Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_eLayoutFieldValidation_Info

		Public Property Id As Integer
		Public Property eLayoutFieldConfigId As Integer
		Public Property LevelRisk As Double
		Public Property MessageAlert As String
		''' <summary>
		''' A plain Integer, with no enum defined here for its values.
		''' </summary>
		Public Property ComparatorType As Integer
		''' <summary>
		''' The comparison value is kept as a string, whatever the field's type.
		''' </summary>
		Public Property ComparatorValue As String
		Public Property Regex As String

		Class FieldNames
			Public Const Id As String = "NUM_DOC"
			Public Const eLayoutFieldConfigId As String = "eLayoutFieldConfigId"
			Public Const LevelRisk As String = "LevelRisk"
			Public Const MessageAlert As String = "MessageAlert"
			Public Const ComparatorType As String = "ComparatorType"
			Public Const ComparatorValue As String = "ComparatorValue"
			Public Const Regex As String = "Regex"
		End Class

	End Class
End Namespace
