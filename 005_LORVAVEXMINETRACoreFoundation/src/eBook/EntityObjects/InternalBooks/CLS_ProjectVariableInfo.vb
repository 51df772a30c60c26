Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' A project variable a program reads; only the value column of its ValueType is meaningful.
    ''' </summary>
    Public Class CLS_ProjectVariableInfo

        Public Property Id As Integer
        Public Property ProgramName As String = ""
        Public Property SectionName As String = ""
        Public Property VariableName As String = ""
        Public Property VariableType As String = ""
        Public Property ValueType As String = ""
        Public Property ClaveValue As String = ""
        Public Property TextoValue As String = ""
        Public Property NumeroValue As Double
        Public Property FechaValue As Date
        Public Property FileValue As String = ""

    End Class
End Namespace
