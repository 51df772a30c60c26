' Holds one satellite program's code, serial key, dates, active flag and version as
' auto-implemented properties. FieldName gives each property key text equal to its name.
Namespace CHK_NET.EntityObjects
    Public Class CLS_SatelliteInfo
        Public Property ProgramCode() As String
        Public Property SerialKey() As String
        Public Property CreationDate() As Date
        Public Property IsActive() As Boolean
        Public Property ExpirationDate() As Date
        Public Property Version() As String

        ''' <summary>
        ''' Each constant's text equals its identifier, so FieldName.IsActive is "IsActive".
        ''' </summary>
        Public Class FieldName
            Public Const ProgramCode As String = "ProgramCode"
            Public Const SerialKey As String = "SerialKey"
            Public Const CreationDate As String = "CreationDate"
            Public Const IsActive As String = "IsActive"
            Public Const ExpirationDate As String = "ExpirationDate"
            Public Const Version As String = "Version"

            Public Sub New()
            End Sub
        End Class
    End Class
End Namespace
