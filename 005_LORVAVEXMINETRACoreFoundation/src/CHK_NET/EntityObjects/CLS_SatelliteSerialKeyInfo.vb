' Mirrors CLS_SatelliteInfo without Version, adding SaleCode and a Double SaleQuantity. VB ignores
' case, so Chk_Net and CHK_NET are one namespace.
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects

Namespace Chk_Net.EntityObjects
    Public Class CLS_SatelliteSerialKeyInfo
        Public Property ProgramCode() As String
        Public Property SerialKey() As String
        Public Property CreationDate() As Date
        Public Property IsActive() As Boolean
        Public Property ExpirationDate() As Date
        Public Property SaleCode() As String
        Public Property SaleQuantity() As Double
    End Class
End Namespace
