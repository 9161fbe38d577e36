''' <summary>
''' Each test starts the program on an ADIF log written to a temporary file, then reads charts
''' through Points, which renders every series, or only the named one, as "name:label=value,..."
''' joined by spaces. The summary must chart QSO counts per continent as stacked bars and per mode
''' under the label "All", and a click on grid row 1's header recharts the modes for 2023. Button1
''' shows and hides Form4's per-year stacked-column chart and flips its caption, while CheckBox1
''' trims that chart to the last nine years, or fewer when the log spans fewer. Sweeping the mouse
''' across the chart's lower band must yield "mode(year) : count" tooltips.
''' </summary>
Public Class ChartTests

    Private Shared Function Points(chart As Chart, Optional series As String = Nothing) As String
        Return String.Join(" ", chart.Series.Where(Function(s) series Is Nothing OrElse s.Name = series).
            Select(Function(s) s.Name & ":" & String.Join(",", s.Points.Select(Function(p) p.AxisLabel & "=" & p.YValues(0)))))
    End Function

    <Fact>
    Public Sub ContinentsAndModesAreChartedAfterASummary()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   Assert.Equal("AF:FT8 QSO=1 AN:FT8 QSO=0 AS:FT8 QSO=1 EU:FT8 QSO=2 NA:FT8 QSO=4 OC:FT8 QSO=1 SA:FT8 QSO=1", Points(main.Chart3))
                   Assert.Equal("CW:All=1 FT4:All=1 FT8:All=10 PSK:All=0 RTTY:All=1 SSB:All=0 Others:All=1", Points(main.Chart1))
                   Assert.All(main.Chart3.Series, Sub(s) Assert.Equal(SeriesChartType.StackedBar, s.ChartType))
               End Sub)
    End Sub

    <Fact>
    Public Sub ARowHeaderClickChartsThatYear()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   Dim header As Rectangle = main.DataGridView11.GetCellDisplayRectangle(-1, 1, False)
                   Ui.Mouse(main.DataGridView11, "OnMouseClick", header.X + 5, header.Y + 5)
                   Assert.Equal("CW:2023=0 FT4:2023=0 FT8:2023=2 PSK:2023=0 RTTY:2023=1 SSB:2023=0 Others:2023=0", Points(main.Chart1))
               End Sub)
    End Sub

    <Fact>
    Public Sub ShowThisChartTogglesTheYearsChart()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   main.Button1.PerformClick()
                   Assert.True(Form4.Visible)
                   Assert.Equal("Hide this Chart", main.Button1.Text)
                   Assert.Equal({"CW", "FT4", "FT8", "PSK", "RTTY", "SSB", "Others"}, Form4.Chart1.Series.Select(Function(s) s.Name))
                   Assert.Equal("FT8:2012=1,2013=1,2014=1,2015=1,2016=0,2017=1,2018=1,2019=0,2020=0,2021=1,2022=1,2023=2", Points(Form4.Chart1, "FT8"))
                   Assert.Equal("Others:2012=0,2013=0,2014=0,2015=0,2016=0,2017=0,2018=0,2019=1,2020=0,2021=0,2022=0,2023=0", Points(Form4.Chart1, "Others"))
                   Assert.Equal(SeriesChartType.StackedColumn, Form4.Chart1.Series(0).ChartType)
                   main.Button1.PerformClick()
                   Assert.False(Form4.Visible)
                   Assert.Equal("Show this Chart", main.Button1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub TheCheckBoxLimitsTheYearsChartToNineYears()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   main.CheckBox1.Checked = True
                   Assert.Equal("CW:2015=0,2016=1,2017=0,2018=0,2019=0,2020=0,2021=0,2022=0,2023=0", Points(Form4.Chart1, "CW"))
                   main.CheckBox1.Checked = False
                   Assert.Equal(12, Form4.Chart1.Series("CW").Points.Count)
               End Sub)
        ' A log of fewer than nine years charts the years it has.
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Write(Log.Rec("K1ABC", "20220301", "20M", "FT8", "291", "5", "NA"),
                                                 Log.Rec("K1ABC", "20230301", "20M", "CW", "291", "5", "NA")))
                   main.CheckBox1.Checked = True
                   Assert.Equal("CW:2022=0,2023=1", Points(Form4.Chart1, "CW"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TheMouseOverAColumnShowsItsModeYearAndCount()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   main.Button1.PerformClick()
                   Dim chart = Form4.Chart1
                   chart.Refresh()
                   Dim tips As New HashSet(Of String)
                   AddHandler chart.GetToolTipText, Sub(sender, e) tips.Add(e.Text)
                   For x As Integer = 0 To chart.Width Step 3
                       Ui.Mouse(chart, "OnMouseMove", x, chart.Height - 32)
                   Next
                   Assert.Subset(tips, New HashSet(Of String) From {"FT8(2012) : 1", "CW(2016) : 1", "Others(2019) : 1", "FT8(2023) : 2"})
               End Sub)
    End Sub
End Class
