' Stand-in for what fails here in System.Windows.Forms.DataGridView: Mono's grid never raises
' RowHeaderMouseClick (its OnMouseClick handles cell and column-header hits only), nor does a click
' on a row header make that row's first cell the current one. This grid does both, as the
' framework's does, and is otherwise Mono's own.
Namespace Stubs

    Public Class RowHeaderClickGrid
        Inherits System.Windows.Forms.DataGridView

        Protected Overrides Sub OnMouseClick(e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim hit As HitTestInfo = HitTest(e.X, e.Y)
            If hit.Type = System.Windows.Forms.DataGridViewHitTestType.RowHeader Then
                CurrentCell = Rows(hit.RowIndex).Cells(0)
                Dim cell As Rectangle = GetCellDisplayRectangle(-1, hit.RowIndex, False)
                OnRowHeaderMouseClick(New System.Windows.Forms.DataGridViewCellMouseEventArgs(-1, hit.RowIndex, e.X - cell.X, e.Y - cell.Y, e))
            End If
        End Sub
    End Class

End Namespace
