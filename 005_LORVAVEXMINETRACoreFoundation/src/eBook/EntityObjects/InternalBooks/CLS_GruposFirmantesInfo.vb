' Describes a signing group: its key, name, description, hierarchical order, cycle, workflow step,
' filter and scanner directory, plus Boolean flags for signing, cancelling, discarding,
' anticipating, substitution and deleting the scanned file. FieldName maps each property to its
' column, with Id stored under NUM_DOC. eSchema repeats those same column names as enum members
' for code that needs them as text.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_GruposFirmantesInfo

    Public Class FieldName

        Public Const Id As String = "NUM_DOC"
        Public Const Clave As String = "Clave"
        Public Const Nombre As String = "Nombre"
        Public Const Descripcion As String = "Descripcion"
        Public Const OrdenJerarquico As String = "OrdenJerarquico"
        Public Const CicloId As String = "CicloId"
        Public Const PasoFlujoTrabajo As String = "PasoFlujoTrabajo"
        Public Const FiltroId As String = "FiltroId"
        Public Const DirDigitalizador As String = "DirDigitalizador"
        Public Const ActivarFirma As String = "ActivarFirma"
        Public Const ActivarCancelar As String = "ActivarCancelar"
        Public Const ActivarDescartar As String = "ActivarDescartar"
        Public Const ActivarAnticipar As String = "ActivarAnticipar"
        Public Const ActivarSustitucion As String = "ActivarSustitucion"
        ''' <summary>
        ''' The property is DeleteDigiFile but the column is DigiFileDelete, and the eSchema member
        ''' follows the column's spelling.
        ''' </summary>
        Public Const DeleteDigiFile As String = "DigiFileDelete"

    End Class

    Public Property Id As Integer

    Public Property Clave As String
    Public Property Nombre As String
    Public Property Descripcion As String
    Public Property OrdenJerarquico As Integer
    Public Property CicloId As Integer
    Public Property PasoFlujoTrabajo As Integer
    Public Property FiltroId As Integer
    Public Property DirDigitalizador As String
    Public Property ActivarFirma As Boolean
    Public Property ActivarCancelar As Boolean
    Public Property ActivarDescartar As Boolean
    Public Property ActivarAnticipar As Boolean
    Public Property ActivarSustitucion As Boolean
    Public Property DeleteDigiFile As Boolean

    ''' <summary>
    ''' The columns of the book, by name (sorts and filters over its tables read them as text).
    ''' </summary>
    Public Enum eSchema
        ''' <summary>
        ''' Each member's name equals the matching FieldName value, so renaming only a member or
        ''' only a constant makes the two disagree.
        ''' </summary>
        NUM_DOC
        Clave
        Nombre
        Descripcion
        OrdenJerarquico
        CicloId
        PasoFlujoTrabajo
        FiltroId
        DirDigitalizador
        ActivarFirma
        ActivarCancelar
        ActivarDescartar
        ActivarAnticipar
        ActivarSustitucion
        DigiFileDelete
    End Enum

End Class
End Namespace
