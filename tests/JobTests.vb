''' <summary>
''' Runs the whole form on short logs: each test drives its own form through the inherited harness
''' and compares the written lines, the list box and the noted captions; Decide must come before Run
''' for its marks or display mode to count.
''' </summary>
Public Class JobTests
    Inherits Harness

    <Fact>
    Public Sub Start_ListsHeaderAndEveryCode()
        Dim list = CType(form.Controls("ListBox1"), ListBox)
        ' "J *" puts * in the band's column and "J" puts W: 1001 gets * under 7 and W under 14,
        ' and 1002 gets W under 3.5 and * under 21.
        Dim lines = Run("JA1AAA,20/01/01,12:00J,59,59,7.05,SSB,1001,,J *,Taro,Tokyo,,
JA1AAB,20/01/02,12:00J,59,59,14.2,CW,1001,,J,Taro,Tokyo,,
JA1AAC,20/01/03,12:00J,59,59,21.2,SSB,1002,,J *,Hanako,Chiba,,
JA1AAD,20/01/04,12:00J,59,59,3.5,SSB,1002,,J,Jiro,Chiba,,
")
        Dim expected = {Header,
            "1001  :  -    -    *    -    W    -    -    -    -    -    -    -    -  Tokyo",
            "1002  :  -    W    -    -    -    -    *    -    -    -    -    -    -  Chiba"}
        Assert.Equal(expected, lines)
        Assert.Equal(expected, list.Items.Cast(Of String).ToArray())
        Assert.Equal({"入力件数", "一覧表作成"}, captions)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub SmartphoneStart_WritesCsvAndKeepsConfirmedCells()
        ' Both 7 MHz lines share one cell: the confirmed one writes 7 and the later plain one
        ' keeps it, while a plain 14 MHz line writes 14w.
        Dim lines = Run(Line("7.05", "1001", "J *") & Line("7.02", "1001", "J") & Line("14.1", "1002", "J", "Chiba"), True)
        Assert.Equal(3, lines.Length)
        Assert.StartsWith("QSO and QSL,,,,,,,,,,,,,, ", lines(0))
        Assert.Equal("1001  :,,,7,,,,,,,,,,,Tokyo", lines(1))
        Assert.Equal("1002  :,,,,,14w,,,,,,,,,Chiba", lines(2))
    End Sub

    <Fact>
    Public Sub Decide_SetsMarksAndRefillsAnEmptyBox()
        ' The first character marks bands with no QSO and the second marks confirmed ones; an
        ' empty QSL box is refilled with *.
        Decide("x#", "")
        Assert.Equal("*", form.Controls("TextBox2").Text)
        Dim lines = Run(Line("7.05", "1001", "J *") & Line("14.1", "1001", "J"))
        Assert.Equal("1001  :  x    x    #    x    W    x    x    x    x    x    x    x    x  Tokyo", lines(1))
    End Sub

    <Fact>
    Public Sub EmptyQsl_IsNotConfirmed_WithOrWithoutDecide()
        ' An empty QSL field leaves the 10 MHz cell at the no-QSO mark rather than W.
        Dim log = Line("10.1", "1003", "") & Line("7.0", "1004", "J")
        Assert.Equal("1003  :  -    -    -    -    -    -    -    -    -    -    -    -    -  Tokyo", Run(log)(1))
        Dim decided As New Harness()
        decided.Decide("-*", "*")
        Assert.Equal("1003  :  -    -    -    -    -    -    -    -    -    -    -    -    -  Tokyo", decided.Run(log)(1))
    End Sub

    <Fact>
    Public Sub FrequencyDisplay_ShowsBandLabels()
        Decide("-1", "*")
        Dim lines = Run(Line("7.05", "1001", "J *") & Line("14.1", "1001", "J") & Line("7.0", "1001", "J"))
        Assert.Equal({"JCCG　Confirm Data ", "1001  : -    -    7    -    W    -    -    -    -    -    -    -    - Tokyo"}, lines)
    End Sub

    <Fact>
    Public Sub ConfigFile_OverridesTheBoxes()
        ' The file's first two fields replace the marks and the rest replace the QSL marks, so *
        ' stops confirming and the 21 MHz cell reads o.
        File.WriteAllText("D:\cfgjccg.csv", "o,#,Q,R" & vbLf)
        Try
            Decide("-*", "*")
            Dim lines = Run(Line("7.05", "1001", "J Q") & Line("14.1", "1001", "J R") & Line("21.1", "1001", "J *"))
            Assert.Equal("1001  :  o    o    #    o    #    o    o    o    o    o    o    o    o  Tokyo", lines(1))
        Finally
            ' Deleted in any case so the fixed path cannot sway later tests.
            File.Delete("D:\cfgjccg.csv")
        End Try
    End Sub

    <Fact>
    Public Sub HelpAndStop_Buttons()
        form.Show()
        CloseBoxes(Sub() CType(form.Controls("Button5"), Button).PerformClick())
        Assert.Equal({"簡易ヘルプ"}, captions)
        CType(form.Controls("Button2"), Button).PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
