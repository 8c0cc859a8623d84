<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.BtnOpen = New System.Windows.Forms.Button()
        Me.BtnOpenF = New System.Windows.Forms.Button()
        Me.BtnExe = New System.Windows.Forms.Button()
        Me.BtnClear = New System.Windows.Forms.Button()
        Me.BtnDel = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TBFreq = New System.Windows.Forms.TextBox()
        Me.RbtnExact = New System.Windows.Forms.RadioButton()
        Me.RbtnFile = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.BtnJ = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RbtnSjis = New System.Windows.Forms.RadioButton()
        Me.RBtnUtf8 = New System.Windows.Forms.RadioButton()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LbFile = New System.Windows.Forms.Label()
        Me.LbNowfile = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LbSafe = New System.Windows.Forms.Label()
        Me.LbOut = New System.Windows.Forms.Label()
        Me.BtnHtml = New System.Windows.Forms.Button()
        Me.LabelWebmode = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CBend = New System.Windows.Forms.CheckBox()
        Me.BtnSettings = New System.Windows.Forms.Button()
        Me.CBdel = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.WaitSpan = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TBmin = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CBquote = New System.Windows.Forms.CheckBox()
        Me.BtnReplaceClear = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TBreplace2 = New System.Windows.Forms.TextBox()
        Me.TBreplace1 = New System.Windows.Forms.TextBox()
        Me.CBreplace_file = New System.Windows.Forms.CheckBox()
        Me.LBreplace = New System.Windows.Forms.ListBox()
        Me.BtnReplace = New System.Windows.Forms.Button()
        Me.CBreplace = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CBkaigyo = New System.Windows.Forms.CheckBox()
        Me.BtnSpliterClear = New System.Windows.Forms.Button()
        Me.CBspliter_file = New System.Windows.Forms.CheckBox()
        Me.BtnSpliter = New System.Windows.Forms.Button()
        Me.LBspliter = New System.Windows.Forms.ListBox()
        Me.TBspliter = New System.Windows.Forms.TextBox()
        Me.CBetc = New System.Windows.Forms.CheckBox()
        Me.CBcolon = New System.Windows.Forms.CheckBox()
        Me.CBcomma = New System.Windows.Forms.CheckBox()
        Me.CBperiod = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CB_engine = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.WaitSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 12
        Me.ListBox1.Location = New System.Drawing.Point(49, 68)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(269, 388)
        Me.ListBox1.TabIndex = 2
        Me.ListBox1.TabStop = False
        '
        'BtnOpen
        '
        Me.BtnOpen.Location = New System.Drawing.Point(49, 21)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(126, 41)
        Me.BtnOpen.TabIndex = 0
        Me.BtnOpen.Text = "ファイルを開く"
        Me.BtnOpen.UseVisualStyleBackColor = True
        '
        'BtnOpenF
        '
        Me.BtnOpenF.Location = New System.Drawing.Point(192, 21)
        Me.BtnOpenF.Name = "BtnOpenF"
        Me.BtnOpenF.Size = New System.Drawing.Size(126, 41)
        Me.BtnOpenF.TabIndex = 1
        Me.BtnOpenF.Text = "フォルダで一括指定"
        Me.BtnOpenF.UseVisualStyleBackColor = True
        '
        'BtnExe
        '
        Me.BtnExe.Location = New System.Drawing.Point(384, 492)
        Me.BtnExe.Name = "BtnExe"
        Me.BtnExe.Size = New System.Drawing.Size(234, 59)
        Me.BtnExe.TabIndex = 9
        Me.BtnExe.Text = "実行"
        Me.BtnExe.UseVisualStyleBackColor = True
        '
        'BtnClear
        '
        Me.BtnClear.Location = New System.Drawing.Point(192, 472)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(126, 32)
        Me.BtnClear.TabIndex = 3
        Me.BtnClear.Text = "リストをクリア"
        Me.BtnClear.UseVisualStyleBackColor = True
        '
        'BtnDel
        '
        Me.BtnDel.Location = New System.Drawing.Point(49, 472)
        Me.BtnDel.Name = "BtnDel"
        Me.BtnDel.Size = New System.Drawing.Size(126, 32)
        Me.BtnDel.TabIndex = 2
        Me.BtnDel.Text = "選択したアイテムを除外"
        Me.BtnDel.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(405, 68)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(230, 22)
        Me.TextBox1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(403, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 12)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "分析名　（※同一名による上書き注意）"
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(384, 395)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(300, 21)
        Me.ProgressBar2.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(127, 12)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "①汎用条件(100-50000)"
        '
        'TBFreq
        '
        Me.TBFreq.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TBFreq.Location = New System.Drawing.Point(16, 48)
        Me.TBFreq.MaxLength = 5
        Me.TBFreq.Name = "TBFreq"
        Me.TBFreq.Size = New System.Drawing.Size(121, 19)
        Me.TBFreq.TabIndex = 3
        Me.TBFreq.Text = "10000"
        Me.ToolTip1.SetToolTip(Me.TBFreq, "指定した数以上ヒットした場合、汎用的な表現とみなし、カウントしません。")
        '
        'RbtnExact
        '
        Me.RbtnExact.AutoSize = True
        Me.RbtnExact.Checked = True
        Me.RbtnExact.Location = New System.Drawing.Point(48, 29)
        Me.RbtnExact.Name = "RbtnExact"
        Me.RbtnExact.Size = New System.Drawing.Size(77, 16)
        Me.RbtnExact.TabIndex = 5
        Me.RbtnExact.TabStop = True
        Me.RbtnExact.Text = "Webを検索"
        Me.RbtnExact.UseVisualStyleBackColor = True
        '
        'RbtnFile
        '
        Me.RbtnFile.AutoSize = True
        Me.RbtnFile.Location = New System.Drawing.Point(48, 51)
        Me.RbtnFile.Name = "RbtnFile"
        Me.RbtnFile.Size = New System.Drawing.Size(93, 16)
        Me.RbtnFile.TabIndex = 6
        Me.RbtnFile.Text = "ファイル間比較"
        Me.RbtnFile.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RbtnFile)
        Me.GroupBox1.Controls.Add(Me.RbtnExact)
        Me.GroupBox1.Location = New System.Drawing.Point(405, 110)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(222, 98)
        Me.GroupBox1.TabIndex = 1730
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "モード"
        '
        'BtnJ
        '
        Me.BtnJ.Location = New System.Drawing.Point(650, 522)
        Me.BtnJ.Name = "BtnJ"
        Me.BtnJ.Size = New System.Drawing.Size(133, 35)
        Me.BtnJ.TabIndex = 18
        Me.BtnJ.Text = "ウェブ上のヘルプページヘ"
        Me.BtnJ.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RbtnSjis)
        Me.GroupBox2.Controls.Add(Me.RBtnUtf8)
        Me.GroupBox2.Location = New System.Drawing.Point(405, 227)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(222, 72)
        Me.GroupBox2.TabIndex = 40
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "文字コード"
        '
        'RbtnSjis
        '
        Me.RbtnSjis.AutoSize = True
        Me.RbtnSjis.Checked = True
        Me.RbtnSjis.Location = New System.Drawing.Point(70, 18)
        Me.RbtnSjis.Name = "RbtnSjis"
        Me.RbtnSjis.Size = New System.Drawing.Size(53, 16)
        Me.RbtnSjis.TabIndex = 7
        Me.RbtnSjis.TabStop = True
        Me.RbtnSjis.Text = "S-JIS"
        Me.RbtnSjis.UseVisualStyleBackColor = True
        '
        'RBtnUtf8
        '
        Me.RBtnUtf8.AutoSize = True
        Me.RBtnUtf8.Location = New System.Drawing.Point(70, 40)
        Me.RBtnUtf8.Name = "RBtnUtf8"
        Me.RBtnUtf8.Size = New System.Drawing.Size(57, 16)
        Me.RBtnUtf8.TabIndex = 8
        Me.RBtnUtf8.Text = "UTF-8"
        Me.RBtnUtf8.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(403, 48)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(44, 19)
        Me.NumericUpDown1.TabIndex = 5
        Me.NumericUpDown1.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(454, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(11, 12)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(401, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "③検出基準"
        '
        'LbFile
        '
        Me.LbFile.AutoSize = True
        Me.LbFile.Location = New System.Drawing.Point(383, 429)
        Me.LbFile.Name = "LbFile"
        Me.LbFile.Size = New System.Drawing.Size(36, 12)
        Me.LbFile.TabIndex = 23
        Me.LbFile.Text = "LbFile"
        '
        'LbNowfile
        '
        Me.LbNowfile.AutoSize = True
        Me.LbNowfile.Location = New System.Drawing.Point(437, 429)
        Me.LbNowfile.Name = "LbNowfile"
        Me.LbNowfile.Size = New System.Drawing.Size(59, 12)
        Me.LbNowfile.TabIndex = 24
        Me.LbNowfile.Text = "FbNowFile"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(47, 515)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 36)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "  【ドラッグ＆ドロップ可】" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "分析可能ファイル" & _
            "：doc, docx, pdf, odt, jtd, html, txt"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(815, 606)
        Me.TabControl1.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.LinkLabel1)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.LbSafe)
        Me.TabPage1.Controls.Add(Me.LbOut)
        Me.TabPage1.Controls.Add(Me.BtnHtml)
        Me.TabPage1.Controls.Add(Me.LabelWebmode)
        Me.TabPage1.Controls.Add(Me.BtnCancel)
        Me.TabPage1.Controls.Add(Me.BtnOpen)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.ListBox1)
        Me.TabPage1.Controls.Add(Me.LbNowfile)
        Me.TabPage1.Controls.Add(Me.BtnOpenF)
        Me.TabPage1.Controls.Add(Me.LbFile)
        Me.TabPage1.Controls.Add(Me.BtnExe)
        Me.TabPage1.Controls.Add(Me.BtnClear)
        Me.TabPage1.Controls.Add(Me.BtnDel)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.ProgressBar2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(807, 580)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "実行モード"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(702, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(64, 12)
        Me.LinkLabel1.TabIndex = 1736
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "詳細はこちら"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label11.Location = New System.Drawing.Point(351, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(345, 12)
        Me.Label11.TabIndex = 1735
        Me.Label11.Text = "※Internet Explorer, Firefoxをお使いの場合は設定を確認してください。"
        '
        'LbSafe
        '
        Me.LbSafe.AutoSize = True
        Me.LbSafe.Location = New System.Drawing.Point(424, 454)
        Me.LbSafe.Name = "LbSafe"
        Me.LbSafe.Size = New System.Drawing.Size(40, 12)
        Me.LbSafe.TabIndex = 1734
        Me.LbSafe.Text = "LbSafe"
        '
        'LbOut
        '
        Me.LbOut.AutoSize = True
        Me.LbOut.Location = New System.Drawing.Point(383, 454)
        Me.LbOut.Name = "LbOut"
        Me.LbOut.Size = New System.Drawing.Size(35, 12)
        Me.LbOut.TabIndex = 1733
        Me.LbOut.Text = "LbOut"
        '
        'BtnHtml
        '
        Me.BtnHtml.Location = New System.Drawing.Point(653, 61)
        Me.BtnHtml.Name = "BtnHtml"
        Me.BtnHtml.Size = New System.Drawing.Size(130, 39)
        Me.BtnHtml.TabIndex = 1732
        Me.BtnHtml.Text = "過去の分析結果を開く"
        Me.BtnHtml.UseVisualStyleBackColor = True
        '
        'LabelWebmode
        '
        Me.LabelWebmode.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelWebmode.Location = New System.Drawing.Point(382, 316)
        Me.LabelWebmode.Name = "LabelWebmode"
        Me.LabelWebmode.Size = New System.Drawing.Size(340, 65)
        Me.LabelWebmode.TabIndex = 1731
        Me.LabelWebmode.Text = "ウェブ検索モードは時間がかかります。気長にお待ちください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A4一枚（1000文字程度）のレポートで所要時間は" & _
            "1分ほどです。"
        Me.LabelWebmode.Visible = False
        '
        'BtnCancel
        '
        Me.BtnCancel.Enabled = False
        Me.BtnCancel.Location = New System.Drawing.Point(634, 492)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(88, 59)
        Me.BtnCancel.TabIndex = 10
        Me.BtnCancel.Text = "処理を中止"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(807, 580)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "設定"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CBend)
        Me.GroupBox3.Controls.Add(Me.BtnSettings)
        Me.GroupBox3.Controls.Add(Me.CBdel)
        Me.GroupBox3.Location = New System.Drawing.Point(537, 450)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(231, 116)
        Me.GroupBox3.TabIndex = 73
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "その他"
        '
        'CBend
        '
        Me.CBend.AutoSize = True
        Me.CBend.Location = New System.Drawing.Point(26, 88)
        Me.CBend.Name = "CBend"
        Me.CBend.Size = New System.Drawing.Size(120, 16)
        Me.CBend.TabIndex = 72
        Me.CBend.Text = "終了時に音を鳴らす"
        Me.CBend.UseVisualStyleBackColor = True
        '
        'BtnSettings
        '
        Me.BtnSettings.Location = New System.Drawing.Point(26, 40)
        Me.BtnSettings.Name = "BtnSettings"
        Me.BtnSettings.Size = New System.Drawing.Size(165, 36)
        Me.BtnSettings.TabIndex = 71
        Me.BtnSettings.Text = "設定ファイルのフォルダを開く"
        Me.BtnSettings.UseVisualStyleBackColor = True
        '
        'CBdel
        '
        Me.CBdel.AutoSize = True
        Me.CBdel.Location = New System.Drawing.Point(26, 18)
        Me.CBdel.Name = "CBdel"
        Me.CBdel.Size = New System.Drawing.Size(192, 16)
        Me.CBdel.TabIndex = 6
        Me.CBdel.Text = "分析用のテキストファイルを削除する"
        Me.CBdel.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(544, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(224, 336)
        Me.Label10.TabIndex = 72
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.CB_engine)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.WaitSpan)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.Label2)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox7.Controls.Add(Me.TBFreq)
        Me.GroupBox7.Controls.Add(Me.Label3)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.TBmin)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Location = New System.Drawing.Point(49, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(743, 95)
        Me.GroupBox7.TabIndex = 40
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Web検索の設定"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(583, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "秒"
        '
        'WaitSpan
        '
        Me.WaitSpan.DecimalPlaces = 1
        Me.WaitSpan.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.WaitSpan.Location = New System.Drawing.Point(530, 48)
        Me.WaitSpan.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.WaitSpan.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.WaitSpan.Name = "WaitSpan"
        Me.WaitSpan.Size = New System.Drawing.Size(44, 19)
        Me.WaitSpan.TabIndex = 31
        Me.WaitSpan.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(512, 29)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 12)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "④待機時間"
        '
        'TBmin
        '
        Me.TBmin.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TBmin.Location = New System.Drawing.Point(205, 48)
        Me.TBmin.MaxLength = 5
        Me.TBmin.Name = "TBmin"
        Me.TBmin.Size = New System.Drawing.Size(106, 19)
        Me.TBmin.TabIndex = 4
        Me.TBmin.Text = "5"
        Me.ToolTip2.SetToolTip(Me.TBmin, "日本語の場合、指定した文字数以下で検索を除外します。英語では単語数になります。")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(203, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(177, 12)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "②検索最小文字数[単語数](1-15)"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CBquote)
        Me.GroupBox6.Controls.Add(Me.BtnReplaceClear)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.TBreplace2)
        Me.GroupBox6.Controls.Add(Me.TBreplace1)
        Me.GroupBox6.Controls.Add(Me.CBreplace_file)
        Me.GroupBox6.Controls.Add(Me.LBreplace)
        Me.GroupBox6.Controls.Add(Me.BtnReplace)
        Me.GroupBox6.Controls.Add(Me.CBreplace)
        Me.GroupBox6.Location = New System.Drawing.Point(247, 116)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(256, 450)
        Me.GroupBox6.TabIndex = 60
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "文章の整形"
        '
        'CBquote
        '
        Me.CBquote.AutoSize = True
        Me.CBquote.Location = New System.Drawing.Point(20, 33)
        Me.CBquote.Name = "CBquote"
        Me.CBquote.Size = New System.Drawing.Size(195, 16)
        Me.CBquote.TabIndex = 22
        Me.CBquote.Text = "引用符内(「」『』"""")の文字列を除外"
        Me.CBquote.UseVisualStyleBackColor = True
        '
        'BtnReplaceClear
        '
        Me.BtnReplaceClear.Location = New System.Drawing.Point(42, 417)
        Me.BtnReplaceClear.Name = "BtnReplaceClear"
        Me.BtnReplaceClear.Size = New System.Drawing.Size(150, 24)
        Me.BtnReplaceClear.TabIndex = 21
        Me.BtnReplaceClear.Text = "リストをクリア"
        Me.BtnReplaceClear.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(108, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "->"
        '
        'TBreplace2
        '
        Me.TBreplace2.Location = New System.Drawing.Point(131, 94)
        Me.TBreplace2.Name = "TBreplace2"
        Me.TBreplace2.Size = New System.Drawing.Size(81, 19)
        Me.TBreplace2.TabIndex = 18
        '
        'TBreplace1
        '
        Me.TBreplace1.Location = New System.Drawing.Point(21, 94)
        Me.TBreplace1.Name = "TBreplace1"
        Me.TBreplace1.Size = New System.Drawing.Size(81, 19)
        Me.TBreplace1.TabIndex = 17
        '
        'CBreplace_file
        '
        Me.CBreplace_file.AutoSize = True
        Me.CBreplace_file.Location = New System.Drawing.Point(20, 135)
        Me.CBreplace_file.Name = "CBreplace_file"
        Me.CBreplace_file.Size = New System.Drawing.Size(166, 16)
        Me.CBreplace_file.TabIndex = 19
        Me.CBreplace_file.Text = "ファイルで指定（A->Bで指定）"
        Me.CBreplace_file.UseVisualStyleBackColor = True
        '
        'LBreplace
        '
        Me.LBreplace.FormattingEnabled = True
        Me.LBreplace.ItemHeight = 12
        Me.LBreplace.Location = New System.Drawing.Point(32, 195)
        Me.LBreplace.Name = "LBreplace"
        Me.LBreplace.Size = New System.Drawing.Size(180, 208)
        Me.LBreplace.TabIndex = 35
        Me.LBreplace.TabStop = False
        '
        'BtnReplace
        '
        Me.BtnReplace.Location = New System.Drawing.Point(42, 162)
        Me.BtnReplace.Name = "BtnReplace"
        Me.BtnReplace.Size = New System.Drawing.Size(150, 24)
        Me.BtnReplace.TabIndex = 20
        Me.BtnReplace.Text = "ファイルを開く"
        Me.BtnReplace.UseVisualStyleBackColor = True
        '
        'CBreplace
        '
        Me.CBreplace.AutoSize = True
        Me.CBreplace.Location = New System.Drawing.Point(20, 68)
        Me.CBreplace.Name = "CBreplace"
        Me.CBreplace.Size = New System.Drawing.Size(212, 16)
        Me.CBreplace.TabIndex = 16
        Me.CBreplace.Text = "次の置き換えを実施する（正規表現可）"
        Me.CBreplace.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CBkaigyo)
        Me.GroupBox4.Controls.Add(Me.BtnSpliterClear)
        Me.GroupBox4.Controls.Add(Me.CBspliter_file)
        Me.GroupBox4.Controls.Add(Me.BtnSpliter)
        Me.GroupBox4.Controls.Add(Me.LBspliter)
        Me.GroupBox4.Controls.Add(Me.TBspliter)
        Me.GroupBox4.Controls.Add(Me.CBetc)
        Me.GroupBox4.Controls.Add(Me.CBcolon)
        Me.GroupBox4.Controls.Add(Me.CBcomma)
        Me.GroupBox4.Controls.Add(Me.CBperiod)
        Me.GroupBox4.Location = New System.Drawing.Point(49, 116)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(175, 450)
        Me.GroupBox4.TabIndex = 50
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "分割モード"
        '
        'CBkaigyo
        '
        Me.CBkaigyo.AutoSize = True
        Me.CBkaigyo.Location = New System.Drawing.Point(15, 135)
        Me.CBkaigyo.Name = "CBkaigyo"
        Me.CBkaigyo.Size = New System.Drawing.Size(48, 16)
        Me.CBkaigyo.TabIndex = 10
        Me.CBkaigyo.Text = "改行"
        Me.CBkaigyo.UseVisualStyleBackColor = True
        '
        'BtnSpliterClear
        '
        Me.BtnSpliterClear.Location = New System.Drawing.Point(15, 417)
        Me.BtnSpliterClear.Name = "BtnSpliterClear"
        Me.BtnSpliterClear.Size = New System.Drawing.Size(150, 24)
        Me.BtnSpliterClear.TabIndex = 15
        Me.BtnSpliterClear.Text = "リストをクリア"
        Me.BtnSpliterClear.UseVisualStyleBackColor = True
        '
        'CBspliter_file
        '
        Me.CBspliter_file.AutoSize = True
        Me.CBspliter_file.Location = New System.Drawing.Point(15, 200)
        Me.CBspliter_file.Name = "CBspliter_file"
        Me.CBspliter_file.Size = New System.Drawing.Size(92, 16)
        Me.CBspliter_file.TabIndex = 13
        Me.CBspliter_file.Text = "ファイルで指定"
        Me.CBspliter_file.UseVisualStyleBackColor = True
        '
        'BtnSpliter
        '
        Me.BtnSpliter.Location = New System.Drawing.Point(15, 222)
        Me.BtnSpliter.Name = "BtnSpliter"
        Me.BtnSpliter.Size = New System.Drawing.Size(150, 24)
        Me.BtnSpliter.TabIndex = 14
        Me.BtnSpliter.Text = "ファイルを開く"
        Me.BtnSpliter.UseVisualStyleBackColor = True
        '
        'LBspliter
        '
        Me.LBspliter.FormattingEnabled = True
        Me.LBspliter.ItemHeight = 12
        Me.LBspliter.Location = New System.Drawing.Point(15, 255)
        Me.LBspliter.Name = "LBspliter"
        Me.LBspliter.Size = New System.Drawing.Size(150, 148)
        Me.LBspliter.TabIndex = 5
        Me.LBspliter.TabStop = False
        '
        'TBspliter
        '
        Me.TBspliter.Location = New System.Drawing.Point(75, 168)
        Me.TBspliter.Name = "TBspliter"
        Me.TBspliter.Size = New System.Drawing.Size(59, 19)
        Me.TBspliter.TabIndex = 12
        '
        'CBetc
        '
        Me.CBetc.AutoSize = True
        Me.CBetc.Location = New System.Drawing.Point(15, 170)
        Me.CBetc.Name = "CBetc"
        Me.CBetc.Size = New System.Drawing.Size(55, 16)
        Me.CBetc.TabIndex = 11
        Me.CBetc.Text = "その他"
        Me.CBetc.UseVisualStyleBackColor = True
        '
        'CBcolon
        '
        Me.CBcolon.AutoSize = True
        Me.CBcolon.Checked = True
        Me.CBcolon.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBcolon.Location = New System.Drawing.Point(15, 103)
        Me.CBcolon.Name = "CBcolon"
        Me.CBcolon.Size = New System.Drawing.Size(119, 16)
        Me.CBcolon.TabIndex = 9
        Me.CBcolon.Text = "コロン(:)・セミコロン(;)"
        Me.CBcolon.UseVisualStyleBackColor = True
        '
        'CBcomma
        '
        Me.CBcomma.AutoSize = True
        Me.CBcomma.Checked = True
        Me.CBcomma.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBcomma.Location = New System.Drawing.Point(15, 68)
        Me.CBcomma.Name = "CBcomma"
        Me.CBcomma.Size = New System.Drawing.Size(100, 16)
        Me.CBcomma.TabIndex = 8
        Me.CBcomma.Text = "コンマ・読点（、）"
        Me.CBcomma.UseVisualStyleBackColor = True
        '
        'CBperiod
        '
        Me.CBperiod.AutoSize = True
        Me.CBperiod.Checked = True
        Me.CBperiod.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBperiod.Enabled = False
        Me.CBperiod.Location = New System.Drawing.Point(15, 33)
        Me.CBperiod.Name = "CBperiod"
        Me.CBperiod.Size = New System.Drawing.Size(108, 16)
        Me.CBperiod.TabIndex = 7
        Me.CBperiod.Text = "ピリオド・句点（。）"
        Me.CBperiod.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.BtnJ)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(807, 580)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "概要"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(793, 500)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 533)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 12)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Version 1.2"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.WebBrowser1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(807, 580)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "お知らせ"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(3, 3)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(801, 574)
        Me.WebBrowser1.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(614, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(78, 12)
        Me.Label14.TabIndex = 33
        Me.Label14.Text = "⑤検索エンジン"
        '
        'CB_engine
        '
        Me.CB_engine.DisplayMember = "yahoo,livedoor,excite"
        Me.CB_engine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_engine.FormattingEnabled = True
        Me.CB_engine.Location = New System.Drawing.Point(609, 48)
        Me.CB_engine.Name = "CB_engine"
        Me.CB_engine.Size = New System.Drawing.Size(121, 20)
        Me.CB_engine.TabIndex = 34
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 630)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "剽窃チェッカー"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.WaitSpan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents BtnOpen As System.Windows.Forms.Button
    Friend WithEvents BtnOpenF As System.Windows.Forms.Button
    Friend WithEvents BtnExe As System.Windows.Forms.Button
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents BtnDel As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBFreq As System.Windows.Forms.TextBox
    Friend WithEvents RbtnExact As System.Windows.Forms.RadioButton
    Friend WithEvents RbtnFile As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnJ As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RbtnSjis As System.Windows.Forms.RadioButton
    Friend WithEvents RBtnUtf8 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbFile As System.Windows.Forms.Label
    Friend WithEvents LbNowfile As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents CBcolon As System.Windows.Forms.CheckBox
    Friend WithEvents CBcomma As System.Windows.Forms.CheckBox
    Friend WithEvents CBperiod As System.Windows.Forms.CheckBox
    Friend WithEvents TBspliter As System.Windows.Forms.TextBox
    Friend WithEvents CBetc As System.Windows.Forms.CheckBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents CBdel As System.Windows.Forms.CheckBox
    Friend WithEvents TBmin As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBquote As System.Windows.Forms.CheckBox
    Friend WithEvents BtnSpliter As System.Windows.Forms.Button
    Friend WithEvents LBspliter As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents LBreplace As System.Windows.Forms.ListBox
    Friend WithEvents BtnReplace As System.Windows.Forms.Button
    Friend WithEvents CBreplace As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TBreplace2 As System.Windows.Forms.TextBox
    Friend WithEvents TBreplace1 As System.Windows.Forms.TextBox
    Friend WithEvents CBreplace_file As System.Windows.Forms.CheckBox
    Friend WithEvents CBspliter_file As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents BtnReplaceClear As System.Windows.Forms.Button
    Friend WithEvents BtnSpliterClear As System.Windows.Forms.Button
    Friend WithEvents LabelWebmode As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents CBkaigyo As System.Windows.Forms.CheckBox
    Friend WithEvents BtnHtml As System.Windows.Forms.Button
    Friend WithEvents BtnSettings As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents LbSafe As System.Windows.Forms.Label
    Friend WithEvents LbOut As System.Windows.Forms.Label
    Friend WithEvents ToolTip3 As System.Windows.Forms.ToolTip
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents WaitSpan As System.Windows.Forms.NumericUpDown
    Friend WithEvents CBend As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CB_engine As System.Windows.Forms.ComboBox

End Class
