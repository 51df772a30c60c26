' Declares an empty license class with only a parameterless constructor.
Namespace Chk_Net.BusinessLayer

    Public Class CLS_License

#Region "Constructors"

        Public Sub New()

        End Sub
#End Region

    End Class

End Namespace
