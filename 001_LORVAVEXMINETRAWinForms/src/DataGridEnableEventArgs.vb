''' <summary>
''' Arguments of CLS_GridColumnEnable.My_CheckCellEnabled: the cell being painted or edited, and
''' whether it may be edited. A listener clears EnableValue to lock the cell.
''' </summary>
Public Class DataGridEnableEventArgs
    Inherits EventArgs

    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Column As Integer
    Public Property EnableValue As Boolean

    Public Sub New(ByVal row As Integer, ByVal column As Integer, ByVal enableValue As Boolean)
        Me.Row = row
        Me.Column = column
        Me.EnableValue = enableValue
    End Sub
End Class
