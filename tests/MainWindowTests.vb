''' <summary>
''' Drives the main window end to end through Ui.Run, which runs each body on its own STA thread,
''' records the text of each message box in ui.Messages and answers the open-file dialog with
''' FileToOpen. Ui.Start writes a logbook path to the settings, shows Form1 and lets its load fill
''' the grids. Rows are then compared as comma-joined text built by Cells, and found by their first
''' cell with RowOf. Ui.Click makes a cell current and raises the grid's click handler, so the QSO
''' list shown in Form2 can be checked.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Joins every cell value of one row with commas; String.Join writes a Nothing value as empty,
    ''' so a blank cell shows only as its commas, as in "05," for a zone with no mark.
    ''' </summary>
    Private Shared Function Cells(grid As DataGridView, row As Integer) As String
        Return String.Join(",", grid.Rows(row).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)))
    End Function

    Private Shared Function RowOf(grid As DataGridView, key As String) As Integer
        ' First throws when no row's first cell equals the key, so a missing reference row fails
        ' the test instead of yielding an index.
        Return grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = key).Index
    End Function

    <Fact>
    Public Sub FirstStartWithoutLogbookFillsTheGridsAndAsksForOne()
        Ui.Run(Sub(ui)
                   ' An empty logbook path still fills the three reference grids (340, 40 and 50
                   ' rows) and leaves every status cell blank.
                   Dim main = Ui.Start("")
                   Assert.Equal({"Open Logbook ADIF Then re-open SummaryFT8"}, ui.Messages)
                   Assert.Equal(340, main.DataGridView2.Rows.Count)
                   Assert.Equal("001,VE,,,,,,,,,,,,", Cells(main.DataGridView2, 0))
                   Assert.Equal(40, main.DataGridView3.Rows.Count)
                   Assert.Equal("05,", Cells(main.DataGridView3, 4))
                   Assert.Equal(50, main.DataGridView4.Rows.Count)
                   Assert.Equal("160m", main.DataGridView2.Columns(2).HeaderText)
               End Sub)
    End Sub

    <Fact>
    Public Sub AMissingReferenceFileStopsTheLoad()
        ' The reference file is moved out of the output directory, and the Finally block puts it
        ' back even when an assertion fails, because Ui.Run rethrows only after its thread has
        ' ended.
        Dim csv As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CQZ.csv")
        IO.File.Move(csv, csv & ".away")
        Try
            Ui.Run(Sub(ui)
                       Dim main = Ui.Start(Log.Sample())
                       Assert.Equal({"CQZ.csv Not found"}, ui.Messages)
                       Assert.Equal(340, main.DataGridView2.Rows.Count)
                       ' The zone grid stays empty and the summary total cell stays Nothing, so
                       ' the load stopped at the missing file and counted nothing.
                       Assert.Equal(0, main.DataGridView3.Rows.Count)
                       Assert.Null(main.DataGridView1(12, 0).Value)
                   End Sub)
        Finally
            IO.File.Move(csv & ".away", csv)
        End Try
    End Sub

    <Fact>
    Public Sub OpenLogbookKeepsTheFileAndClosesForTheNextStart()
        Dim path As String = Log.Sample()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start("")
                   ' Must be set before the click: the dialog timer types this path into the
                   ' dialog's drop-down combo box, presses Open and then clears it.
                   ui.FileToOpen = path
                   main.OpenLogbookADIFToolStripMenuItem.PerformClick()
                   Assert.Equal("SummaryFT8 will be closed. Re-open SummaryFT8", ui.Messages.Last())
                   ' The window disposes itself after telling the user to re-open, so the chosen
                   ' file counts only on the next start.
                   Assert.True(main.IsDisposed)
                   Assert.Equal(path, My.Settings.FileName)
                   Assert.Equal(IO.Path.GetFileName(path), My.Settings.FileTitle)
               End Sub)
        ' A fresh run starts from the settings written by the first run, whose forms were all
        ' disposed when it ended.
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(My.Settings.FileName)
                   Assert.EndsWith("14 QSOs checked in " & IO.Path.GetFileName(path), main.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SummaryOfALog()
        Ui.Run(Sub(ui)
                   Dim path As String = Log.Sample()
                   Dim main = Ui.Start(path)
                   Assert.Empty(ui.Messages)
                   Assert.Equal("SummaryFT8    14 QSOs checked in " & IO.Path.GetFileName(path), main.Text)
                   ' Columns: label, 160m, 80m, 40m, 30m, 20m, 17m, 15m, 12m, 10m, 6m, +, Total.
                   Assert.Equal("QSO (W),0,0,1,0,6,1,1,0,0,0,1,10", Cells(main.DataGridView1, 0))
                   ' The labels alternate worked (W) and confirmed (C); QSO (W) totals 1+6+1+1+1 =
                   ' 10 over 40m, 20m, 17m, 15m and "+".
                   Assert.Equal("QSO (C),0,0,0,0,5,0,0,0,0,0,0,5", Cells(main.DataGridView1, 1))
                   Assert.Equal("DXCC (W),0,0,1,0,5,1,1,0,0,0,1,8", Cells(main.DataGridView1, 2))
                   Assert.Equal("DXCC (C),0,0,0,0,5,0,0,0,0,0,0,5", Cells(main.DataGridView1, 3))
                   Assert.Equal("WAZ (W),0,0,1,0,5,1,1,0,0,0,1,8", Cells(main.DataGridView1, 4))
                   Assert.Equal("WAZ (C),0,0,0,0,5,0,0,0,0,0,0,5", Cells(main.DataGridView1, 5))
                   Assert.Equal("WAS (W),0,0,1,0,3,0,0,0,0,0,0,4", Cells(main.DataGridView1, 6))
                   Assert.Equal("WAS (C),0,0,0,0,3,0,0,0,0,0,0,3", Cells(main.DataGridView1, 7))
                   ' RowOf is used because the row's position comes from the order of the
                   ' reference list, not from the code.
                   Dim usa As Integer = RowOf(main.DataGridView2, "291")
                   Assert.Equal("291,K,,,W,,C,,,,,,,C", Cells(main.DataGridView2, usa))
                   ' Column 6 is 20m, where the cell holds C and is green; column 4 is 40m, where
                   ' it holds W and is coral.
                   Assert.Equal(Color.LightGreen, main.DataGridView2(6, usa).Style.BackColor)
                   Assert.Equal(Color.Coral, main.DataGridView2(4, usa).Style.BackColor)
                   Assert.Equal("03,W", Cells(main.DataGridView3, 2))
                   Assert.Equal("CA,W", Cells(main.DataGridView4, RowOf(main.DataGridView4, "CA")))
                   Assert.Equal("MA,C", Cells(main.DataGridView4, RowOf(main.DataGridView4, "MA")))
                   ' Year, CW, FT4, FT8, PSK, RTTY, SSB, Others, Total; newest first after "All".
                   Assert.Equal(13, main.DataGridView11.Rows.Count)
                   ' The "All" row adds up the mode columns: 1+1+10+0+1+0+1 = 14, the count shown
                   ' in the window title.
                   Assert.Equal("All,1,1,10,0,1,0,1,14", Cells(main.DataGridView11, 0))
                   Assert.Equal("2023,0,0,2,0,1,0,0,3", Cells(main.DataGridView11, 1))
                   Assert.Equal("2012,0,0,1,0,0,0,0,1", Cells(main.DataGridView11, 12))
                   Assert.StartsWith("The last QSO with K1ABC on 20m FT8 2023:03:20  14:32", main.Label1.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SummaryRules()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   Dim grid = main.DataGridView2
                   ' Confirmed by QSL (339) or LoTW (110); eQSL alone (462) stays worked.
                   Assert.Equal("C", grid(6, RowOf(grid, "339")).Value)
                   Assert.Equal("C", grid(6, RowOf(grid, "110")).Value)
                   Assert.Equal("W", grid(8, RowOf(grid, "462")).Value)
                   ' A later worked QSO leaves a confirmed cell confirmed (291 on 20m, zone 05).
                   Assert.Equal("C", grid(6, RowOf(grid, "291")).Value)
                   Assert.Equal("05,C", Cells(main.DataGridView3, 4))
                   ' A zone first worked, then confirmed: 14 (DL on 2m, then F on 20m).
                   Assert.Equal("14,C", Cells(main.DataGridView3, 13))
                   ' Non-FT8 QSOs (CW 150, JT65 100, FT4 001, RTTY 223) mark nothing.
                   For Each code In {"150", "100", "001", "223"}
                       ' The expected text rebuilds the row from its code and column-1 value
                       ' followed by twelve empty cells, so a mark on any band, on "+" or in the
                       ' total fails.
                       Assert.Equal(code & "," & grid(1, RowOf(grid, code)).Value & ",,,,,,,,,,,,", Cells(grid, RowOf(grid, code)))
                   Next
                   ' Row 29 is zone 30, which keeps an empty status.
                   Assert.Equal("30,", Cells(main.DataGridView3, 29))
                   ' 2m is not one of the ten bands: it goes to "+".
                   Assert.Equal("W", grid(12, RowOf(grid, "230")).Value)
                   ' The record split over two lines: DXCC 6 padded to 006, AK confirmed.
                   Assert.Equal("C", grid(6, RowOf(grid, "006")).Value)
                   Assert.Equal("AK,C", Cells(main.DataGridView4, RowOf(main.DataGridView4, "AK")))
               End Sub)
        ' A zone and a state first worked, then confirmed on the same band, count as confirmed there.
        Ui.Run(Sub(ui)
                   ' Two QSOs with the same station on 40m, the second confirmed by LoTW, must
                   ' give one confirmed zone and one confirmed state on 40m and in the total.
                   Dim main = Ui.Start(Log.Write(Log.Rec("W1AW", "20210101", "40M", "FT8", "291", "5", "NA", "MA"),
                                                 Log.Rec("W1AW", "20210201", "40M", "FT8", "291", "5", "NA", "MA", Log.LoTW)))
                   Assert.Equal("WAZ (C),0,0,1,0,0,0,0,0,0,0,0,1", Cells(main.DataGridView1, 5))
                   Assert.Equal("WAS (C),0,0,1,0,0,0,0,0,0,0,0,1", Cells(main.DataGridView1, 7))
               End Sub)
    End Sub

    <Fact>
    Public Sub AGoneLogbookIsReportedAndTheWindowStays()
        Ui.Run(Sub(ui)
                   ' A path in the temp folder that no test creates.
                   Dim main = Ui.Start(IO.Path.Combine(IO.Path.GetTempPath(), "gone.adi"))
                   Assert.Equal({"Logbook ADIF Not found. Open correct Logbook ADIF."}, ui.Messages)
                   Assert.True(main.Visible)
                   Assert.Equal(340, main.DataGridView2.Rows.Count)
                   Assert.Equal(0, main.DataGridView11.Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnADxccCellListsItsQsos()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   Dim grid = main.DataGridView2
                   Dim usa As Integer = RowOf(grid, "291")
                   ' Column 6 (20m) lists two QSOs, column 13 (the total) lists all three with
                   ' that prefix, and column 12 lists the "+" QSO.
                   Ui.Click(grid, 6, usa)
                   Assert.True(Form2.Visible)
                   Assert.Equal(" 2 QSOs with K on 20m Band", Form2.Text)
                   Assert.Equal("2012:03:01  14:32,K1ABC,291,05,NA,MA,FN42,20m,FT8,,C,", Cells(Form2.DataGridView1, 0))
                   Assert.Equal("K1ABC", Form2.DataGridView1(1, 1).Value)
                   Ui.Click(grid, 13, usa)
                   Assert.Equal(" 3 QSOs with K on All Band", Form2.Text)
                   Assert.Contains("W6XYZ", Enumerable.Range(0, 3).Select(Function(r) CStr(Form2.DataGridView1(1, r).Value)))
                   Ui.Click(grid, 12, RowOf(grid, "230"))
                   Assert.Equal(" 1 QSOs with DL on + Band", Form2.Text)
                   Assert.Equal("2m", Form2.DataGridView1(7, 0).Value)
                   Form2.Hide()
                   ' A click on the prefix column or on a blank band cell must leave the hidden
                   ' list closed.
                   Ui.Click(grid, 1, usa)
                   Ui.Click(grid, 3, usa)
                   Assert.False(Form2.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnAZoneListsItsQsos()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   ' Row 13 of the zone grid is zone 14, which the sample logbook worked twice.
                   Ui.Click(main.DataGridView3, 1, 13)
                   Assert.Equal(" 2 QSOs with CQZ=14", Form2.Text)
                   Assert.Equal({"DL1AA", "F5AA"}, {Form2.DataGridView1(1, 0).Value, Form2.DataGridView1(1, 1).Value})
               End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnAStateListsItsQsos()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   Ui.Click(main.DataGridView4, 1, RowOf(main.DataGridView4, "MA"))
                   Assert.Equal(" 2 QSOs with US Sate=MA", Form2.Text)
                   Assert.Equal("2023:03:20  14:32,K1ABC,291,05,NA,MA,FN42,20m,FT8,,,", Cells(Form2.DataGridView1, 1))
               End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnTheSummaryCopiesItToTheClipboard()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   ' Uses the content-click handler rather than the default cell click; column 12
                   ' of row 0 holds the worked total of 10.
                   Ui.Click(main.DataGridView1, 12, 0, "OnCellContentClick")
                   Assert.Equal({"Copied In Clipboard"}, ui.Messages)
                   Assert.Contains("10", Clipboard.GetText())
                   ' The grid's selection is cleared after the copy.
                   Assert.Equal(0, main.DataGridView1.SelectedCells.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowClosesTheOthers()
        Ui.Run(Sub(ui)
                   Dim main = Ui.Start(Log.Sample())
                   Ui.Click(main.DataGridView3, 1, 13)
                   main.Button1.PerformClick()
                   ' The default instances are held in locals so the IsDisposed checks test these
                   ' exact objects, not whatever the default-instance properties return after the
                   ' main window closes.
                   Dim list As Form2 = Form2, chart As Form4 = Form4, third As Form3 = Form3
                   third.Show()
                   main.Close()
                   Assert.True(list.IsDisposed)
                   Assert.True(chart.IsDisposed)
                   Assert.True(third.IsDisposed)
               End Sub)
    End Sub
End Class
