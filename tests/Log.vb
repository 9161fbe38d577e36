''' <summary>
''' Writes small ADIF logs of the form that Check reads: upper-case tags, one record a line.
''' </summary>
Friend Module Log
    Public Function Tag(name As String, value As String) As String
        Return $"<{name}:{value.Length}>{value} "
    End Function

    ''' <summary>
    ''' One record; FT4 is written as MFSK with SUBMODE FT4, and extra holds tags such as a QSL.
    ''' </summary>
    Public Function Rec(callsign As String, day As String, band As String, mode As String, dxcc As String, cqz As String, cont As String,
                        Optional state As String = "", Optional extra As String = "") As String
        Return Tag("CALL", callsign) & $"<QSO_DATE:8:D>{day} " & Tag("TIME_ON", "143200") & Tag("BAND", band) &
            If(mode = "FT4", Tag("MODE", "MFSK") & Tag("SUBMODE", "FT4"), Tag("MODE", mode)) &
            Tag("DXCC", dxcc) & Tag("CQZ", cqz) & Tag("CONT", cont) & If(state = "", "", Tag("STATE", state)) &
            Tag("GRIDSQUARE", "FN42") & extra & "<EOR>"
    End Function

    Public ReadOnly LoTW As String = Tag("LOTW_QSL_RCVD", "Y")
    Public ReadOnly QSL As String = Tag("QSL_RCVD", "Y")

    ''' <summary>
    ''' Fourteen QSOs over 2012 to 2023: ten FT8, of which five are confirmed by LoTW or QSL, one
    ''' is on 2m (a "+" band) and one is split over two lines; and one each of CW, JT65, FT4 and RTTY.
    ''' </summary>
    Public Function Sample() As String
        Return Write(
            "ADIF export", "<EOH>",
            Rec("K1ABC", "20120301", "20M", "FT8", "291", "5", "NA", "MA", LoTW),
            Rec("W6XYZ", "20130401", "40M", "FT8", "291", "3", "NA", "CA"),
            Rec("JA1AA", "20140501", "20M", "FT8", "339", "25", "AS", "", QSL),
            Rec("DL1AA", "20150601", "2M", "FT8", "230", "14", "EU"),
            Rec("VK2AA", "20160701", "20M", "CW", "150", "30", "OC", "", LoTW),
            Rec("ZS1AA", "20170801", "15M", "FT8", "462", "38", "AF", "", Tag("eQSL_QSL_RCVD", "Y")),
            Rec("KH6AA", "20180901", "20M", "FT8", "110", "31", "OC", "HI", LoTW),
            Rec("LU1AA", "20191001", "10M", "JT65", "100", "13", "SA"),
            Rec("VE3AA", "20201101", "20M", "FT4", "1", "4", "NA"),
            Rec("PY1AA", "20210101", "17M", "FT8", "108", "11", "SA"),
            Tag("CALL", "KL7AA") & "<QSO_DATE:8:D>20220315 " & Tag("TIME_ON", "120000") & Tag("BAND", "20M") & Tag("MODE", "FT8"),
            Tag("DXCC", "6") & Tag("CQZ", "1") & Tag("CONT", "NA") & Tag("STATE", "AK") & LoTW & "<EOR>",
            Rec("G4AA", "20230105", "20M", "RTTY", "223", "14", "EU"),
            Rec("F5AA", "20230210", "20M", "FT8", "227", "14", "EU", "", QSL),
            Rec("K1ABC", "20230320", "20M", "FT8", "291", "5", "NA", "MA"))
    End Function

    Public Function Write(ParamArray lines As String()) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "summaryft8-" & Guid.NewGuid().ToString("N") & ".adi")
        IO.File.WriteAllLines(path, lines)
        Return path
    End Function
End Module
