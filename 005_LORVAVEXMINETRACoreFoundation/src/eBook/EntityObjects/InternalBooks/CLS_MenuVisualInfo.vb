' Describes a visual menu with its key, name, description, image name, image bytes and its
' buttons.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_MenuVisualInfo
    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const Clave As String = "Clave"
        Public Const Nombre As String = "Nombre"
        Public Const Descripcion As String = "Descripcion"
        Public Const NombreImagen As String = "NombreImagen"
    End Class
    Public Property Id As Integer
    Public Property Clave As String
    Public Property Nombre As String
    Public Property Descripcion As String
    Public Property NombreImagen As String
    ''' <summary>
    ''' Imagen and Botones have no column constants, and Botones stays Nothing until a caller
    ''' assigns a list.
    ''' </summary>
    Public Property Imagen As Byte()
    Public Property Botones As List(Of CLS_MenuVisualBotonInfo)
End Class
End Namespace
