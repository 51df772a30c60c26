' Describes one question (filter) of a report as it is held in a settings row. The properties
' carry the values, and the nested FieldsNames class gives the column each one maps to. Variable
' exposes FilterName under the name of its VARIABLE column. ReportId ties the question to its
' report, and eEnviromentVariable supplies the numeric codes that EnvironmentVariable can hold.
Namespace eBook.EntityObjects

    Public Class CLS_ReportQuestionInfo
        Public Property Id As Integer
        Public Property FilterName As String
        Public Property FilterPrompt As String
        Public Property FieldType As String
        Public Property FieldTable As String
        Public Property FieldName As String
        Public Property CompareOperator As String
        Public Property DefaultValue As String
        Public Property ReportId As Integer
        Public Property HelpId As Integer
        Public Property EnvironmentVariable As Integer
        Public Property SoloLectura As Boolean
        Public Property Obligatorio As Boolean
        ''' <summary>
        ''' Starts as an empty string rather than Nothing, so a question with no parent filter can
        ''' be compared or concatenated without a null check.
        ''' </summary>
        Public Property FiltroPadre As String = ""
        Public Property AyudaMultiple As Boolean

        ''' <summary>
        ''' FilterName under the name of its column (VARIABLE).
        ''' </summary>
        Public ReadOnly Property Variable As String
            Get
                Return FilterName
            End Get
        End Property

        ''' <summary>
        ''' Column names only. The Description column (DESCRIPCION) has no property of that name in
        ''' this class.
        ''' </summary>
        Public Class FieldsNames
            Public Const Id = "ID"
            Public Const FilterNAme = "VARIABLE"
            Public Const Description = "DESCRIPCION"
            Public Const FieldType = "TIPO_DATO"
            Public Const FieldTable = "TABLADATO"
            Public Const FieldName = "CAMPO"
            Public Const [Operator] = "COMPARATIVO"
            Public Const DefaultValue = "DEFVALUE"
            Public Const ReportId = "ID_CONF"
            Public Const HelpId = "HELPID"
            Public Const EnviromentVariable = "ENVIRONMENTVARIABLE"
            Public Const Obligatorio = "Obligatorio"
            Public Const SoloLectura = "SoloLectura"
            Public Const FiltroPadre = "FiltroPadre"
            Public Const AyudaMultiple = "AyudaMultiple"
        End Class

        ''' <summary>
        ''' The variables a question can take its value from (EnvironmentVariable): the Sinf process
        ''' month and year.
        ''' </summary>
        Public Enum eEnviromentVariable
            ''' <summary>
            ''' Each member takes its number from CLS_EnvironmentVariables.eVariable, so the
            ''' integers stored in EnvironmentVariable stay equal to that enum's codes.
            ''' </summary>
            Mes = Common.EntityObjects.CLS_EnvironmentVariables.eVariable.MesProceso
            Anio = Common.EntityObjects.CLS_EnvironmentVariables.eVariable.AnioProceso
        End Enum
    End Class
End Namespace
