' Describes one filter question shown for a report. It holds the variable name, its prompt, the
' field's type, table and name, the comparison operator, the default value and the report id, plus
' help, environment variable, read-only, mandatory, parent-filter and multiple-help settings.
' FieldsNames gives the stored column for each.
Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_DashboardQuestionInfo

#Region " Propiedades "

		''' <summary>ID de la tabla</summary>
		Property Id() As Integer

		''' <summary>Nombre del filtro</summary>
		Property FilterName() As String

		''' <summary>Descripción del filtro</summary>
		Property FilterPrompt() As String

		''' <summary>Tipo de campo</summary>
		Property FieldType() As String

		''' <summary>Tabla del campo</summary>
		Property FieldTable() As String

		''' <summary>Nombre del campo</summary>
		Property FieldName() As String

		''' <summary>Operador de comparación</summary>
		Property CompareOperator() As String

		''' <summary>Valor por defecto</summary>
		Property DefaultValue() As String

		''' <summary>Identificador del reporte</summary>
		Property ReportId() As Integer

		Property HelpId() As Integer
		Property EnvironmentVariable() As Integer
		Property SoloLectura() As Boolean
		Property Obligatorio() As Boolean
		''' <summary>
		''' FiltroPadre starts as an empty string, while the other String properties start as
		''' Nothing.
		''' </summary>
		Property FiltroPadre() As String = ""
		Property AyudaMultiple() As Boolean

#End Region

		''' <summary>Nombre de los campos</summary>
		Class FieldsNames
			''' <summary>
			''' A nested class named FieldName would clash with the FieldName property, so the
			''' constants sit under FieldsNames. Their names do not always match the properties:
			''' FilterName is stored as "VARIABLE" and FilterPrompt under Description.
			''' </summary>
			Public Const Id As String = "ID"
			Public Const FilterNAme As String = "VARIABLE"
			Public Const Description As String = "DESCRIPCION"
			Public Const FieldType As String = "TIPO_DATO"
			Public Const FieldTable As String = "TABLADATO"
			Public Const FieldName As String = "CAMPO"
			''' <summary>
			''' The brackets let the keyword Operator be used as a name; this is the column for
			''' CompareOperator.
			''' </summary>
			Public Const [Operator] As String = "COMPARATIVO"
			Public Const DefaultValue As String = "DEFVALUE"
			''' <summary>
			''' ReportId is stored under "ID_CONF".
			''' </summary>
			Public Const ReportId As String = "ID_CONF"
			Public Const HelpId As String = "HELPID"
			''' <summary>
			''' The constant name is spelled EnviromentVariable, unlike the property.
			''' </summary>
			Public Const EnviromentVariable As String = "ENVIRONMENTVARIABLE"
			Public Const Obligatorio As String = "Obligatorio"
			Public Const SoloLectura As String = "SoloLectura"
			Public Const FiltroPadre As String = "FiltroPadre"
			Public Const AyudaMultiple As String = "AyudaMultiple"
		End Class

	End Class
End Namespace
