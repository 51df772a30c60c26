' Lets the user create a virtual book from a chosen data source and returns the new template id.
' Only the MS_Access source opens a dialog, so every other source type returns 0.
Imports LORVAVEX.MINETRA.CoreFoundation
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.WinForms.eBook
Imports DevExpress.Utils.Menu

Namespace eBook
    Public Class CLS_VirtualBook
        Public Enum eSourceType
            SQL
            Excel
            DBF
            MS_Access
            Oracle
        End Enum
        ''' <summary>
        ''' Returns the dialog's TemplateId when the user confirms with OK. It returns 0 on cancel
        ''' or for any source other than MS_Access. It returns -1 after an exception has been shown
        ''' in a message box.
        ''' </summary>
        Public Shared Function CreateVirtualBook(ByVal SourceType As eSourceType) As Integer
            Dim X As Integer
            Try
                Select Case SourceType
                    Case eSourceType.MS_Access
                        ' The Using block disposes the dialog once its TemplateId has been read.
                        Using EC As New EC290030
                            If EC.ShowDialog() = DialogResult.OK Then X = EC.TemplateId
                        End Using
                    Case eSourceType.SQL
                    Case eSourceType.Excel
                    Case eSourceType.DBF

                End Select
            Catch ex As Exception
                MessageBox.Show("CreateVirtualBook: " & ex.Message)
                X = -1
            End Try
            Return X

        End Function

    End Class
End Namespace
