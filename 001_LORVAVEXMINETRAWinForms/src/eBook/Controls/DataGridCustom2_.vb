' A DataGrid that adds a right-click menu for deleting or inserting rows in its bound view, and
' numbers new rows in a RENGLON column. A right-click stores the hit row in CurrentRow, which both
' menu handlers then read. All members reach DataSource late-bound as a view exposing Count,
' Item(i).Row and Table. When the current cell lands on a row the view is adding and RENGLON is
' empty, it gets the table's highest positive RENGLON plus 100.
Imports System.Windows.Forms
Namespace eBook.Controls
    Public Class DataGridCustom2_
        Inherits DataGrid
        Const WM_KEYDOWN As Integer = &H100
        Public UsuarioX As String

        Private ContextMenu1 As New ContextMenu
        ''' <summary>
        ''' Row index from the last right-click hit test, shared by the two menu handlers.
        ''' </summary>
        Private CurrentRow As Integer
        Private Sub BorraRenglon_(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim drX As DataRow
            Try
                ' An index at or past Count, such as the grid's blank add-row, does nothing.
                If CurrentRow < Me.DataSource.Count Then
                    Try
                        drX = Me.DataSource.Item(CurrentRow).Row
                        If MessageBox.Show("¿Confirma que desea eliminar este renglón?", "Aviso", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                            ' The row is removed only after the user confirms; answering No leaves
                            ' the data untouched.
                            drX.Delete()

                        End If
                    Catch ex As Exception
                        MessageBox.Show("Error en la función BorraRenglon_(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Finally

                    End Try
                End If


            Catch ex As Exception
                MessageBox.Show(ex.Message, ex.Message)
            End Try


        End Sub
        Private Sub InsertaNuevo_(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim drNew As DataRow, RenX As Integer
            Try
                If CurrentRow < Me.DataSource.Count Then


                    Try
                        Dim drX As DataRow
                        drX = Me.DataSource.Item(CurrentRow).Row
                        RenX = drX("RENGLON")
                        drNew = Me.DataSource.Table.NewRow
                        drNew("ENCABEZADO") = ""
                        drNew("CNIVELD") = ""
                        drNew("OPER1") = ""
                        ' The new row orders just before the clicked row by RENGLON, e.g. clicked
                        ' 300 gives 299.
                        drNew("RENGLON") = RenX - 1
                        ' The view index of the clicked row is used as the position in the
                        ' underlying table.
                        Me.DataSource.Table.Rows.InsertAt(drNew, CurrentRow)
                    Catch ex As Exception
                        MessageBox.Show("Error en la función InsertaNuevo_(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Finally

                    End Try

                End If


            Catch ex As Exception
                MessageBox.Show("Error en la función InsertaNuevo_(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try


        End Sub
        Private Sub DataGridCustom2__MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
            Dim hInfo As HitTestInfo
            hInfo = HitTest(e.X, e.Y)

            If e.Button = MouseButtons.Right Then
                Me.Select(hInfo.Row)
                Me.CurrentRow = hInfo.Row
                ' The menu is rebuilt on every right-click, so clearing first keeps items from
                ' piling up.
                ContextMenu1.MenuItems.Clear()
                ContextMenu1.MenuItems.Add("&Eliminar Renglon", AddressOf Me.BorraRenglon_)
                Me.ContextMenu1.MenuItems.Item(0).DefaultItem = True
                ContextMenu1.MenuItems.Add("&Inserta Renglon", AddressOf Me.InsertaNuevo_)
                Me.ContextMenu1.Show(sender, sender.PointToClient(Control.MousePosition))
                ' The highlight set before showing the menu is cleared once Show returns.
                Me.UnSelect(hInfo.Row)
            End If

        End Sub
        Private Sub DataGridCustom2__CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.CurrentCellChanged
            Dim drX As Object
            Try
                If Me.CurrentRowIndex >= 0 Then
                    drX = Me.DataSource.Item(Me.CurrentRowIndex)
                    ' Only rows the view is still adding are numbered, and a filled RENGLON is
                    ' never overwritten, so each new row is numbered once.
                    If drX.IsNew Then


                        drX = Me.DataSource.Item(Me.CurrentRowIndex)
                        If IsDBNull(drX.Row("RENGLON")) OrElse Me.DataSource.Item(Me.CurrentRowIndex).Row("RENGLON") Is Nothing Then
                            drX = Me.DataSource.Item(Me.CurrentRowIndex)
                            ' E.g. a highest RENGLON of 300 gives 400, and an empty table gives
                            ' 100.
                            drX.Row("RENGLON") = Me.GeneraNewRenglon() + 100

                        End If
                    End If

                End If
            Catch ex As Exception
                MessageBox.Show("Error en la función DataGridCustom2__CurrentCellChanged(" & ex.TargetSite.Name.Trim & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub
        Private Function GeneraNewRenglon() As Integer
            Dim dr() As DataRow
            Try
                ' The empty filter takes all current rows, so deleted rows are skipped, and the
                ' descending sort puts the largest RENGLON first.
                dr = CType(Me.DataSource, DataView).Table.Select("", "RENGLON DESC", DataViewRowState.CurrentRows)
                If dr.Length > 0 Then
                    ' A null, non-numeric or non-positive top value yields 0.
                    If IsDBNull(dr(0)("RENGLON")) = False AndAlso IsNumeric(dr(0)("RENGLON")) = True AndAlso CInt(dr(0)("RENGLON")) > 0 Then
                        Return dr(0)("RENGLON")

                    Else
                        Return 0

                    End If

                Else
                    Return 0
                End If

            Catch ex As Exception
                ' After the message the function ends without a Return, so it yields Integer's
                ' default of 0.
                MessageBox.Show("Error en la función GeneraNewRenglon(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Function

    End Class
End Namespace
