' Holds process-wide settings; gSISTEMA supplies CLAVE_SISTEMA when MOD_FUNCIONES loads the
' configuration.
Namespace WELRAVIA
Module [GLOBAL]

#Region "VARIABLES GENERALES DEL SISTEMA"
    Public gCHECA As Boolean = False
    Public gSISTEMA As String = "eBOOK"
    Public gIsLicenseLibrary As String = ""
    Public gLicenseSerial As String = ""

#End Region

End Module
End Namespace
