' Stand-in for ECsoft DataGridEx (ECsoft.Windows.Forms.DataGridEx), see README.
' A Windows Forms DataGrid that lets the user drag a column header onto another one when
' AllowUserToOrderColumns is on, and then raises ColumnSequenceChanged with the mapping names of
' the dragged (source) and the target (destination) column. Reordering the columns is left to the
' handler, as the caller does.
Namespace ECsoft.Windows.Forms

    Public Class ColumnSequenceChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property SourceColumnName As String
        Public ReadOnly Property DestinationColumnName As String

        Public Sub New(ByVal sourceColumnName As String, ByVal destinationColumnName As String)
            Me.SourceColumnName = sourceColumnName
            Me.DestinationColumnName = destinationColumnName
        End Sub
    End Class

    Public Delegate Sub ColumnSequenceChangedEventHandler(ByVal sender As Object, ByVal e As ColumnSequenceChangedEventArgs)

    Public Class DataGridEx
        Inherits System.Windows.Forms.DataGrid

        Private m_DragColumn As Integer = -1

        Public Property AllowUserToOrderColumns As Boolean

        Public Event ColumnSequenceChanged As ColumnSequenceChangedEventHandler

        Protected Overridable Sub OnColumnSequenceChanged(ByVal e As ColumnSequenceChangedEventArgs)
            RaiseEvent ColumnSequenceChanged(Me, e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            m_DragColumn = HeaderColumnAt(e.X, e.Y)
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            Dim source = m_DragColumn
            m_DragColumn = -1
            MyBase.OnMouseUp(e)
            If Not AllowUserToOrderColumns OrElse source < 0 Then Return
            Dim destination = HeaderColumnAt(e.X, e.Y)
            If destination < 0 OrElse destination = source Then Return
            OnColumnSequenceChanged(New ColumnSequenceChangedEventArgs(ColumnName(source), ColumnName(destination)))
        End Sub

        Private Function HeaderColumnAt(ByVal x As Integer, ByVal y As Integer) As Integer
            Dim hit = HitTest(x, y)
            Return If(hit.Type = HitTestType.ColumnHeader, hit.Column, -1)
        End Function

        ''' <summary>The mapping name of the shown column: from the table style of the bound list, else the list's property.</summary>
        Private Function ColumnName(ByVal column As Integer) As String
            Dim cm = TryCast(BindingContext(DataSource, DataMember), System.Windows.Forms.CurrencyManager)
            Dim listName = If(TypeOf cm?.List Is System.ComponentModel.ITypedList, CType(cm.List, System.ComponentModel.ITypedList).GetListName(Nothing), "")
            Dim style = If(TableStyles.Contains(listName), TableStyles(listName), Nothing)
            If style IsNot Nothing AndAlso column < style.GridColumnStyles.Count Then
                Return style.GridColumnStyles(column).MappingName
            End If
            Return cm.GetItemProperties()(column).Name
        End Function

    End Class

End Namespace
