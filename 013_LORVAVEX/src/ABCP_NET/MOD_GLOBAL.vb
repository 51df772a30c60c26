' Holds gSISTEMA, a public string that any code in the assembly can read.
Namespace ABCP_NET
Module MOD_GLOBAL

    Public gSISTEMA As String = "ABCP"

End Module
End Namespace
