' Holds one bank record as four auto-properties with no logic, and FieldName gives a name string
' for each. A new instance has Id 0, and its three strings are Nothing until they are assigned.
Imports LORVAVEX.MINETRA.CoreFoundation.DBFramework.Attributes
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataAccessLayer

Namespace eBook.EntityObjects.DefaultBooks

Public Class CLS_BankInfo

#Region "Atributos"

#Region "Propiedades"

    Public Class FieldName

        Public Const Id As String = "NUM_DOC"
        Public Const Clave As String = "Clave"
        Public Const NombreCorto As String = "NombreCorto"
        Public Const RazonSocial As String = "RazonSocial"

    End Class


    Public Property Id As Integer
    Public Property Clave As String
    Public Property NombreCorto As String
    Public Property RazonSocial As String
#End Region

#End Region

End Class


End Namespace
