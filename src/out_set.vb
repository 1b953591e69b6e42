''' <summary>
''' Dialog for setting how a search result is laid out: the user builds a "|"-separated token
''' string, sees it applied to two sample results in RichTextBox1, and picks font, size, bold,
''' italic and colours for plain text and for two highlighted keyword spots. out renders the string
''' and records where the two-character keyword sits in each sample (hlnow_start, hl_start). basegs
''' then paints the toolbar state and the working colours over the preview. The toolbar handlers
''' restyle the preview in place: base handlers work on the stretches outside the two spots,
''' highlight handlers on the spots themselves. Colour pickers also update the tmp colour fields, so
''' the next rebuild keeps them. Load fills the controls from Settings1.Default before the first out
''' call, and Button2_Click writes them back, reading fonts and fore colours from the styled
''' preview.
''' </summary>
Public Class out_set
    ''' <summary>
    ''' Filled at load in the order of FontFamily.Families, starting at index 1, so element 0 stays
    ''' Nothing and element k matches font combo item k - 1.
    ''' </summary>
    Public fontfam() As System.Drawing.FontFamily
    Public basebold, basext As Boolean
    ''' <summary>
    ''' Written by out on every rebuild: the first and last position of the keyword 显示 in the
    ''' preview, or -1 when it is absent. With "context" in the format and no keyword in literal
    ''' text, the first lies in sample one and the second in sample two, so hlnow_start &lt;
    ''' hl_start. Every formatting handler and Button2_Click reads them.
    ''' </summary>
    Public hlnow_start, hl_start As Integer
    ''' <summary>
    ''' Working colours. They survive preview rebuilds; Button2_Click saves the back colours from
    ''' here and the fore colours through the preview read-back.
    ''' </summary>
    Public tmpbaseforecolor, tmpbasebackcolor, tmphlforecolor, tmphlbackcolor, tmphlnowforecolor, tmphlnowbackcolor As System.Drawing.Color
    ''' <summary>
    ''' Each token button appends one token plus its closing "|" to TextBox1 and rebuilds the
    ''' preview with the working colours, so colours already picked survive. out renders n as the
    ''' result number, pth as the path, context as the text holding the keyword, and lf as a line
    ''' break.
    ''' </summary>
    Private Sub set_num_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_num.Click
        TextBox1.Text &= "n|"
        out(TextBox1.Text, False)
    End Sub

    Private Sub set_pth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_pth.Click
        TextBox1.Text &= "pth|"
        out(TextBox1.Text, False)
    End Sub

    Private Sub set_get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_get.Click
        TextBox1.Text &= "context|"
        out(TextBox1.Text, False)
    End Sub

    Private Sub set_cr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_cr.Click
        TextBox1.Text &= "lf|"
        out(TextBox1.Text, False)
    End Sub

    ''' <summary>
    ''' A literal is appended as its own token, and empty input is ignored. Text holding "|" becomes
    ''' several tokens. Text equal to a token name such as n is rendered as that token, not as
    ''' literal text.
    ''' </summary>
    Private Sub set_str_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles set_str.Click
        If TextBox2.Text <> "" Then
            TextBox1.Text &= TextBox2.Text + "|"
            out(TextBox1.Text, False)
        End If
    End Sub
    ''' <summary>
    ''' 输出模式设置-前台显示
    ''' </summary>
    ''' <param name="dft">是否采用默认设置，True-是|False-否</param>
    ''' <param name="s">显示格式，各项以|分隔</param>
    Public Sub out(s As String, dft As Boolean)
        ' Rebuilds the whole preview from the format string, replacing any formatting applied by
        ' hand. Each token is rendered twice, once per sample result, with vbLf between the two.
        ' "n", "pth", "context" and "lf" are tokens; anything else is printed as is. The trailing
        ' "|" yields a final empty token that adds nothing.
        RichTextBox1.Text = ""
        Dim f() As String
        Dim i As Integer = 0
        ' Split keeps empty entries, so "||" or the trailing "|" give empty tokens that the Else
        ' branch appends as nothing. Example: "n|context|lf|" gives n, context, lf and one empty
        ' token.
        f = s.Split("|"c)
        For Each v As String In f
            ' First pass: its keyword is found first by IndexOf and becomes the current highlight.
            If v = "n" Then
                RichTextBox1.Text &= "1、"
            ElseIf v = "pth" Then
                RichTextBox1.Text &= "D:\test\a.txt"
            ElseIf v = "context" Then
                RichTextBox1.Text &= "这是显示的是一段测试文本，它是检索到的结果。本段文本中的高亮关键词是当前高亮关键词。"
            ElseIf v = "lf" Then
                RichTextBox1.Text &= vbLf
            Else
                RichTextBox1.Text &= v
            End If
        Next
        ' An lf token at the end of the format plus this vbLf leaves an empty line between the
        ' samples.
        RichTextBox1.Text &= vbLf
        For Each v As String In f
            ' Second pass over the same tokens: its keyword is the one LastIndexOf finds, the
            ' other highlight.
            If v = "n" Then
                RichTextBox1.Text &= "2、"
            ElseIf v = "pth" Then
                RichTextBox1.Text &= "D:\test\例子\b.txt"
            ElseIf v = "context" Then
                RichTextBox1.Text &= "这里是第二段检索结果，当您在【检索结果列表】中选择了单一结果节点时，我是不会显示的。"
            ElseIf v = "lf" Then
                RichTextBox1.Text &= vbLf
            Else
                RichTextBox1.Text &= v
            End If
        Next
        Dim s1 As String
        s1 = RichTextBox1.Text
        ' The search runs on the finished text, so literal tokens containing the keyword move
        ' these positions. Without "context" both are -1, and basegs paints only the base format.
        hlnow_start = s1.IndexOf("显示")
        hl_start = s1.LastIndexOf("显示")
        ' Both branches pass hl_start as basegs' hlstart, so its -1 test and the field basegs
        ' positions with agree.
        If dft = True Then
            basegs(Color.Black, Color.White, Color.White, Color.Fuchsia, Color.Black, Color.Yellow, hl_start)
        Else
            basegs(tmpbaseforecolor, tmpbasebackcolor, tmphlforecolor, tmphlbackcolor, tmphlnowforecolor, tmphlnowbackcolor, hl_start)
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clears format and preview but leaves hl_start and hlnow_start as they were. The
        ' highlight handlers skip an empty preview through their Text <> "" test, and
        ' Button2_Click refuses the empty format.
        TextBox1.Text = ""
        RichTextBox1.Text = ""
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This is a substring test, so any token or literal containing "context" passes it.
        If TextBox1.Text.Contains("context") = False Then
            MessageBox.Show("显示内容中未包含" + Chr(-24144) + "结果" + Chr(-24143) + "段，请至少添加一次。", "提示", MessageBoxButtons.OK)
            Return
        End If
        ' Fonts and fore colours are not taken from the toolbar controls but read back from the
        ' preview: character 0 for base text, hl_start for the other highlight, hlnow_start for
        ' the current one. The preview must already carry the chosen formats. The "context" check
        ' above keeps both indices on the keyword, and character 0 is base text as long as the
        ' format does not begin with the keyword. The back colours come from the working colours,
        ' because Mono's SelectionBackColor gives back the last colour set, wherever it reads.
        Settings1.Default.set_out = TextBox1.Text
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 1
        Settings1.Default.basefont = RichTextBox1.SelectionFont
        Settings1.Default.baseforecolor = RichTextBox1.SelectionColor
        Settings1.Default.basebackcolor = tmpbasebackcolor
        RichTextBox1.SelectionStart = hl_start
        RichTextBox1.SelectionLength = 1
        Settings1.Default.hlfont = RichTextBox1.SelectionFont
        Settings1.Default.hlforecolor = RichTextBox1.SelectionColor
        Settings1.Default.hlbackcolor = tmphlbackcolor
        RichTextBox1.SelectionStart = hlnow_start
        RichTextBox1.SelectionLength = 1
        Settings1.Default.hlnowfont = RichTextBox1.SelectionFont
        Settings1.Default.hlnowforecolor = RichTextBox1.SelectionColor
        Settings1.Default.hlnowbackcolor = tmphlnowbackcolor
        Settings1.Default.outn_pre = CInt(txt_pre_n.Text)
        Settings1.Default.outn_next = CInt(txt_next_n.Text)
        ' Checked saves the separator options below and sets basic_out False. Unchecked saves only
        ' basic_out True and leaves the stored separator values as they were.
        If CheckBox1.Checked = True Then
            Settings1.Default.basic_out = False
            ' "^p" is the entry for a line break and is stored as vbLf. Any other text, empty
            ' included, is stored as typed.
            If txt_Pchr.Text = "^p" Then
                Settings1.Default.outchr_pre = vbLf
            Else
                Settings1.Default.outchr_pre = txt_Pchr.Text
            End If
            If txt_nchr.Text = "^p" Then
                Settings1.Default.outchr_next = vbLf
            Else
                Settings1.Default.outchr_next = txt_nchr.Text
            End If
            If chk_pchr.Checked = True Then
                Settings1.Default.prechr_ild = True
            Else
                Settings1.Default.prechr_ild = False
            End If
            If chk_nchr.Checked = True Then
                Settings1.Default.nextchr_ild = True
            Else
                Settings1.Default.nextchr_ild = False
            End If
        Else
            Settings1.Default.basic_out = True
        End If
        Settings1.Default.Save()
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes without writing settings; of all changes made here, only Button4_Click's keyword
        ' reset has been saved by then.
        Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Resets to the built-in layout: number and text, a line break, the path in full-width
        ' brackets, then another break. The out call at the end renders this same string.
        TextBox1.Text = "n|context|lf|（|pth|）|lf|"
        txt_Pchr.Text = ""
        txt_nchr.Text = ""
        chk_pchr.Checked = False
        chk_nchr.Checked = False
        ' Changing Checked to False fires CheckBox1_CheckedChanged, which also empties and
        ' disables the separator controls.
        CheckBox1.Checked = False
        txt_pre_n.Text = 15
        txt_next_n.Text = 15
        ''''控件组
        toolbasefont.Text = "宋体"
        toolhlfont.Text = "宋体"
        toolhlnowfont.Text = "宋体"
        ' This test looks at the saved base size, but both branches end at 10.5 points.
        ' bangtoindex(10.5) is 11, so index 10 selects 五号; otherwise 10.5 is put in as text.
        If bangtoindex(Settings1.Default.basefont.Size) <> 0 Then
            toolbasesize.SelectedIndex = bangtoindex(10.5) - 1
        Else
            toolbasesize.Text = 10.5
        End If
        ' bangtoindex(10.5) is 11, never 0, so this test and the next always select index 10 (五号),
        ' and their Else branches do not run.
        If bangtoindex(10.5) <> 0 Then
            toolhlsize.SelectedIndex = bangtoindex(10.5) - 1
        Else
            toolhlsize.Text = Settings1.Default.hlfont.Size
        End If
        If bangtoindex(10.5) <> 0 Then
            toolhlnowsize.SelectedIndex = bangtoindex(10.5) - 1
        Else
            toolhlnowsize.Text = 10.5
        End If
        toolbasebold.Checked = False
        toolbasext.Checked = False
        toolhlbold.Checked = False
        toolhlxt.Checked = False
        toolhlnowbold.Checked = False
        toolhlnowxt.Checked = False
        ' The five stored keywords are emptied and saved at once, so this part of the reset stays
        ' even if the dialog is then closed with Button3_Click.
        Settings1.Default.keyword1 = ""
        Settings1.Default.keyword2 = ""
        Settings1.Default.keyword3 = ""
        Settings1.Default.keyword4 = ""
        Settings1.Default.keyword5 = ""

        ' Count is read once when the loop starts, and each pass removes the first item, so after
        ' Count passes the list on Form1 is empty.
        For i As Integer = 0 To Form1.txt_keyword.Items.Count - 1
            Form1.txt_keyword.Items.RemoveAt(0)
        Next
        Settings1.Default.Save()

        ' The colours that out paints with dft = True, kept for Button2_Click and the rebuilds
        ' after it.
        tmpbaseforecolor = Color.Black
        tmpbasebackcolor = Color.White
        tmphlforecolor = Color.White
        tmphlbackcolor = Color.Fuchsia
        tmphlnowforecolor = Color.Black
        tmphlnowbackcolor = Color.Yellow
        ' Rebuilds with the default colours and the toolbar state just reset. Any formatting the
        ' control changes above applied to the old preview is replaced.
        out("n|context|lf|（|pth|）|lf|", True)

    End Sub

    Private Sub out_set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Mono's RichTextBox throws on SelectionFont over an empty text, and the handlers fired below
        ' read it while the preview is still unbuilt; out rebuilds the preview at the end.
        RichTextBox1.Text = " "
        Label3.Text = "帮助：1、点击" + Chr(-24144) + "清空重设" + Chr(-24143) + "清空现有设置；"
        ' The integer settings show as digits in the boxes; Button2_Click turns them back with
        ' CInt.
        txt_pre_n.Text = Settings1.Default.outn_pre
        txt_next_n.Text = Settings1.Default.outn_next
        ''''初始化
        If Settings1.Default.basic_out = True Then
            CheckBox1.Checked = False
            txt_Pchr.Enabled = False
            txt_nchr.Enabled = False
            chk_pchr.Enabled = False
            chk_nchr.Enabled = False
            Label15.Enabled = False
            Label16.Enabled = False
        Else
            CheckBox1.Checked = True
            txt_Pchr.Text = Settings1.Default.outchr_pre
            txt_nchr.Text = Settings1.Default.outchr_next
            If Settings1.Default.prechr_ild = True Then
                chk_pchr.Checked = True
            Else
                chk_pchr.Checked = False
            End If
            If Settings1.Default.nextchr_ild = True Then
                chk_nchr.Checked = True
            Else
                chk_nchr.Checked = False
            End If
        End If
        Dim j, fdx, sdx, tdx As Integer
        Dim str As String
        ' One slot per family; slot 0 is sized but never filled because the loop starts at 1, so
        ' family 0 is never listed and a saved font equal to it finds no match.
        ReDim fontfam(System.Drawing.FontFamily.Families.Length - 1)
        For j = 1 To System.Drawing.FontFamily.Families.Length - 1
            str = System.Drawing.FontFamily.Families(j).Name
            fontfam(j) = System.Drawing.FontFamily.Families(j)
            toolbasefont.Items.Add(str)
            toolhlfont.Items.Add(str)
            toolhlnowfont.Items.Add(str)
            ' fdx, sdx and tdx keep the last matching family index j. They start at 0, so with no
            ' match the SelectedIndex lines below get -1, which clears the selection.
            If str = Settings1.Default.basefont.FontFamily.Name Then
                fdx = j
            End If
            If str = Settings1.Default.hlfont.FontFamily.Name Then
                sdx = j
            End If
            If str = Settings1.Default.hlnowfont.FontFamily.Name Then
                tdx = j
            End If
        Next
        '与toolbasesize中的字号对应
        For j = 1 To 16
            Select Case j
                Case 1
                    toolbasesize.Items.Add("初号")
                    toolhlsize.Items.Add("初号")
                    toolhlnowsize.Items.Add("初号")
                Case 2
                    toolbasesize.Items.Add("小初")
                    toolhlsize.Items.Add("小初")
                    toolhlnowsize.Items.Add("小初")
                Case 3
                    toolbasesize.Items.Add("一号")
                    toolhlsize.Items.Add("一号")
                    toolhlnowsize.Items.Add("一号")
                Case 4
                    toolbasesize.Items.Add("小一")
                    toolhlsize.Items.Add("小一")
                    toolhlnowsize.Items.Add("小一")
                Case 5
                    toolbasesize.Items.Add("二号")
                    toolhlsize.Items.Add("二号")
                    toolhlnowsize.Items.Add("二号")
                Case 6
                    toolbasesize.Items.Add("小二")
                    toolhlsize.Items.Add("小二")
                    toolhlnowsize.Items.Add("小二")
                Case 7
                    toolbasesize.Items.Add("三号")
                    toolhlsize.Items.Add("三号")
                    toolhlnowsize.Items.Add("三号")
                Case 8
                    toolbasesize.Items.Add("小三")
                    toolhlsize.Items.Add("小三")
                    toolhlnowsize.Items.Add("小三")
                Case 9
                    toolbasesize.Items.Add("四号")
                    toolhlsize.Items.Add("四号")
                    toolhlnowsize.Items.Add("四号")
                Case 10
                    toolbasesize.Items.Add("小四")
                    toolhlsize.Items.Add("小四")
                    toolhlnowsize.Items.Add("小四")
                Case 11
                    toolbasesize.Items.Add("五号")
                    toolhlsize.Items.Add("五号")
                    toolhlnowsize.Items.Add("五号")
                Case 12
                    toolbasesize.Items.Add("小五")
                    toolhlsize.Items.Add("小五")
                    toolhlnowsize.Items.Add("小五")
                Case 13
                    toolbasesize.Items.Add("六号")
                    toolhlsize.Items.Add("六号")
                    toolhlnowsize.Items.Add("六号")
                Case 14
                    toolbasesize.Items.Add("小六")
                    toolhlsize.Items.Add("小六")
                    toolhlnowsize.Items.Add("小六")
                Case 15
                    toolbasesize.Items.Add("七号")
                    toolhlsize.Items.Add("七号")
                    toolhlnowsize.Items.Add("七号")
                Case 16
                    toolbasesize.Items.Add("八号")
                    toolhlsize.Items.Add("八号")
                    toolhlnowsize.Items.Add("八号")
            End Select
        Next
        ' Item k of each font combo is family k + 1, hence the - 1.
        toolbasefont.SelectedIndex = fdx - 1
        toolhlfont.SelectedIndex = sdx - 1
        toolhlnowfont.SelectedIndex = tdx - 1
        ' A saved size outside the table, say 11 points, has index 0, so it is written into the
        ' combo as text; haotobang later turns "11" back into 11.
        If bangtoindex(Settings1.Default.basefont.Size) <> 0 Then
            toolbasesize.SelectedIndex = bangtoindex(Settings1.Default.basefont.Size) - 1
        Else
            toolbasesize.Text = Settings1.Default.basefont.Size
        End If
        If bangtoindex(Settings1.Default.hlfont.Size) <> 0 Then
            toolhlsize.SelectedIndex = bangtoindex(Settings1.Default.hlfont.Size) - 1
        Else
            toolhlsize.Text = Settings1.Default.hlfont.Size
        End If
        If bangtoindex(Settings1.Default.hlnowfont.Size) <> 0 Then
            toolhlnowsize.SelectedIndex = bangtoindex(Settings1.Default.hlnowfont.Size) - 1
        Else
            toolhlnowsize.Text = Settings1.Default.hlnowfont.Size
        End If
        ' Setting Checked does not raise Click, so these only set the toggle states that basegs
        ' reads when out rebuilds the preview.
        If Settings1.Default.basefont.Bold = True Then
            toolbasebold.Checked = True
        Else
            toolbasebold.Checked = False
        End If
        If Settings1.Default.basefont.Italic = True Then
            toolbasext.Checked = True
        Else
            toolbasext.Checked = False
        End If
        If Settings1.Default.hlfont.Bold = True Then
            toolhlbold.Checked = True
        Else
            toolhlbold.Checked = False
        End If
        If Settings1.Default.hlfont.Italic = True Then
            toolhlxt.Checked = True
        Else
            toolhlxt.Checked = False
        End If
        If Settings1.Default.hlnowfont.Bold = True Then
            toolhlnowbold.Checked = True
        Else
            toolhlnowbold.Checked = False
        End If
        If Settings1.Default.hlnowfont.Italic = True Then
            toolhlnowxt.Checked = True
        Else
            toolhlnowxt.Checked = False
        End If
        ' The working colours start from the saved ones, so the rebuild below repaints the stored
        ' scheme.
        tmpbaseforecolor = Settings1.Default.baseforecolor
        tmpbasebackcolor = Settings1.Default.basebackcolor
        tmphlforecolor = Settings1.Default.hlforecolor
        tmphlbackcolor = Settings1.Default.hlbackcolor
        tmphlnowforecolor = Settings1.Default.hlnowforecolor
        tmphlnowbackcolor = Settings1.Default.hlnowbackcolor
        TextBox1.Text = Settings1.Default.set_out
        ' The preview is rebuilt last, after every combo and toggle holds its saved value, because
        ' basegs reads them.
        out(TextBox1.Text, False)
    End Sub
    ''' <summary>
    ''' Turns a size name from the size combos into points, for example 五号 gives 10.5 and 小四 gives
    ''' 12. Any other text falls to Case Else, where VB converts the string to Single: "11" gives
    ''' 11, and non-numeric text throws InvalidCastException.
    ''' </summary>
    Public Function haotobang(zihao As String) As Single

        Select Case zihao
            Case "初号"
                Return 42
            Case "小初"
                Return 36
            Case "一号"
                Return 26
            Case "小一"
                Return 24
            Case "二号"
                Return 22
            Case "小二"
                Return 18
            Case "三号"
                Return 16
            Case "小三"
                Return 15
            Case "四号"
                Return 14
            Case "小四"
                Return 12
            Case "五号"
                Return 10.5
            Case "小五"
                Return 9
            Case "六号"
                Return 7.5
            Case "小六"
                Return 6.5
            Case "七号"
                Return 5.5
            Case "八号"
                Return 5
            Case Else
                Return zihao
        End Select
    End Function
    ''' <summary>
    ''' Inverse of haotobang for the sixteen table sizes. Any other size comes back as its number in
    ''' text, for example 11 gives "11".
    ''' </summary>
    Public Function bangtohao(bang As Single) As String
        Select Case bang
            Case 42
                Return "初号"
            Case 36
                Return "小初"
            Case 26
                Return "一号"
            Case 24
                Return "小一"
            Case 22
                Return "二号"
            Case 18
                Return "小二"
            Case 16
                Return "三号"
            Case 15
                Return "小三"
            Case 14
                Return "四号"
            Case 12
                Return "小四"
            Case 10.5
                Return "五号"
            Case 9
                Return "小五"
            Case 7.5
                Return "六号"
            Case 6.5
                Return "小六"
            Case 5.5
                Return "七号"
            Case 5
                Return "八号"
            Case Else
                Return bang
        End Select
    End Function
    ''' <summary>
    ''' Maps a size in points to the 1-based position of its name in the size combos, or 0 when it
    ''' has no name. Example: 10.5 gives 11, and callers subtract 1 to get index 10, 五号. Select Case
    ''' compares exactly, and every table value, 10.5, 7.5, 6.5 and 5.5 included, is exact in
    ''' Single.
    ''' </summary>
    Public Function bangtoindex(bang As Single) As Integer
        Select Case bang
            Case 42
                Return 1
            Case 36
                Return 2
            Case 26
                Return 3
            Case 24
                Return 4
            Case 22
                Return 5
            Case 18
                Return 6
            Case 16
                Return 7
            Case 15
                Return 8
            Case 14
                Return 9
            Case 12
                Return 10
            Case 10.5
                Return 11
            Case 9
                Return 12
            Case 7.5
                Return 13
            Case 6.5
                Return 14
            Case 5.5
                Return 15
            Case 5
                Return 16
            Case Else
                Return 0
        End Select
    End Function
    ''''''set_out的格式设置资源块
    Private Sub toolbasefont_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolbasefont.SelectedIndexChanged
        Dim i As Integer
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 1
        RichTextBox1.Select()
        Dim tmpfont As Font
        tmpfont = RichTextBox1.SelectionFont
        If hl_start <> -1 And hl_start <> 0 Then
            For i = 1 To 3
                If i = 1 Then
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = hlnow_start
                ElseIf i = 2 Then
                    RichTextBox1.SelectionStart = hlnow_start + 2
                    RichTextBox1.SelectionLength = hl_start - hlnow_start - 2
                Else
                    RichTextBox1.SelectionStart = hl_start + 2
                    RichTextBox1.SelectionLength = RichTextBox1.Text.Length - hl_start - 2
                End If
                RichTextBox1.SelectionFont = New Font(New FontFamily(toolbasefont.Text), tmpfont.Size)
            Next
        Else
            RichTextBox1.SelectAll()
            RichTextBox1.SelectionFont = New Font(New FontFamily(toolbasefont.Text), tmpfont.Size)
        End If
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Same three stretches as the font handler. Here the family comes from character 0 and the
    ''' size from the combo text through haotobang, so a typed number works as well as a size name.
    ''' </summary>
    Private Sub toolbasesize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolbasesize.SelectedIndexChanged
        Dim i As Integer
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 1
        RichTextBox1.Select()
        Dim tmpfont As Font
        tmpfont = RichTextBox1.SelectionFont
        If hl_start <> -1 And hl_start <> 0 Then
            For i = 1 To 3
                If i = 1 Then
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = hlnow_start
                ElseIf i = 2 Then
                    RichTextBox1.SelectionStart = hlnow_start + 2
                    RichTextBox1.SelectionLength = hl_start - hlnow_start - 2
                Else
                    RichTextBox1.SelectionStart = hl_start + 2
                    RichTextBox1.SelectionLength = RichTextBox1.Text.Length - hl_start - 2
                End If
                RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, haotobang(toolbasesize.Text))
            Next
        Else
            RichTextBox1.SelectAll()
            RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, haotobang(toolbasesize.Text))
        End If
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' With the keyword present, Checked is flipped first and the style is then built from both
    ''' toggles for each stretch. Without it, the style is built from the state before the flip and
    ''' the flip comes after, so both paths give the same style. Only -1 takes the whole-text path
    ''' here; hl_start 0 uses the stretches.
    ''' </summary>
    Private Sub toolbasebold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolbasebold.Click
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 1
        RichTextBox1.Select()
        Dim tmpfont As Font
        tmpfont = RichTextBox1.SelectionFont
        If hl_start <> -1 Then
            Dim i As Integer
            If toolbasebold.Checked = True Then
                toolbasebold.Checked = False
            Else
                toolbasebold.Checked = True
            End If
            For i = 1 To 3
                If i = 1 Then
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = hlnow_start
                ElseIf i = 2 Then
                    RichTextBox1.SelectionStart = hlnow_start + 2
                    RichTextBox1.SelectionLength = hl_start - hlnow_start - 2
                Else
                    RichTextBox1.SelectionStart = hl_start + 2
                    RichTextBox1.SelectionLength = RichTextBox1.Text.Length - hl_start - 2
                End If
                If toolbasebold.Checked = True Then
                    If toolbasext.Checked = True Then
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                    Else
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                    End If
                Else
                    If toolbasext.Checked = True Then
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                    Else
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                    End If
                End If
            Next
        Else
            RichTextBox1.SelectAll()
            If toolbasebold.Checked = False Then
                If toolbasext.Checked = True Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                End If
                toolbasebold.Checked = True
            Else
                If toolbasext.Checked = True Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                End If
                toolbasebold.Checked = False
            End If

        End If
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Italic counterpart of toolbasebold_Click, with the same flip-then-apply and apply-then-flip
    ''' paths.
    ''' </summary>
    Private Sub toolbasext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolbasext.Click
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 1
        RichTextBox1.Select()
        Dim tmpfont As Font
        tmpfont = RichTextBox1.SelectionFont
        If hl_start <> -1 Then
            Dim i As Integer
            If toolbasext.Checked = True Then
                toolbasext.Checked = False
            Else
                toolbasext.Checked = True
            End If
            For i = 1 To 3
                If i = 1 Then
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = hlnow_start
                ElseIf i = 2 Then
                    RichTextBox1.SelectionStart = hlnow_start + 2
                    RichTextBox1.SelectionLength = hl_start - hlnow_start - 2
                Else
                    RichTextBox1.SelectionStart = hl_start + 2
                    RichTextBox1.SelectionLength = RichTextBox1.Text.Length - hl_start - 2
                End If
                If toolbasext.Checked = False Then
                    If toolbasebold.Checked = True Then
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                    Else
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                    End If
                Else
                    If toolbasebold.Checked = True Then
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                    Else
                        RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                    End If
                End If
            Next
        Else
            RichTextBox1.SelectAll()
            If toolbasext.Checked = False Then
                If toolbasebold.Checked = True Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                End If
                toolbasext.Checked = True
            Else
                If toolbasebold.Checked = True Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                End If
                toolbasext.Checked = False
            End If

        End If
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Applies the picked fore colour to the base stretches and keeps it in tmpbaseforecolor, so a
    ''' later out rebuild paints it again. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        If hl_start <> -1 And hl_start <> 0 Then
            Dim i As Integer
            For i = 1 To 3
                If i = 1 Then
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = hlnow_start
                ElseIf i = 2 Then
                    RichTextBox1.SelectionStart = hlnow_start + 2
                    RichTextBox1.SelectionLength = hl_start - hlnow_start - 2
                Else
                    RichTextBox1.SelectionStart = hl_start + 2
                    RichTextBox1.SelectionLength = RichTextBox1.Text.Length - hl_start - 2
                End If
                RichTextBox1.SelectionColor = ColorDialog1.Color
            Next
        Else
            RichTextBox1.SelectAll()
            RichTextBox1.SelectionColor = ColorDialog1.Color
        End If
        tmpbaseforecolor = ColorDialog1.Color
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' As ToolStripButton3_Click, for the back colour. tmpbasebackcolor is also the value
    ''' Button2_Click saves, since the back colour is not read back from the preview.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        If hl_start <> -1 And hl_start <> 0 Then
            Dim i As Integer

            For i = 1 To 3
                If i = 1 Then
                    RichTextBox1.SelectionStart = 0
                    RichTextBox1.SelectionLength = hlnow_start
                ElseIf i = 2 Then
                    RichTextBox1.SelectionStart = hlnow_start + 2
                    RichTextBox1.SelectionLength = hl_start - hlnow_start - 2
                Else
                    RichTextBox1.SelectionStart = hl_start + 2
                    RichTextBox1.SelectionLength = RichTextBox1.Text.Length - hl_start - 2
                End If
                RichTextBox1.SelectionBackColor = ColorDialog1.Color
            Next
        Else
            RichTextBox1.SelectAll()
            RichTextBox1.SelectionBackColor = ColorDialog1.Color
        End If
        tmpbasebackcolor = ColorDialog1.Color
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub
    '''''''非hlnow的字体格式设置
    Private Sub toolhlfont_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlfont.SelectedIndexChanged

        ' Skips the work on an empty preview, for example after Button1_Click has cleared it, and
        ' on one without the keyword (hl_start -1).
        If RichTextBox1.Text <> "" And hl_start <> -1 Then
            RichTextBox1.SelectionStart = hl_start  '避免出错
            ' The font is read from the first character alone: under Mono a selection that ends
            ' where a wrapped line ends has no SelectionFont. The same holds in the seven below.
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            ' Two characters, because the keyword 显示 spans hl_start and hl_start + 1.
            RichTextBox1.SelectionLength = 2
            '设置字体
            Try
                ' Only the family changes; size and style stay as read. Any exception, such as the
                ' ArgumentException FontFamily throws for a name it does not know, is swallowed
                ' and leaves the span unchanged.
                RichTextBox1.SelectionFont = New Font(New FontFamily(toolhlfont.Text), tmpfont.Size, tmpfont.Style)
            Catch ex As Exception

            End Try

            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' The last assignment in the Try sets the result: family from toolhlfont, size from toolhlsize
    ''' through haotobang, and style from the two hl toggles rather than from the span. Size text
    ''' that haotobang cannot convert lands in the Catch, and the span stays unchanged.
    ''' </summary>
    Private Sub toolhlsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlsize.SelectedIndexChanged

        If RichTextBox1.Text <> "" And hl_start <> -1 Then
            RichTextBox1.SelectionStart = hl_start  '避免出错
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            RichTextBox1.SelectionLength = 2
            Try
                RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), tmpfont.Style)
                If toolhlbold.Checked = True Then
                    If toolhlxt.Checked = False Then
                        RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Bold)
                    Else
                        RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Bold Or FontStyle.Italic)
                    End If
                Else
                    If toolhlxt.Checked = False Then
                        RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Regular)
                    Else
                        RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Italic)
                    End If
                End If

            Catch ex As Exception

            End Try

            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Reads the state before toggling, so Checked on means bold is being removed. The style is
    ''' built from the new bold state and the italic toggle, then Checked is flipped to match.
    ''' Family and size come from the keyword's first character.
    ''' </summary>
    Private Sub toolhlbold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlbold.Click
        If RichTextBox1.Text <> "" And hl_start <> -1 Then
            RichTextBox1.SelectionStart = hl_start
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            RichTextBox1.SelectionLength = 2
            If toolhlbold.Checked = True Then
                If toolhlxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                End If
                toolhlbold.Checked = False
            Else
                If toolhlxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                End If
                toolhlbold.Checked = True
            End If
            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Italic counterpart of toolhlbold_Click, on the same two characters.
    ''' </summary>
    Private Sub toolhlxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlxt.Click

        If RichTextBox1.Text <> "" And hl_start <> -1 Then
            RichTextBox1.SelectionStart = hl_start
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            RichTextBox1.SelectionLength = 2    '''目前理因空白字符和非空白字符均为一个Unicode
            If toolhlxt.Checked = True Then
                If toolhlbold.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                End If
                toolhlxt.Checked = False
            Else
                If toolhlbold.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                End If
                toolhlxt.Checked = True
            End If
            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Colours the hl keyword and keeps the colour in tmphlforecolor for rebuilds. Button2_Click
    ''' saves the fore colour read back at hl_start, which matches this one while the preview is
    ''' current.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        If hl_start <> -1 Then
            RichTextBox1.SelectionStart = hl_start
            RichTextBox1.SelectionLength = 2
            RichTextBox1.SelectionColor = ColorDialog1.Color
        End If
        tmphlforecolor = ColorDialog1.Color
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' The hl back colour reaches the settings only through tmphlbackcolor, which Button2_Click
    ''' saves.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        If hl_start <> -1 Then
            RichTextBox1.SelectionStart = hl_start
            RichTextBox1.SelectionLength = 2
            RichTextBox1.SelectionBackColor = ColorDialog1.Color
        End If
        tmphlbackcolor = ColorDialog1.Color
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub
    '''''''hlnow的字体格式设置
    Private Sub toolhlnowfont_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlnowfont.SelectedIndexChanged
        If RichTextBox1.Text <> "" And hlnow_start <> -1 Then
            RichTextBox1.SelectionStart = hlnow_start  '避免出错
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            RichTextBox1.SelectionLength = 2
            '设置字体
            Try
                RichTextBox1.SelectionFont = New Font(New FontFamily(toolhlnowfont.Text), tmpfont.Size, tmpfont.Style)
            Catch ex As Exception

            End Try

            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Unlike toolhlsize, family and style stay as read from the span, and only the size changes.
    ''' </summary>
    Private Sub toolhlnowsize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlnowsize.SelectedIndexChanged
        If RichTextBox1.Text <> "" And hlnow_start <> -1 Then
            RichTextBox1.SelectionStart = hlnow_start  '避免出错
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            RichTextBox1.SelectionLength = 2
            Try
                RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, haotobang(toolhlnowsize.Text), tmpfont.Style)
            Catch ex As Exception

            End Try

            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Same toggle logic as toolhlbold_Click, applied at hlnow_start.
    ''' </summary>
    Private Sub toolhlnowbold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlnowbold.Click
        If RichTextBox1.Text <> "" And hlnow_start <> -1 Then
            RichTextBox1.SelectionStart = hlnow_start
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            RichTextBox1.SelectionLength = 2
            If toolhlnowbold.Checked = True Then
                If toolhlnowxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                End If
                toolhlnowbold.Checked = False
            Else
                If toolhlnowxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                End If
                toolhlnowbold.Checked = True
            End If
            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Italic counterpart of toolhlnowbold_Click at hlnow_start.
    ''' </summary>
    Private Sub toolhlnowxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolhlnowxt.Click
        If RichTextBox1.Text <> "" And hlnow_start <> -1 Then
            RichTextBox1.SelectionStart = hlnow_start
            RichTextBox1.SelectionLength = 1
            Dim tmpfont As Font
            tmpfont = RichTextBox1.SelectionFont
            RichTextBox1.SelectionLength = 2
            If toolhlnowxt.Checked = True Then
                If toolhlnowbold.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Regular)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold)
                End If
                toolhlnowxt.Checked = False
            Else
                If toolhlnowbold.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Italic)
                Else
                    RichTextBox1.SelectionFont = New Font(tmpfont.FontFamily, tmpfont.Size, FontStyle.Bold Or FontStyle.Italic)
                End If
                toolhlnowxt.Checked = True
            End If
            RichTextBox1.SelectionStart = 0
            RichTextBox1.SelectionLength = 0
        End If
    End Sub

    ''' <summary>
    ''' Current-highlight fore colour, kept in tmphlnowforecolor so rebuilds paint it again.
    ''' </summary>
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        If hlnow_start <> -1 Then
            RichTextBox1.SelectionStart = hlnow_start
            RichTextBox1.SelectionLength = 2
            RichTextBox1.SelectionColor = ColorDialog1.Color
        End If
        tmphlnowforecolor = ColorDialog1.Color
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' tmphlnowbackcolor is the value Button2_Click saves as the current highlight's back colour.
    ''' </summary>
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        If hlnow_start <> -1 Then
            RichTextBox1.SelectionStart = hlnow_start
            RichTextBox1.SelectionLength = 2
            RichTextBox1.SelectionBackColor = ColorDialog1.Color
        End If
        tmphlnowbackcolor = ColorDialog1.Color
        RichTextBox1.SelectionStart = 0
        RichTextBox1.SelectionLength = 0
    End Sub


    ''' <summary>
    ''' Paints the whole preview: base font and colours over all text first, then the hl and hlnow
    ''' fonts and colours over their two characters, so the later spans overwrite the base format.
    ''' Fonts come from the toolbar combos and toggles, colours from the arguments. hlstart only
    ''' decides whether the highlights are painted; the spans are placed with the hl_start and
    ''' hlnow_start fields, which out has just set.
    ''' </summary>
    Public Sub basegs(forecolor As Color, backcolor As Color, hlforecolor As Color, hlbackcolor As Color, hlnowforecolor As Color, hlnowbackcolor As Color, hlstart As Integer)
        RichTextBox1.SelectAll()
        ' The base style follows the two base toggles, and the size text goes through haotobang,
        ' so a typed number is accepted as well as a name.
        If toolbasebold.Checked = False Then
            If toolbasext.Checked = False Then
                RichTextBox1.SelectionFont = New Font(toolbasefont.Text, haotobang(toolbasesize.Text), FontStyle.Regular)
            Else
                RichTextBox1.SelectionFont = New Font(toolbasefont.Text, haotobang(toolbasesize.Text), FontStyle.Italic)
            End If
        Else
            If toolbasext.Checked = False Then
                RichTextBox1.SelectionFont = New Font(toolbasefont.Text, haotobang(toolbasesize.Text), FontStyle.Bold)
            Else
                RichTextBox1.SelectionFont = New Font(toolbasefont.Text, haotobang(toolbasesize.Text), FontStyle.Bold Or FontStyle.Italic)
            End If
        End If
        RichTextBox1.SelectionColor = forecolor
        RichTextBox1.SelectionBackColor = backcolor
        RichTextBox1.SelectionLength = 0
        If hlstart <> -1 Then
            RichTextBox1.SelectionStart = hl_start
            RichTextBox1.SelectionLength = 2
            If toolhlbold.Checked = False Then
                If toolhlxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Regular)
                Else
                    RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Italic)
                End If
            Else
                If toolhlxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Bold)
                Else
                    RichTextBox1.SelectionFont = New Font(toolhlfont.Text, haotobang(toolhlsize.Text), FontStyle.Bold Or FontStyle.Italic)
                End If
            End If
            RichTextBox1.SelectionColor = hlforecolor
            RichTextBox1.SelectionBackColor = hlbackcolor
            RichTextBox1.SelectionLength = 0
            ' hlnow is painted after hl, so with both fields equal, as when the keyword occurs
            ' once, the current-highlight format is the one left.
            RichTextBox1.SelectionStart = hlnow_start
            RichTextBox1.SelectionLength = 2
            If toolhlnowbold.Checked = False Then
                If toolhlnowxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(toolhlnowfont.Text, haotobang(toolhlnowsize.Text), FontStyle.Regular)
                Else
                    RichTextBox1.SelectionFont = New Font(toolhlnowfont.Text, haotobang(toolhlnowsize.Text), FontStyle.Italic)
                End If
            Else
                If toolhlnowxt.Checked = False Then
                    RichTextBox1.SelectionFont = New Font(toolhlnowfont.Text, haotobang(toolhlnowsize.Text), FontStyle.Bold)
                Else
                    RichTextBox1.SelectionFont = New Font(toolhlnowfont.Text, haotobang(toolhlnowsize.Text), FontStyle.Bold Or FontStyle.Italic)
                End If
            End If
            RichTextBox1.SelectionColor = hlnowforecolor
            RichTextBox1.SelectionBackColor = hlnowbackcolor
            RichTextBox1.SelectionLength = 0
        End If
    End Sub
    ''' <summary>
    ''' Unchecking also empties the separator fields and checks, so checking again starts from blank
    ''' values.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            txt_Pchr.Enabled = True
            txt_nchr.Enabled = True
            chk_pchr.Enabled = True
            chk_nchr.Enabled = True
            Label15.Enabled = True
            Label16.Enabled = True
        Else
            txt_Pchr.Text = ""
            txt_nchr.Text = ""
            chk_pchr.Checked = False
            chk_nchr.Checked = False
            txt_Pchr.Enabled = False
            txt_nchr.Enabled = False
            chk_pchr.Enabled = False
            chk_nchr.Enabled = False
            Label15.Enabled = False
            Label16.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only digits, Backspace and Tab reach the box; every other typed character is swallowed,
    ''' which keeps typed text numeric for CInt in Button2_Click.
    ''' </summary>
    Private Sub txt_pre_n_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_pre_n.KeyPress

        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Tab
            Case Else
                e.Handled = True
        End Select

    End Sub

    ''' <summary>
    ''' Same filter as txt_pre_n_KeyPress.
    ''' </summary>
    Private Sub txt_next_n_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_next_n.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Tab
            Case Else
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' An emptied box becomes "0" when focus leaves, so CInt in Button2_Click does not get empty
    ''' text from it.
    ''' </summary>
    Private Sub txt_pre_n_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_pre_n.LostFocus

        If txt_pre_n.Text = "" Then
            txt_pre_n.Text = 0
        End If

    End Sub

    ''' <summary>
    ''' Same rule as txt_pre_n_LostFocus.
    ''' </summary>
    Private Sub txt_next_n_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_next_n.LostFocus

        If txt_next_n.Text = "" Then
            txt_next_n.Text = 0
        End If

    End Sub
End Class
