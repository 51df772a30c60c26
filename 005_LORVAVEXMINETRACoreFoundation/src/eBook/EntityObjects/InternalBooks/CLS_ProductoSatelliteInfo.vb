' Describes an installed satellite product: name, version, description, location, executable,
' icon, license and two dates. Column names are in Fieldnames, where License maps to
' "ProductLicense".
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_ProductoSatelliteInfo
    Public Class Fieldnames
        Public Const Id = "NUM_DOC"
        Public Const Name = "Name"
        Public Const Version = "Version"
        Public Const Description = "Description"
        Public Const URL = "URL"
        Public Const ExeFile = "ExeFile"
        Public Const Icon = "Icon"
        Public Const ExpirationDate = "ExpirationDate"
        Public Const InstallationDate = "InstallationDate"
        Public Const License = "ProductLicense"
    End Class
    Property Id As Integer
    Property Name As String
    Property Version As String
    Property Description As String
    Property URL As String
    Property ExeFile As String
    Property Icon As String
    ''' <summary>
    ''' Nothing for a DateTime is DateTime.MinValue, so an unset date cannot be told apart from that
    ''' value.
    ''' </summary>
    Property ExpirationDate As DateTime = Nothing
    Property License As String
    Property InstallationDate As DateTime = Nothing
End Class
End Namespace
