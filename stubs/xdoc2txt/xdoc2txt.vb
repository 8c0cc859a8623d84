' Stand-in for xdoc2txt.exe, the Windows program that turns documents into text. Form1 runs it as
' `xdoc2txt.exe xdoc2txt -o=0 -8 "<file>"` and reads UTF-8 text from its standard output. Words that
' aren't an existing file are passed over. .docx and .odt: the paragraphs of the document XML inside the
' zip; .html: the text without tags; .txt: the text, read as UTF-8 when its bytes are valid UTF-8 and as
' S-JIS otherwise; .pdf and .doc are handed on to Debian's pdftotext and catdoc; .jtd has no converter
' here: it says so on standard error and prints nothing.
Module Xdoc2txt
    Sub Main(ByVal args As String())
        Dim output As System.IO.Stream = Console.OpenStandardOutput()
        For Each word As String In args
            If System.IO.File.Exists(word) Then
                Dim text As Byte() = System.Text.Encoding.UTF8.GetBytes(Convert(word))
                output.Write(text, 0, text.Length)
            End If
        Next
        output.Flush()
    End Sub

    Private Function Convert(ByVal path As String) As String
        Select Case System.IO.Path.GetExtension(path).ToLowerInvariant()
            Case ".docx"
                Return Paragraphs(path, "word/document.xml", "{http://schemas.openxmlformats.org/wordprocessingml/2006/main}p")
            Case ".odt"
                Return Paragraphs(path, "content.xml", "{urn:oasis:names:tc:opendocument:xmlns:text:1.0}p", "{urn:oasis:names:tc:opendocument:xmlns:text:1.0}h")
            Case ".html"
                Dim html As String = System.IO.File.ReadAllText(path)
                html = System.Text.RegularExpressions.Regex.Replace(html, "<(script|style)[\s\S]*?</\1>|<[^>]*>", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                Return System.Web.HttpUtility.HtmlDecode(html)
            Case ".txt"
                Try
                    Return System.IO.File.ReadAllText(path, New System.Text.UTF8Encoding(False, True))
                Catch ex As System.Text.DecoderFallbackException
                    Return System.IO.File.ReadAllText(path, System.Text.Encoding.GetEncoding("shift_jis"))
                End Try
            Case ".pdf"
                Return Run("pdftotext", "-enc UTF-8 """ & path & """ -")
            Case ".doc"
                Return Run("catdoc", "-d utf-8 """ & path & """")
            Case Else
                Console.Error.WriteLine(path & ": this kind of file has no converter here.")
                Return ""
        End Select
    End Function

    ' The text of each paragraph element in one part of a zipped document, a line each.
    Private Function Paragraphs(ByVal path As String, ByVal part As String, ByVal ParamArray names As String()) As String
        Using zip As New System.IO.Compression.ZipArchive(System.IO.File.OpenRead(path))
            Using stream As System.IO.Stream = zip.GetEntry(part).Open()
                Dim document As XDocument = XDocument.Load(stream)
                Return String.Join(vbLf, From paragraph In document.Descendants() Where names.Contains(paragraph.Name.ToString()) Select paragraph.Value)
            End Using
        End Using
    End Function

    Private Function Run(ByVal program As String, ByVal arguments As String) As String
        Dim startInfo As New ProcessStartInfo(program, arguments)
        startInfo.UseShellExecute = False
        startInfo.RedirectStandardOutput = True
        startInfo.StandardOutputEncoding = System.Text.Encoding.UTF8
        Using converter As Process = Process.Start(startInfo)
            Dim text As String = converter.StandardOutput.ReadToEnd()
            converter.WaitForExit()
            Return text
        End Using
    End Function
End Module
