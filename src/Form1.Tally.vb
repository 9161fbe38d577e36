' Tallies one logged contact, whose details the caller leaves in shared form fields, into running
' counts for awards by zone and by state, and marks the three status grids. The band string picks
' one set of counters: a contact total, a confirmed total, and counts of distinct zones and
' states, both worked and confirmed. Each set pairs its counts with text lists of the entries
' already seen. The DXCC grid is then marked per band, followed by the overall zone tally and, for
' three entity codes only, the overall state tally. Nothing here clears the counters or lists, so
' they build up over successive calls.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Reads strBand, strLOTW, strQSL, strCQZone, strState, strDXCC, posLOTW and posQSL from the
    ''' form, so the caller must set all of them for the current contact before calling. The steps
    ''' run in a fixed order: the band counters, then the DataGridView2 marks, then the overall zone
    ''' totals, then the state totals. Each step changes only its own counters, lists and grid.
    ''' </summary>
    Private Sub CheckFT8QSO()

        ' Each of the ten named band branches follows the same four-step pattern on its own
        ' fields. A change to the rules in one branch must be copied to the other nine, and to the
        ' catch-all branch at the end, or the bands will disagree.
        If strBand = "6m" Then
            ' Every contact on the band raises the total. The confirmed total rises when either
            ' strLOTW or strQSL is exactly "C". For example, three 6m contacts where only one has
            ' strQSL "C" leave total6M at 3 and total6MCfmd at 1.
            total6M = total6M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total6MCfmd = total6MCfmd + 1
            End If
            ' Each temp list is a string of entries, each followed by CR LF. For example, after
            ' zones 5 and 14 on 6m, tempWAZ6M holds "05", CRLF, "14", CRLF and WAZ6M is 2. A zone
            ' counts as new when InStr finds its text nowhere in that list.
            If InStr(tempWAZ6M, strCQZone) = 0 Then
                WAZ6M = WAZ6M + 1
                tempWAZ6M = tempWAZ6M & strCQZone & vbCrLf
            End If
            ' The confirmed count and list for a band are kept apart from the worked list, so a
            ' zone first worked unconfirmed is counted as confirmed when a later contact confirms
            ' it on that band.
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ6Mcfmd, strCQZone) = 0 Then
                WAZ6Mcfmd = WAZ6Mcfmd + 1
                tempWAZ6Mcfmd = tempWAZ6Mcfmd & strCQZone & vbCrLf
            End If
            ' States are tallied only when strState is non-empty. The worked check ignores
            ' confirmation, so a state counts as worked on its first contact on this band, whether
            ' or not that contact is confirmed.
            If strState <> "" And InStr(tempWAS6M, strState) = 0 Then
                WAS6M = WAS6M + 1
                tempWAS6M = tempWAS6M & strState & vbCrLf
            End If
            ' Starting from empty lists, a confirmed 6m contact with state "OH" raises WAS6M and
            ' WAS6Mcfmd from 0 to 1 and appends "OH" plus CR LF to both lists. A later unconfirmed
            ' 6m contact with "OH" leaves all four values unchanged.
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS6Mcfmd, strState) = 0 Then
                WAS6Mcfmd = WAS6Mcfmd + 1
                tempWAS6Mcfmd = tempWAS6Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "10m" Then
            ' Same steps as the 6m branch, applied to the 10m counters and lists.
            total10M = total10M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total10MCfmd = total10MCfmd + 1
            End If
            If InStr(tempWAZ10M, strCQZone) = 0 Then
                WAZ10M = WAZ10M + 1
                tempWAZ10M = tempWAZ10M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ10Mcfmd, strCQZone) = 0 Then
                WAZ10Mcfmd = WAZ10Mcfmd + 1
                tempWAZ10Mcfmd = tempWAZ10Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS10M, strState) = 0 Then
                WAS10M = WAS10M + 1
                tempWAS10M = tempWAS10M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS10Mcfmd, strState) = 0 Then
                WAS10Mcfmd = WAS10Mcfmd + 1
                tempWAS10Mcfmd = tempWAS10Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "12m" Then
            ' Same steps again, applied to the 12m fields.
            total12M = total12M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total12MCfmd = total12MCfmd + 1
            End If
            If InStr(tempWAZ12M, strCQZone) = 0 Then
                WAZ12M = WAZ12M + 1
                tempWAZ12M = tempWAZ12M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ12Mcfmd, strCQZone) = 0 Then
                WAZ12Mcfmd = WAZ12Mcfmd + 1
                tempWAZ12Mcfmd = tempWAZ12Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS12M, strState) = 0 Then
                WAS12M = WAS12M + 1
                tempWAS12M = tempWAS12M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS12Mcfmd, strState) = 0 Then
                WAS12Mcfmd = WAS12Mcfmd + 1
                tempWAS12Mcfmd = tempWAS12Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "15m" Then
            total15M = total15M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total15MCfmd = total15MCfmd + 1
            End If
            If InStr(tempWAZ15M, strCQZone) = 0 Then
                WAZ15M = WAZ15M + 1
                tempWAZ15M = tempWAZ15M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ15Mcfmd, strCQZone) = 0 Then
                WAZ15Mcfmd = WAZ15Mcfmd + 1
                tempWAZ15Mcfmd = tempWAZ15Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS15M, strState) = 0 Then
                WAS15M = WAS15M + 1
                tempWAS15M = tempWAS15M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS15Mcfmd, strState) = 0 Then
                WAS15Mcfmd = WAS15Mcfmd + 1
                tempWAS15Mcfmd = tempWAS15Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "17m" Then
            ' Same steps again, applied to the 17m fields.
            total17M = total17M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total17MCfmd = total17MCfmd + 1
            End If
            If InStr(tempWAZ17M, strCQZone) = 0 Then
                WAZ17M = WAZ17M + 1
                tempWAZ17M = tempWAZ17M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ17Mcfmd, strCQZone) = 0 Then
                WAZ17Mcfmd = WAZ17Mcfmd + 1
                tempWAZ17Mcfmd = tempWAZ17Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS17M, strState) = 0 Then
                WAS17M = WAS17M + 1
                tempWAS17M = tempWAS17M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS17Mcfmd, strState) = 0 Then
                WAS17Mcfmd = WAS17Mcfmd + 1
                tempWAS17Mcfmd = tempWAS17Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "20m" Then
            total20M = total20M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total20MCfmd = total20MCfmd + 1
            End If
            If InStr(tempWAZ20M, strCQZone) = 0 Then
                WAZ20M = WAZ20M + 1
                tempWAZ20M = tempWAZ20M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ20Mcfmd, strCQZone) = 0 Then
                WAZ20Mcfmd = WAZ20Mcfmd + 1
                tempWAZ20Mcfmd = tempWAZ20Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS20M, strState) = 0 Then
                WAS20M = WAS20M + 1
                tempWAS20M = tempWAS20M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS20Mcfmd, strState) = 0 Then
                WAS20Mcfmd = WAS20Mcfmd + 1
                tempWAS20Mcfmd = tempWAS20Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "30m" Then
            ' Same steps again, applied to the 30m fields.
            total30M = total30M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total30MCfmd = total30MCfmd + 1
            End If
            If InStr(tempWAZ30M, strCQZone) = 0 Then
                WAZ30M = WAZ30M + 1
                tempWAZ30M = tempWAZ30M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ30Mcfmd, strCQZone) = 0 Then
                WAZ30Mcfmd = WAZ30Mcfmd + 1
                tempWAZ30Mcfmd = tempWAZ30Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS30M, strState) = 0 Then
                WAS30M = WAS30M + 1
                tempWAS30M = tempWAS30M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS30Mcfmd, strState) = 0 Then
                WAS30Mcfmd = WAS30Mcfmd + 1
                tempWAS30Mcfmd = tempWAS30Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "40m" Then
            total40M = total40M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total40MCfmd = total40MCfmd + 1
            End If
            If InStr(tempWAZ40M, strCQZone) = 0 Then
                WAZ40M = WAZ40M + 1
                tempWAZ40M = tempWAZ40M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ40Mcfmd, strCQZone) = 0 Then
                WAZ40Mcfmd = WAZ40Mcfmd + 1
                tempWAZ40Mcfmd = tempWAZ40Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS40M, strState) = 0 Then
                WAS40M = WAS40M + 1
                tempWAS40M = tempWAS40M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS40Mcfmd, strState) = 0 Then
                WAS40Mcfmd = WAS40Mcfmd + 1
                tempWAS40Mcfmd = tempWAS40Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "80m" Then
            total80M = total80M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total80MCfmd = total80MCfmd + 1
            End If
            If InStr(tempWAZ80M, strCQZone) = 0 Then
                WAZ80M = WAZ80M + 1
                tempWAZ80M = tempWAZ80M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ80Mcfmd, strCQZone) = 0 Then
                WAZ80Mcfmd = WAZ80Mcfmd + 1
                tempWAZ80Mcfmd = tempWAZ80Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS80M, strState) = 0 Then
                WAS80M = WAS80M + 1
                tempWAS80M = tempWAS80M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS80Mcfmd, strState) = 0 Then
                WAS80Mcfmd = WAS80Mcfmd + 1
                tempWAS80Mcfmd = tempWAS80Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand = "160m" Then
            ' The 160m branch is the last named band. Any other band string falls through to the
            ' catch-all branch below.
            total160M = total160M + 1
            If strLOTW = "C" Or strQSL = "C" Then
                total160MCfmd = total160MCfmd + 1
            End If
            If InStr(tempWAZ160M, strCQZone) = 0 Then
                WAZ160M = WAZ160M + 1
                tempWAZ160M = tempWAZ160M & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZ160Mcfmd, strCQZone) = 0 Then
                WAZ160Mcfmd = WAZ160Mcfmd + 1
                tempWAZ160Mcfmd = tempWAZ160Mcfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWAS160M, strState) = 0 Then
                WAS160M = WAS160M + 1
                tempWAS160M = tempWAS160M & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWAS160Mcfmd, strState) = 0 Then
                WAS160Mcfmd = WAS160Mcfmd + 1
                tempWAS160Mcfmd = tempWAS160Mcfmd & strState & vbCrLf
            End If
        ElseIf strBand <> "6m" And
            strBand <> "10m" And
            strBand <> "12m" And
            strBand <> "15m" And
            strBand <> "17m" And
            strBand <> "20m" And
            strBand <> "30m" And
            strBand <> "40m" And
            strBand <> "80m" And
            strBand <> "160m" Then
            ' This branch is reached for any band text outside the ten named bands, including an
            ' empty one. Because every named band has already matched an earlier branch, this
            ' condition acts as a plain Else. It has no contact totals, so such contacts add to
            ' the zone and state counts for other bands but to no totalXXM counter.
            If InStr(tempWAZOthers, strCQZone) = 0 Then
                WAZOthers = WAZOthers + 1
                tempWAZOthers = tempWAZOthers & strCQZone & vbCrLf
            End If
            If (strLOTW = "C" Or strQSL = "C") And InStr(tempWAZOthersCfmd, strCQZone) = 0 Then
                WAZOthersCfmd = WAZOthersCfmd + 1
                tempWAZOthersCfmd = tempWAZOthersCfmd & strCQZone & vbCrLf
            End If
            If strState <> "" And InStr(tempWASOthers, strState) = 0 Then
                WASOthers = WASOthers + 1
                tempWASOthers = tempWASOthers & strState & vbCrLf
            End If
            If strState <> "" And (strLOTW = "C" Or strQSL = "C") And InStr(tempWASOthersCfmd, strState) = 0 Then
                WASOthersCfmd = WASOthersCfmd + 1
                tempWASOthersCfmd = tempWASOthersCfmd & strState & vbCrLf
            End If
        End If

        ' Every row of DataGridView2 whose first cell equals strDXCC is updated, because the loop
        ' never exits early. When strDXCC is empty, no row is touched.
        For j As Integer = 0 To DataGridView2.Rows.Count - 1
            If strDXCC <> "" And DataGridView2.Rows(j).Cells(0).Value = strDXCC Then
                ' Confirmation in this grid and in the overall totals below is read from posLOTW
                ' and posQSL being nonzero. It is not read from the strLOTW and strQSL values that
                ' the per-band counters above use.
                If posLOTW <> 0 Or posQSL <> 0 Then
                    ' Column 13 holds the entity's overall status. The band columns run from 160m
                    ' in column 2 through 6m in column 11. Column 12 takes every other band.
                    DataGridView2.Rows(j).Cells(13).Value = "C"
                    DataGridView2.Rows(j).Cells(13).Style.BackColor = Color.LightGreen
                    If strBand = "160m" Then
                        DataGridView2.Rows(j).Cells(2).Value = "C"
                        DataGridView2.Rows(j).Cells(2).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "80m" Then
                        DataGridView2.Rows(j).Cells(3).Value = "C"
                        DataGridView2.Rows(j).Cells(3).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "40m" Then
                        DataGridView2.Rows(j).Cells(4).Value = "C"
                        DataGridView2.Rows(j).Cells(4).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "30m" Then
                        DataGridView2.Rows(j).Cells(5).Value = "C"
                        DataGridView2.Rows(j).Cells(5).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "20m" Then
                        DataGridView2.Rows(j).Cells(6).Value = "C"
                        DataGridView2.Rows(j).Cells(6).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "17m" Then
                        DataGridView2.Rows(j).Cells(7).Value = "C"
                        DataGridView2.Rows(j).Cells(7).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "15m" Then
                        DataGridView2.Rows(j).Cells(8).Value = "C"
                        DataGridView2.Rows(j).Cells(8).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "12m" Then
                        DataGridView2.Rows(j).Cells(9).Value = "C"
                        DataGridView2.Rows(j).Cells(9).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "10m" Then
                        DataGridView2.Rows(j).Cells(10).Value = "C"
                        DataGridView2.Rows(j).Cells(10).Style.BackColor = Color.LightGreen
                    ElseIf strBand = "6m" Then
                        DataGridView2.Rows(j).Cells(11).Value = "C"
                        DataGridView2.Rows(j).Cells(11).Style.BackColor = Color.LightGreen
                    Else
                        ' A confirmed contact on a band outside the ten named ones marks the
                        ' shared column 12.
                        DataGridView2.Rows(j).Cells(12).Value = "C"
                        DataGridView2.Rows(j).Cells(12).Style.BackColor = Color.LightGreen
                    End If
                Else
                    ' An unconfirmed contact writes "W" only where the cell is not already "C", so
                    ' a confirmation is never downgraded. For example, a confirmed 20m contact
                    ' followed by an unconfirmed one still leaves "C" in column 6 and in column
                    ' 13.
                    If DataGridView2.Rows(j).Cells(13).Value <> "C" Then
                        DataGridView2.Rows(j).Cells(13).Value = "W"
                        DataGridView2.Rows(j).Cells(13).Style.BackColor = Color.Coral
                    End If
                    If strBand = "160m" Then
                        If DataGridView2.Rows(j).Cells(2).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(2).Value = "W"
                            DataGridView2.Rows(j).Cells(2).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "80m" Then
                        If DataGridView2.Rows(j).Cells(3).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(3).Value = "W"
                            DataGridView2.Rows(j).Cells(3).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "40m" Then
                        If DataGridView2.Rows(j).Cells(4).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(4).Value = "W"
                            DataGridView2.Rows(j).Cells(4).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "30m" Then
                        If DataGridView2.Rows(j).Cells(5).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(5).Value = "W"
                            DataGridView2.Rows(j).Cells(5).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "20m" Then
                        If DataGridView2.Rows(j).Cells(6).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(6).Value = "W"
                            DataGridView2.Rows(j).Cells(6).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "17m" Then
                        If DataGridView2.Rows(j).Cells(7).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(7).Value = "W"
                            DataGridView2.Rows(j).Cells(7).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "15m" Then
                        If DataGridView2.Rows(j).Cells(8).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(8).Value = "W"
                            DataGridView2.Rows(j).Cells(8).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "12m" Then
                        If DataGridView2.Rows(j).Cells(9).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(9).Value = "W"
                            DataGridView2.Rows(j).Cells(9).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "10m" Then
                        If DataGridView2.Rows(j).Cells(10).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(10).Value = "W"
                            DataGridView2.Rows(j).Cells(10).Style.BackColor = Color.Coral
                        End If
                    ElseIf strBand = "6m" Then
                        If DataGridView2.Rows(j).Cells(11).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(11).Value = "W"
                            DataGridView2.Rows(j).Cells(11).Style.BackColor = Color.Coral
                        End If
                    Else
                        If DataGridView2.Rows(j).Cells(12).Value <> "C" Then
                            DataGridView2.Rows(j).Cells(12).Value = "W"
                            DataGridView2.Rows(j).Cells(12).Style.BackColor = Color.Coral
                        End If
                    End If
                End If
            End If
        Next

        ' The overall zone list is kept apart from the per-band lists and from tempWAZCfmd. A zone
        ' first worked unconfirmed is therefore still counted as confirmed when a later contact
        ' confirms it.
        If InStr(tempWAZ, strCQZone) = 0 Then
            tempWAZ = tempWAZ & strCQZone & vbCrLf
            ' The overall zone count rises once per distinct zone across all bands, including
            ' other bands. A zone first seen on 20m and then on 40m is added to both band lists,
            ' but totalWAZ rises only once.
            totalWAZ = totalWAZ + 1
            ' The scan looks for the DataGridView3 row whose first cell matches the zone. It
            ' writes "W" and stops at the first matching row not already marked "C". A matching
            ' row that already shows "C" is left alone, and the scan goes on through the remaining
            ' rows.
            For i = 0 To DataGridView3.RowCount - 1
                If strCQZone = DataGridView3.Rows(i).Cells(0).Value Then
                    If DataGridView3.Rows(i).Cells(1).Value <> "C" Then
                        DataGridView3.Rows(i).Cells(1).Value = "W"
                        DataGridView3.Rows(i).Cells(1).Style.BackColor = Color.Coral
                        Exit For
                    End If
                End If
            Next
        End If

        ' The confirmed zone tally is separate from the worked one. A zone can therefore be added
        ' here on a later call, even after the worked check above has already seen it.
        If posLOTW <> 0 Or posQSL <> 0 Then
            If InStr(tempWAZCfmd, strCQZone) = 0 Then
                tempWAZCfmd = tempWAZCfmd & strCQZone & vbCrLf
                totalWAZCfmd = totalWAZCfmd + 1
                For i = 0 To DataGridView3.RowCount - 1
                    If strCQZone = DataGridView3.Rows(i).Cells(0).Value Then
                        ' Unlike the worked pass, "C" is written whatever the cell held before.
                        ' This turns an earlier "W" into "C" and recolours the cell green.
                        DataGridView3.Rows(i).Cells(1).Value = "C"
                        DataGridView3.Rows(i).Cells(1).Style.BackColor = Color.LightGreen
                        Exit For
                    End If
                Next
            End If
        End If

        ' The overall state tally runs only for contacts whose DXCC code is one of these three.
        ' The per-band state counts above take any non-empty state whatever the DXCC code.
        If strDXCC = "110" Or strDXCC = "006" Or strDXCC = "291" Then
            ' A state enters tempWAS and raises totalWAS once, on its first contact with a
            ' matching code, whether or not that contact is confirmed.
            If strState <> "" And InStr(tempWAS, strState) = 0 Then
                tempWAS = tempWAS & strState & vbCrLf
                totalWAS = totalWAS + 1
                ' DataGridView4 is scanned by state in the same way as the zone grid. The scan
                ' stops at the first matching row not already "C" and marks it "W".
                For i = 0 To DataGridView4.RowCount - 1
                    If strState = DataGridView4.Rows(i).Cells(0).Value Then
                        If DataGridView4.Rows(i).Cells(1).Value <> "C" Then
                            DataGridView4.Rows(i).Cells(1).Value = "W"
                            DataGridView4.Rows(i).Cells(1).Style.BackColor = Color.Coral
                            Exit For
                        End If
                    End If
                Next
            End If

            ' The confirmed state check sits inside the DXCC test. A confirmed contact outside
            ' those three codes therefore never changes tempWASCfmd or totalWASCfmd.
            If posLOTW <> 0 Or posQSL <> 0 Then
                If strState <> "" And InStr(tempWASCfmd, strState) = 0 Then
                    tempWASCfmd = tempWASCfmd & strState & vbCrLf
                    totalWASCfmd = totalWASCfmd + 1
                    For i = 0 To DataGridView4.RowCount - 1
                        If strState = DataGridView4.Rows(i).Cells(0).Value Then
                            ' As with zones, a confirmed state overwrites any earlier "W" with
                            ' "C". The scan stops at the first row whose first cell matches
                            ' strState.
                            DataGridView4.Rows(i).Cells(1).Value = "C"
                            DataGridView4.Rows(i).Cells(1).Style.BackColor = Color.LightGreen
                            Exit For
                        End If
                    Next
                End If
            End If
        End If

    End Sub
End Class
