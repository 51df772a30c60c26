' Displays one comment record from a DataRow as a date, a memo text and a group heading. Assigning
' Row stores the row and immediately refills the editors from its columns; a row with a date also
' makes both editors read-only through ControlsPropertyReadOnly.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports LORVAVEX.MINETRA.WinForms.Common
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.Utils.Design

Namespace eBook.Controls
Public Class xComentarios

    Event ActionCompleted(ByVal Sender As Object, ByVal e As EventArgs)

    Private bNew As Boolean = False
    ''' <summary>
    ''' Stays Nothing until Row is assigned, and LoadControlsInformation does nothing while it is
    ''' Nothing.
    ''' </summary>
    Private m_Row As DataRow
    Public Sub New()
        InitializeComponent()
    End Sub

    Property Row() As DataRow
        Get
            Return m_Row
        End Get
        Set(value As DataRow)
            ' Stored before loading because LoadControlsInformation reads the row back through the
            ' Row property.
            m_Row = value
            LoadControlsInformation()
        End Set
    End Property
    Private Sub LoadControlsInformation()
        If Row IsNot Nothing Then
            ' A null date in column 4 hides the date item and clears the text and heading;
            ' the editors stay editable.
            If IsDBNull(Row.Item(4)) Then
                LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                CommentsMemoEdit.Text = String.Empty
                InformationGroupControl.Text = String.Empty
            Else
                LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                FechaDateEdit.DateTime = CDate(Row.Item(4))
                ' CStr is applied to columns 9 and 7, so they must hold non-null values whenever
                ' column 4 has a date.
                CommentsMemoEdit.Text = CStr(Row.Item(9))
                InformationGroupControl.Text = CStr(Row.Item(7))
                ' Only a later ControlsPropertyReadOnly(False) call makes the editors editable
                ' again.
                ControlsPropertyReadOnly(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same ReadOnly flag to the date and memo editors together.
    ''' </summary>
    Public Function ControlsPropertyReadOnly(ByVal TrueOrFalse As Boolean) As Boolean

        FechaDateEdit.Properties.ReadOnly = TrueOrFalse
        CommentsMemoEdit.Properties.ReadOnly = TrueOrFalse

    End Function

End Class
End Namespace
