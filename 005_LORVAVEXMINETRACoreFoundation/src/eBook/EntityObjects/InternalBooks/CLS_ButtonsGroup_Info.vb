' Describes a button group with an id, key, name and description as auto-properties. Each property
' carries component-model attributes that property grids and binding tools read: a Spanish
' description and display name, the "Datos" category, and browsable, bindable and read-only flags.
' The nested FieldName class gives the matching column names, with Id mapped to NUM_DOC.
Imports System.ComponentModel

Namespace eBOOK.EntityObjects.InternalBooks

Public Class CLS_ButtonsGroup_Info

    ''' <summary>
    ''' ReadOnlyAttribute(True) only tells designer tools not to edit the value; the public setter
    ''' still lets code assign it.
    ''' </summary>
    <DescriptionAttribute("Identificador único del grupo"),
     DisplayNameAttribute("Id"),
     CategoryAttribute("Datos"),
     BrowsableAttribute(True),
     ReadOnlyAttribute(True),
     BindableAttribute(True),
     DesignOnlyAttribute(False)> _
    Public Property Id() As Int32

    <DescriptionAttribute("Clave única del grupo"),
     DisplayNameAttribute("Clave"),
     CategoryAttribute("Datos"),
     BrowsableAttribute(True),
     ReadOnlyAttribute(True),
     BindableAttribute(True),
     DesignOnlyAttribute(False)>
    Public Property Clave() As String

    <DescriptionAttribute("Nombre del grupo"),
     DisplayNameAttribute("Nombre"),
     CategoryAttribute("Datos"),
     BrowsableAttribute(True),
     ReadOnlyAttribute(True),
     BindableAttribute(True),
     DesignOnlyAttribute(False)>
    Public Property Nombre() As String

    <DescriptionAttribute("Descripción del grupo"),
     DisplayNameAttribute("Descripción"),
     CategoryAttribute("Datos"),
     BrowsableAttribute(True),
     ReadOnlyAttribute(True),
     BindableAttribute(True),
     DesignOnlyAttribute(False)>
    Public Property Descripcion() As String

    ''' <summary>
    ''' The constants follow the property names exactly, except Id, which maps to NUM_DOC.
    ''' </summary>
    Public Class FieldName

        Public Const Id As String = "NUM_DOC"
        Public Const Clave As String = "Clave"
        Public Const Nombre As String = "Nombre"
        Public Const Descripcion As String = "Descripcion"

    End Class

End Class
End Namespace
