' Holds one entry made of an id, a user id, initials, a name and a group id as auto-implemented
' properties. The matching keys are given both as FieldName strings and as eSchema members.
Imports System.Data.SqlClient

Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_UsuariosFirmantesInfo
    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        public const IdUsuario As String = "IdUsuario"
        public const Iniciales As String = "Iniciales"
        public const Nombre As String = "Nombre"
        public const IdGrupo As String = "IdGrupo"
    End Class

    ''' <summary>
    ''' The columns of the book, by name (filters over its tables read them as text).
    ''' </summary>
    Public Enum eSchema
        ''' <summary>
        ''' Member names match the FieldName texts, so eSchema.NUM_DOC.ToString() gives "NUM_DOC",
        ''' the same text as FieldName.Id. The members are numbered 0 to 4 in declared order.
        ''' </summary>
        NUM_DOC
        IdUsuario
        Iniciales
        Nombre
        IdGrupo
    End Enum
    
    ''' <summary>
    ''' The SuppressMessage attributes only silence a code analysis rule and do not change how the
    ''' properties behave at run time.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Property Id As Integer

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Property IdUsuario As Integer

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Property Iniciales As String

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Property Nombre As String

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>
    Public Property IdGrupo As Integer
End Class
End Namespace
