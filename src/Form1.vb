' Declares the shared state of a Windows Forms window: file-name and path strings, three Boolean
' file-type flags, scratch strings and arrays, paired position and length integers, and long runs
' of Integer counters and String accumulators grouped by band, mode, zone and region. None of the
' fields has an initializer, so numbers start at 0, Booleans at False, and strings and arrays at
' Nothing. Each value lives as long as the form instance, so it carries over from one method call
' to the next until some code assigns it again. The designer attribute and the components
' container tie the class to the Windows Forms Designer.
Imports System.ComponentModel
Imports System.Data
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private and Dim mean the same thing at class level, so every field here declared with Dim is
    ''' as private as this one.
    ''' </summary>
    Private strAppPath As String
    Dim FileNameCSV As String
    ''' <summary>
    ''' The three flags start as False and stay that way until assigned, so a check on one before it
    ''' is set reads as not set.
    ''' </summary>
    Dim flagCSVFile As Boolean
    Dim flagWAZFile As Boolean
    Dim flagWASFile As Boolean

    Dim strLine As String
    ''' <summary>
    ''' The three arrays are Nothing until something assigns them. Indexing them or reading Length
    ''' before that throws NullReferenceException.
    ''' </summary>
    Dim strTempArray() As String
    Dim strTempArray2() As String
    Dim strTempArray3() As String

    Dim FileName As String
    Dim FileTitle As String

    ''' <summary>
    ''' Unlike the other pos fields, which are Integer, this one is a 64-bit Long. Assigning it to
    ''' an Integer field therefore narrows it and can overflow for values above 2,147,483,647.
    ''' </summary>
    Dim posDate As Long
    Dim strDate As String

    Dim posTime As Integer
    Dim strTime As String

    Dim posCall As Integer
    ''' <summary>
    ''' The pos, len and str fields come in groups per item. The pos and len parts start at 0, and
    ''' the str part starts as Nothing rather than an empty string.
    ''' </summary>
    Dim lenCall As Integer
    Dim strCall As String

    Dim posDXCC As Integer
    Dim lenDXCC As Integer
    Dim strDXCC As String

    Dim posBand As Integer
    Dim lenBand As Integer
    Dim strBand As String

    Dim posQSL As Integer
    Dim strQSL As String

    Dim posLOTW As Integer
    Dim strLOTW As String

    Dim strTemp As String

    Dim posEQSL As Integer
    Dim strEQSL As String

    Dim posMode As Integer
    Dim lenMode As Integer
    Dim strMode As String
    Dim strMode2 As String

    Dim posSubmode As Integer
    Dim lenSubmode As Integer
    Dim strSubmode As String

    Dim posCQZone As Integer
    Dim lenCQZone As Integer
    Dim strCQZone As String

    Dim posCont As Integer
    Dim lenCont As Integer
    Dim strCont As String

    Dim strDXCCArray() As String
    Dim strPrefix As String

    Dim posState As Integer
    Dim lenState As Integer
    Dim strState As String
    Dim strStateJCC As String
    Dim strStateRDA As String

    Dim strStateX As String
    Dim strCntyX As String

    Dim posGrid As Integer
    Dim strGrid As String

    ''' <summary>
    ''' These counters are shared by the whole instance rather than local to a method. If one method
    ''' changes i while another method on the same form is using it in a loop, the first method sees
    ''' the change.
    ''' </summary>
    Dim i As Integer
    Dim k As Integer
    Dim m As Integer

    ''' <summary>
    ''' The grand totals use Long, so they can exceed the 2,147,483,647 limit that applies to the
    ''' Integer counters below.
    ''' </summary>
    Dim totalAll As Long

    Dim totalQSO As Long
    Dim totalQSOCfmd As Long

    ''' <summary>
    ''' Per-band counters are Integer. In VB, adding past Integer.MaxValue raises OverflowException
    ''' unless the project turns off overflow checks.
    ''' </summary>
    Dim totalQSO6M As Integer
    Dim totalQSO6MCfmd As Integer
    Dim totalQSO10M As Integer
    Dim totalQSO10MCfmd As Integer
    Dim totalQSO12M As Integer
    Dim totalQSO12MCfmd As Integer
    Dim totalQSO15M As Integer
    Dim totalQSO15MCfmd As Integer
    Dim totalQSO17M As Integer
    Dim totalQSO17MCfmd As Integer
    Dim totalQSO20M As Integer
    Dim totalQSO20MCfmd As Integer
    Dim totalQSO30M As Integer
    Dim totalQSO30MCfmd As Integer
    Dim totalQSO40M As Integer
    Dim totalQSO40MCfmd As Integer
    Dim totalQSO80M As Integer
    Dim totalQSO80MCfmd As Integer
    Dim totalQSO160M As Integer
    Dim totalQSO160MCfmd As Integer
    Dim totalQSOOthers As Integer
    Dim totalQSOOthersCfmdEQSL As Integer
    Dim totalQSOOthersCfmd As Integer

    Dim totalDXCC As Integer
    Dim totalDXCCCfmd As Integer
    ''' <summary>
    ''' String accumulators start as Nothing. VB's = operator treats Nothing as equal to "", but
    ''' calling an instance method such as Length or Contains on it throws NullReferenceException.
    ''' </summary>
    Dim tempWAZ As String
    Dim tempWAZCfmd As String
    Dim tempWAS As String
    Dim tempWASCfmd As String
    Dim tempGrid As String
    Dim tempGridCfmd As String
    Dim totalWAZ As Integer
    Dim totalWAZCfmd As Integer
    Dim totalWAS As Integer
    Dim totalWASCfmd As Integer
    Dim totalGrid As Integer
    Dim totalGridCfmd As Integer

    Dim search1 As String
    Dim search2 As String

    Dim strTitle As String

    ''' <summary>
    ''' These two indexes are Public, so code outside this class can read or change them on any
    ''' Form1 instance.
    ''' </summary>
    Public rInd As Integer
    Public cInd As Integer

    Dim strCurrentYear As String
    Dim strYear As String
    Dim tempYear As String

    Dim numYear As Integer
    Dim numYearFT8 As Integer
    Dim numYearFT4 As Integer
    Dim total6M As Integer
    Dim total6MCfmd As Integer
    Dim total6MCfmdEQSL As Integer
    Dim total10M As Integer
    Dim total10MCfmd As Integer
    Dim total10MCfmdEQSL As Integer
    Dim total12M As Integer
    Dim total12MCfmd As Integer
    Dim total12MCfmdEQSL As Integer
    Dim total15M As Integer
    Dim total15MCfmd As Integer
    Dim total15MCfmdEQSL As Integer
    Dim total17M As Integer
    Dim total17MCfmd As Integer
    Dim total17MCfmdEQSL As Integer
    Dim total20M As Integer
    Dim total20MCfmd As Integer
    Dim total20MCfmdEQSL As Integer
    Dim total30M As Integer
    Dim total30MCfmd As Integer
    Dim total30MCfmdEQSL As Integer
    Dim total40M As Integer
    Dim total40MCfmd As Integer
    Dim total40MCfmdEQSL As Integer
    Dim total80M As Integer
    Dim total80MCfmd As Integer
    Dim total80MCfmdEQSL As Integer
    Dim total160M As Integer
    Dim total160MCfmd As Integer
    Dim total160MCfmdEQSL As Integer
    Dim totalOthersCfmd As Integer
    Dim totalOthersCfmdEQSL As Integer

    ''' <summary>
    ''' Prefix counters keep their values between method calls, like every field here. A second pass
    ''' over new data starts from the old totals unless they are zeroed first.
    ''' </summary>
    Dim totalPrefixCfmd As Integer
    Dim totalPrefix As Integer

    Dim totalFT4 As Integer
    Dim totalFT8 As Integer
    Dim totalJT9 As Integer
    Dim totalJT65 As Integer
    Dim totalT10 As Integer
    Dim totalRTTY As Integer
    Dim totalPSK As Integer
    Dim totalCW As Integer
    Dim totalSSB As Integer
    Dim totalOtherMode As Integer

    Dim totalAF As Integer
    Dim totalAFConfirmed
    Dim totalAN As Integer
    Dim totalANConfirmed As Integer
    Dim totalAS As Integer
    Dim totalASConfirmed As Integer
    Dim totalEU As Integer
    Dim totalEUConfirmed As Integer
    Dim totalNA As Integer
    Dim totalNAConfirmed As Integer
    Dim totalOC As Integer
    Dim totalOCConfirmed As Integer
    Dim totalSA As Integer
    Dim totalSAConfirmed As Integer

    Dim posNotes As Integer
    Dim lenNotes As Integer
    Dim strNotes As String

    Dim posQSLSDate As Integer
    Dim lenQSLSDate As Integer
    Dim strQSLSDate As String
    ''' <summary>
    ''' The zone counters per band are Integer counts. The strings paired with them further down
    ''' start as Nothing and are separate fields, so updating one does not change the other.
    ''' </summary>
    Dim WAZ160M As Integer
    Dim WAZ160Mcfmd As Integer
    Dim WAZ80M As Integer
    Dim WAZ80Mcfmd As Integer
    Dim WAZ40M As Integer
    Dim WAZ40Mcfmd As Integer
    Dim WAZ30M As Integer
    Dim WAZ30Mcfmd As Integer
    Dim WAZ20M As Integer
    Dim WAZ20Mcfmd As Integer
    Dim WAZ17M As Integer
    Dim WAZ17Mcfmd As Integer
    Dim WAZ15M As Integer
    Dim WAZ15Mcfmd As Integer
    Dim WAZ12M As Integer
    Dim WAZ12Mcfmd As Integer
    Dim WAZ10M As Integer
    Dim WAZ10Mcfmd As Integer
    Dim WAZ6M As Integer
    Dim WAZ6Mcfmd As Integer
    Dim WAZOthers As Integer
    Dim WAZOthersCfmd As Integer

    ''' <summary>
    ''' These are per-band String accumulators, one plain and one cfmd field per band, mirroring the
    ''' Integer fields above. Each is its own field with its own starting value of Nothing.
    ''' </summary>
    Dim tempWAZ160M As String
    Dim tempWAZ160Mcfmd As String
    Dim tempWAZ80M As String
    Dim tempWAZ80Mcfmd As String
    Dim tempWAZ40M As String
    Dim tempWAZ40Mcfmd As String
    Dim tempWAZ30M As String
    Dim tempWAZ30Mcfmd As String
    Dim tempWAZ20M As String
    Dim tempWAZ20Mcfmd As String
    Dim tempWAZ17M As String
    Dim tempWAZ17Mcfmd As String
    Dim tempWAZ15M As String
    Dim tempWAZ15Mcfmd As String
    Dim tempWAZ12M As String
    Dim tempWAZ12Mcfmd As String
    Dim tempWAZ10M As String
    Dim tempWAZ10Mcfmd As String
    Dim tempWAZ6M As String
    Dim tempWAZ6Mcfmd As String
    Dim tempWAZOthers As String
    Dim tempWAZOthersCfmd As String

    ''' <summary>
    ''' The same per-band pattern repeats here for WAS: an Integer count and a cfmd count for each
    ''' band from 160M to 6M, plus Others.
    ''' </summary>
    Dim WAS160M As Integer
    Dim WAS160Mcfmd As Integer
    Dim WAS80M As Integer
    Dim WAS80Mcfmd As Integer
    Dim WAS40M As Integer
    Dim WAS40Mcfmd As Integer
    Dim WAS30M As Integer
    Dim WAS30Mcfmd As Integer
    Dim WAS20M As Integer
    Dim WAS20Mcfmd As Integer
    Dim WAS17M As Integer
    Dim WAS17Mcfmd As Integer
    Dim WAS15M As Integer
    Dim WAS15Mcfmd As Integer
    Dim WAS12M As Integer
    Dim WAS12Mcfmd As Integer
    Dim WAS10M As Integer
    Dim WAS10Mcfmd As Integer
    Dim WAS6M As Integer
    Dim WAS6Mcfmd As Integer
    Dim WASOthers As Integer
    Dim WASOthersCfmd As Integer

    Dim tempWAS160M As String
    Dim tempWAS160Mcfmd As String
    Dim tempWAS80M As String
    Dim tempWAS80Mcfmd As String
    Dim tempWAS40M As String
    Dim tempWAS40Mcfmd As String
    Dim tempWAS30M As String
    Dim tempWAS30Mcfmd As String
    Dim tempWAS20M As String
    Dim tempWAS20Mcfmd As String
    Dim tempWAS17M As String
    Dim tempWAS17Mcfmd As String
    Dim tempWAS15M As String
    Dim tempWAS15Mcfmd As String
    Dim tempWAS12M As String
    Dim tempWAS12Mcfmd As String
    Dim tempWAS10M As String
    Dim tempWAS10Mcfmd As String
    Dim tempWAS6M As String
    Dim tempWAS6Mcfmd As String
    Dim tempWASOthers As String
    Dim tempWASOthersCfmd As String

    ''' <summary>
    ''' JCC, JCG, WAKU and RDA each pair a count and a cfmd count with two String fields.
    ''' </summary>
    Dim JCC As Integer
    Dim JCCcfmd As Integer
    Dim tempJCC As String
    Dim tempJCCcfmd As String

    Dim JCG As Integer
    Dim JCGcfmd As Integer
    Dim tempJCG As String
    Dim tempJCGcfmd As String

    Dim posCNTY As Integer
    Dim strCNTY As String
    Dim lenCNTY As Integer

    Dim WAKU As Integer
    Dim WAKUcfmd As Integer

    Dim tempWAKU As String
    Dim tempWAKUcfmd As String

    Dim RDA As Integer
    Dim RDAcfmd As Integer
    Dim tempRDA As String
    Dim tempRDAcfmd As String

    Dim strRDA As String

    ''' <summary>
    ''' This Boolean is Public, so other classes can change it at any time. It starts as False.
    ''' </summary>
    Public switch As Boolean
    Dim allAll As Long

    Dim strLineTemp As String
    Dim numYearOthers As Integer
    ''' <summary>
    ''' The span and flag fields start at 0 and False. Code that divides by spanYear before it is
    ''' assigned would raise a divide-by-zero error for Integer division.
    ''' </summary>
    Dim flag10Year As Boolean
    Dim spanYear As Integer

    Dim numYearCW As Integer
    Dim numYearPSK As Integer
    Dim numYearRTTY As Integer
    Dim numYearSSB As Integer

    ''' <summary>
    ''' This row position starts at 0 and keeps its last value between calls.
    ''' </summary>
    Dim currentRow As Integer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
