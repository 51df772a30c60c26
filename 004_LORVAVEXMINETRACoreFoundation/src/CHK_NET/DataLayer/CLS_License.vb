' Declares CLS_License with no members and marks it Obsolete with False, so any use compiles with
' a warning rather than an error.
Namespace CHK_NET.DataLayer
    <Obsolete("You MUST not use this routine any more. Esta clase desaparecerá a futuro debido a que se detectó que la centralización de los servicios de licenciamiento es mejor, codigo que usa strings de conexión fijos provocaran problemas debido a que las contraseñas de acceso directo a SQL pueden cambiar en cualquier momento.", False)>
    Public Class CLS_License

    End Class
End Namespace
