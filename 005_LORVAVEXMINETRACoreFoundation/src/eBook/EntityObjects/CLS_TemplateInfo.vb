' Declares the template kinds as an enumeration nested in CLS_TemplateInfo. Alias names reuse the
' base values, so Process, DefaultBook and DeModulo all equal 2 and compare equal.
Option Explicit On
Imports System

Namespace eBook.EntityObjects

Public Class CLS_TemplateInfo

    Public Enum eType
        Usuario = 0
        ImportacionExcel = 1
        DeModulo = 2
        Mensual = 3
        Virtual = 4
        Workspace = 5
        Interna = 6
        ' Other names the callers use for the kinds above.
        Internal = Interna
        ConfiguracionSistema = Interna
        Seccion_Unica = Interna
        Process = DeModulo
        DefaultBook = DeModulo
        UsuarioEmpleado = DeModulo
        Encuesta = DeModulo
        Separated = Usuario
    End Enum

End Class
End Namespace
