' Maps an eVariable value to the current time or to the current user's data in
' PROCNASA.GLOBAL.gUsuario, and returns it as Object.
Option Strict On
Option Explicit On
Namespace Common.EntityObjects
    Public Class CLS_EnvironmentVariables

#Region " Enumerations "
        ''' <summary>
        ''' A member without a value takes the previous value plus one. After the aliases MesProceso
        ''' (8) and AnioProceso (9), ListCenterCost is 10 and ListOfParty is 11.
        ''' </summary>
        Public Enum eVariable As Integer
            None
            Usuario
            Contraseña
            FechaActual
            NombreDelUsuario
            InicialesDelUsuario
            InicialesYSusSubordinados
            LoginYSusSubordinados
            MesProcesoSinf
            AnioProcesoSinf
            ' MesProceso and AnioProceso are the Sinf process month and year (CLS_EnvironmentVariablesBAL).
            MesProceso = MesProcesoSinf
            AnioProceso = AnioProcesoSinf
            ListCenterCost
            ListOfParty
        End Enum
#End Region

#Region "Methods"

        ''' <summary>
        ''' Reads gUsuario on every call, so results follow the current user. With Option Strict On,
        ''' callers must cast the result explicitly.
        ''' </summary>
        Public Shared Function GetEnvironmentVariableValue(ByVal Variable As eVariable) As Object
            Try
                Select Case Variable
                    Case eVariable.Contraseña
                        Return PROCNASA.GLOBAL.gUsuario.Password
                    Case eVariable.FechaActual
                        Return System.DateTime.Now
                    Case eVariable.NombreDelUsuario
                        Return PROCNASA.GLOBAL.gUsuario.Nombre
                    Case eVariable.Usuario
                        Return PROCNASA.GLOBAL.gUsuario.Login
                    Case eVariable.InicialesDelUsuario
                        Return PROCNASA.GLOBAL.gUsuario.Iniciales
                    Case eVariable.InicialesYSusSubordinados
                        Return PROCNASA.GLOBAL.gUsuario.GetInicialesYSusSubordinados(PROCNASA.GLOBAL.gUsuario)
                    Case eVariable.LoginYSusSubordinados
                        Return PROCNASA.GLOBAL.gUsuario.GetLoginYSusSubordinados(PROCNASA.GLOBAL.gUsuario)
                    ' None, the process month and year members, ListCenterCost and ListOfParty all
                    ' land here and return Nothing.
                    Case Else
                        Return Nothing
                End Select
            Catch ex As System.Exception
                Dim message As String = String.Format("CLS_EnvironmentVariable.GetEnvironmentVariableValue: {0}", ex.Message)
                System.Console.WriteLine(message)
                ' Any failure, including gUsuario being Nothing, is rethrown as a plain Exception
                ' that carries only the prefixed message.
                Throw New System.Exception(message)
            End Try
        End Function

#End Region

    End Class
End Namespace
