' Describes one button on a visual menu: the menu it belongs to, its key and text, its kind and
' color, its X and Y position and the option it triggers. Column names come from the nested
' FieldName class.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_MenuVisualBotonInfo
    Enum eTipoBoton
        Boton
        Foco
        Link
    End Enum
    ''' <summary>
    ''' Members count up from 0, Morado through Negro at 9. Purpura is set equal to Morado, so both
    ''' are 0 and a stored 0 cannot tell them apart.
    ''' </summary>
    Enum eColorFoco
        Morado
        Rosa
        Amarillo
        Azul
        Gris
        Verde
        Rojo
        Naranja
        Cyan
        Negro
        Purpura = Morado
    End Enum
    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const IdMenuVisual As String = "IdMenuVisual"
        Public Const Clave As String = "Clave"
        Public Const Nombre As String = "Nombre"
        Public Const Descripcion As String = "Descricion"
        Public Const TipoBoton As String = "TipoBoton"
        Public Const ColorFoco As String = "ColorFoco"
        Public Const CoordenadaX As String = "CoordenadaX"
        Public Const CoordenadaY As String = "CoordenadaY"
        Public Const IdOpcion As String = "IdOpcion"
    End Class
    Public Property Id As Integer
    Public Property IdMenuVisual As Integer
    Public Property Clave As String
    Public Property Nombre As String
    Public Property Descripcion As String
    Public Property TipoBoton As eTipoBoton
    Public Property ColorFoco As eColorFoco
    Public Property CoordenadaX As Integer
    Public Property CoordenadaY As Integer
    Public Property IdOpcion As Integer
End Class
End Namespace
