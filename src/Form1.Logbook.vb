' Fills three reference grids from CSV files next to the program when the form opens, then parses
' the logbook named in TextBox1 and turns it into statistics. Check reads the ADIF file line by
' line, joins each `<EOR>` line with the line before it, and pulls tag values out by fixed
' character offsets. It adds FT8 contacts to dtFT8QSO and dtStateQSO and to continent and band
' tallies, builds per-year and per-mode rows in dtYearMode, and calls CheckFT8QSO for each FT8
' record. Choosing a new file only stores its path in the text boxes and closes the form, so the
' new file is parsed on the next load. The parsing steps share their working strings and counters
' through form-level fields declared elsewhere in the class.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dtStateQSO, dt2, dtFT8QSO and dt4 share one 12-column layout. Their column order must match
    ''' the argument order of the Rows.Add calls in Check.
    ''' </summary>
    Dim dtStateQSO As New DataTable
    Dim dt2 As New DataTable
    Dim dtFT8QSO As New DataTable
    Dim dt4 As New DataTable
    ''' <summary>
    ''' Check adds one row per run of consecutive records with the same year, then a closing "All"
    ''' row. The column order must match its Rows.Add calls: Year, CW, FT4, FT8, PSK, RTTY, SSB,
    ''' Others, Total.
    ''' </summary>
    Dim dtYearMode As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Loads Prefix.csv, CQZ.csv and USState.csv in that order. Any missing file shows a warning
    ''' and leaves the handler, which also skips the later files and the logbook parse. Check and
    ''' ShowResult run only when TextBox1 holds a path.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtStateQSO.Columns.Add("QSO Date Time")
        dtStateQSO.Columns.Add("Call")
        dtStateQSO.Columns.Add("DXCC")
        dtStateQSO.Columns.Add("CQZ")
        dtStateQSO.Columns.Add("CONT")
        dtStateQSO.Columns.Add("State")
        dtStateQSO.Columns.Add("Grid")
        dtStateQSO.Columns.Add("Band")
        dtStateQSO.Columns.Add("Mode")
        dtStateQSO.Columns.Add("QSL")
        dtStateQSO.Columns.Add("LoTW")
        dtStateQSO.Columns.Add("County")
        dt2.Columns.Add("QSO Date Time")
        dt2.Columns.Add("Call")
        dt2.Columns.Add("DXCC")
        dt2.Columns.Add("CQZ")
        dt2.Columns.Add("CONT")
        dt2.Columns.Add("State")
        dt2.Columns.Add("Grid")
        dt2.Columns.Add("Band")
        dt2.Columns.Add("Mode")
        dt2.Columns.Add("QSL")
        dt2.Columns.Add("LoTW")
        dt2.Columns.Add("County")
        dtFT8QSO.Columns.Add("QSO Date Time")
        dtFT8QSO.Columns.Add("Call")
        dtFT8QSO.Columns.Add("DXCC")
        dtFT8QSO.Columns.Add("CQZ")
        dtFT8QSO.Columns.Add("CONT")
        dtFT8QSO.Columns.Add("State")
        dtFT8QSO.Columns.Add("Grid")
        dtFT8QSO.Columns.Add("Band")
        dtFT8QSO.Columns.Add("Mode")
        dtFT8QSO.Columns.Add("QSL")
        dtFT8QSO.Columns.Add("LoTW")
        dtFT8QSO.Columns.Add("County")
        dt4.Columns.Add("QSO Date Time")
        dt4.Columns.Add("Call")
        dt4.Columns.Add("DXCC")
        dt4.Columns.Add("CQZ")
        dt4.Columns.Add("CONT")
        dt4.Columns.Add("State")
        dt4.Columns.Add("Grid")
        dt4.Columns.Add("Band")
        dt4.Columns.Add("Mode")
        dt4.Columns.Add("QSL")
        dt4.Columns.Add("LoTW")
        dt4.Columns.Add("County")
        dtYearMode.Columns.Add("Year")
        dtYearMode.Columns.Add("CW")
        dtYearMode.Columns.Add("FT4")
        dtYearMode.Columns.Add("FT8")
        dtYearMode.Columns.Add("PSK")
        dtYearMode.Columns.Add("RTTY")
        dtYearMode.Columns.Add("SSB")
        dtYearMode.Columns.Add("Others")
        dtYearMode.Columns.Add("Total")
        With DataGridView1
            .Rows.Add(8)
            .Rows(0).Cells(0).Value = "QSO (W)"
            .Rows(1).Cells(0).Value = "QSO (C)"
            .Rows(2).Cells(0).Value = "DXCC (W)"
            .Rows(3).Cells(0).Value = "DXCC (C)"
            .Rows(4).Cells(0).Value = "WAZ (W)"
            .Rows(5).Cells(0).Value = "WAZ (C)"
            .Rows(6).Cells(0).Value = "WAS (W)"
            .Rows(7).Cells(0).Value = "WAS (C)"
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightYellow
        End With
        DataGridView2.AlternatingRowsDefaultCellStyle.BackColor = Color.LightYellow
        With DataGridView11
            .Columns(3).HeaderCell.Style.BackColor = Color.LightYellow
        End With
        strAppPath = System.AppDomain.CurrentDomain.BaseDirectory
        FileNameCSV = strAppPath + "\Prefix.csv"
        flagCSVFile = File.Exists(FileNameCSV)
        If flagCSVFile = False Then
            MessageBox.Show("Prefix.csv Not found", "Warning")
            Exit Sub
        Else
            ' Read Prefix CSV file.
            Dim reader As New StreamReader(FileNameCSV)
            strLine = ""
            strLine = reader.ReadLine
            ' ReadLine returns Nothing at end of file, and VB compares Nothing equal to "". So the
            ' loop ends at end of file or at the first blank line, and any lines after a blank
            ' line are ignored. Each line is split on commas into the cells of one grid row.
            Do While strLine <> ""
                strTempArray = Split(strLine, ",")
                DataGridView2.Rows.Add(strTempArray)
                strLine = reader.ReadLine
            Loop
            reader.Close()
        End If
        ' Read CQZ csv file 
        FileNameCSV = strAppPath + "\CQZ.csv"
        flagWAZFile = File.Exists(FileNameCSV)
        If flagWAZFile = False Then
            MessageBox.Show("CQZ.csv Not found", "Warning")
            Exit Sub
        Else
            ' Read CQZ CSV file.
            Dim reader As New StreamReader(FileNameCSV)
            strLine = ""
            strLine = reader.ReadLine
            Do While strLine <> ""
                strTempArray2 = Split(strLine, ",")
                DataGridView3.Rows.Add(strTempArray2)
                strLine = reader.ReadLine
            Loop
            reader.Close()
        End If
        ' Read USState csv file
        FileNameCSV = strAppPath + "\USState.csv"
        flagWASFile = File.Exists(FileNameCSV)
        If flagWASFile = False Then
            MessageBox.Show("USState.csv Not found", "Warning")
            Exit Sub
        Else
            ' Read WAS State CSV file.
            Dim reader As New StreamReader(FileNameCSV)
            strLine = ""
            strLine = reader.ReadLine
            Do While strLine <> ""
                strTempArray3 = Split(strLine, ",")
                DataGridView4.Rows.Add(strTempArray3)
                strLine = reader.ReadLine
            Loop
            reader.Close()
        End If
        currentRow = 0
        FileName = TextBox1.Text
        FileTitle = TextBox2.Text
        ' An empty path means no logbook has been chosen yet, so the user is sent to the menu item
        ' that stores one.
        If FileName = "" Then
            MsgBox("Open Logbook ADIF Then re-open SummaryFT8")
        Else
            Call Check()
            switch = False
            ' Check fills dtYearMode, which ShowResult needs, only when it could open the logbook.
            If dtYearMode.Rows.Count > 0 Then Call ShowResult()
        End If
    End Sub
    ''' <summary>
    ''' Does not parse the file itself. It records the path and file name in TextBox1 and TextBox2
    ''' and closes the form, and Form1_Load reads FileName back from TextBox1 when the form opens
    ''' again. Cancelling the dialog leaves both boxes unchanged.
    ''' </summary>
    Private Sub OpenLogbookADIFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLogbookADIFToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileName = OpenFileDialog1.FileName
            FileTitle = Path.GetFileName(FileName)
        Else
            Exit Sub
        End If
        TextBox1.Text = FileName
        TextBox2.Text = FileTitle
        MsgBox("SummaryFT8 will be closed. Re-open SummaryFT8")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the logbook through file number 1. It builds one record string per `&lt;EOR&gt;`,
    ''' parses it, and updates counters and tables. The counters are never reset here, so each run
    ''' adds to the values left in the shared fields. The final year row and the "All" row are added
    ''' after the loop.
    ''' </summary>
    Private Sub Check()
        Try
            FileOpen(1, FileName, OpenMode.Input)
        Catch ex As Exception
            MsgBox("Logbook ADIF Not found. Open correct Logbook ADIF.")
            Exit Sub
        End Try
        Do While Not EOF(1)
            strLine = ""
            strLine = LineInput(1)
            ' A line without `<EOR>` is held in strLineTemp, and each such line replaces the
            ' previous one. When `<EOR>` arrives, the held line is appended after it. Tags are
            ' then found anywhere in the joined string, but only the single line just before the
            ' `<EOR>` line is included.
            If InStr(strLine, "<EOR>") = 0 Then
                strLineTemp = strLine
            Else
                strLine = strLine + strLineTemp
                strLineTemp = ""
                posCall = InStr(strLine, "<CALL:")
                posDate = InStr(strLine, "<QSO_DATE:8:D>")
                ' Records with no CALL tag, such as the header block, are skipped. Every record
                ' with a CALL tag adds to totalAll, even when the filter below drops it.
                If posCall <> 0 Then
                    totalAll = totalAll + 1
                    posDXCC = InStr(strLine, "<DXCC:")
                    posMode = InStr(strLine, "<MODE:")
                    posSubmode = InStr(strLine, "<SUBMODE:")
                    posState = InStr(strLine, "<STATE:2>")
                    ' Each tag value is found by offset from the tag's `<`. For "`<MODE:3>FT8`",
                    ' position+6 is the one-digit length "3" and the value starts at position+8,
                    ' which gives "FT8". SUBMODE works the same way with offsets 9 and 11. These
                    ' fixed offsets assume a one-digit length field.
                    lenMode = Val(Mid(strLine, posMode + 6, 1))
                    strMode = Mid(strLine, posMode + 8, lenMode)
                    lenSubmode = Val(Mid(strLine, posSubmode + 9, 1))
                    strSubmode = Mid(strLine, posSubmode + 11, lenSubmode)
                    posGrid = InStr(strLine, "<GRIDSQUARE:")
                    posNotes = InStr(strLine, "<NOTES:")
                    posQSLSDate = InStr(strLine, "<QSLSDATE:")
                    posCNTY = InStr(strLine, "<CNTY:")
                    lenCNTY = Val(Mid(strLine, posCNTY + 6, 1))
                    ' "`<GRIDSQUARE:`" is 12 characters long, so a one-digit length plus ">" puts
                    ' the value at position+14. Only the first four characters, the square itself,
                    ' are kept.
                    If posGrid <> 0 Then strGrid = Mid(strLine, posGrid + 14, 4) Else strGrid = ""
                    ' CALL allows a one- or two-digit length. "`<CALL:5>JA1AB`" has ">" at
                    ' position+7, so the value starts at +8. "`<CALL:10>`" has a second digit
                    ' there, so the length is read from two digits and the value starts at +9.
                    If Mid(strLine, posCall + 7, 1) = ">" Then
                        lenCall = Val(Mid(strLine, posCall + 6, 1))
                        strCall = Mid(strLine, posCall + 8, lenCall)
                    Else
                        lenCall = Val(Mid(strLine, posCall + 6, 2))
                        strCall = Mid(strLine, posCall + 9, lenCall)
                    End If
                    ' Calls containing "=" or "/MM" are left out of every table and per-mode
                    ' count, but they stay in totalAll.
                    If InStr(strCall, "=") = 0 And InStr(strCall, "/MM") = 0 Then
                        ' The value after "`<QSO_DATE:8:D>`" (14 characters) is eight digits.
                        ' "20230415" becomes "2023:04:15", and with TIME_ON "123456" the result is
                        ' "2023:04:15  12:34", with seconds dropped.
                        strDate = Mid(strLine, posDate + 14, 8)
                        strDate = Mid(strDate, 1, 4) & ":" & Mid(strDate, 5, 2) & ":" & Mid(strDate, 7, 2)
                        strYear = Mid(strDate, 1, 4)
                        posTime = InStr(strLine, "<TIME_ON:6>")
                        strTime = Mid(strLine, posTime + 11, 4)
                        strTime = Mid(strTime, 1, 2) & ":" & Mid(strTime, 3, 2)
                        strDate = strDate & "  " & strTime
                        ' tempYear is empty only before the first accepted record, so that record
                        ' starts the first year group.
                        If tempYear = "" Then
                            numYear = numYear + 1
                            If strMode = "FT8" Then
                                numYearFT8 = numYearFT8 + 1
                            ElseIf strMode = "MFSK" And strSubmode = "FT4" Then
                                numYearFT4 = numYearFT4 + 1
                            ElseIf strMode = "CW" Then
                                numYearCW = numYearCW + 1
                            ElseIf strMode = "PSK" Then
                                numYearPSK = numYearPSK + 1
                            ElseIf strMode = "RTTY" Then
                                numYearRTTY = numYearRTTY + 1
                            ElseIf strMode = "SSB" Then
                                numYearSSB = numYearSSB + 1
                            Else
                                numYearOthers = numYearOthers + 1
                            End If
                            tempYear = strYear
                        Else
                            ' Groups are runs of equal consecutive years. A log that is not in
                            ' date order can therefore produce several rows for the same year.
                            If strYear = tempYear Then
                                numYear = numYear + 1
                                If strMode = "FT8" Then
                                    numYearFT8 = numYearFT8 + 1
                                ElseIf strMode = "MFSK" And strSubmode = "FT4" Then
                                    numYearFT4 = numYearFT4 + 1
                                ElseIf strMode = "CW" Then
                                    numYearCW = numYearCW + 1
                                ElseIf strMode = "PSK" Then
                                    numYearPSK = numYearPSK + 1
                                ElseIf strMode = "RTTY" Then
                                    numYearRTTY = numYearRTTY + 1
                                ElseIf strMode = "SSB" Then
                                    numYearSSB = numYearSSB + 1
                                Else
                                    numYearOthers = numYearOthers + 1
                                End If
                            Else
                                ' On a change of year, the finished year is written out and the
                                ' counters restart. The current record is then counted as the
                                ' first of the new year.
                                dtYearMode.Rows.Add(tempYear, numYearCW, numYearFT4, numYearFT8, numYearPSK, numYearRTTY, numYearSSB, numYearOthers, numYear)
                                tempYear = strYear
                                numYear = 0
                                numYearFT4 = 0
                                numYearFT8 = 0
                                numYearCW = 0
                                numYearPSK = 0
                                numYearRTTY = 0
                                numYearSSB = 0
                                numYearOthers = 0
                                numYear = numYear + 1
                                If strMode = "FT8" Then
                                    numYearFT8 = numYearFT8 + 1
                                ElseIf strMode = "MFSK" And strSubmode = "FT4" Then
                                    numYearFT4 = numYearFT4 + 1
                                ElseIf strMode = "CW" Then
                                    numYearCW = numYearCW + 1
                                ElseIf strMode = "PSK" Then
                                    numYearPSK = numYearPSK + 1
                                ElseIf strMode = "RTTY" Then
                                    numYearRTTY = numYearRTTY + 1
                                ElseIf strMode = "SSB" Then
                                    numYearSSB = numYearSSB + 1
                                Else
                                    numYearOthers = numYearOthers + 1
                                End If
                            End If
                        End If
                        ' The band value is lowercased so the comparisons below match, for example
                        ' "20M" becomes "20m".
                        posBand = InStr(strLine, "<BAND:")
                        lenBand = Val(Mid(strLine, posBand + 6, 1))
                        strBand = Mid(strLine, posBand + 8, lenBand)
                        strBand = LCase(strBand)
                        posCQZone = InStr(strLine, "<CQZ:")
                        lenCQZone = Val(Mid(strLine, posCQZone + 5, 1))
                        strCQZone = Mid(strLine, posCQZone + 7, lenCQZone)
                        ' A one-digit zone is zero-padded, so "5" becomes "05". A zone of "0" is
                        ' left as it is.
                        If Len(strCQZone) = 1 Then If strCQZone <> "0" Then strCQZone = "0" & strCQZone
                        posCont = InStr(strLine, "<CONT:2>")
                        strCont = Mid(strLine, posCont + 8, 2)
                        posLOTW = InStr(strLine, "<LOTW_QSL_RCVD:1>Y")
                        posQSL = InStr(strLine, "<QSL_RCVD:1>Y")
                        posEQSL = InStr(strLine, "<eQSL_QSL_RCVD:1>Y")
                        If posLOTW <> 0 Then strLOTW = "C" Else strLOTW = ""
                        If posQSL <> 0 Then strQSL = "C" Else strQSL = ""
                        If posEQSL <> 0 Then strEQSL = "C" Else strEQSL = ""
                        ' DXCC codes are padded to three digits, so "6" becomes "006" and "91"
                        ' becomes "091", which matches the string comparisons below. A one-digit
                        ' "0" stays "0".
                        lenDXCC = Val(Mid(strLine, posDXCC + 6, 1))
                        strDXCC = Mid(strLine, posDXCC + 8, lenDXCC)
                        If lenDXCC = 1 And strDXCC <> "0" Then
                            strDXCC = "00" + strDXCC
                        ElseIf lenDXCC = 2 Then
                            strDXCC = "0" + strDXCC
                        End If
                        ' Only FT8 records fill dtStateQSO and dtFT8QSO, update the continent and
                        ' band tallies, and call CheckFT8QSO. All other modes only add to the
                        ' per-mode totals.
                        If strMode = "FT8" Then
                            totalFT8 = totalFT8 + 1
                            strState = ""
                            ' A row is added to dtStateQSO only for these three DXCC codes and only
                            ' when a two-character STATE tag is present. strState is cleared first,
                            ' so every other record reaches dtFT8QSO with an empty state.
                            If strDXCC = "110" Or strDXCC = "006" Or strDXCC = "291" Then
                                If posState <> 0 Then
                                    ' "`<STATE:2>`" is 9 characters long, so the two-letter state
                                    ' starts at position+9 and is uppercased.
                                    strState = Mid(strLine, posState + 9, 2)
                                    strState = UCase(strState)
                                    strCNTY = ""
                                    dtStateQSO.Rows.Add(strDate, strCall, strDXCC, strCQZone, strCont, strState, strGrid, strBand, strMode, strQSL, strLOTW, strCNTY)
                                End If
                            End If
                            strCNTY = ""
                            dtFT8QSO.Rows.Add(strDate, strCall, strDXCC, strCQZone, strCont, strState, strGrid, strBand, strMode, strQSL, strLOTW, strCNTY)
                            ' The sent-date length is a single digit after "`<QSLSDATE:`" (10
                            ' characters), and the value starts at +12. A record without this tag
                            ' gets an empty string.
                            If posQSLSDate <> 0 Then
                                lenQSLSDate = Val(Mid(strLine, posQSLSDate + 10, 1))
                                strQSLSDate = Mid(strLine, posQSLSDate + 12, lenQSLSDate)
                            Else
                                strQSLSDate = ""
                            End If
                            totalQSO = totalQSO + 1
                            ' A contact counts as confirmed if either the LoTW flag or the QSL
                            ' flag is set. An eQSL receipt alone does not count in these tallies.
                            If strLOTW = "C" Or strQSL = "C" Then totalQSOCfmd = totalQSOCfmd + 1
                            ' Any FT8 band outside the ten listed, such as "2m" or "60m", goes
                            ' into the other-bands totals.
                            If strBand <> "6m" And strBand <> "10m" And strBand <> "12m" And strBand <> "15m" And strBand <> "17m" _
                            And strBand <> "20m" And strBand <> "30m" And strBand <> "40m" And strBand <> "80m" And strBand <> "160m" Then
                                totalQSOOthers = totalQSOOthers + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalQSOOthersCfmd = totalQSOOthersCfmd + 1
                            End If
                            ' The CONT value is compared exactly against the seven continent
                            ' codes. A record with any other value, or no CONT tag, adds to no
                            ' continent tally.
                            If strCont = "AF" Then
                                totalAF = totalAF + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalAFConfirmed = totalAFConfirmed + 1
                            ElseIf strCont = "AN" Then
                                totalAN = totalAN + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalANConfirmed = totalANConfirmed + 1
                            ElseIf strCont = "AS" Then
                                totalAS = totalAS + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalASConfirmed = totalASConfirmed + 1
                            ElseIf strCont = "EU" Then
                                totalEU = totalEU + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalEUConfirmed = totalEUConfirmed + 1
                            ElseIf strCont = "NA" Then
                                totalNA = totalNA + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalNAConfirmed = totalNAConfirmed + 1
                            ElseIf strCont = "OC" Then
                                totalOC = totalOC + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalOCConfirmed = totalOCConfirmed + 1
                            ElseIf strCont = "SA" Then
                                totalSA = totalSA + 1
                                If strLOTW = "C" Or strQSL = "C" Then totalSAConfirmed = totalSAConfirmed + 1
                            End If
                            ' Runs once per accepted FT8 record, after its row is added. The
                            ' shared fields still hold this record's parsed values at this point.
                            Call CheckFT8QSO()
                        Else
                            ' Non-FT8 contacts add only to the per-mode totals used by the "All"
                            ' row. FT4 is counted only when the mode is MFSK with submode FT4.
                            If strMode = "RTTY" Then
                                totalRTTY = totalRTTY + 1
                            ElseIf strMode = "PSK" Then
                                totalPSK = totalPSK + 1
                            ElseIf strMode = "CW" Then
                                totalCW = totalCW + 1
                            ElseIf strMode = "SSB" Then
                                totalSSB = totalSSB + 1
                            ElseIf strMode = "MFSK" And strSubmode = "FT4" Then
                                totalFT4 = totalFT4 + 1
                            Else
                                totalOtherMode = totalOtherMode + 1
                            End If

                        End If
                    End If
                End If
            End If
        Loop
        ' The loop writes a year row only when the year changes, so the last year's row is added
        ' here. If no record passed the filter, this row has an empty year and zero counts.
        dtYearMode.Rows.Add(tempYear, numYearCW, numYearFT4, numYearFT8, numYearPSK, numYearRTTY, numYearSSB, numYearOthers, numYear)
        ' Total here is totalAll, while the mode columns exclude the filtered calls. The row total
        ' can therefore be larger than the sum of its columns.
        dtYearMode.Rows.Add("All", totalCW, totalFT4, totalFT8, totalPSK, totalRTTY, totalSSB, totalOtherMode, totalAll)
        ' Str puts a leading space before a positive number. The title is appended to, not
        ' replaced, on every run.
        Text = Text & "   " & Str(totalAll) & " QSOs checked in " & FileTitle
        ' strCall, strBand, strMode and strDate hold values from the last parsed record. For
        ' strCall that is the last record with a CALL tag, even if the filter then dropped it.
        Label1.Text = "The last QSO with " & strCall & " on " & strBand & " " & strMode & " " & strDate _
        & "     "" + "" represent Other Bands. PSK include PSK31 etc. Others include JT65 etc"
        FileClose(1)
    End Sub
End Class
