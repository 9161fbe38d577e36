''' <summary>
''' Holds a grid window at a fixed 800-pixel width, with the grid's height following the form's
''' height.
''' </summary>
Public Class Form2

    Private Sub DataGridView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        ' Undoes whatever cells the click just selected, so nothing stays highlighted.
        DataGridView1.ClearSelection()

    End Sub

    Private Sub Form2_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Width = 800

    End Sub

    Public Sub Form2_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Me.Width = 800
        DataGridView1.Height = Me.Height - 50

    End Sub

    Private Sub Form2_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
    End Sub
End Class
