' One test a job of the program, through the handlers Form1 wires to them.
Public Class JobTests
    ''' <summary>
    ''' Started deletes the html folder of earlier runs before making the form. The default name is
    ''' "analysis" followed by today's date as eight digits of year, month and day. The engine list
    ''' keeps the order yahoo, livedoor, excite, with yahoo shown first.
    ''' </summary>
    <Fact>
    Public Sub StartShowsTodaysAnalysisNameTheEnginesAndTheTabTexts()
        Dim form As Form1 = Started()
        Assert.Equal("analysis" & Date.Today.ToString("yyyyMMdd"), form.TextBox1.Text)
        Assert.Equal({"yahoo", "livedoor", "excite"}, form.CB_engine.Items.Cast(Of String)())
        Assert.Equal("yahoo", form.CB_engine.Text)
        Assert.Equal({"実行モード", "設定", "概要", "お知らせ"}, From tab As TabPage In form.TabControl1.TabPages Select tab.Text)
        Assert.Contains("概要", form.Label9.Text)
        Assert.Contains("①汎用条件", form.Label10.Text)
        Assert.NotNull(form.Icon)
    End Sub

    ''' <summary>
    ''' Of five empty files, the .xls and .htm ones are expected to be left out while b.DOCX stays,
    ''' so upper-case extensions pass and .htm is not taken for .html. A drop that leaves files out
    ''' shows exactly one message box. A drop of only a .pdf shows none, which Dropped returns as an
    ''' empty list.
    ''' </summary>
    <Fact>
    Public Sub DroppedFilesOfOtherKindsAreLeftOut()
        Dim form As Form1 = Started()
        Dim texts = Dropped(form, Written(Encoding.UTF8, "a.txt", "", "b.DOCX", "", "c.html", "", "d.xls", "", "e.htm", ""))
        Assert.Equal({"a.txt", "b.DOCX", "c.html"}, form.ListBox1.Items.Cast(Of String)())
        Assert.Equal({"分析できないファイルはリストには含めませんでした。"}, texts)
        Assert.Empty(Dropped(form, Written(Encoding.UTF8, "f.pdf", "")))
    End Sub

    ''' <summary>
    ''' FullPaths is a private ArrayList read through reflection. It is checked alongside ListBox1
    ''' because the two must stay in step: removing index 1 drops b.txt from the list and b.txt's
    ''' full path from FullPaths, leaving paths(0) and paths(2).
    ''' </summary>
    <Fact>
    Public Sub RemoveTakesTheSelectedFileAndClearTakesAll()
        Dim form As Form1 = Started()
        Dim paths As String() = Written(Encoding.UTF8, "a.txt", "", "b.txt", "", "c.txt", "")
        Dropped(form, paths)
        Dim fullPaths = GetType(Form1).GetField("FullPaths", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        form.ListBox1.SelectedIndex = 1
        Raise(form, "BtnDel_Click", form.BtnDel)
        Assert.Equal({"a.txt", "c.txt"}, form.ListBox1.Items.Cast(Of String)())
        Assert.Equal({paths(0), paths(2)}, CType(fullPaths.GetValue(form), ArrayList).Cast(Of String)())
        Raise(form, "BtnClear_Click", form.BtnClear)
        Assert.Empty(form.ListBox1.Items)
        Assert.Empty(CType(fullPaths.GetValue(form), ArrayList))
    End Sub

    <Fact>
    Public Sub WebSearchCountsEachSentenceOnTheEngineAndWaitsBetween()
        Searching("前書き。" & Cat & "。", Cat & "と書いてある", "関係のない頁")
        Dim form As Form1 = StartedWith("web", "report.txt", Cat & "。" & Nowhere & "。", "page.html", "<html><body><p>" & Cat & "。</p></body></html>")
        Dim clock = Diagnostics.Stopwatch.StartNew()
        Assert.Empty(Run(form))
        Assert.True(clock.ElapsedMilliseconds >= 3 * 500, "④待機時間 between the 3 searches")
        ' web_0.html is the page of the first file dropped (report.txt) and web_1.html that of
        ' page.html. A count of 2 shows in #f5b1aa and a count of 0 in #badcad.
        Dim report As String = Page("web_0.html")
        Assert.Contains("bgcolor=""#f5b1aa""", Row(report, Cat))
        Assert.Contains("<td>2</td>", Row(report, Cat))
        Assert.Contains("bgcolor=""#badcad""", Row(report, Nowhere))
        Assert.Contains("<td>0</td>", Row(report, Nowhere))
        Assert.Contains("<td>2</td>", Row(Page("web_1.html"), Cat))
        Assert.Contains("page.html", Page("webresult.html"))
        Assert.Equal("Out:1", form.LbOut.Text)
        Assert.Equal("分析完了", form.LbFile.Text)

        ' An answer with no count (a changed page, a captcha) stops the whole run with one message and counts nothing.
        Answering("<html><body>確認のため画像の文字を入力してください</body></html>")
        ' Answering repoints http_proxy at a server that sends this countless page for every url,
        ' whatever the engine.
        form = StartedWith("nocount", "a.txt", Cat & "。", "b.txt", Cat & "。")
        Assert.Equal({"検索エンジンから結果を取得できません。時間をおいて実行するか「設定」タブから検索エンジンを変更してください。"}, Run(form))
        ' Row gives an empty string when no row matches, so this shows that no row for Cat was
        ' written. The missing nocount_1.html shows that the second file was never reached.
        Assert.Equal("", Row(Page("nocount_0.html"), Cat))
        Assert.False(File.Exists(Path.Combine(ProgramFolder, "html", "nocount_1.html")))
        Assert.Equal("正しい結果が得られなかったため、分析を中断しました。", form.LbFile.Text)
    End Sub

    ''' <summary>
    ''' Only Cat stands in both files, so exactly one white row is expected, listing one.txt before
    ''' two.txt with a count of 2.
    ''' </summary>
    <Fact>
    Public Sub FileComparisonListsTheSentencesThatStandInSeveralFiles()
        Dim form As Form1 = Started("compare")
        form.RBtnUtf8.Checked = True
        Dim listed = Regex.Matches(Compared(form, Written(Encoding.UTF8, "one.txt", Cat & "。一つ目にだけある文です。", "two.txt", "二つ目にだけある文です。" & Cat & "。")), "<tr bgcolor=""white"">.*?</tr>")
        Assert.Equal(1, listed.Count)
        Assert.Matches("<td>" & Cat & "</td><td>.*one\.txt.*two\.txt.*</td><td>2</td>", listed(0).Value)

        Raise(form, "BtnClear_Click", form.BtnClear)
        ' Both files are named report.txt but lie in different new folders. They still count as
        ' two files, not one.
        Dim sameNames As String() = Written(Encoding.UTF8, "report.txt", Cat & "。").Concat(Written(Encoding.UTF8, "report.txt", Cat & "。")).ToArray()
        Assert.Matches("<td>" & Cat & "</td><td>.*report\.txt.*report\.txt.*</td><td>2</td>", Compared(form, sameNames))

        Raise(form, "BtnClear_Click", form.BtnClear)
        ' Without a sentence shared between the files, the result page carries the message that no
        ' sentence repeats.
        Assert.Contains("重複する文はありませんでした。", Compared(form, Written(Encoding.UTF8, "one.txt", "一つ目にだけある文です。", "two.txt", "二つ目にだけある文です。")))
    End Sub

    ''' <summary>
    ''' Each check is reached by passing the one before it. First there is no file, then TBFreq is
    ''' below 100, then TBmin is above 15, then the xdoc2txt.exe check fails. Each check stops the
    ''' run with exactly one message.
    ''' </summary>
    <Fact>
    Public Sub ChecksBeforeARunStopItWithAMessage()
        Dim form As Form1 = Started("checks")
        Assert.Equal({"ファイルを選択してください。"}, Run(form))
        Dropped(form, Written(Encoding.UTF8, "a.txt", Cat))
        form.TBFreq.Text = "99"
        Assert.Equal({"汎用性の条件は100-50000の間で指定してください。"}, Run(form))
        form.TBFreq.Text = "10000"
        form.TBmin.Text = "16"
        Assert.Equal({"最小文字数[単語数]は1-15の間で指定してください。"}, Run(form))
        ' Only the current directory changes here, moving it away from ProgramFolder, where the
        ' build puts xdoc2txt.exe. That alone brings the missing-program message.
        Environment.CurrentDirectory = NewFolder()
        Assert.Equal({"xdoc2txt.exeがありません。再度インストールしてください。"}, Run(form))
        ' No stopped run may leave a result page behind.
        Assert.False(File.Exists(Path.Combine(ProgramFolder, "html", "checksresult.html")))
    End Sub

    ''' <summary>
    ''' With line breaks, other marks, ★ and a listed ・ all set as splitters, the text is cut at ．,
    ''' 、, ：, the CRLF, ★, ・, ？ and !. The dot in 3.14 and the commas in 1,000,000 stay inside their
    ''' sentences.
    ''' </summary>
    <Fact>
    Public Sub SplittingOptionsCutTheTextIntoSentences()
        Dim form As Form1 = Started("split")
        form.CBkaigyo.Checked = True
        form.CBetc.Checked = True
        form.TBspliter.Text = "★"
        form.CBspliter_file.Checked = True
        form.LBspliter.Items.Add("・")
        Assert.Equal({"一つ目の文です", "二つ目", "三つ目", "四つ目", "五つ目", "六つ目", "七つ目", "八つ目", "円周率は3.14です", "人口は1,000,000人です"},
                     Sentences(form, "一つ目の文です．二つ目、三つ目：四つ目" & vbCrLf & "五つ目★六つ目・七つ目？八つ目!円周率は3.14です。人口は1,000,000人です。"))

        ' On a fresh form with comma and colon off, 、 and ： stay in the sentence. The bare LF is
        ' dropped rather than cutting, which joins 三つ目 and 四つ目 into one sentence.
        form = Started("nosplit")
        form.CBcomma.Checked = False
        form.CBcolon.Checked = False
        Assert.Equal({"一つ目、二つ目：三つ目四つ目"}, Sentences(form, "一つ目、二つ目：三つ目" & vbLf & "四つ目。"))
    End Sub

    ''' <summary>
    ''' The regex [0-9]+ turns 12 into N, and the listed pair turns である into だ. With quotes ticked,
    ''' the text inside 「」 and 『』 is taken out. That splits 彼は from と言った and leaves 本の題は without its
    ''' title.
    ''' </summary>
    <Fact>
    Public Sub ReplacementsAndQuotesShapeTheSentences()
        Dim form As Form1 = Started("replace")
        form.CBreplace.Checked = True
        form.TBreplace1.Text = "[0-9]+"
        form.TBreplace2.Text = "N"
        form.CBreplace_file.Checked = True
        form.LBreplace.Items.Add("である->だ")
        form.CBquote.Checked = True
        Assert.Equal({"それはN個だ", "彼は", "と言った", "本の題は"}, Sentences(form, "それは12個である。彼は「引用である」と言った。本の題は『題名』。"))
    End Sub

    ''' <summary>
    ''' a.txt and b.txt each hold five sentences and the wait is set to 1. A cancel raised 1500 ms
    ''' into the run is then expected to land while a.txt is still being searched, so its page lacks
    ''' the fifth sentence and b.txt gets no page.
    ''' </summary>
    <Fact>
    Public Sub CancelStopsARunningAnalysis()
        Searching(Cat)
        Dim sentences As String = String.Join("。", Enumerable.Range(1, 5).Select(Function(i) i & "番目の文はここにあります")) & "。"
        Dim form As Form1 = StartedWith("cancel", "a.txt", sentences, "b.txt", sentences)
        form.WaitSpan.Value = 1
        Dim cancel As New Timer With {.Interval = 1500}
        AddHandler cancel.Tick, Sub()
                                    ' The timer stops itself before raising the handler, so the
                                    ' cancel is raised only once.
                                    cancel.Stop()
                                    Raise(form, "BtnCancel_Click", form.BtnCancel)
                                End Sub
        cancel.Start()
        Assert.Equal({"処理を中止しました。"}, Run(form))
        Assert.Equal("分析はユーザーによって中止されました。", form.LbFile.Text)
        Assert.DoesNotContain("5番目の文", Page("cancel_0.html"))
        Assert.False(File.Exists(Path.Combine(ProgramFolder, "html", "cancel_1.html")))
        Assert.False(form.BtnCancel.Enabled)
    End Sub

    ''' <summary>
    ''' Answering No to the box that ticking brings up leaves CBdel unticked; only Yes keeps it
    ''' ticked. The .html files of the later comparison are converted to text, yet the txt folder
    ''' beside the program must be gone afterwards.
    ''' </summary>
    <Fact>
    Public Sub TickedDeletionRemovesTheTextFolderAfterTheNextRun()
        Dim form As Form1 = Started("delete")
        Assert.Single(Messages(Sub() form.CBdel.Checked = True, DialogResult.No))
        Assert.False(form.CBdel.Checked)
        Messages(Sub() form.CBdel.Checked = True, DialogResult.Yes)
        Assert.True(form.CBdel.Checked)
        Assert.Contains(Cat, Compared(form, Written(Encoding.UTF8, "a.html", "<p>" & Cat & "。</p>", "b.html", "<p>" & Cat & "。</p>")))
        Assert.False(Directory.Exists(Path.Combine(ProgramFolder, "txt")))
    End Sub
End Class
