' The rules that the analyses rest on: the counts and colours of the pages, the engines' answers, the encodings.
Public Class RuleTests
    <Fact>
    Public Sub PerFilePageColoursEachSentenceByItsHitsAndNotesTheOnesNotSearched()
        Const Common As String = "ありがとうございました皆さん"
        Const Once As String = "一度だけ現れる珍しい文です"
        Const English As String = " one two three four five six seven eight nine ten eleven twelve thirteen fourteen fifteen sixteen seventeen eighteen nineteen twenty twenty-one twenty-two twenty-three twenty-four twenty-five twenty-six twenty-seven twenty-eight twenty-nine thirty thirty-one"
        Dim longSentence As New String("長"c, 81)
        Searching(Enumerable.Repeat(Common, 1000).Concat({Once}).ToArray())
        Dim form As Form1 = StartedWith("colours", "a.txt", String.Join("。", Common, Once, Nowhere, "短い文", longSentence, English) & "。")
        form.TBFreq.Text = "100"
        Run(form)
        Dim report As String = Page("colours_0.html")
        Assert.Matches("bgcolor=""#FFFFFF"".*（汎用的な表現）</td><td>1000</td>", Row(report, Common))
        Assert.Matches("bgcolor=""#f5b1aa"".*<td>1</td>", Row(report, Once))
        Assert.Matches("bgcolor=""#badcad"".*<td>0</td>", Row(report, Nowhere))
        ' The three sentences checked here are noted rather than counted: 短い文 as too short, the
        ' 81-character one as too long, and the 31-word English one as having too many words.
        Assert.Contains("文字列が短いため", Row(report, "短い文"))
        Assert.Contains("文字数が長すぎる", Row(report, longSentence))
        Assert.Contains("単語数が多すぎる", Row(report, English))
        Assert.Equal("Out:1", form.LbOut.Text)
        Assert.Equal("OK:1", form.LbSafe.Text)
    End Sub

    ''' <summary>
    ''' doubtful.txt has one sentence with hits out of two, so its row reads 1, 1 and 50 percent on
    ''' red. clean.txt's two sentences find nothing, so its row reads 0, 2 and 0 on white.
    ''' </summary>
    <Fact>
    Public Sub SummaryGivesDoubtfulOkAndPercentAndReddensFilesPastTheThreshold()
        Searching(Cat)
        Dim form As Form1 = StartedWith("summary", "doubtful.txt", Cat & "。" & Nowhere & "。", "clean.txt", Nowhere & "。まったく別の文もあります。")
        Run(form)
        Dim rows = Regex.Matches(Page("summaryresult.html"), "<tr bgcolor=.*?</tr>")
        Assert.Matches("^<tr bgcolor=""#f5b1aa""><td>1</td>.*doubtful\.txt.*<td>1</td><td>1</td><td>50</td></tr>$", rows(0).Value)
        Assert.Matches("^<tr bgcolor=""#FFFFFF""><td>2</td>.*clean\.txt.*<td>0</td><td>2</td><td>0</td></tr>$", rows(1).Value)
    End Sub

    <Fact>
    Public Sub EachEngineGivesTheSameCounts()
        Searching(Cat, "また" & Cat)
        For Each engine As String In {"yahoo", "livedoor", "excite"}
            Dim form As Form1 = StartedWith(engine, "a.txt", Cat & "。" & Nowhere & "。")
            form.CB_engine.Text = engine
            Run(form)
            Dim report As String = Page(engine & "_0.html")
            Assert.Contains("使用エンジン：" & engine, report)
            Assert.Contains("<td>2</td>", Row(report, Cat))
            Assert.Contains("<td>0</td>", Row(report, Nowhere))
        Next
    End Sub

    ''' <summary>
    ''' With no encoding chosen, the S-JIS text file still matches the UTF-8 .html file, giving a
    ''' count of 2.
    ''' </summary>
    <Fact>
    Public Sub TextFilesAreReadInTheChosenEncodingAndConvertedFilesAsUtf8()
        Dim form As Form1 = Started("sjis")
        Dropped(form, Written(Encoding.GetEncoding("shift_jis"), "sjis.txt", Cat & "。"))
        Assert.Matches("<td>" & Cat & "</td><td>.*sjis\.txt.*utf8\.html.*</td><td>2</td>", Compared(form, Written(Encoding.UTF8, "utf8.html", "<p>" & Cat & "。</p>")))

        ' Here UTF-8 is chosen before the S-JIS sjis.TXT is dropped. The row is still expected to
        ' list it with utf8.txt and utf8.html, for a count of 3.
        form = Started("utf8")
        form.RBtnUtf8.Checked = True
        Dropped(form, Written(Encoding.GetEncoding("shift_jis"), "sjis.TXT", Cat & "。"))
        Assert.Matches("<td>" & Cat & "</td><td>.*sjis\.TXT.*utf8\.txt.*utf8\.html.*</td><td>3</td>", Compared(form, Written(Encoding.UTF8, "utf8.txt", Cat & "。", "utf8.html", "<p>" & Cat & "。</p>")))
    End Sub

    ''' <summary>
    ''' two.txt holds Cat twice, yet each file is listed once and the count is 2 files, not 3
    ''' occurrences.
    ''' </summary>
    <Fact>
    Public Sub ASentenceRepeatedInOneFileCountsThatFileOnce()
        Dim form As Form1 = Started("repeated")
        form.RBtnUtf8.Checked = True
        Assert.Matches("<td>" & Cat & "</td><td>[^<]*<a [^>]*>one\.txt</a>, <a [^>]*>two\.txt</a>, </td><td>2</td>",
                       Compared(form, Written(Encoding.UTF8, "one.txt", Cat & "。", "two.txt", Cat & "。" & Cat & "。")))
    End Sub
End Class
