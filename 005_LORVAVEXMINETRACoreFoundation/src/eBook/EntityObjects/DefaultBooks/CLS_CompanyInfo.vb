' A company record with the same address and contact properties as a client, each string starting
' empty and Id starting at 0. Unlike CLS_ClientInfo it has no column-name constants, and its phone
' and mail properties are named Telefono1 and Correo rather than Telefono and Email.
Namespace eBook.EntityObjects.DefaultBooks

    ''' <summary>
    ''' The company of the project (book of CLS_CompanyDAO).
    ''' </summary>
    Public Class CLS_CompanyInfo

        Public Property Id As Integer
        Public Property RFC As String = ""
        Public Property NombreComercial As String = ""
        Public Property RazonSocial As String = ""
        Public Property Calle As String = ""
        Public Property NoExterior As String = ""
        Public Property NoInterior As String = ""
        Public Property Referencia As String = ""
        Public Property Colonia As String = ""
        Public Property Localidad As String = ""
        Public Property Municipio As String = ""
        Public Property Estado As String = ""
        Public Property Pais As String = ""
        Public Property CodigoPostal As String = ""
        Public Property Telefono1 As String = ""
        Public Property Telefono2 As String = ""
        Public Property Fax As String = ""
        Public Property Correo As String = ""
        Public Property Web As String = ""

    End Class
End Namespace
