Option Explicit On
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' FullPaths, FileNames and the items of ListBox1 are parallel lists that share one index.
    ''' Every add handler appends to all three in the same step, and BtnDel removes the same index
    ''' from each. BtnExe relies on this pairing: its running counter indexes FileNames and
    ''' FullPaths, so the name shown for a file always belongs to the path being read.
    ''' </summary>
    Private FullPaths As New ArrayList
    Private FileNames As New ArrayList
    ''' <summary>
    ''' This is the winmm millisecond tick counter. Wait reads it to measure elapsed time without
    ''' blocking the message loop.
    ''' </summary>
    Public Declare Function timeGetTime Lib "winmm.dll" () As UInteger
    ''' <summary>
    ''' BtnCancel_Click sets this flag and BtnExe resets it before a run. The analysis loops only
    ''' notice it after Application.DoEvents has let the click be processed.
    ''' </summary>
    Private canceled As Boolean = False
    ''' <summary>
    ''' Spins until waittime milliseconds have passed, calling DoEvents on every pass so the window
    ''' repaints and a Cancel click is handled during the pause. BtnExe passes WaitSpan.Value *
    ''' 1000, so a WaitSpan of 2 waits about 2000 ms between search requests.
    ''' </summary>
    Private Sub Wait(ByVal waittime As Long)
        Dim bgntime As Long = timeGetTime()
        Do While timeGetTime() - bgntime < waittime
            Application.DoEvents()
        Loop

    End Sub

    ''' <summary>
    ''' Sets up the form. It builds the default analysis name that BtnExe uses as the prefix of
    ''' every report file, clears the status labels, fills the engine list and shows the first tab.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim analysisName As String
        analysisName = Date.Today.ToString
        ' The slashes and a trailing " 0:00:00" are stripped so the date can go into a file name.
        ' Only a culture that prints midnight in exactly that form loses the time part; other
        ' formats keep whatever text Date.Today.ToString produced.
        analysisName = "analysis" & analysisName.Replace("/", "").Replace(" 0:00:00", "")
        TextBox1.Text = analysisName

        ' The status labels start empty and are filled only while BtnExe runs.
        LbFile.Text = ""
        LbNowfile.Text = ""
        LbSafe.Text = ""
        LbOut.Text = ""

        ' BtnExe compares CB_engine.Text with "yahoo" and "livedoor" and treats any other text as
        ' the third engine. Index 0 makes the first entry the default.
        CB_engine.Items.Add("yahoo")
        CB_engine.Items.Add("livedoor")
        CB_engine.Items.Add("excite")
        CB_engine.SelectedIndex = 0

        TabControl1.SizeMode = TabSizeMode.Fixed
        TabControl1.ItemSize = New Size(80, 30)

        ' The news page is loaded only when a network is reported available. Either way the first
        ' tab is selected.
        If My.Computer.Network.IsAvailable = False Then
            TabControl1.SelectedTab = TabPage1
            Return
        End If
        WebBrowser1.Navigate("http://checker.example/news.html")
        TabControl1.SelectedTab = TabPage1

    End Sub

    ''' <summary>
    ''' Adds files chosen in a multi-select dialog. A first pass counts the names with an
    ''' unsupported ending, and a second pass appends the supported ones to the three parallel
    ''' lists. A single message afterwards reports that some files were left out. On Error Resume
    ''' Next lets any failure fall through silently.
    ''' </summary>
    Private Sub BtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpen.Click
        'ファイルを追加する
        On Error Resume Next
        Dim ofd As New OpenFileDialog()


        ofd.InitialDirectory = "C:"
        ofd.Filter = "Wordファイル(*.doc;*.docx);テキストファイル(*.txt);PDFファイル(*.pdf);odtファイル(*.odt);jtdファイル(*.jtd);htmlファイル(*.html)|*.doc;*.docx;*.txt;*.pdf;*.odt;*.jtd;*.html"

        ofd.Title = "分析対象の開くファイルを選択してください"
        ofd.Multiselect = True
        'ダイアログを表示する
        If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim errcount As Integer = 0

            For Each FullPath As String In ofd.FileNames
                Dim expt As String
                ' The test looks only at the last four characters, so ".doc" and "docx" are both
                ' caught. Matching is exact, so only all-lowercase or all-uppercase endings pass:
                ' "a.Docx" yields "Docx" and is rejected, while "page.xhtml" ends in "html" and is
                ' accepted.
                expt = Microsoft.VisualBasic.Right(FullPath, 4)

                If expt = ".doc" Or expt = "docx" Or expt = ".txt" Or expt = ".pdf" Or expt = ".odt" Or expt = ".jtd" Or expt = "html" Or expt = ".DOC" Or expt = "DOCX" Or expt = ".TXT" Or expt = ".PDF" Or expt = ".ODT" Or expt = ".JTD" Or expt = "HTML" Then
                Else
                    errcount = errcount + 1
                End If
            Next FullPath

            For Each FullPath As String In ofd.FileNames
                Dim expt As String
                expt = Microsoft.VisualBasic.Right(FullPath, 4)
                ' Only names that pass the same four-character test as the counting pass are
                ' added, so the count and the additions always agree.
                If expt = ".doc" Or expt = "docx" Or expt = ".txt" Or expt = ".pdf" Or expt = ".odt" Or expt = ".jtd" Or expt = "html" Or expt = ".DOC" Or expt = "DOCX" Or expt = ".TXT" Or expt = ".PDF" Or expt = ".ODT" Or expt = ".JTD" Or expt = "HTML" Then
                    FullPaths.Add(FullPath)
                    Dim filename As String
                    filename = System.IO.Path.GetFileName(FullPath)
                    ListBox1.Items.Add(filename)
                    FileNames.Add(filename)
                End If
            Next FullPath
            ' The notice is shown only when at least one name was rejected. The accepted files
            ' have already been added by then.
            If errcount < 1 Then
            Else : MsgBox("分析できないファイルはリストには含めませんでした。")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds every supported file under the chosen folder. It uses the same two-pass count-then-add
    ''' scheme as BtnOpen_Click.
    ''' </summary>
    Private Sub BtnOpenF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOpenF.Click

        Dim fbd As New FolderBrowserDialog()
        On Error Resume Next
        fbd.Description = "分析対象のフォルダを指定してください"
        fbd.ShowNewFolderButton = False

        If (fbd.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
            Dim folderPath As String = fbd.SelectedPath
            ' AllDirectories descends into every subfolder, so nested files are collected too, in
            ' the order Directory.GetFiles returns them.
            Dim files As String() = Directory.GetFiles(folderPath, "*", System.IO.SearchOption.AllDirectories)

            Dim errcount As Integer = 0
            For Each filePath As String In files
                Dim expt As String
                expt = Microsoft.VisualBasic.Right(filePath, 4)

                If expt = ".doc" Or expt = "docx" Or expt = ".txt" Or expt = ".pdf" Or expt = ".odt" Or expt = ".jtd" Or expt = "html" Or expt = ".DOC" Or expt = "DOCX" Or expt = ".TXT" Or expt = ".PDF" Or expt = ".ODT" Or expt = ".JTD" Or expt = "HTML" Then
                Else
                    errcount = errcount + 1
                End If

            Next filePath

            For Each filePath As String In files
                Dim expt As String
                expt = Microsoft.VisualBasic.Right(filePath, 4)
                If expt = ".doc" Or expt = "docx" Or expt = ".txt" Or expt = ".pdf" Or expt = ".odt" Or expt = ".jtd" Or expt = "html" Or expt = ".DOC" Or expt = "DOCX" Or expt = ".TXT" Or expt = ".PDF" Or expt = ".ODT" Or expt = ".JTD" Or expt = "HTML" Then
                    FullPaths.Add(filePath)
                    Dim filename As String
                    filename = System.IO.Path.GetFileName(filePath)
                    ListBox1.Items.Add(filename)
                    FileNames.Add(filename)
                End If
            Next filePath
            If errcount < 1 Then
            Else : MsgBox("分析できないファイルはリストには含めませんでした。")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Shows the drop cursor only when the drag carries file paths. Any other data gets the None
    ''' effect, so DragDrop is not raised for it.
    ''' </summary>
    Private Sub ListBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter

        On Error Resume Next
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    ''' <summary>
    ''' Handles dropped files in a single pass. Each file's ending is tested on its bare name: a
    ''' match is appended to all three lists, and a miss only raises the rejection count.
    ''' </summary>
    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop

        On Error Resume Next
        Dim droppedFiles As String() = CType(e.Data.GetData(
            DataFormats.FileDrop, False), String())

        Dim errcount As Integer = 0
        Dim i As Integer
        For i = 0 To droppedFiles.Length - 1

            Dim filename As String
            filename = System.IO.Path.GetFileName(droppedFiles(i))
            Dim expt As String
            expt = Microsoft.VisualBasic.Right(filename, 4)

            If expt = ".doc" Or expt = "docx" Or expt = ".txt" Or expt = ".pdf" Or expt = ".odt" Or expt = ".jtd" Or expt = "html" Or expt = ".DOC" Or expt = "DOCX" Or expt = ".TXT" Or expt = ".PDF" Or expt = ".ODT" Or expt = ".JTD" Or expt = "HTML" Then
                ListBox1.Items.Add(filename)
                FileNames.Add(filename)
                FullPaths.Add(droppedFiles(i))
            Else : errcount = errcount + 1
            End If

        Next i

        If errcount < 1 Then
        Else : MsgBox("分析できないファイルはリストには含めませんでした。")
        End If

    End Sub

    ''' <summary>
    ''' All three lists are cleared together to keep their shared indexing intact.
    ''' </summary>
    Private Sub BtnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClear.Click
        On Error Resume Next
        FullPaths.Clear()
        FileNames.Clear()

        ListBox1.Items.Clear()

    End Sub

    ''' <summary>
    ''' The selected index is read before the item is removed, because removing it clears the
    ''' selection. The same index is then used to drop the matching entries from FullPaths and
    ''' FileNames.
    ''' </summary>
    Private Sub BtnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDel.Click

        On Error Resume Next
        Dim n = ListBox1.SelectedIndex
        ListBox1.Items.Remove(ListBox1.SelectedItem)
        FullPaths.RemoveAt(n)
        FileNames.RemoveAt(n)

    End Sub

    ''' <summary>
    ''' Runs the analysis in one of two modes. With RbtnExact checked, each sentence is searched on
    ''' the chosen web engine, one HTML report is written per file and a summary table follows.
    ''' Otherwise sentences are gathered across all files to find those shared by two or more files.
    ''' Each file is first converted to text if needed, then normalised, split into sentences on 。
    ''' and processed before the summary page is written and opened.
    ''' </summary>
    Private Sub BtnExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExe.Click
        On Error Resume Next
        ' A network connection is required only for the web-search mode. Duplicate detection
        ' across files runs offline.
        If My.Computer.Network.IsAvailable = False And RbtnExact.Checked = True Then
            MsgBox("ネットワークに接続されていません。接続後に再度ボタンを押してください。")
            Return
        End If

        ' The converter executable must be in the current directory. This is checked before any
        ' file is examined, even when every listed file is already .txt.
        If File.Exists(Environment.CurrentDirectory & "\xdoc2txt.exe") = False Then
            MsgBox("xdoc2txt.exeがありません。再度インストールしてください。")
            Return
        End If
        If RbtnExact.Checked = True Then LabelWebmode.Visible = True
        ' These arrays get FullPaths.Count + 1 slots, because VB array bounds are upper indices.
        ' Each slot is filled at the file's index in the loop, and only in web-search mode.
        Dim OKCounts(FullPaths.Count) As Object
        Dim hits As Integer
        Dim OutCounts(FullPaths.Count) As Object
        Dim SearchFailed As Boolean = False

        Dim count As Integer = 0
        Dim SentenceFiles As Object
        Dim okcount As Integer = 0
        Dim outcount As Integer = 0
        ' This is a late-bound dictionary that maps each sentence text to a string of HTML links,
        ' one per file containing it, each followed by ", ". The summary later counts files by
        ' splitting that string on commas.
        SentenceFiles = CreateObject("Scripting.Dictionary")
        ' The seed value contains no comma, so splitting it gives one element. The summary's "more
        ' than two parts" test therefore never prints this entry.
        SentenceFiles.add("これはエラー防止のためのダミーです", "ダミーです")

        '手順が多岐にわたる
        BtnExe.Enabled = False
        ' Every control that could change the file lists, the splitter or replace lists, or the
        ' folders is disabled. The DoEvents calls inside the loops let clicks through, so this
        ' keeps those lists stable mid-run. Cancel is the only control enabled, and the end of the
        ' method restores all of them.
        BtnClear.Enabled = False
        BtnDel.Enabled = False
        BtnOpen.Enabled = False
        BtnOpenF.Enabled = False
        BtnJ.Enabled = False
        BtnSpliter.Enabled = False
        BtnReplace.Enabled = False
        BtnSpliterClear.Enabled = False
        BtnReplaceClear.Enabled = False
        BtnSettings.Enabled = False
        BtnHtml.Enabled = False
        BtnCancel.Enabled = True
        ' canceled is cleared here so a cancel from an earlier run does not stop this one at once.
        canceled = False

        ' TBFreq and TBmin are compared with numbers through implicit string-to-number conversion.
        ' A frequency outside 100 to 50000 or a minimum outside 1 to 15 stops the run after a
        ' message.
        If FullPaths(0) = "" Then
            MsgBox("ファイルを選択してください。")
            '条件に不備がある場合
        ElseIf TBFreq.Text < 100 Or TBFreq.Text > 50000 Then
            MsgBox("汎用性の条件は100-50000の間で指定してください。")
        ElseIf TBmin.Text < 1 Or TBmin.Text > 15 Then
            MsgBox("最小文字数[単語数]は1-15の間で指定してください。")
        Else

            ' Next(9) returns 0 to 8, and a page opens for 1, 2 or 3. That is three values in
            ' nine, so roughly one run in three opens one of three numbered pages in the default
            ' browser.
            Dim adRandom As New Random()
            Dim RandNumber As Integer = adRandom.Next(9)

            If RandNumber >= 1 And RandNumber <= 3 Then
                Process.Start("http://checker.example/ad" & RandNumber & ".html")
            End If
            LbFile.Text = FileNames.Count & "ファイル中"
            LbFile.Update()
            ' Reports go to an html folder and converted text to a txt folder, both under the
            ' current directory. Each is created on first use.
            If Directory.Exists(Environment.CurrentDirectory & "\html\") = False Then Directory.CreateDirectory(Environment.CurrentDirectory & "\html\")

            Dim resourcepath As String = Environment.CurrentDirectory & "\html\"
            If Directory.Exists(Environment.CurrentDirectory & "\txt\") = False Then Directory.CreateDirectory(Environment.CurrentDirectory & "\txt\")
            Dim txtpath As String = Environment.CurrentDirectory & "\txt\"


            ' targetPath may be pointed at the converted text file further down. That changes only
            ' the loop variable and leaves FullPaths untouched, so the summary still links the
            ' original file. count is the index shared with FileNames, FullPaths and the result
            ' arrays.
            For Each targetPath As String In FullPaths
                ' The OK and Out tallies restart for each file, so each report and summary row
                ' counts only that file's sentences.
                okcount = 0
                outcount = 0
                LbNowfile.Text = (count + 1) & "ファイル目を分析中…"
                LbNowfile.Update()

                If RbtnExact.Checked = True Then
                    LbSafe.Text = "OK:0"
                    LbOut.Text = "Out:0"
                    LabelWebmode.Text = "ウェブ検索モードは時間がかかります。気長にお待ちください。" & vbCrLf & "A4一枚（1000文字程度）のレポートで所要時間は1～2分ほどです。" & vbCrLf & vbCrLf & "現在分析中のファイル：" & FileNames(count)

                End If

                ' r is the row number within the current file. It advances for every split piece,
                ' blanks included, so a row's number gives the piece's position in the split.
                Dim r As Integer = 0
                Dim ResultTable As New StringBuilder
                ' The page head and table header are written only in web-search mode. Duplicate
                ' mode produces no per-file page.
                If RbtnExact.Checked = True Then

                    ResultTable.Append("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd""><html xmlns=""http://www.w3.org/1999/xhtml"" xml:lang=""ja"" lang=""ja"">")
                    ResultTable.Append("<head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" /><title>個々のファイルの分析の結果</title><link rel=""stylesheet"" type=""text/css"" href=""../js/tablesorter/themes/blue/style.css"" /><script type=""text/javascript"" src=""../js/tablesorter/jquery-latest.js""></script> <script type=""text/javascript"" src=""../js/tablesorter/jquery.tablesorter.js""></script><script type=""text/javascript"" id=""js"">$(document).ready(function() { $(""#myTable"").tablesorter();}); </script><link href=""../css/bootstrap.min.css"" rel=""stylesheet""><link rel=""shortcut icon"" href=""../images/favicon.ico""> <link rel=""icon"" href=""../images/favicon.ico""> </head>")
                    ResultTable.Append("<body><div class=""container""><p class=""text-center""><br><h1><span class=""glyphicon glyphicon-search""></span> 剽窃チェッカー</h1><br>")
                    ResultTable.Append("<a href=""http://www.amazon.co.jp/gp/product/4788513455/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4788513455&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">コピペと言われないレポートの書き方教室</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4788513455"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" /> | <a href=""http://www.amazon.co.jp/gp/product/4121006240/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4121006240&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">理科系の作文技術</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4121006240"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" /> | <a href=""http://www.amazon.co.jp/gp/product/4766409698/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4766409698&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">レポート・論文の書き方入門</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4766409698"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" />")
                    ResultTable.Append("<BR><table id=""myTable"" class=""tablesorter"" border=""1"" text-align=""center""><thead><tr><th width=""10%"">行数</th><th width=""60%"">Target</th><th width=""15%"">Hit</th><th width=""15%"">Google books</th></tr></thead><tbody>")
                End If

                Dim loopcount As Integer = 0
                ProgressBar2.Value = loopcount

                Dim expt As String = ""
                Dim textdone As Boolean

                ' The converter runs for any name not ending in lowercase ".txt". That includes
                ' ".TXT", which is converted rather than read directly.
                expt = Microsoft.VisualBasic.Right(targetPath, 4)

                If expt <> ".txt" Then

                    Dim XDOC2TXT As String = Environment.CurrentDirectory & "\xdoc2txt.exe"
                    Dim OldPath As String = targetPath
                    ' The output name is the file name with its last alphabetic extension replaced
                    ' by "_" plus the file index and ".txt". For example, index 2 with
                    ' "report.docx" becomes "report_2.txt" in the txt folder, and the index keeps
                    ' same-named files from different folders apart.
                    Dim NewPath As String = txtpath & System.Text.RegularExpressions.Regex.Replace(FileNames(count), "\.[a-zA-Z]+$", "_" & count & ".txt")
                    Dim startInfo As New ProcessStartInfo(XDOC2TXT, "xdoc2txt -o=0 -8 """ & OldPath & """")
                    startInfo.UseShellExecute = False
                    startInfo.RedirectStandardOutput = True
                    startInfo.CreateNoWindow = True
                    ' The converter's standard output is copied to the file until the stream ends,
                    ' and only then does the code wait for exit. Waiting first could stall a
                    ' converter whose output pipe had filled.
                    Dim converter As Process = Process.Start(startInfo)
                    Dim output As New FileStream(NewPath, FileMode.Create)
                    converter.StandardOutput.BaseStream.CopyTo(output)
                    output.Close()
                    converter.WaitForExit()
                    converter.Close()

                    ' From here on the converted file is read instead of the original, and
                    ' textdone marks that it must be read as UTF-8.
                    targetPath = NewPath

                    textdone = True
                    ' The FileStream above already created the file, so this loop normally ends on
                    ' its first check.
                    While System.IO.File.Exists(targetPath) = False
                        Threading.Thread.Sleep(200)
                    End While


                Else
                    ' A plain .txt file is read as it is, in the encoding the user selected.
                    textdone = False
                End If


                'UTF-8の場合
                Dim reader As System.IO.StreamReader
                Dim FileText As String = ""


                ' The encoding buttons apply only to .txt originals. Converted text always falls
                ' to the last branch and is read as UTF-8.
                If RBtnUtf8.Checked = True And textdone = False Then
                    reader = New System.IO.StreamReader(targetPath, System.Text.Encoding.GetEncoding("utf-8"))
                    'TXTファイルの内容をすべて読み込む
                    FileText = reader.ReadToEnd()
                    reader.Close()
                ElseIf RbtnSjis.Checked = True And textdone = False Then
                    reader = New System.IO.StreamReader(targetPath, System.Text.Encoding.GetEncoding("shift_jis"))
                    'TXTファイルの内容をすべて読み込む
                    FileText = reader.ReadToEnd()
                    reader.Close()
                Else
                    reader = New System.IO.StreamReader(targetPath, System.Text.Encoding.GetEncoding("utf-8"))
                    'TXTファイルの内容をすべて読み込む
                    FileText = reader.ReadToEnd()
                    reader.Close()
                End If

                ' Decimal points and thousands commas are swapped for placeholders so the later
                ' replacements do not treat them as sentence breaks. The longest groupings run
                ' first, because Regex.Replace consumes left to right. Run alone, the two-group
                ' pattern on "1,234,567" would take only "1,234" and leave ",567", while the
                ' three-group pattern protects the whole number. "3.14" becomes "3【#小数点#】14".
                FileText = System.Text.RegularExpressions.Regex.Replace(FileText, "([0-9])\.([0-9]{1,10})", "$1【#小数点#】$2")
                FileText = System.Text.RegularExpressions.Regex.Replace(FileText, "([0-9]{1,3}),([0-9]{3,3}),([0-9]{3,3}),([0-9]{3,3})", "$1【#桁表示#】$2【#桁表示#】$3【#桁表示#】$4")
                FileText = System.Text.RegularExpressions.Regex.Replace(FileText, "([0-9]{1,3}),([0-9]{3,3}),([0-9]{3,3})", "$1【#桁表示#】$2【#桁表示#】$3")
                FileText = System.Text.RegularExpressions.Regex.Replace(FileText, "([0-9]{1,3}),([0-9]{3,3})", "$1【#桁表示#】$2")

                ' Full-stops, exclamation marks and question marks, both ASCII and full-width, are
                ' all unified to 。, the single delimiter used by the later Split.
                FileText = FileText.Replace(".", "。").Replace("．", "。").Replace("!", "。").Replace("！", "。").Replace("?", "。").Replace("？", "。")

                ' With CBkaigyo checked, each line break becomes a sentence break. Otherwise CR
                ' and LF are deleted, which joins wrapped lines into one sentence.
                If CBkaigyo.Checked = True Then
                    FileText = FileText.Replace(vbCr, "。").Replace(vbLf, "。")
                Else
                    FileText = FileText.Replace(vbCr, "").Replace(vbLf, "")

                End If
                ' Treating commas, including the Japanese and full-width ones, as breaks yields
                ' shorter pieces. That matters for the length limits applied before a web search.
                If CBcomma.Checked = True Then
                    FileText = FileText.Replace(",", "。").Replace("、", "。").Replace("，", "。")
                End If
                ' ASCII and full-width colons and semicolons become breaks only when this box is
                ' checked.
                If CBcolon.Checked = True Then
                    FileText = FileText.Replace(":", "。").Replace(";", "。").Replace("：", "。").Replace("；", "。")
                End If

                ' The single custom delimiter typed in TBspliter is turned into a break.
                If CBetc.Checked = True Then FileText = FileText.Replace(TBspliter.Text, "。")

                ' Each line loaded by BtnSpliter_Click is a further delimiter, replaced by 。 in
                ' list order.
                If CBspliter_file.Checked = True Then
                    Dim spliter As String

                    For Each spliter In LBspliter.Items
                        FileText = FileText.Replace(spliter, "。")
                    Next spliter
                End If

                ' TBreplace1 is a regular expression and TBreplace2 its replacement, so group
                ' references such as $1 work in the replacement.
                If CBreplace.Checked = True Then
                    FileText = System.Text.RegularExpressions.Regex.Replace(FileText, TBreplace1.Text, TBreplace2.Text)
                End If

                ' Each line loaded by BtnReplace_Click is split at "->". The part before is
                ' replaced literally with the part after, and any further "->" segments are
                ' ignored.
                If CBreplace_file.Checked = True Then
                    Dim RepString As String
                    Dim SplitRep As String()
                    For Each RepString In LBreplace.Items
                        SplitRep = Split(RepString, "->")
                        FileText = FileText.Replace(SplitRep(0), SplitRep(1))
                    Next RepString
                End If
                ' The lazy match takes each quoted passage in 「」, 『』 or straight double quotes,
                ' and the whole passage is replaced by a break. Quoted text is therefore never
                ' searched or compared: 彼は「こんにちは」と言った becomes 彼は。と言った.
                If CBquote.Checked = True Then
                    FileText = System.Text.RegularExpressions.Regex.Replace(FileText, "(「.*?」|『.*?』|"".*?"")", "。")
                End If
                ' Pumping messages here lets a Cancel click update canceled before the next check.
                Application.DoEvents()

                ' This leaves the file loop when the user cancelled or the previous file's search
                ' failed. count is not advanced, so the summary covers only files that finished.
                If canceled = True Or SearchFailed = True Then
                    Exit For
                End If


                ' The placeholders are restored only after every delimiter replacement, so numbers
                ' reappear intact inside their sentences.
                FileText = FileText.Replace("【#小数点#】", ".")
                FileText = FileText.Replace("【#桁表示#】", ",")

                Dim TextSplit As String()
                Dim sentence As String

                ' Adjacent breaks produce empty pieces, which the loop below skips.
                TextSplit = Split(FileText, "。")


                For Each sentence In TextSplit

                    ' The bar's range is the number of pieces in this file. loopcount advances
                    ' once per piece, so the bar reaches the end exactly when the file is done.
                    ProgressBar2.Minimum = 0
                    ProgressBar2.Maximum = TextSplit.Length
                    Application.DoEvents()
                    ' After a cancel the sentence loop ends, but the current file's report is
                    ' still written. The file loop then stops at its next check.
                    If canceled = True Then
                        MessageBox.Show(Me, "処理を中止しました。")
                        Exit For
                    End If

                    ' Empty pieces and pieces made only of whitespace and digits, such as page
                    ' numbers, are skipped. They still move the progress bar and the row number.
                    If sentence = "" Or Regex.IsMatch(sentence, "^[\s\t0-9]+$") = True Then
                        loopcount = loopcount + 1
                        ProgressBar2.Value = loopcount
                    Else

                        If RbtnExact.Checked = True Then

                            ' A piece counts as English when every character is printable ASCII,
                            ' and its word count is then the number of space-separated parts.
                            ' English with more than 31 parts or Japanese longer than 80
                            ' characters is reported without a search. English with fewer parts
                            ' than TBmin, or Japanese of at most TBmin characters, is excluded.
                            ' With TBmin 5, a five-character Japanese piece is excluded while a
                            ' six-character one is searched.
                            If Regex.IsMatch(sentence, "^[\x20-\x7E]+$") = True And sentence.Split(CChar(" ")).Length > 31 Then
                                '英語で単語数が30を超えている場合
                                ResultTable.Append("<tr><td>" & r + 1 & "</td><td>" & System.Web.HttpUtility.HtmlEncode(sentence) & "</td><td>単語数が多すぎるため分析できませんでした。30語が上限です。ファイル中であらかじめ「,」などで区切りを入れれば分析できる可能性があります。</td><td>現在の単語数：" & sentence.Split(CChar(" ")).Length - 1 & "</td></tr>")

                            ElseIf Regex.IsMatch(sentence, "^[\x20-\x7E]+$") = False And sentence.Length > 80 Then
                                '日本語で文字数が80を超えている場合
                                ResultTable.Append("<tr><td>" & r + 1 & "</td><td>" & System.Web.HttpUtility.HtmlEncode(sentence) & "</td><td>文字数が長すぎるため分析できませんでした。80文字が上限です。ファイル中であらかじめ「、」などで区切りを入れれば分析できる可能性があります。</td><td>現在の文字数：" & sentence.Length & "</td></tr>")

                            ElseIf Regex.IsMatch(sentence, "^[\x20-\x7E]+$") = True And sentence.Split(CChar(" ")).Length < TBmin.Text Then
                                '英語で単語数すくなすぎる場合
                                ResultTable.Append("<tr><td>" & r + 1 & "</td><td>" & System.Web.HttpUtility.HtmlEncode(sentence) & "</td><td>単語数が少なすぎるため、分析対象から除外しました。</td><td>現在の単語数：" & sentence.Split(CChar(" ")).Length - 1 & "</td></tr>")
                            ElseIf Regex.IsMatch(sentence, "^[\x20-\x7E]+$") = False And sentence.Length <= TBmin.Text Then
                                '日本語で文字数が少なすぎる場合
                                ResultTable.Append("<tr><td>" & r + 1 & "</td><td>" & System.Web.HttpUtility.HtmlEncode(sentence) & "</td><td>文字列が短いため、分析対象から除外しました。</td><td>現在の文字数：" & sentence.Length & "</td></tr>")
                            Else
                                ' For each engine, ResultStart and ResultEnd bracket the hit count
                                ' in the result page, and NohitString appears when nothing
                                ' matched. The trimmed sentence is URL-encoded and wrapped in
                                ' encoded quote characters so the engine searches for the exact
                                ' phrase.
                                Dim SearchUrl As String = ""
                                Dim ResultStart As String = ""
                                Dim ResultEnd As String = ""
                                Dim NohitString As String = ""

                                ' Any engine text other than the first two selects the third
                                ' engine.
                                If CB_engine.Text = "yahoo" Then
                                    ResultStart = "約<span class=""bo"">"
                                    ResultEnd = "</span>件"
                                    SearchUrl = "https://search.yahoo.co.jp/search?p=%22" & System.Web.HttpUtility.UrlEncode(Trim(sentence)) & "%22"
                                    NohitString = "に一致するウェブページは見つかりませんでした"
                                ElseIf CB_engine.Text = "livedoor" Then
                                    ResultStart = "<p class=""result"">検索結果 約 "
                                    ResultEnd = " 件</p>"
                                    SearchUrl = "http://search.livedoor.com/search?q=%22" & System.Web.HttpUtility.UrlEncode(Trim(sentence)) & "%22"
                                    NohitString = "検索結果がありません"
                                Else
                                    ResultStart = "件目 (約"
                                    ResultEnd = "件中)</span>"
                                    SearchUrl = "http://websearch.excite.co.jp/?q=%E2%80%9D" & System.Web.HttpUtility.UrlEncode(Trim(sentence)) & "%E2%80%9D"
                                    NohitString = "一致する検索結果が見つかりませんでした"
                                End If

                                Dim objHttp As Object
                                ' MSXML2.XMLHTTP is opened with async set to False, so Send
                                ' returns only once the response has arrived. The loop then waits
                                ' for readyState 4, meaning complete.
                                objHttp = CreateObject("MSXML2.XMLHTTP")

                                With objHttp
                                    .Open("GET", SearchUrl, False)
                                    .Send()
                                    Do Until .readyState = 4
                                    Loop
                                End With
                                ' The body is held as Object, so the IndexOf calls below are bound
                                ' at run time to the returned string.
                                Dim MainBody As Object = objHttp.responseText

                                objHttp = Nothing


                                ' The page counts as unusable when it shows the
                                ' service-unavailable text, or when it has neither the no-hit text
                                ' nor the count marker. The run then stops: SearchFailed ends the
                                ' file loop at its next check and puts a red warning on the
                                ' summary.
                                If MainBody.IndexOf("ページは現在表示できません") >= 0 Or (MainBody.IndexOf(NohitString) < 0 And MainBody.IndexOf(ResultStart) < 0) Then
                                    SearchFailed = True
                                    MsgBox("検索エンジンから結果を取得できません。時間をおいて実行するか「設定」タブから検索エンジンを変更してください。")

                                    Exit For

                                End If


                                ' A page reporting no match counts as an OK sentence, and
                                ' TableBuilder gives it the zero-hit row colour.
                                If MainBody.IndexOf(NohitString) >= 0 Then
                                    hits = 0
                                    ResultTable.Append(TableBuilder(hits, SearchUrl, sentence, r))
                                    okcount = okcount + 1
                                    LbSafe.Text = "OK:" & okcount
                                Else
                                    ' The count is the text between the first ResultStart and the
                                    ' next ResultEnd, with commas removed, converted implicitly to
                                    ' Integer. For the first engine, 約<span
                                    ' class="bo">1,234</span>件 gives "1234", which is 1234.
                                    hits = Split(Split(MainBody, ResultStart)(1), ResultEnd)(0).Replace(",", "")


                                    ' A count above TBFreq marks a common phrase, which adds to
                                    ' neither tally. Any other non-zero count adds to Out. With
                                    ' TBFreq 1000, 1234 hits is common, 12 is Out and 0 was
                                    ' already counted as OK.
                                    If hits > TBFreq.Text Then
                                        ResultTable.Append(TableBuilder(hits, SearchUrl, sentence, r))

                                    Else
                                        ResultTable.Append(TableBuilder(hits, SearchUrl, sentence, r))
                                        outcount = outcount + 1
                                        LbOut.Text = "Out:" & outcount

                                    End If
                                End If

                                ' The pause follows only real searches, so skipped or
                                ' reported-only pieces add no delay. Cancel stays responsive
                                ' during it because Wait pumps messages.
                                Wait(WaitSpan.Value * 1000)
                            End If
                            ' Every non-blank piece advances the bar here, whether it was searched
                            ' or only reported.
                            loopcount = loopcount + 1
                            ProgressBar2.Value = loopcount
                        Else
                            ' In duplicate mode, the length of an ASCII piece is its
                            ' space-separated word count and any other piece's length is its
                            ' character count. Pieces shorter than TBmin are not recorded.
                            ' Japanese pieces of exactly TBmin characters are kept, unlike in
                            ' web-search mode.
                            Dim Words() As Object
                            Words = Split(sentence, " ")

                            Dim SentenceLength As Integer
                            If Regex.IsMatch(sentence, "^[\x20-\x7E]+$") = True Then
                                SentenceLength = Words.Length
                            Else
                                SentenceLength = sentence.Length
                            End If

                            ' A known sentence gains this file's link only if the stored links do
                            ' not already contain this file's path. The check runs on the full
                            ' path, so a sentence repeated within one file still lists that file
                            ' once. A new sentence starts its entry with a single link.
                            If SentenceFiles.exists(sentence) AndAlso SentenceFiles.Item(sentence).contains(FullPaths(count)) = False And SentenceLength >= TBmin.Text Then


                                SentenceFiles.Item(sentence) = SentenceFiles.Item(sentence) & "<a href=""file:///" & FullPaths(count) & """ target=""_blank"">" & FileNames(count) & "</a>, "
                            ElseIf SentenceLength >= TBmin.Text Then
                                SentenceFiles.Add(sentence, "<a href=""file:///" & FullPaths(count) & """ target=""_blank"">" & FileNames(count) & "</a>, ")
                            End If
                            loopcount = loopcount + 1
                            ProgressBar2.Value = loopcount

                        End If
                    End If

                    ' r advances for every piece, matching the row numbers written above.
                    r = r + 1
                Next sentence

                ' The per-file page is closed with the engine name and notes, then saved. The
                ' file's tallies are stored for the summary.
                If RbtnExact.Checked = True Then

                    ResultTable.Append("</tbody></table>")
                    ResultTable.Append("<br>使用エンジン：" & CB_engine.Text & "<br><br>")
                    ResultTable.Append("<div align=""left"" style=""margin-left: 12%"">【注意事項】<br>・結果はあくまでも目安です。文単位のexact検索で剽窃を確認してしますので、部分的に文が変更されていると検知できません。参考程度にご利用ください。<BR>・汎用的な表現の場合、検索結果に表れます（thank you for your time and attentionなど)。各表現の汎用性についてはそれぞれでご判断ください。<BR>・当ソフトを利用した結果生じるいかなる不利益や損害について責任を負いません。自己責任でご利用ください。<BR>")
                    ResultTable.Append("<BR>★<a href=""http://checker.example/"" target=""_blank"">ウェブ版剽窃チェッカー</a>もあります。</div><BR><BR>")

                    ResultTable.Append("<iframe src=""http://rcm-fe.amazon-adsystem.com/e/cm?t=YOUR_ASSOCIATE_TAG&o=9&p=13&l=ur1&category=amazonrotate&f=ifr"" width=""468"" height=""60"" scrolling=""no"" border=""0"" marginwidth=""0"" style=""border:none;"" frameborder=""0""></iframe><BR><BR><a href=""http://rpx.a8.net/svt/ejp?a8mat=YOUR_A8MAT_ID_1&rakuten=y&a8ejpredirect=http%3A%2F%2Fhb.afl.rakuten.co.jp%2Fhgc%2FYOUR_RAKUTEN_AFFILIATE_ID%2FYOUR_A8_LINK_ID%3Fpc%3Dhttp%253A%252F%252Fwww.rakuten.co.jp%252F%26m%3Dhttp%253A%252F%252Fm.rakuten.co.jp%252F"" target=""_blank""><img src=""http://hbb.afl.rakuten.co.jp/hsb/YOUR_RAKUTEN_BANNER_ID/"" border=""0""></a><img border=""0"" width=""1"" height=""1"" src=""http://www16.a8.net/0.gif?a8mat=YOUR_A8MAT_ID_1"" alt="""">")
                    ResultTable.Append("<BR><BR><a href=""http://px.a8.net/svt/ejp?a8mat=YOUR_A8MAT_ID_2"" target=""_blank""><img border=""0"" width=""468"" height=""60"" alt="""" src=""http://www20.a8.net/svt/bgt?aid=YOUR_A8_AID&wid=001&eno=01&mid=s00000008961001030000&mc=1""></a><img border=""0"" width=""1"" height=""1"" src=""http://www14.a8.net/0.gif?a8mat=YOUR_A8MAT_ID_2"" alt="""">")

                    ResultTable.Append("</body></html>")
                    ' The report is named after the analysis prefix, an underscore and the file
                    ' index, for example "analysisX_0.html" in the html folder. The summary
                    ' rebuilds links with the same pattern, so the two must stay in step. An
                    ' existing file of that name is overwritten.
                    Dim writer As New System.IO.StreamWriter(resourcepath & TextBox1.Text & "_" & count & ".html", False, System.Text.Encoding.GetEncoding("utf-8"))
                    writer.Write(ResultTable.ToString())
                    writer.Close()

                    OKCounts(count) = okcount
                    OutCounts(count) = outcount
                End If
                ' count advances only after a file is fully handled, and the summary loops up to
                ' count - 1.
                count = count + 1

            Next targetPath

            ' The summary page differs by mode: a per-file risk table for web search, or a table
            ' of shared sentences for duplicate mode.
            Dim CombinedTable As New StringBuilder

            If RbtnExact.Checked = True Then
                CombinedTable.Append("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd""><html xmlns=""http://www.w3.org/1999/xhtml"" xml:lang=""ja"" lang=""ja"">")
                CombinedTable.Append("<head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" /><title>分析の結果一覧</title><link rel=""stylesheet"" type=""text/css"" href=""../js/tablesorter/themes/blue/style.css"" /><script type=""text/javascript"" src=""../js/tablesorter/jquery-latest.js""></script> <script type=""text/javascript"" src=""../js/tablesorter/jquery.tablesorter.js""></script><script type=""text/javascript"" id=""js"">$(document).ready(function() { $(""#myTable"").tablesorter();}); </script><link href=""../css/bootstrap.min.css"" rel=""stylesheet""><link rel=""shortcut icon"" href=""../images/favicon.ico""> <link rel=""icon"" href=""../images/favicon.ico""> </head>")
                CombinedTable.Append("<body><div class=""container""><p class=""text-center""><br><h1><span class=""glyphicon glyphicon-search""></span> 剽窃チェッカー</h1><br>")
                CombinedTable.Append("<a href=""http://www.amazon.co.jp/gp/product/4788513455/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4788513455&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">コピペと言われないレポートの書き方教室</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4788513455"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" /> | <a href=""http://www.amazon.co.jp/gp/product/4121006240/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4121006240&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">理科系の作文技術</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4121006240"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" /> | <a href=""http://www.amazon.co.jp/gp/product/4766409698/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4766409698&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">レポート・論文の書き方入門</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4766409698"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" />")
                CombinedTable.Append("<BR><BR><table id=""myTable"" class=""tablesorter"" border=""1"" text-align=""center""><thead><tr><th width=""10%"">No.</th><th width=""30%"">分析結果へのリンク</th><th width=""20%"">ファイル作成日</th><th width=""10%"">ファイル</th><th width=""10%"">Doubtful</th><th width=""10%"">OK</th><th width=""10%"">%</th></tr></thead><tbody>")


                Dim fileIndex As Integer
                ' Only files that completed before a cancel or failure appear, because count stops
                ' at the last finished file.
                For fileIndex = 0 To count - 1

                    ' Risk is Out divided by Out plus OK, times 100, truncated by Int. Max(…, 1)
                    ' avoids dividing by zero when a file had no counted sentences. Common-phrase
                    ' sentences are in neither term. For example, Out 3 and OK 7 give 30, and the
                    ' row is highlighted when 30 exceeds NumericUpDown1.
                    Dim RiskPercent As Integer = Int(OutCounts(fileIndex) / Math.Max(OutCounts(fileIndex) + OKCounts(fileIndex), 1) * 100)
                    If RiskPercent > NumericUpDown1.Value Then
                        CombinedTable.Append("<tr bgcolor=""#f5b1aa""><td>" & fileIndex + 1 & "</td><td><a href=""")
                    Else
                        CombinedTable.Append("<tr bgcolor=""#FFFFFF""><td>" & fileIndex + 1 & "</td><td><a href=""file:///")
                    End If

                    CombinedTable.Append(resourcepath & TextBox1.Text & "_" & fileIndex & ".html")
                    CombinedTable.Append(""" target=""_blank"">")
                    CombinedTable.Append(FileNames(fileIndex))
                    ' The date column shows the original file's creation time, not the converted
                    ' copy's, and the last link opens the original file.
                    CombinedTable.Append("</a></td><td>" & File.GetCreationTime(FullPaths(fileIndex)) & "</td><td><a href=""" & FullPaths(fileIndex) & """ target=""_blank"">ファイルを開く</td><td>")
                    CombinedTable.Append(OutCounts(fileIndex))
                    CombinedTable.Append("</td><td>" & OKCounts(fileIndex) & "</td><td>" & RiskPercent & "</td></tr>")

                Next fileIndex

            Else
                CombinedTable.Append("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd""><html xmlns=""http://www.w3.org/1999/xhtml"" xml:lang=""ja"" lang=""ja"">")
                CombinedTable.Append("<head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" /><title>分析結果：ファイル間で重複が疑われるもの</title><link rel=""stylesheet"" type=""text/css"" href=""../js/tablesorter/themes/blue/style.css"" /><script type=""text/javascript"" src=""../js/tablesorter/jquery-latest.js""></script> <script type=""text/javascript"" src=""../js/tablesorter/jquery.tablesorter.js""></script><script type=""text/javascript"" id=""js"">$(document).ready(function() { $(""#myTable"").tablesorter();}); </script><link href=""../css/bootstrap.min.css"" rel=""stylesheet""><link rel=""shortcut icon"" href=""../images/favicon.ico""> <link rel=""icon"" href=""../images/favicon.ico""> </head>")
                CombinedTable.Append("<body><div class=""container""><p class=""text-center""><br><h1><span class=""glyphicon glyphicon-search""></span> 剽窃チェッカー</h1><br>")
                CombinedTable.Append("<a href=""http://www.amazon.co.jp/gp/product/4788513455/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4788513455&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">コピペと言われないレポートの書き方教室</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4788513455"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" /> | <a href=""http://www.amazon.co.jp/gp/product/4121006240/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4121006240&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">理科系の作文技術</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4121006240"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" /> | <a href=""http://www.amazon.co.jp/gp/product/4766409698/ref=as_li_ss_tl?ie=UTF8&camp=247&creative=7399&creativeASIN=4766409698&linkCode=as2&tag=YOUR_ASSOCIATE_TAG"" target=""_blank"">レポート・論文の書き方入門</a><img src=""http://ir-jp.amazon-adsystem.com/e/ir?t=YOUR_ASSOCIATE_TAG&l=as2&o=9&a=4766409698"" width=""1"" height=""1"" border=""0"" alt="""" style=""border:none !important; margin:0px !important;"" />")
                CombinedTable.Append("<BR><BR><table id=""myTable"" class=""tablesorter"" border=""1"" text-align=""center""><thead><tr><th width=""10%"">No.</th><th width=""50%"">Sentence</th><th width=""30%"">ファイル</th><th width=""10%"">重複ファイル数</th></thead><tbody>")
                Dim rowNumber As Integer = 1

                Dim item As Object
                ' Looping over the dictionary yields its keys, the sentences. Each link in the
                ' value ends with ", ", so n files split into n + 1 parts: two files give three
                ' parts. The test keeps only sentences found in at least two files, and Length - 1
                ' is the file count shown.
                For Each item In SentenceFiles
                    Dim Combined As String = SentenceFiles(item)


                    Dim fileLinks() As String = Split(Combined, ",")

                    If fileLinks.Length > 2 Then

                        ' The sentence is HTML-encoded, while the stored links are inserted as
                        ' markup.
                        CombinedTable.Append("<tr bgcolor=""white""><td>" & rowNumber & "</td><td>" & System.Web.HttpUtility.HtmlEncode(item) & "</td><td>" & Combined & "</td><td>" & fileLinks.Length - 1 & "</td></tr>")

                        rowNumber = rowNumber + 1

                    End If
                Next item

                ' When no row was added, rowNumber is still 1 and a single row says no duplicate
                ' sentences were found.
                If rowNumber = 1 Then
                    CombinedTable.Append("<tr bgcolor=""white""><td>" & rowNumber & "</td><td>重複する文はありませんでした。</td><td></td><td></td></tr>")
                End If

            End If


            Dim time As DateTime
            time = DateTime.Now
            ' After a failed search the summary carries a red retry notice above the closing table
            ' tag.
            If SearchFailed = True Then
                CombinedTable.Append("<br><font color=""red"" size=""+1"">正しく結果を取得できませんでした。時間をおいてリトライするか「設定タブ」から検索エンジンを変更してください。</font><br><br>")
            End If
            CombinedTable.Append("</tbody></table>" & "分析日時：" & time.ToString() & "<BR><BR>")
            CombinedTable.Append("<div align=""left"" style=""margin-left: 7%"">【注意事項】<BR>・結果はあくまでも目安です。文単位のexact検索で剽窃を確認してしますので、部分的に文が変更されていると検知できません。参考程度にご利用ください。<BR>・汎用的な表現の場合、検索結果に表れます（thank you for your time and attentionなど)。各表現の汎用性についてはそれぞれでご判断ください。<BR>・当ソフトを利用した結果生じるいかなる不利益や損害について責任を負いません。自己責任でご利用ください。<BR>")
            CombinedTable.Append("<BR>★<a href=""http://checker.example/"" target=""_blank"">ウェブ版剽窃チェッカー</a>もあります。</div><BR><BR>")
            CombinedTable.Append("<iframe src=""http://rcm-fe.amazon-adsystem.com/e/cm?t=YOUR_ASSOCIATE_TAG&o=9&p=13&l=ur1&category=amazonrotate&f=ifr"" width=""468"" height=""60"" scrolling=""no"" border=""0"" marginwidth=""0"" style=""border:none;"" frameborder=""0""></iframe><BR><BR><a href=""http://rpx.a8.net/svt/ejp?a8mat=YOUR_A8MAT_ID_1&rakuten=y&a8ejpredirect=http%3A%2F%2Fhb.afl.rakuten.co.jp%2Fhgc%2FYOUR_RAKUTEN_AFFILIATE_ID%2FYOUR_A8_LINK_ID%3Fpc%3Dhttp%253A%252F%252Fwww.rakuten.co.jp%252F%26m%3Dhttp%253A%252F%252Fm.rakuten.co.jp%252F"" target=""_blank""><img src=""http://hbb.afl.rakuten.co.jp/hsb/YOUR_RAKUTEN_BANNER_ID/"" border=""0""></a><img border=""0"" width=""1"" height=""1"" src=""http://www16.a8.net/0.gif?a8mat=YOUR_A8MAT_ID_1"" alt="""">")
            CombinedTable.Append("<BR><BR><a href=""http://px.a8.net/svt/ejp?a8mat=YOUR_A8MAT_ID_2"" target=""_blank""><img border=""0"" width=""468"" height=""60"" alt="""" src=""http://www20.a8.net/svt/bgt?aid=YOUR_A8_AID&wid=001&eno=01&mid=s00000008961001030000&mc=1""></a><img border=""0"" width=""1"" height=""1"" src=""http://www14.a8.net/0.gif?a8mat=YOUR_A8MAT_ID_2"" alt="""">")
            CombinedTable.Append("</body></html>")
            ' The summary is named with the prefix plus "result.html" and no underscore, so it
            ' cannot clash with the per-file pages. Reusing a prefix overwrites the previous
            ' summary.
            Dim writer2 As New System.IO.StreamWriter(resourcepath & TextBox1.Text & "result.html", False, System.Text.Encoding.GetEncoding("utf-8"))
            writer2.Write(CombinedTable.ToString())
            writer2.Close()
            ' Both branches open the summary in the default handler. CBend only adds a system
            ' sound first.
            If CBend.Checked = True Then
                System.Media.SystemSounds.Asterisk.Play()
                Process.Start("file:///" & resourcepath & TextBox1.Text & "result.html")

            Else
                Process.Start("file:///" & resourcepath & TextBox1.Text & "result.html")

            End If
        End If


        ' The whole txt folder is deleted recursively, including text from earlier runs, as the
        ' CBdel confirmation warns. This also happens when validation stopped the run early.
        If CBdel.Checked = True Then
            Directory.Delete(Environment.CurrentDirectory & "\txt\", True)
        End If

        ' The status text gives cancellation priority over search failure, and reports completion
        ' only when neither occurred.
        If canceled = True Then
            LbFile.Text = "分析はユーザーによって中止されました。"
            LbNowfile.Text = ""
        Else
            If SearchFailed = True Then
                LbFile.Text = "正しい結果が得られなかったため、分析を中断しました。"
            Else
                LbFile.Text = "分析完了"
            End If
        End If
        LbNowfile.Text = ""
        ' Every control disabled at the start is re-enabled and Cancel is disabled again. The
        ' web-mode notice is hidden.
        BtnSpliter.Enabled = True
        BtnReplace.Enabled = True
        BtnSpliterClear.Enabled = True
        BtnReplaceClear.Enabled = True
        BtnExe.Enabled = True
        BtnClear.Enabled = True
        BtnDel.Enabled = True
        BtnOpen.Enabled = True
        BtnOpenF.Enabled = True
        BtnJ.Enabled = True
        BtnSettings.Enabled = True
        BtnHtml.Enabled = True
        BtnCancel.Enabled = False
        If RbtnExact.Checked = True Then LabelWebmode.Visible = False
        ' Dropping the dictionary reference releases the sentence map, so each run starts empty.
        SentenceFiles = Nothing

    End Sub

    ''' <summary>
    ''' Builds one row of a per-file web-search table. Zero hits gets its own colour, a count above
    ''' TBFreq gets a white row marked as a common expression, and anything else gets the highlight
    ''' colour used for doubtful sentences. Every row links the sentence to its search URL and to an
    ''' exact-phrase Google Books search. It reads TBFreq directly, so it applies the same threshold
    ''' as the Out tally in BtnExe.
    ''' </summary>
    Public Function TableBuilder(ByVal hit As Integer, ByVal SearchUrl As String, ByVal TargetSentence As String, ByVal number As Integer) As String

        If hit = 0 Then
            Return "<tr bgcolor=""#badcad""><td>" & number + 1 & "</td><td><a href=""" & SearchUrl & """ target=""_blank"">" & System.Web.HttpUtility.HtmlEncode(TargetSentence) & "</a></td><td>" & hit & "</td><td><a href=""https://www.google.com/search?q=%22" & System.Web.HttpUtility.UrlEncode(Trim(TargetSentence)) & "%22&btnG=%E6%9B%B8%E7%B1%8D%E3%81%AE%E6%A4%9C%E7%B4%A2&tbm=bks&tbo=1&hl=ja"" target=""_blank"">Google Books</td></tr>"
        ElseIf hit > TBFreq.Text Then
            Return "<tr bgcolor=""#FFFFFF""><td>" & number + 1 & "</td><td><a href=""" & SearchUrl & """ target=""_blank"">" & System.Web.HttpUtility.HtmlEncode(TargetSentence) & "</a>（汎用的な表現）</td><td>" & hit & "</td><td><a href=""https://www.google.com/search?q=%22" & System.Web.HttpUtility.UrlEncode(Trim(TargetSentence)) & "%22&btnG=%E6%9B%B8%E7%B1%8D%E3%81%AE%E6%A4%9C%E7%B4%A2&tbm=bks&tbo=1&hl=ja"" target=""_blank"">Google Books</td></tr>"
        Else
            Return "<tr bgcolor=""#f5b1aa""><td>" & number + 1 & "</td><td><a href=""" & SearchUrl & """ target=""_blank"">" & System.Web.HttpUtility.HtmlEncode(TargetSentence) & "</a></td><td>" & hit & "</td><td><a href=""https://www.google.com/search?q=%22" & System.Web.HttpUtility.UrlEncode(Trim(TargetSentence)) & "%22&btnG=%E6%9B%B8%E7%B1%8D%E3%81%AE%E6%A4%9C%E7%B4%A2&tbm=bks&tbo=1&hl=ja"" target=""_blank"">Google Books</td></tr>"
        End If

    End Function

    Private Sub BtnJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnJ.Click
        ' Opens the program's web page in the default browser.
        System.Diagnostics.Process.Start("http://checker.example/desktop.html")
    End Sub

    ''' <summary>
    ''' Clicking only sets the flag and disables the button. The run stops when a loop next calls
    ''' DoEvents and checks canceled.
    ''' </summary>
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        BtnCancel.Enabled = False
        canceled = True
    End Sub

    ''' <summary>
    ''' Appends each line of a chosen text file to LBspliter without clearing it first. BtnExe then
    ''' uses each line as a sentence delimiter. The file is read as UTF-8 when RBtnUtf8 is checked
    ''' and as Shift_JIS for any other choice. Reading continues until Peek returns -1 at end of
    ''' file.
    ''' </summary>
    Private Sub BtnSpliter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSpliter.Click
        'ファイルを追加する
        Dim ofd As New OpenFileDialog()
        On Error Resume Next
        ' The dialog opens only when the settings folder exists in the current directory.
        ' Otherwise a message asks the user not to rename the program's folders.
        If Directory.Exists(Environment.CurrentDirectory & "\settings\") = True Then
            ofd.Filter = "テキストファイル(*.txt)|*.txt"
            ofd.InitialDirectory = Environment.CurrentDirectory & "\settings\"
            ofd.Title = "開くファイルを選択してください"
            'ダイアログを表示する
            If ofd.ShowDialog() = DialogResult.OK Then
                If RBtnUtf8.Checked = True Then
                    Dim reader As New System.IO.StreamReader(ofd.FileName, System.Text.Encoding.GetEncoding("utf-8"))

                    Do While reader.Peek() > -1
                        LBspliter.Items.Add(reader.ReadLine)
                    Loop

                    reader.Close()
                Else
                    Dim reader As New System.IO.StreamReader(ofd.FileName, System.Text.Encoding.GetEncoding("shift_jis"))

                    Do While reader.Peek() > -1
                        LBspliter.Items.Add(reader.ReadLine)
                    Loop

                    reader.Close()
                End If
            End If
        Else
            MsgBox("settingsフォルダがありません。プログラムの構成フォルダの名前は変更しないでください。")
        End If
    End Sub

    ''' <summary>
    ''' Appends each line of a chosen text file to LBreplace. BtnExe expects those lines in
    ''' "old-&gt;new" form. Folder check and encoding choice are the same as in BtnSpliter_Click.
    ''' </summary>
    Private Sub BtnReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReplace.Click
        'ファイルを追加する
        Dim ofd As New OpenFileDialog()
        On Error Resume Next
        If Directory.Exists(Environment.CurrentDirectory & "\settings\") = True Then
            ofd.Filter = "テキストファイル(*.txt)|*.txt"
            ofd.InitialDirectory = Environment.CurrentDirectory & "\settings\"
            ofd.Title = "開くファイルを選択してください"
            'ダイアログを表示する
            If ofd.ShowDialog() = DialogResult.OK Then
                If RBtnUtf8.Checked = True Then
                    Dim reader As New System.IO.StreamReader(ofd.FileName, System.Text.Encoding.GetEncoding("utf-8"))

                    Do While reader.Peek() > -1
                        LBreplace.Items.Add(reader.ReadLine)
                    Loop

                    reader.Close()
                Else
                    Dim reader As New System.IO.StreamReader(ofd.FileName, System.Text.Encoding.GetEncoding("shift_jis"))

                    Do While reader.Peek() > -1
                        LBreplace.Items.Add(reader.ReadLine)
                    Loop

                    reader.Close()
                End If
            End If
        Else
            MsgBox("settingsフォルダがありません。プログラムの構成フォルダの名前は変更しないでください。")
        End If
    End Sub

    ''' <summary>
    ''' Empties the delimiter list. The loaded file itself is left untouched.
    ''' </summary>
    Private Sub BtnSpliterClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSpliterClear.Click
        LBspliter.Items.Clear()
    End Sub

    ''' <summary>
    ''' Empties the replacement list. The loaded file itself is left untouched.
    ''' </summary>
    Private Sub BtnReplaceClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReplaceClear.Click
        LBreplace.Items.Clear()
    End Sub

    ''' <summary>
    ''' Opens the report folder in the shell. Under On Error Resume Next a failed Process.Start
    ''' leaves a non-zero Err.Number, which shows the message about the missing folder or a first
    ''' run.
    ''' </summary>
    Private Sub BtnHtml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHtml.Click
        On Error Resume Next
        Process.Start(Environment.CurrentDirectory & "\html\")
        If Err.Number <> 0 Then
            MsgBox("htmlフォルダがありません。プログラムの構成フォルダの名前は変更しないでください。分析を一度も実行していない場合もこのメッセージが表示されます。")
        End If

    End Sub

    ''' <summary>
    ''' Opens the settings folder in the shell, and uses Err.Number as BtnHtml_Click does.
    ''' </summary>
    Private Sub BtnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSettings.Click
        On Error Resume Next
        Process.Start(Environment.CurrentDirectory & "\settings\")
        If Err.Number <> 0 Then
            MsgBox("settingsフォルダがありません。プログラムの構成フォルダの名前は変更しないでください。")
        End If

    End Sub

    ''' <summary>
    ''' Asks for confirmation when the box is ticked. Answering No unticks it, which raises this
    ''' event again, but the unticked state skips the prompt, so the handler does not loop.
    ''' </summary>
    Private Sub CBdel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBdel.CheckedChanged
        If CBdel.Checked = True Then
            Dim answer As DialogResult = MessageBox.Show("次回実行時にtxtフォルダ内のファイルを、過去のものも含めて全て削除します。", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            If answer = DialogResult.Yes Then
                CBdel.Checked = True
            ElseIf answer = DialogResult.No Then
                CBdel.Checked = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Marks the link as visited and opens its page in the default browser.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        LinkLabel1.LinkVisited = True
        Process.Start("http://checker.example/browser.html")

    End Sub

End Class
