' Extends the WinForms toolbar button with public icon and font fields and a menu option
' configuration.
Option Strict Off
Option Explicit On

Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Namespace WELRAVIA
Public Class CLS_TOOL_BUTTON
    Inherits Windows.Forms.ToolBarButton

    Public Icon As System.Drawing.Icon
    Public Font As System.Drawing.Font

    'ACCESOS
    Private m_ItemConfiguration As CLS_MenuOptionInfo
    Public Property ItemConfiguration() As CLS_MenuOptionInfo
        Get
            ' Setting Nothing is allowed, but the next read creates and keeps a fresh default
            ' instance, so the getter never returns Nothing.
            If m_ItemConfiguration Is Nothing Then m_ItemConfiguration = New CLS_MenuOptionInfo()
            Return m_ItemConfiguration
        End Get
        Set(value As CLS_MenuOptionInfo)
            m_ItemConfiguration = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(text As String)
        MyBase.New(text)
    End Sub

End Class
End Namespace
