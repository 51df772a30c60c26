' Holds one row of a code table: id, key (Code), description, table name, six data fields with six
' matching column headers, a multiple-block id, a filter id and a status. The nested FieldName
' class lists the column each property maps to, and eStatus gives the status codes.
Imports System

Namespace eBook.EntityObjects
    Public Class CLS_TabEstInfo
        Public Property Id As Integer
        Public Property Code As String
        Public Property Description As String
        Public Property TableName As String
        Public Property Field1 As String
        Public Property Field2 As String
        Public Property Field3 As String
        Public Property Field4 As String
        Public Property Field5 As String
        Public Property Field6 As String
        Public Property Header1 As String
        Public Property Header2 As String
        Public Property Header3 As String
        Public Property Header4 As String
        Public Property Header5 As String
        Public Property Header6 As String
        Public Property MultipleBookId As Integer
        Public Property FilterId As Integer
        ''' <summary>
        ''' New instances start as Active (1) until a loaded value replaces it.
        ''' </summary>
        Public Property Status As eStatus = eStatus.Active
        Public Enum eStatus
            Inactive = 0
            Active = 1
            ' Other names the callers use.
            Activo = Active
            sActivo = Active
        End Enum

        Public Class FieldName
            Public Const Id = "Tab_id"
            Public Const Code = "Clave"
            Public Const Description = "Descrip"
            Public Const TableName = "TabNom"
            Public Const Field1 = "Campo1"
            Public Const Field2 = "Campo2"
            Public Const Field3 = "Campo3"
            Public Const Field4 = "Campo4"
            Public Const Field5 = "Campo5"
            Public Const Field6 = "Campo6"
            Public Const Header1 = "Header1"
            Public Const Header2 = "Header2"
            Public Const Header3 = "Header3"
            Public Const Header4 = "Header4"
            Public Const Header5 = "Header5"
            Public Const Header6 = "Header6"
            Public Const MultipleBookId = "BLQMulti"
            Public Const FilterId = "FilterId"
            Public Const Status = "Estatus"
        End Class
    End Class
End Namespace
