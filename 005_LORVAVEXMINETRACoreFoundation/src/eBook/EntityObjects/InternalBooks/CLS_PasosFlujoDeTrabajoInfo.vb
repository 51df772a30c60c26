' Describes one step of a workflow cycle: key, name, description, position in the cycle and two
' Boolean permissions, with column names in FieldNames.
Namespace eBook.EntityObjects.InternalBooks

Public Class CLS_PasosFlujoDeTrabajoInfo

    Public Class FieldNames
        Public Const Id = "Num_Doc"
        Public Const IdCiclo = "IdCiclo"
        Public Const ClavePaso = "ClavePaso"
        Public Const Nombre = "Nombre"
        Public Const Descripcion = "Descripcion"
        Public Const OrdenDelPaso = "OrdenDelPaso"
        Public Const PermiteImportarDocto = "PermiteImportarDocto"
        Public Const DigitalizaParaFirmar = "DigitalizaParaFirmar"
    End Class
    Public Property Id As Integer
    ''' <summary>
    ''' IdCiclo is a String even though Id is an Integer, so values moved between them need a
    ''' conversion.
    ''' </summary>
    Public Property IdCiclo As String
    Public Property ClavePaso As String
    Public Property Nombre As String
    Public Property Descripcion As String
    Public Property OrdenDelPaso As Integer
    Public Property PermiteImportarDocto As Boolean
    Public Property DigitalizaParaFirmar As Boolean
End Class
End Namespace
