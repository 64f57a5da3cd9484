' The rules LoadData rests on, in the plain table unless a test says otherwise.
Public Class RuleTests
    Inherits Harness

    ''' <summary>
    ''' Builds one plain-table row: each character of cells is a band column in header order, joined
    ''' by four spaces and ending with the Tokyo address.
    ''' </summary>
    Private Shared Function Row(code As String, cells As String) As String
        Return code & "  :  " & String.Join("    ", cells.Select(Function(c) CStr(c))) & "  Tokyo"
    End Function

    <Fact>
    Public Sub SkippedLines_LeaveNoRow()
        ' Dropped: an address with * or a full-width ＊, a three-character code, and QSL fields
        ' holding $; only the plain 7 MHz line of 1004 remains.
        Dim lines = Run(Line("7.0", "1001", "J *", "Tok*yo") & Line("7.0", "1002", "J *", "千葉＊") & Line("7.0", "100", "J *") &
                        Line("7.0", "1003", "J $") & Line("7.0", "1004", "J") & Line("14.0", "1004", "J $"))
        Assert.Equal({Header, Row("1004", "--W----------")}, lines)
    End Sub

    <Fact>
    Public Sub QslMark_ByLength_SecondMark_AndConfirmedNeverTurnsBack()
        ' "J  * " confirms 1.9, "J*" only marks 3.5 worked, "J  *" leaves 7 empty, # as second
        ' mark confirms 10, and a later plain 14 line keeps *.
        Decide("-*", "*#")
        Dim lines = Run(Line("1.9", "1001", "J  * ") & Line("3.5", "1001", "J*") & Line("7.0", "1001", "J  *") & Line("10.1", "1001", "J #") &
                        Line("14.0", "1001", "J *") & Line("14.0", "1001", "J") & Line("18.1", "1001", "J") & Line("18.1", "1001", "J *"))
        Assert.Equal(Row("1001", "*W-***-------"), lines(1))
    End Sub

    <Fact>
    Public Sub Bands_AreFolded()
        ' The row shows 28, 50, 435 and SAT confirmed and 145 only worked.
        Dim lines = Run(Line("29.6", "1001", "J *") & Line("52.0", "1001", "J *") & Line("144.1", "1001", "J") &
                        Line("430.1", "1001", "J *") & Line("145900", "1001", "J *") & Line("1200.1", "1001", "J *"))
        Assert.Equal(Row("1001", "--------**W**"), lines(1))
    End Sub

    <Fact>
    Public Sub Read_StopsAtTheFirstCodeFrom5()
        ' The code 5001 ends the read, so 1003 after it gets no row; a one-character 5 does the
        ' same.
        Assert.Equal({Header, Row("1001", "--W----------"), Row("1002", "--W----------")},
                     Run(Line("7.0", "1001", "J") & Line("7.0", "1002", "J") & Line("7.0", "5001", "J") & Line("7.0", "1003", "J")))
        Assert.Equal({Header, Row("1001", "--W----------")}, New Harness().Run(Line("7.0", "1001", "J") & Line("7.0", "5", "J") & Line("7.0", "1003", "J")))
    End Sub

    <Fact>
    Public Sub BandHeader_RepeatsAfter40Lines_InThePlainTableOnly()
        Dim log = String.Concat(Enumerable.Range(1001, 45).Select(Function(code) Line("7.0", code.ToString(), "J")))
        Dim lines = Run(log)
        ' One header, 45 rows and one repeated header.
        Assert.Equal(47, lines.Length)
        Assert.Equal("        1.9  3.5   7   10   14   18   21   24   28   50   145  435  SAT", lines(40))
        Assert.Equal(Row("1040", "--W----------"), lines(41))
        Dim frequency As New Harness()
        frequency.Decide("-1", "*")
        ' One title line plus 45 rows, with no repeat.
        Assert.Equal(46, frequency.Run(log).Length)
    End Sub
End Class
