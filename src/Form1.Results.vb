' Turns totals gathered elsewhere in the form into result grids and charts, and lets the user
' drill down from them. ShowResult writes per-band counts into DataGridView1 and builds the
' per-year mode grid DataGridView11 from dtYearMode. It then calls Chart_1, Chart_3 and Chart_5,
' each of which gets a one-table DataSet from its GetData_ function and binds one series per
' numeric column. Chart_1 and Chart_5 read DataGridView11, so they must run after it is filled and
' sorted, and Chart_5 also needs spanYear, which ShowResult sets just before. The click handlers
' on DataGridView2 and DataGridView3 filter dtFT8QSO by the clicked row, list the matching QSOs in
' Form2 and resize that form to fit.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the summary grid from the band, zone and state totals, counts worked and confirmed
    ''' entities from grid 2, loads the yearly mode grid from dtYearMode, then rebuilds the three
    ''' charts. The totals and dtYearMode must be ready before it runs.
    ''' </summary>
    Private Sub ShowResult()

        total160MCfmdEQSL = 0
        total80MCfmdEQSL = 0
        total40MCfmdEQSL = 0
        total30MCfmdEQSL = 0
        total20MCfmdEQSL = 0
        total17MCfmdEQSL = 0
        total15MCfmdEQSL = 0
        total12MCfmdEQSL = 0
        total10MCfmdEQSL = 0
        total6MCfmdEQSL = 0
        totalQSOOthersCfmdEQSL = 0

        ' Rows 2 and 3 are recounted from scratch on each call, so they are zeroed first; without
        ' this a second call would add onto the old counts.
        For i = 2 To 3
            For j As Integer = 1 To 12
                DataGridView1.Rows(i).Cells(j).Value = 0
            Next
        Next
        ' Grid 2 columns 2 to 13 map onto summary columns 1 to 12, one to the left. A "C" counts
        ' in both row 2 and row 3, a "W" only in row 2, so row 3 never exceeds row 2. Example: a
        ' grid 2 row with "C" in column 5 and "W" in column 13 adds 1 to row 2 cells 4 and 12 and
        ' 1 to row 3 cell 4.
        For i = 0 To DataGridView2.RowCount - 1
            For j As Integer = 2 To 13
                If DataGridView2.Rows(i).Cells(j).Value = "W" Or DataGridView2.Rows(i).Cells(j).Value = "C" Then
                    DataGridView1.Rows(2).Cells(j - 1).Value = DataGridView1.Rows(2).Cells(j - 1).Value + 1
                End If
                If DataGridView2.Rows(i).Cells(j).Value = "C" Then
                    DataGridView1.Rows(3).Cells(j - 1).Value = DataGridView1.Rows(3).Cells(j - 1).Value + 1
                End If
            Next
        Next

        ' Columns 1 to 10 follow the bands from 160m to 6m, column 11 takes every other band and
        ' column 12 the total, the same layout rows 2 and 3 get from grid 2. Rows 0 and 1 hold the
        ' QSO totals, rows 4 and 5 the WAZ totals and rows 6 and 7 the WAS totals, each pair as
        ' all and then confirmed.
        With DataGridView1
            .Rows(0).Cells(1).Value = total160M
            .Rows(0).Cells(2).Value = total80M
            .Rows(0).Cells(3).Value = total40M
            .Rows(0).Cells(4).Value = total30M
            .Rows(0).Cells(5).Value = total20M
            .Rows(0).Cells(6).Value = total17M
            .Rows(0).Cells(7).Value = total15M
            .Rows(0).Cells(8).Value = total12M
            .Rows(0).Cells(9).Value = total10M
            .Rows(0).Cells(10).Value = total6M
            .Rows(0).Cells(11).Value = totalQSOOthers
            .Rows(0).Cells(12).Value = totalQSO

            .Rows(1).Cells(1).Value = total160MCfmd
            .Rows(1).Cells(2).Value = total80MCfmd
            .Rows(1).Cells(3).Value = total40MCfmd
            .Rows(1).Cells(4).Value = total30MCfmd
            .Rows(1).Cells(5).Value = total20MCfmd
            .Rows(1).Cells(6).Value = total17MCfmd
            .Rows(1).Cells(7).Value = total15MCfmd
            .Rows(1).Cells(8).Value = total12MCfmd
            .Rows(1).Cells(9).Value = total10MCfmd
            .Rows(1).Cells(10).Value = total6MCfmd
            .Rows(1).Cells(11).Value = totalQSOOthersCfmd
            .Rows(1).Cells(12).Value = totalQSOCfmd

            .Rows(4).Cells(1).Value = WAZ160M
            .Rows(4).Cells(2).Value = WAZ80M
            .Rows(4).Cells(3).Value = WAZ40M
            .Rows(4).Cells(4).Value = WAZ30M
            .Rows(4).Cells(5).Value = WAZ20M
            .Rows(4).Cells(6).Value = WAZ17M
            .Rows(4).Cells(7).Value = WAZ15M
            .Rows(4).Cells(8).Value = WAZ12M
            .Rows(4).Cells(9).Value = WAZ10M
            .Rows(4).Cells(10).Value = WAZ6M
            .Rows(4).Cells(11).Value = WAZOthers
            .Rows(4).Cells(12).Value = totalWAZ

            .Rows(5).Cells(1).Value = WAZ160Mcfmd
            .Rows(5).Cells(2).Value = WAZ80Mcfmd
            .Rows(5).Cells(3).Value = WAZ40Mcfmd
            .Rows(5).Cells(4).Value = WAZ30Mcfmd
            .Rows(5).Cells(5).Value = WAZ20Mcfmd
            .Rows(5).Cells(6).Value = WAZ17Mcfmd
            .Rows(5).Cells(7).Value = WAZ15Mcfmd
            .Rows(5).Cells(8).Value = WAZ12Mcfmd
            .Rows(5).Cells(9).Value = WAZ10Mcfmd
            .Rows(5).Cells(10).Value = WAZ6Mcfmd
            .Rows(5).Cells(11).Value = WAZOthersCfmd
            .Rows(5).Cells(12).Value = totalWAZCfmd


            .Rows(6).Cells(1).Value = WAS160M
            .Rows(6).Cells(2).Value = WAS80M
            .Rows(6).Cells(3).Value = WAS40M
            .Rows(6).Cells(4).Value = WAS30M
            .Rows(6).Cells(5).Value = WAS20M
            .Rows(6).Cells(6).Value = WAS17M
            .Rows(6).Cells(7).Value = WAS15M
            .Rows(6).Cells(8).Value = WAS12M
            .Rows(6).Cells(9).Value = WAS10M
            .Rows(6).Cells(10).Value = WAS6M
            .Rows(6).Cells(11).Value = WASOthers
            .Rows(6).Cells(12).Value = totalWAS

            .Rows(7).Cells(1).Value = WAS160Mcfmd
            .Rows(7).Cells(2).Value = WAS80Mcfmd
            .Rows(7).Cells(3).Value = WAS40Mcfmd
            .Rows(7).Cells(4).Value = WAS30Mcfmd
            .Rows(7).Cells(5).Value = WAS20Mcfmd
            .Rows(7).Cells(6).Value = WAS17Mcfmd
            .Rows(7).Cells(7).Value = WAS15Mcfmd
            .Rows(7).Cells(8).Value = WAS12Mcfmd
            .Rows(7).Cells(9).Value = WAS10Mcfmd
            .Rows(7).Cells(10).Value = WAS6Mcfmd
            .Rows(7).Cells(11).Value = WASOthersCfmd
            .Rows(7).Cells(12).Value = totalWASCfmd

            ' Rows 2 and 3 are marked from 100 upward: 99 stays plain, 100 turns green.
            For i = 2 To 3
                For j As Integer = 1 To 12
                    If .Rows(i).Cells(j).Value > 99 Then
                        .Rows(i).Cells(j).Style.BackColor = Color.LightGreen
                    End If
                Next
            Next

            ' The WAZ rows are marked only on an exact 40, not on any other value.
            For i = 4 To 5
                For j As Integer = 1 To 12
                    If .Rows(i).Cells(j).Value = 40 Then
                        .Rows(i).Cells(j).Style.BackColor = Color.LightGreen
                    End If
                Next
            Next

            ' The WAS rows are marked only on an exact 50.
            For i = 6 To 7
                For j As Integer = 1 To 12
                    If .Rows(i).Cells(j).Value = 50 Then
                        .Rows(i).Cells(j).Style.BackColor = Color.LightGreen
                    End If
                Next
            Next
        End With

        ' Clearing the selection on all four grids leaves no cell shown as selected after the
        ' refill.
        DataGridView1.ClearSelection()
        DataGridView2.ClearSelection()
        DataGridView3.ClearSelection()
        DataGridView4.ClearSelection()

        ' Rows(i) points at the row that Rows.Add just created only when DataGridView11 starts
        ' this loop with no data rows. Cells 0 to 8 take the year, the six named modes, others and
        ' the total, in that order.
        For i = 0 To dtYearMode.Rows.Count - 1
            DataGridView11.Rows.Add()
            DataGridView11.Rows(i).Cells(0).Value = dtYearMode.Rows(i).Item("year")
            DataGridView11.Rows(i).Cells(1).Value = dtYearMode.Rows(i).Item("cw")
            DataGridView11.Rows(i).Cells(2).Value = dtYearMode.Rows(i).Item("ft4")
            DataGridView11.Rows(i).Cells(3).Value = dtYearMode.Rows(i).Item("ft8")
            DataGridView11.Rows(i).Cells(4).Value = dtYearMode.Rows(i).Item("psk")
            DataGridView11.Rows(i).Cells(5).Value = dtYearMode.Rows(i).Item("rtty")
            DataGridView11.Rows(i).Cells(6).Value = dtYearMode.Rows(i).Item("ssb")
            DataGridView11.Rows(i).Cells(7).Value = dtYearMode.Rows(i).Item("others")
            DataGridView11.Rows(i).Cells(8).Value = dtYearMode.Rows(i).Item("total")
        Next
        ' The descending sort on column 0 puts the newest year near the top; GetData_5 depends on
        ' this order when it walks the rows.
        DataGridView11.Sort(DataGridView11.Columns(0), System.ComponentModel.ListSortDirection.Descending)

        DataGridView11.ClearSelection()
        ' spanYear is the index of the last grid row, where GetData_5 starts walking down.
        spanYear = DataGridView11.Rows.Count - 1

        ' The charts are rebuilt only after DataGridView11 is filled and sorted, because Chart_1
        ' reads row currentRow and Chart_5 reads rows 1 to spanYear.
        Chart1.Series.Clear()
        Chart_1()

        Chart3.Series.Clear()
        Chart_3()

        ' Chart_5 does not clear its own series, so this clear is needed: it adds series by name,
        ' and adding an existing name again fails.
        Form4.Chart1.Series.Clear()
        Chart_5()

    End Sub

    ''' <summary>
    ''' Builds a stacked column chart on Form4, one column per year and one stacked series per mode,
    ''' from the DataSet made by GetData_5.
    ''' </summary>
    Private Sub Chart_5()
        Dim ds As DataSet = GetData_5()
        Form4.Chart1.DataSource = ds
        Form4.Chart1.Titles.Add("")

        ' Column 0, Year, is the X value of every series; each later column becomes a series named
        ' and bound by its column name.
        For Count As Integer = 1 To ds.Tables(0).Columns.Count - 1
            Dim seriesName As String = ds.Tables(0).Columns(Count).ColumnName
            Form4.Chart1.Series.Add(seriesName)
            Form4.Chart1.Series(seriesName).ChartType = DataVisualization.Charting.SeriesChartType.StackedColumn
            Form4.Chart1.Series(seriesName).Label = ""
            Form4.Chart1.Series(seriesName).Font = New Font("Arial", 8, FontStyle.Bold)
            Form4.Chart1.Series(seriesName).XValueMember = ds.Tables(0).Columns(0).ColumnName
            Form4.Chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = False
            Form4.Chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = False
            Form4.Chart1.Series(seriesName).YValueMembers = seriesName
        Next
        ' DataBind must come after the series setup, since it uses XValueMember and YValueMembers
        ' to fill the points.
        Form4.Chart1.DataBind()
        With Form4.Chart1.ChartAreas(0).AxisX
            ' Interval 3 puts a label on every third year along X.
            .Interval = 3
            .IsLabelAutoFit = True
            .LabelAutoFitStyle = DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont
            .LabelAutoFitMaxFontSize = 8
            .LabelAutoFitMinFontSize = 5
            .TitleFont = New Font("Arial", 10, FontStyle.Regular)
            .TitleForeColor = Color.Black
        End With

        With Form4.Chart1.ChartAreas(0).AxisY
            .Interval = 1000
            .LabelAutoFitMaxFontSize = 8
            .LabelAutoFitMinFontSize = 5
        End With

        With Form4.Chart1.ChartAreas(0).AxisY2
            .Interval = 1000
            .LabelAutoFitMaxFontSize = 8
            .LabelAutoFitMinFontSize = 5
        End With

        ' Styling by index needs exactly seven series at positions 0 to 6, which matches the seven
        ' mode columns GetData_5 creates; changing those columns means changing this list.
        With Form4.Chart1
            .Series(0)("DrawingStyle") = "Cylinder"
            .Series(1)("DrawingStyle") = "Cylinder"
            .Series(2)("DrawingStyle") = "Cylinder"
            .Series(3)("DrawingStyle") = "Cylinder"
            .Series(4)("DrawingStyle") = "Cylinder"
            .Series(5)("DrawingStyle") = "Cylinder"
            .Series(6)("DrawingStyle") = "Cylinder"
        End With
    End Sub

    ''' <summary>
    ''' Returns one DataSet with one table: a string Year column followed by seven Int32 mode
    ''' counts, one row per year read from DataGridView11.
    ''' </summary>
    Private Function GetData_5() As DataSet
        Dim ds As New DataSet

        Dim dt As New DataTable
        dt.Columns.Add("Year", Type.GetType("System.String"))
        dt.Columns.Add("CW", Type.GetType("System.Int32"))
        dt.Columns.Add("FT4", Type.GetType("System.Int32"))
        dt.Columns.Add("FT8", Type.GetType("System.Int32"))
        dt.Columns.Add("PSK", Type.GetType("System.Int32"))
        dt.Columns.Add("RTTY", Type.GetType("System.Int32"))
        dt.Columns.Add("SSB", Type.GetType("System.Int32"))
        dt.Columns.Add("Others", Type.GetType("System.Int32"))

        ds.Tables.Add(dt)
        ' i here is the form-level field, not a local; ShowResult and the click handlers use it
        ' too. Walking from spanYear down to 1 reads the descending-sorted year grid bottom-up, so
        ' the years run oldest to newest along the X axis and row 0, the "All" row, is never read.
        ' Example: rows All, 2023, 2022 and 2021 give spanYear 3, so i takes 3, 2 then 1 and the
        ' chart gets 2021, 2022 and 2023.
        For i = spanYear To 1 Step -1
            Dim dr As DataRow
            dr = ds.Tables(0).NewRow
            ' Cell 8, the total, is not copied, so it is not stacked on top of the mode counts.
            dr(0) = DataGridView11.Rows(i).Cells(0).Value
            dr(1) = DataGridView11.Rows(i).Cells(1).Value
            dr(2) = DataGridView11.Rows(i).Cells(2).Value
            dr(3) = DataGridView11.Rows(i).Cells(3).Value
            dr(4) = DataGridView11.Rows(i).Cells(4).Value
            dr(5) = DataGridView11.Rows(i).Cells(5).Value
            dr(6) = DataGridView11.Rows(i).Cells(6).Value
            dr(7) = DataGridView11.Rows(i).Cells(7).Value
            ds.Tables(0).Rows.Add(dr)
        Next
        Return ds
    End Function

    ''' <summary>
    ''' Clears and rebinds Chart3 from GetData_3 as stacked bars; since the table has one row, the
    ''' chart shows a single bar split by continent.
    ''' </summary>
    Private Sub Chart_3()
        Chart3.Series.Clear()

        Dim ds As DataSet = GetData_3()
        Chart3.DataSource = ds

        For Count As Integer = 1 To ds.Tables(0).Columns.Count - 1
            Dim seriesName As String = ds.Tables(0).Columns(Count).ColumnName
            Chart3.Series.Add(seriesName)
            Chart3.Series(seriesName).ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
            Chart3.Series(seriesName).XValueMember = ds.Tables(0).Columns(0).ColumnName
            Chart3.Series(seriesName).YValueMembers = seriesName
        Next

        Chart3.DataBind()
    End Sub

    Private Function GetData_3() As DataSet
        Dim ds As New DataSet

        Dim dt As New DataTable
        dt.Columns.Add("Year", Type.GetType("System.String"))
        dt.Columns.Add("AF", Type.GetType("System.Int32"))
        dt.Columns.Add("AN", Type.GetType("System.Int32"))
        dt.Columns.Add("AS", Type.GetType("System.Int32"))
        dt.Columns.Add("EU", Type.GetType("System.Int32"))
        dt.Columns.Add("NA", Type.GetType("System.Int32"))
        dt.Columns.Add("OC", Type.GetType("System.Int32"))
        dt.Columns.Add("SA", Type.GetType("System.Int32"))
        ds.Tables.Add(dt)

        ' The single row's X label is the fixed text "FT8 QSO"; its seven cells take the continent
        ' totals in the same order as the columns above.
        Dim dr As DataRow
        dr = ds.Tables(0).NewRow
        dr(0) = "FT8 QSO"
        dr(1) = totalAF
        dr(2) = totalAN
        dr(3) = totalAS
        dr(4) = totalEU
        dr(5) = totalNA
        dr(6) = totalOC
        dr(7) = totalSA
        ds.Tables(0).Rows.Add(dr)

        Return ds
    End Function

    ''' <summary>
    ''' Rebuilds Chart1 as one stacked bar for the DataGridView11 row at currentRow, split by mode.
    ''' </summary>
    Private Sub Chart_1()
        Chart1.Series.Clear()

        Dim ds As DataSet = GetData_1()
        Chart1.DataSource = ds

        For Count As Integer = 1 To ds.Tables(0).Columns.Count - 1
            Dim seriesName As String = ds.Tables(0).Columns(Count).ColumnName
            Chart1.Series.Add(seriesName)
            Chart1.Series(seriesName).ChartType = DataVisualization.Charting.SeriesChartType.StackedBar
            Chart1.Series(seriesName).XValueMember = ds.Tables(0).Columns(0).ColumnName
            Chart1.Series(seriesName).YValueMembers = seriesName
        Next

        Chart1.DataBind()
    End Sub

    Private Function GetData_1() As DataSet
        Dim ds As New DataSet

        Dim dt As New DataTable
        dt.Columns.Add("Year", Type.GetType("System.String"))
        dt.Columns.Add("CW", Type.GetType("System.Int32"))
        dt.Columns.Add("FT4", Type.GetType("System.Int32"))
        dt.Columns.Add("FT8", Type.GetType("System.Int32"))
        dt.Columns.Add("PSK", Type.GetType("System.Int32"))
        dt.Columns.Add("RTTY", Type.GetType("System.Int32"))
        dt.Columns.Add("SSB", Type.GetType("System.Int32"))
        dt.Columns.Add("Others", Type.GetType("System.Int32"))

        ds.Tables.Add(dt)

        Dim dr As DataRow
        dr = ds.Tables(0).NewRow
        ' currentRow must be a valid row index of DataGridView11. Cell 8, the total, is not
        ' copied.
        dr(0) = DataGridView11.Rows(currentRow).Cells(0).Value
        dr(1) = DataGridView11.Rows(currentRow).Cells(1).Value
        dr(2) = DataGridView11.Rows(currentRow).Cells(2).Value
        dr(3) = DataGridView11.Rows(currentRow).Cells(3).Value
        dr(4) = DataGridView11.Rows(currentRow).Cells(4).Value
        dr(5) = DataGridView11.Rows(currentRow).Cells(5).Value
        dr(6) = DataGridView11.Rows(currentRow).Cells(6).Value
        dr(7) = DataGridView11.Rows(currentRow).Cells(7).Value
        ds.Tables(0).Rows.Add(dr)

        Return ds
    End Function

    ''' <summary>
    ''' Opens Form2 with the dtFT8QSO rows for the clicked entity and band: column 0 of the clicked
    ''' row supplies the DXCC value, column 1 the title and the column header the band.
    ''' </summary>
    Private Sub DataGridView2_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick

        ' Header clicks give row -1 and are ignored.
        If e.RowIndex = -1 Then Exit Sub
        Dim strExpression As String
        Dim RowArray As DataRow()

        ' Removes every row but the last. Example: 5 rows give i from 0 to 3, four removals from
        ' the top, one row left. The writes below start at row 0, so they land on the added rows
        ' only when the kept row sits after them, as the grid's new-row entry does.
        If Form2.DataGridView1.Rows.Count > 0 Then
            For i = 0 To Form2.DataGridView1.Rows.Count - 2
                Form2.DataGridView1.Rows.RemoveAt(0)
            Next
        End If

        ' rInd and cInd are form-level fields, so the clicked position stays set after this
        ' handler returns.
        rInd = DataGridView2.CurrentCell.RowIndex
        cInd = DataGridView2.CurrentCell.ColumnIndex
        ' Columns 0 and 1 hold the DXCC value and title, not band marks, so clicks there open
        ' nothing.
        If cInd = 0 Or cInd = 1 Then Exit Sub
        ' A blank cell holds no QSO mark for that band, so there is nothing to list.
        If DataGridView2.Rows(DataGridView2.CurrentCell.RowIndex).Cells(DataGridView2.CurrentCell.ColumnIndex).Value = "" Then Exit Sub

        search1 = DataGridView2(0, rInd).Value
        search2 = DataGridView2.Columns(DataGridView2.CurrentCell.ColumnIndex).HeaderCell.Value
        strTitle = DataGridView2(1, rInd).Value

        ' Column 13 is the all-bands column, so the filter uses the DXCC value alone. Columns 2 to
        ' 11 add their header text as the Band value, which must match dtFT8QSO's Band entries
        ' exactly.
        If cInd = 13 Then
            strExpression = "DXCC=" & search1
        ElseIf cInd = 12 Then
            ' Column 12, "+", holds every band outside the ten, so no header text matches them.
            strExpression = "DXCC ='" & search1 & "' And Band NOT IN ('160m','80m','40m','30m','20m','17m','15m','12m','10m','6m')"
        Else
            strExpression = "DXCC ='" & search1 & "' And Band= '" & search2 & "'"
        End If

        RowArray = dtFT8QSO.Select(strExpression)

        ' Rows.Add with a count below 1 throws, so this relies on the filter matching at least one
        ' row. The first 12 columns of each match are copied, so both dtFT8QSO and Form2's grid need
        ' at least that many.
        Form2.DataGridView1.Rows.Add(RowArray.Length)
        For c As Integer = 0 To RowArray.Length - 1
            For d As Integer = 0 To 11
                Form2.DataGridView1.Rows(c).Cells(d).Value = RowArray(c).Item(d)
            Next
        Next
        ' Form2 is shown before sizing. Its grid gets 16 pixels per row plus 40, capped at 800,
        ' and the form 50 more. Example: 10 rows give 200 and a 250 form; 60 rows give 1000,
        ' capped to 800, and an 850 form.
        Form2.Show()
        Form2.DataGridView1.ClearSelection()
        Form2.DataGridView1.Height = Form2.DataGridView1.RowCount * 16 + 40
        If Form2.DataGridView1.Height > 800 Then Form2.DataGridView1.Height = 800
        Form2.Height = Form2.DataGridView1.Height + 50
        ' Str puts a leading space before a positive number, so 12 matches on the 20m column give
        ' a title starting " 12 QSOs with ", then strTitle, then " on 20m Band".
        Form2.Text = Str(RowArray.Length) & " QSOs with " & strTitle & " on " & search2 & " Band"
    End Sub

    ''' <summary>
    ''' Closing the main form also closes Form2, Form3 and Form4, so none of them stays open on its
    ''' own.
    ''' </summary>
    Private Sub Form1_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed
        Form2.Close()
        Form3.Close()
        Form4.Close()
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Clearing the selection on mouse up leaves no cell highlighted; ClearSelection does not reset
    ''' CurrentCell, which the click handler reads.
    ''' </summary>
    Private Sub DataGridView3_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView3.MouseUp
        DataGridView3.ClearSelection()
    End Sub

    Private Sub DataGridView4_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles DataGridView4.MouseUp
        DataGridView4.ClearSelection()
    End Sub

    ''' <summary>
    ''' Opens Form2 with every dtFT8QSO row whose CQZ matches column 0 of the clicked row; which
    ''' other column was clicked does not change the filter.
    ''' </summary>
    Private Sub DataGridView3_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView3.CellClick

        If e.RowIndex = -1 Then Exit Sub
        Dim strExpression As String
        Dim RowArray As DataRow()

        If Form2.DataGridView1.Rows.Count > 0 Then
            For i = 0 To Form2.DataGridView1.Rows.Count - 2
                Form2.DataGridView1.Rows.RemoveAt(0)
            Next
        End If

        rInd = DataGridView3.CurrentCell.RowIndex
        cInd = DataGridView3.CurrentCell.ColumnIndex
        ' Column 0 holds the zone value itself, so clicks there open nothing.
        If cInd = 0 Then Exit Sub
        If DataGridView3.Rows(DataGridView3.CurrentCell.RowIndex).Cells(DataGridView3.CurrentCell.ColumnIndex).Value = "" Then Exit Sub

        search1 = DataGridView3(0, rInd).Value
        strTitle = DataGridView3(0, rInd).Value

        strExpression = "CQZ=" & search1

        RowArray = dtFT8QSO.Select(strExpression)

        ' As in the DataGridView2 handler, a filter with no match makes this Add fail, and the
        ' first 12 columns of each match are copied.
        Form2.DataGridView1.Rows.Add(RowArray.Length)
        For c As Integer = 0 To RowArray.Length - 1
            For d As Integer = 0 To 11
                Form2.DataGridView1.Rows(c).Cells(d).Value = RowArray(c).Item(d)
            Next
        Next

        Form2.Show()
        Form2.DataGridView1.ClearSelection()
        ' Here the grid gets 16 pixels per row plus 30, capped at 300. Example: 8 rows give 158
        ' and a 208 form; 20 rows give 350, capped to 300, and a 350 form.
        Form2.DataGridView1.Height = Form2.DataGridView1.RowCount * 16 + 30
        If Form2.DataGridView1.Height > 300 Then Form2.DataGridView1.Height = 300
        Form2.Height = Form2.DataGridView1.Height + 50
        Form2.Text = Str(RowArray.Length) & " QSOs with CQZ=" & strTitle
    End Sub

End Class
