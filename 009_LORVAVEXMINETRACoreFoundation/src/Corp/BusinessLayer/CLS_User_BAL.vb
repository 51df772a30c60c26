' Exposes user lookups by forwarding each call to the corporate user data layer.
Imports LORVAVEX.MINETRA.CoreFoundation.Corp.DataLayer
Namespace Corp.BusinessLayer

    Public Class CLS_User_BAL

        Public Shared Function GetAllUsers() As DataTable
            Return CLS_User_DAL.GetAllUsers()
        End Function

        ''' <summary>
        ''' This method and GetUserByInitials declare no return type, so callers receive Object and
        ''' must cast it.
        ''' </summary>
        Public Shared Function GetUserByLogin(ByVal Login As String)
            Try
                Return CLS_User_DAL.GetUserByLogin(Login)
            Catch ex As Exception
                Throw ex
            End Try

        End Function
        Public Shared Function GetUserByInitials(ByVal Initials As String)
            Return CLS_User_DAL.GetUserByInitials(Initials)
        End Function

        Public Shared Function GetUsersByGroup(ByVal GroupCode As String) As List(Of PROCNASA.Classes.CLS_USUARIO)
            Return CLS_User_DAL.GetUsersByGroup(GroupCode)
        End Function

    End Class

End Namespace
