' Maps a menu option key to an action: opening one of several configuration forms, or running a
' replication of users, positions and groups. The constructor passes the key string to the base
' class, and PerformOption reads it back from m_OptionKeys, normalizes it and dispatches to a
' private method. Most form-opening methods attach the form as an MDI child of ParentForm when one
' exists, and otherwise show it modally.
Imports LORVAVEX.MINETRA.WinForms.Common

Public Class MenuOptions
    Inherits BaseMenuOptions

    Sub New(MenuOptionKeys As String)
        MyBase.New(MenuOptionKeys)
    End Sub

    Public Overrides Sub PerformOption()
        ' Trimming and upper-casing makes matching ignore case and surrounding spaces, so " ab "
        ' becomes "AB" and opens the system configuration form. Several options accept a
        ' two-letter, a three-letter and a longer code alike, and any other key only shows an
        ' error message box.
        Select Case m_OptionKeys.Trim.ToUpper
            Case "AA", "AAA", "XPM100012" : PerformUserEditForm()
            Case "AB", "AAB", "PC160010" : PerformSystemConfigurationForm()
            Case "AC", "AAC", "PC150010" : PerformPermitionsConfigurationForm()
            Case "AD", "AAD", "PC120010" : PerformPositionConfigurationForm()
            Case "AE", "AAE", "PC170010" : PerformGroupConfigurationForm()
            Case "ABA" : PerformMenuByUserConfigurationForm()
            Case "ABB" : PerformMenuByPositionConfigurationForm()
            Case "ABC" : PerformMenuByGroupConfigurationForm()
            Case "BAA" : PerfomUserBookReplication()
            Case Else : MessageBox.Show("La opción especificada no es una opción válida para el programa.")
        End Select
    End Sub

    Private Sub PerformUserEditForm()
        With New MINETRA.WinForms.ABCP.Forms.xPWC100011
            ' With a parent form, the new form becomes a non-modal MDI child and this method
            ' returns at once; without one, ShowDialog blocks until the user closes the form. The
            ' form methods below repeat this choice.
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If
        End With
    End Sub

    Private Sub PerformSystemConfigurationForm()
        With New ABCP_NET.PC160010
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If
        End With
    End Sub

    Private Sub PerformPermitionsConfigurationForm()
        With New ABCP_NET.PC150010
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If
        End With
    End Sub

    Private Sub PerformPositionConfigurationForm()
        With New MINETRA.WinForms.ABCP.Forms.xPWC120011
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If
        End With
    End Sub

    Private Sub PerformGroupConfigurationForm()
        With New MINETRA.WinForms.ABCP.Forms.xPWC170011
            ' Unlike the other forms, this one is always shown modally, even when a parent form
            ' exists.
            .ShowDialog()
        End With
    End Sub

    Private Sub PerformMenuByUserConfigurationForm()
        With New MINETRA.WinForms.Welravia.Forms.xESC120011
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If
        End With
    End Sub

    Private Sub PerformMenuByPositionConfigurationForm()
        With New MINETRA.WinForms.Welravia.Forms.xESC150011
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If
        End With
    End Sub

    Private Sub PerformMenuByGroupConfigurationForm()
        With New MINETRA.WinForms.Welravia.Forms.xESC140011
            If Me.ParentForm IsNot Nothing Then
                .MdiParent = Me.ParentForm
                .Show()
            Else
                .ShowDialog()
            End If
        End With
    End Sub
    Private Sub PerfomUserBookReplication()

        Dim ObjUsuario As New ABCP_NET.CLS_USUARIO

        Dim ObjPosition As New ABCP_NET.CLS_POSITION

        Dim ObjGroup As New ABCP_NET.CLS_GROUP

        ' The three updates run one after another on separate objects; if one throws, the later
        ' ones are skipped and the completion message below is never shown.
        ObjUsuario.UpdateAllUsersToBook()
        ObjPosition.UpdateAllPositionsToBook()
        ObjGroup.UpdateAllGroupsToBook()

        MessageBox.Show("Sincronizacion terminada", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub



End Class
