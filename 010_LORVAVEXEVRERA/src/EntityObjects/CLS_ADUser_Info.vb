Namespace EntityObjects
''' <summary>
''' The Windows (Active Directory) account of the person running the program.
''' </summary>
Public Class CLS_ADUser_Info
    Public Property Guid As String
    Public Property Name As String
End Class
End Namespace
