' Event handlers for the main form. Clicking a state cell in DataGridView4 filters dtStateQSO by
' that state and lists the matching records in Form2's grid, sized to fit. Button1 shows or hides
' Form4's chart. CheckBox1 sets spanYear and row-header clicks in DataGridView11 set currentRow
' before the chart is redrawn through Chart_5 or Chart_1. Shared form fields such as rInd, cInd,
' search1, strTitle, switch, spanYear and currentRow carry state between these handlers and the
' chart routines.
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView4_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView4.CellClick
        Dim expression As String
        Dim foundRows As DataRow()
        Dim c, d As Integer
        ' Clicks on the column header row, which has index -1, are ignored before Form2's grid is
        ' touched.
        If e.RowIndex = -1 Then Return
        If Form2.DataGridView1.Rows.Count > 0 Then
            ' The first row is removed Count - 1 times, so every row except the last is dropped
            ' before the new results are added.
            For i = 0 To Form2.DataGridView1.Rows.Count - 2
                Form2.DataGridView1.Rows.RemoveAt(0)
            Next
        End If
        rInd = DataGridView4.CurrentCell.RowIndex
        cInd = DataGridView4.CurrentCell.ColumnIndex
        ' Column 0 holds the state name itself, so only clicks on the other columns open the list,
        ' and an empty cell returns as well.
        If cInd = 0 Then Return
        If DataGridView4.Rows(DataGridView4.CurrentCell.RowIndex).Cells(DataGridView4.CurrentCell.ColumnIndex).Value = "" Then Return
        search1 = DataGridView4.Item(0, rInd).Value
        strTitle = DataGridView4.Item(0, rInd).Value
        ' Single quotes are doubled so that a name containing an apostrophe still forms a valid
        ' literal in the DataTable.Select filter.
        expression = "State='" + search1.Replace("'", "''") + "'"
        foundRows = dtStateQSO.Select(expression)
        Form2.DataGridView1.Rows.Add(foundRows.Length)
        For c = 0 To foundRows.Length - 1
            ' The first 12 columns are copied, so both dtStateQSO and Form2's grid need at least
            ' 12 columns.
            For d = 0 To 11
                Form2.DataGridView1.Rows(c).Cells(d).Value = foundRows(c)(d)

            Next d
        Next c
        Form2.Show()
        Form2.DataGridView1.ClearSelection()
        ' Each row is given 16 pixels plus 30 for the header, capped at 300. For example, 10 rows
        ' give 190, while 20 rows give 350 and are cut to 300. The form is then made 50 pixels
        ' taller than the grid.
        Form2.DataGridView1.Height = Form2.DataGridView1.RowCount * 16 + 30
        If Form2.DataGridView1.Height > 300 Then
            Form2.DataGridView1.Height = 300
        End If
        Form2.Height = Form2.DataGridView1.Height + 50
        Form2.Text = Str(foundRows.Length) & " QSOs" & " with US Sate=" & strTitle

    End Sub

    Private Sub DataGridView1_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseUp
        Return
    End Sub

    Private Sub DataGridView2_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView2.MouseUp
        DataGridView2.ClearSelection()
    End Sub

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click
        Return
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        If e.RowIndex < 0 Then Return
        Clipboard.SetDataObject(DataGridView1.GetClipboardContent()) ' this will copy all the the selected cells
        ' MsgBox returns Ok when its only button is pressed, so the selection is cleared after the
        ' copy.
        If MsgBox("Copied In Clipboard") = MsgBoxResult.Ok Then
            DataGridView1.ClearSelection()
            Exit Sub
        End If

    End Sub

    Private Sub DataGridView11_MouseUp(sender As Object, e As MouseEventArgs) Handles DataGridView11.MouseUp
        DataGridView11.ClearSelection()

        Return
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' switch records whether Form4 is currently shown, so each click flips the form's
        ' visibility and the button label together.
        If switch = False Then
            Form4.Show()
            switch = True
            Button1.Text = "Hide this Chart"
        Else
            Form4.Hide()
            switch = False
            Button1.Text = "Show this Chart"
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            ' When checked, the span is 9, or fewer when the grid holds fewer years. Otherwise it
            ' is one less than DataGridView11's row count.
            spanYear = 9
            If spanYear > DataGridView11.Rows.Count - 1 Then spanYear = DataGridView11.Rows.Count - 1
        Else
            spanYear = DataGridView11.Rows.Count - 1
        End If
        ' Titles and series are cleared first so that the redraw by Chart_5 starts from an empty
        ' chart.
        Form4.Chart1.Titles.Clear()
        Form4.Chart1.Series.Clear()
        Chart_5()
        Form4.Chart1.Show()
    End Sub

    Private Sub CheckBox1_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckStateChanged

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub DataGridView11_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView11.CellContentClick
        Return
    End Sub

    Private Sub DataGridView11_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView11.RowHeaderMouseClick
        ' The selected row index is stored in currentRow before Chart_1 is called.
        currentRow = DataGridView11.CurrentCell.RowIndex
        Chart_1()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Designer components are released only when disposing is True, and the Finally block
            ' makes sure the base form is disposed even if that release throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
