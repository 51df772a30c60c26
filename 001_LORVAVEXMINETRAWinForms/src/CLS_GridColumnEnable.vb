' Greys out and blocks editing of cells in a WinForms DataGrid text column. Before painting or
' editing a cell, the column raises My_CheckCellEnabled with the row, its fixed column index and a
' starting value of True, so handlers can veto the cell. A cell counts as enabled only when both
' the handler's answer and Editable allow it. Edit then records the row and CurrencyManager it
' last opened, which CurrentRowNumber and cmSource expose.
Imports System.Windows.Forms
Imports System.Drawing
Public Class CLS_GridColumnEnable
    Inherits DataGridTextBoxColumn

    ''' <summary>
    ''' Column index handed to handlers; it is set only by the constructor, not taken from the
    ''' column's place in the grid style.
    ''' </summary>
    Protected m_col As Integer

    Public Delegate Sub EnableCellEventHandler(ByVal sender As System.Object, _
       ByVal e As DataGridEnableEventArgs)

    Public Event My_CheckCellEnabled As EnableCellEventHandler
    ''' <summary>
    ''' Defaults to False, so every cell paints grey and refuses edits until a caller sets Editable
    ''' to True.
    ''' </summary>
    Private _editable As Boolean = False

    Public Property Editable() As Boolean
        Get
            Return _editable
        End Get
        Set(ByVal value As Boolean)
            _editable = value
        End Set
    End Property

    Private _RenglonNumero As Integer
    ReadOnly Property CurrentRowNumber() As Integer
        Get
            Return _RenglonNumero
        End Get
    End Property

    Private _EsEdicion As Boolean
    Private WithEvents _Origen As CurrencyManager
    ReadOnly Property cmSource() As CurrencyManager
        Get
            Return _Origen
        End Get
    End Property
    Public Sub New(ByVal column As Integer)
        m_col = column
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
        Try
            Dim enable As Boolean = True
            Dim dgEvent As New DataGridEnableEventArgs _
                (rowNum, m_col, enable)
            RaiseEvent My_CheckCellEnabled(Me, dgEvent)
            ' Only the background brush changes; the base class still draws the text with the
            ' given foreBrush.
            If Not dgEvent.EnableValue OrElse _editable = False Then
                backBrush = Brushes.LightGray
            End If
            MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
        Catch ex As Exception
            ' The error is shown and swallowed, so the grid keeps painting other cells even though
            ' this one may be left undrawn.
            MessageBox.Show("Error en la funcion Paint(GridColumnEnable):" & ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub

    Protected Overloads Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        Try
            Dim enable As Boolean = True
            Dim dgEvent As New DataGridEnableEventArgs _
                (rowNum, m_col, enable)
            RaiseEvent My_CheckCellEnabled(Me, dgEvent)
            ' Skipping MyBase.Edit means no edit control appears, so a disabled cell cannot be
            ' typed into; row and source are saved only when editing actually starts.
            If dgEvent.EnableValue AndAlso _editable Then
                MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
                _RenglonNumero = rowNum
                _Origen = source
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la funcion Edit(GridColumnEnable):" & ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Sub


End Class
