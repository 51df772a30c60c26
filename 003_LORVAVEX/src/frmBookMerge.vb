' Form that adds no behavior beyond the inherited FRM_EBook_Grl1 base and its own
' InitializeComponent setup.
Imports PROCNASA
Imports PROCNASA.Funciones.Formas
Imports PROCNASA.Mensajes.Funciones
Imports PROCNASA.Funciones
Imports PROCNASA.Librerias
Imports PROCNASA.Mensajes
Imports MINETRA.PROCNASA
Imports MINETRA.PROCNASA.Constantes

Public Class frmBookMerge
    Inherits PROCNASA.Forms.Generic.FRM_EBook_Grl1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
