Imports DevExpress.XtraGrid.Views.Grid

Namespace Common
    ''' <summary>
    ''' The check-mark row selection of a grid view under the name most screens use for it; the work
    ''' is GridCheckBoxRowSelector's.
    ''' </summary>
    Public Class GridCheckMarksSelection
        Inherits GridCheckBoxRowSelector

        Public Sub New(ByVal view As GridView)
            MyBase.New(view)
        End Sub
    End Class
End Namespace
