''' <summary>
''' Shows a chart that fills its window, with a 500 by 300 minimum size and a tooltip for each data
''' point.
''' </summary>
Public Class Form4

    Private Sub Form4_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Chart1.Top = 0
        Chart1.Left = 0

    End Sub

    Private Sub Form4_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
        ' Setting Width or Height here raises Resize again; the second pass finds the minimum met
        ' and only sizes the chart.
        If Me.Width < 500 Then Me.Width = 500
        If Me.Height < 300 Then Me.Height = 300

        Chart1.Width = Me.Width
        Chart1.Height = Me.Height - 30
    End Sub

    Private Sub Chart1_GetToolTipText(sender As Object, e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles Chart1.GetToolTipText
        ' Only hits on a data point get tooltip text; other chart elements leave e.Text untouched.
        If (e.HitTestResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint) Then
            Dim index As Integer = e.HitTestResult.PointIndex
            Dim d As DataVisualization.Charting.DataPoint = e.HitTestResult.Series.Points(index)
            e.Text = $"{e.HitTestResult.Series.Name}({d.AxisLabel}) : {d.YValues(0)}"
        End If
    End Sub
End Class
