' Holds one project-group permission row as auto-implemented properties without checks, with
' FieldName supplying each column name.
Namespace CORP.EntityObjects
Public Class CLS_ProjectGroupPermission_Info
    ''' <summary>
    ''' Id maps to column NUM_DOC, not to a column named Id.
    ''' </summary>
    Public Class FieldName
        Public Const Id As String = "NUM_DOC"
        Public Const ProjectCode As String = "PROJECT_CODE"
        Public Const GroupCode As String = "GROUP_CODE"
        Public Const Permit As String = "PERMIT"
        Public Const License As String = "LICENSE"
    End Class

    Public Property Id As Int32
    Public Property ProjectCode As String
    Public Property GroupCode As String
    Public Property Permit As Boolean
    Public Property License As String

End Class
End Namespace
