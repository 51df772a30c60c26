' Describes one extra control placed on a template page: its kind, name, caption, position, size,
' page and tab order, where its data comes from, and the book-field-to-prompt relations that feed
' it.
Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_ComplementaryTemplateControlInfo

		Public Property Id As Integer
		Public Property ControlType As eTemplateComplementaryControlTypes
		Public Property Name As String
		Public Property Caption As String
		Public Property CoordX As Short
		Public Property CoordY As Short
		Public Property TemplateId As Integer
		Public Property PageIndex As Short
		''' <summary>
		''' A new instance starts 112 high and 100 wide unless these are set.
		''' </summary>
		Public Property Height As Short = 112
		Public Property Width As Short = 100

		Public Property SourceType As eControlSourceTypes
		Public Property SourceId As Integer

		Public Property TabIndex As Integer
		''' <summary>
		''' Relations is Nothing until a list is assigned.
		''' </summary>
		Public Property Relations As List(Of CLS_ComplementaryTemplateControlRelationInfo)

		Public Enum eTemplateComplementaryControlTypes
			DataGrid
			Label
			''' <summary>
			''' Grid, GridView and Table are other names for DataGrid (0), and Etiqueta is another
			''' name for Label (1).
			''' </summary>
			Grid = DataGrid
			GridView = DataGrid
			Table = DataGrid
			Etiqueta = Label
			''' <summary>
			''' Each unvalued member is one more than the one before, so External follows Etiqueta
			''' (1) and is 2, and FromProyect is 3.
			''' </summary>
			External
			FromProyect
			Indefinido = -1
		End Enum

		''' <summary>
		''' None is 0, so a new instance has SourceType None.
		''' </summary>
		Public Enum eControlSourceTypes
			None
			Report
			Book
			View
			XmlFile
		End Enum

	End Class
End Namespace
