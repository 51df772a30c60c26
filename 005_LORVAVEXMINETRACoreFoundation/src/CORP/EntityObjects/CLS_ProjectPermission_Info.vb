' Holds one project permission record as auto-properties, with FieldName giving key text for each
' property.
Namespace CORP.EntityObjects
    Public Class CLS_ProjectPermission_Info

#Region " Field Name Constanst "
        Public Class FieldName
            ''' <summary>
            ''' Id is keyed by NUM_DOC. The other six constants repeat their property names in upper
            ''' case.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"
            Public Const ProjectKey As String = "PROJECTKEY"
            Public Const Iniciales As String = "INICIALES"
            Public Const Permit As String = "PERMIT"
            Public Const License As String = "LICENSE"
            Public Const Nivel As String = "NIVEL"
            Public Const Replicated As String = "REPLICATED"
            Public Sub New()
            End Sub

        End Class
#End Region

#Region "Properties"
        ''' <summary>
        ''' Values start at their type defaults: 0 for numbers, Nothing for strings, and False for
        ''' Permit and Replicated.
        ''' </summary>
        Public Property Id As Integer
        Public Property ProjectKey As String
        Public Property Iniciales As String
        Public Property Permit As Boolean
        Public Property License As String
        Public Property Nivel As Integer
        Public Property Replicated As Boolean
#End Region


    End Class
End Namespace
