' What the tests share: Form1 started in the program's folder, files to analyse, the handlers reached as
' their events reach them, the message boxes a step shows, and the search stand-in over pages.
Friend Module Helpers
    Friend Const Cat As String = "吾輩は猫である名前はまだない"
    Friend Const Nowhere As String = "どこで生まれたかとんと見当がつかぬ"

    ' The program's own folder: the build puts xdoc2txt.exe and settings\ beside the tests.
    Friend ReadOnly ProgramFolder As String = AppDomain.CurrentDomain.BaseDirectory

    ' Form1 as the program starts it, with no results of earlier runs.
    Friend Function Started(Optional ByVal name As String = Nothing) As Form1
        Environment.CurrentDirectory = ProgramFolder
        If Directory.Exists(Path.Combine(ProgramFolder, "html")) Then Directory.Delete(Path.Combine(ProgramFolder, "html"), True)
        Dim form As New Form1
        form.Show()
        If name IsNot Nothing Then form.TextBox1.Text = name
        Return form
    End Function

    ' Form1 started under this name, with UTF-8 chosen and these files (a name, then its text) dropped on it.
    Friend Function StartedWith(ByVal name As String, ByVal ParamArray namesAndTexts As String()) As Form1
        Dim form As Form1 = Started(name)
        form.RBtnUtf8.Checked = True
        Dropped(form, Written(Encoding.UTF8, namesAndTexts))
        Return form
    End Function

    ' Writes each file (a name, then its text) into a new folder; gives their paths.
    Friend Function Written(ByVal encoding As Text.Encoding, ByVal ParamArray namesAndTexts As String()) As String()
        Dim folder As String = NewFolder()
        Dim paths As New List(Of String)
        For i As Integer = 0 To namesAndTexts.Length - 1 Step 2
            paths.Add(Path.Combine(folder, namesAndTexts(i)))
            File.WriteAllText(paths.Last(), namesAndTexts(i + 1), encoding)
        Next
        Return paths.ToArray()
    End Function

    Friend Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    Friend Sub Raise(ByVal form As Form1, ByVal handler As String, ByVal sender As Object, Optional ByVal e As EventArgs = Nothing)
        GetType(Form1).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {sender, If(e, EventArgs.Empty)})
    End Sub

    ' Does the step, answering each message box it shows; gives their texts.
    Friend Function Messages(ByVal [step] As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If box.GetType().Name = "MessageBoxForm" AndAlso box.Visible AndAlso box.DialogResult = DialogResult.None Then
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                        box.DialogResult = answer
                    End If
                Next
            End Sub
        timer.Start()
        Try
            [step]()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    Friend Function Dropped(ByVal form As Form1, ByVal paths As String()) As List(Of String)
        Dim files As New DataObject(DataFormats.FileDrop, paths)
        Return Messages(Sub() Raise(form, "ListBox1_DragDrop", form.ListBox1, New DragEventArgs(files, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)))
    End Function

    Friend Function Run(ByVal form As Form1) As List(Of String)
        Return Messages(Sub() Raise(form, "BtnExe_Click", form.BtnExe))
    End Function

    Friend Function Page(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(ProgramFolder, "html", name))
    End Function

    ' Runs a file comparison of the files; gives its result page.
    Friend Function Compared(ByVal form As Form1, ByVal paths As String()) As String
        form.RbtnFile.Checked = True
        Dropped(form, paths)
        Run(form)
        Return Page(form.TextBox1.Text & "result.html")
    End Function

    ' The row of a per-file page for a sentence.
    Friend Function Row(ByVal page As String, ByVal sentence As String) As String
        Return Regex.Match(page, "<tr[^>]*><td>\d+</td><td>(<a [^>]*>)?" & Regex.Escape(sentence) & "(</a>)?[^<]*</td>.*?</tr>").Value
    End Function

    ' The sentences, of one character or more, that a file comparison of two files, each with this text, lists.
    Friend Function Sentences(ByVal form As Form1, ByVal text As String) As List(Of String)
        form.TBmin.Text = "1"
        form.RBtnUtf8.Checked = True
        Return (From listed As Match In Regex.Matches(Compared(form, Written(Encoding.UTF8, "one.txt", text, "two.txt", text)), "<tr bgcolor=""white""><td>\d+</td><td>(.*?)</td>")
                Select Web.HttpUtility.HtmlDecode(listed.Groups(1).Value)).ToList()
    End Function

    ' Starts the search stand-in over these pages, and points the program at it.
    Friend Sub Searching(ByVal ParamArray pages As String())
        Dim folder As String = NewFolder()
        For i As Integer = 0 To pages.Length - 1
            File.WriteAllText(Path.Combine(folder, "page" & i & ".txt"), pages(i))
        Next
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & SearchServer.SearchServer.Start(folder) & "/")
    End Sub

    ' Points the program at an engine that answers every search with this page.
    Friend Sub Answering(ByVal page As String)
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim serving As New Threading.Thread(
            Sub()
                Do
                    Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream()), writer As New StreamWriter(client.GetStream())
                        Do Until String.IsNullOrEmpty(reader.ReadLine())
                        Loop
                        writer.Write("HTTP/1.0 200 OK" & vbCrLf & vbCrLf & page)
                    End Using
                Loop
            End Sub)
        serving.IsBackground = True
        serving.Start()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & CType(listener.LocalEndpoint, Net.IPEndPoint).Port & "/")
    End Sub
End Module
