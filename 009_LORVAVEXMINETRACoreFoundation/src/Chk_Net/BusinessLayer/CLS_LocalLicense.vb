' Passes local license reads and saves through to the data-layer class of the same name, adding
' only a null check on Save.
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer


Namespace Chk_Net.BusinessLayer
Public Class CLS_LocalLicense
    Private LocalLicenseDAL As New DataLayer.CLS_LocalLicense

    Public Function GetEntityObject() As CHK_NET.EntityObjects.CLS_LocalLicenseInfo
        Return LocalLicenseDAL.GetEntityObject()
    End Function

    Public Function Save(LocalLicenseInfo As CHK_NET.EntityObjects.CLS_LocalLicenseInfo) As Integer
        ' A Nothing argument skips the data layer, and the function returns Integer's default, 0.
        If Not LocalLicenseInfo Is Nothing Then
            Return LocalLicenseDAL.Save(LocalLicenseInfo)
        Else
        End If
    End Function

    Public Function SaveDbMinetraLocal(LicenseInfo As CoreFoundation.CHK_NET.EntityObjects.CLS_LicenseInfo) As Integer
        Return LocalLicenseDAL.SaveDbMinetraLocal(LicenseInfo)
    End Function

End Class
End Namespace
