' Describes one field of a layout-book setting: its name, value index, value length and whether it
' is mandatory.
Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_eLayoutFieldConfig_Info

		Public Property Id As Integer
		Public Property eLayoutBookConfigId As Integer
		Public Property FieldName As String
		Public Property ValueIndex As Integer
		Public Property ValueLenght As Integer
		Public Property IsMandatory As Boolean

		Class FieldNames
			Public Const Id As String = "NUM_DOC"
			Public Const eLayoutBookConfigId As String = "eLayoutBookConfigId"
			Public Const FieldName As String = "FieldName"
			Public Const ValueIndex As String = "ValueIndex"
			''' <summary>
			''' The column name is spelled like the property, so both must change together.
			''' </summary>
			Public Const ValueLenght As String = "ValueLenght"
			Public Const IsMandatory As String = "IsMandatory"
		End Class

	End Class
End Namespace
