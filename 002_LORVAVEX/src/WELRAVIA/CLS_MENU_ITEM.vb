' Owner-drawn menu item that paints an optional icon at its left edge and its caption beside it in
' the system menu font. OnMeasureItem and OnDrawItem use the same layout offsets: either the icon
' width or a 32-pixel gap, plus 10. Because of this, the measured width fits what is drawn. The
' item also carries a menu configuration object that is created on first read.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports System.Windows.Forms
Imports System.Drawing

Namespace WELRAVIA
Public Class CLS_MENU_ITEM
    Inherits MenuItem


    Public Icon As Icon
    Public Font As Font
    Private m_ItemConfiguration As CLS_MenuOptionInfo

    ''' <summary>
    ''' The getter creates an empty configuration on first read, so callers such as the task list
    ''' can set MenuId without a null check. Setting Nothing only defers that creation to the next
    ''' read.
    ''' </summary>
    Public Property ItemConfiguration As CLS_MenuOptionInfo
        Get
            If m_ItemConfiguration Is Nothing Then m_ItemConfiguration = New CLS_MenuOptionInfo
            Return m_ItemConfiguration
        End Get
        Set(value As CLS_MenuOptionInfo)
            m_ItemConfiguration = value
        End Set

    End Property

    Public Sub New(ByVal text As String)
        MyBase.New(text)
        OwnerDraw = True
        Font = System.Windows.Forms.SystemInformation.MenuFont
    End Sub
    Public Sub New(ByVal text As String, ByVal Click As EventHandler)
        MyBase.New(text, Click)
        OwnerDraw = True
        Font = System.Windows.Forms.SystemInformation.MenuFont
    End Sub
    ''' <summary>
    ''' With a 16-pixel icon and a 13-pixel font, the height is 16+8=24. With no icon, the height is
    ''' fixed at 40 and 42 pixels are reserved left of the text, matching OnDrawItem.
    ''' </summary>
    Protected Overrides Sub OnMeasureItem(ByVal E As System.Windows.Forms.MeasureItemEventArgs)
        Dim Format As New StringFormat
        Dim Size As SizeF
        MyBase.OnMeasureItem(E)
        Format.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        Format.SetTabStops(50, New Single() {0})
        If Not (Icon Is Nothing) Then
            If (Icon.Height > Font.Height) Then
                E.ItemHeight = Icon.Height + 8
            Else
                E.ItemHeight = Font.Height + 2
            End If
            Size = E.Graphics.MeasureString(Text, Font, 1000, Format)
            E.ItemWidth = CInt(Size.Width) + Icon.Width + 10
        Else
            E.ItemHeight = 40
            Size = E.Graphics.MeasureString(Text, Font, 1000, Format)
            E.ItemWidth = CInt(Size.Width) + 32 + 10
        End If
        Format.Dispose()
    End Sub
    Protected Overrides Sub OnDrawItem(ByVal E As System.Windows.Forms.DrawItemEventArgs)
        MyBase.OnDrawItem(E)
        Dim TextBrush As Brush
        Dim Format As New StringFormat
        Dim Size As SizeF
        E.Graphics.FillRectangle(System.Drawing.SystemBrushes.Control, E.Bounds)
        Format.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
        Format.SetTabStops(50, New Single() {0})
        ' State is a flag set, so its text can name several flags at once. Searching for the
        ' Selected name still finds a selected item that also carries other flags, such as focus.
        If InStr(E.State.ToString(), DrawItemState.Selected.ToString()) > 0 Then
            TextBrush = New SolidBrush(SystemColors.HighlightText)
            E.Graphics.FillRectangle(SystemBrushes.ActiveCaption, E.Bounds)
        Else
            TextBrush = New SolidBrush(SystemColors.MenuText)
        End If
        If Not (Icon Is Nothing) Then
            E.Graphics.DrawIcon(Icon, E.Bounds.Left + 1, E.Bounds.Top + 1)
        End If
        Size = E.Graphics.MeasureString(Text, Font)
        If Not (Icon Is Nothing) Then
            ' Text is centred vertically. With a bounds height of 40 and a text height of 14, the
            ' text starts 20-7=13 pixels below the top.
            E.Graphics.DrawString(Text, Font, TextBrush, E.Bounds.Left + Icon.Width + 10, E.Bounds.Top + ((E.Bounds.Height / 2) - (Size.Height / 2)), Format)
        Else
            E.Graphics.DrawString(Text, Font, TextBrush, E.Bounds.Left + 32 + 10, E.Bounds.Top + ((E.Bounds.Height / 2) - (Size.Height / 2)), Format)
        End If
        TextBrush.Dispose()
        Format.Dispose()
    End Sub

End Class
End Namespace
