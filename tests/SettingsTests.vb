Imports SOLNOTEC

''' <summary>Settings1: the keyword history and the output format dialog (out_set).</summary>
Public Class SettingsTests

    ''' <summary>
    ''' The keyword history, read as the items of the keyword box on the UI thread.
    ''' </summary>
    Private Shared Function Items(ByVal f As Form1) As String()
        Return Ui.Run(Function() f.txt_keyword.Items.Cast(Of String).ToArray())
    End Function

    ''' <summary>输出格式 opens the dialog.</summary>
    Private Shared Function OpenDialog(ByVal f As Form1) As out_set
        Return Ui.Run(Function()
                          f.Button4.PerformClick()
                          ' The dialog is reached through its default instance, the one Button4's
                          ' handler opens.
                          Return Forms.out_set
                      End Function)
    End Function

    ''' <summary>
    ''' Loads a folder holding only a.txt and searches it once, which also puts the keyword in the
    ''' history.
    ''' </summary>
    Private Shared Function OneFile(ByVal text As String, ByVal keyword As String, ByRef p As String) As Form1
        Dim d As String = NewFolder()
        p = Put(d, "a.txt", text)
        Dim f As Form1 = Loaded(d, "chk_txt")
        Search(f, keyword)
        Return f
    End Function

    <Fact>
    Public Sub Each_new_keyword_is_kept_five_at_most_and_listed_after_a_restart()
        Dim p As String = Nothing
        Dim f As Form1 = OneFile("k1 k2 k3 k4 k5 k6", "k1", p)
        ' After k1 come six more searches: the history keeps five keywords and drops the oldest,
        ' k1, when a sixth arrives; a second search for k4 neither adds it again nor moves it.
        For Each k As String In {"k2", "k3", "k4", "k5", "k6", "k4"}
            Search(f, k)
        Next
        Dim kept As String() = {"k2", "k3", "k4", "k5", "k6"}
        Assert.Equal(kept, Items(f))
        ' Restart reads the settings as last saved, so the history was saved as well.
        Dim g As Form1 = Ui.Restart()
        Assert.Equal(kept, Items(g))
        ' The other settings came through the saves too.
        Choose(g, Path.GetDirectoryName(p))
        Ui.LoadFiles(g)
        Search(g, "k6")
        SelectNode(g, "0_0")
        ' The text is short enough to be the whole snippet, written in the default format with its
        ' two closing line breaks.
        Assert.Equal("1、k1 k2 k3 k4 k5 k6" & vbLf & "（" & p & "）" & vbLf & vbLf, Ui.Run(Function() g.RichTextBox1.Text))
    End Sub

    <Fact>
    Public Sub The_format_buttons_build_the_format_and_preview_and_saving_changes_the_results()
        Dim p As String = Nothing
        Dim f As Form1 = OneFile("one apple", "apple", p)
        Dim o As out_set = OpenDialog(f)
        ' The default format as tokens, each ending in "|".
        Assert.Equal("n|context|lf|（|pth|）|lf|", Ui.Run(Function() o.TextBox1.Text))
        Ui.Run(Sub()
                   ' Button1 empties both the format and the preview before they are built again.
                   o.Button1.PerformClick()
                   Assert.Equal("", o.TextBox1.Text & o.RichTextBox1.Text)
                   o.set_num.PerformClick()
                   ' Without the keyword in the preview the current-hit row keeps its colour for later.
                   o.toolhlnowbold.PerformClick()
                   ' Ui answers the colour dialog with OK, so the colour set here is the one taken
                   ' for the current hit's text.
                   o.ColorDialog1.Color = Color.Green
                   o.ToolStripButton9.PerformClick()
                   o.set_get.PerformClick()
                   ' set_str adds the text of TextBox2 as a literal token; set_cr adds an lf
                   ' token.
                   o.TextBox2.Text = " @ "
                   o.set_str.PerformClick()
                   o.set_pth.PerformClick()
                   o.set_cr.PerformClick()
               End Sub)
        Assert.Equal("n|context| @ |pth|lf|", Ui.Run(Function() o.TextBox1.Text))
        ' The preview writes the format over two sample results and sample paths, with an empty
        ' line after each.
        Assert.Equal({"1、这是显示的是一段测试文本，它是检索到的结果。本段文本中的高亮关键词是当前高亮关键词。 @ D:\test\a.txt", "",
                      "2、这里是第二段检索结果，当您在【检索结果列表】中选择了单一结果节点时，我是不会显示的。 @ D:\test\例子\b.txt", ""},
                     Ui.Run(Function() o.RichTextBox1.Lines))
        ' Button2 saves the format and the colour and closes the dialog.
        Ui.Run(Sub() o.Button2.PerformClick())
        Assert.True(Ui.Run(Function() o.IsDisposed))
        Assert.Equal("n|context| @ |pth|lf| Color [Green]", Ui.Run(Function() Settings1.Default.set_out & " " & Settings1.Default.hlnowforecolor.ToString()))
        SelectNode(f, "0_0")
        ' The main window now writes the number, the snippet, " @ " and the path, then the lf
        ' token's line break and the one that follows each result.
        Assert.Equal("1、one apple @ " & p & vbLf & vbLf, Ui.Run(Function() f.RichTextBox1.Text))
    End Sub

    <Fact>
    Public Sub Saving_refuses_a_format_without_the_result()
        Dim f As Form1 = Ui.Fresh()
        Dim o As out_set = OpenDialog(f)
        Ui.Run(Sub()
                   ' A format without the context token.
                   o.TextBox1.Text = "n|pth|"
                   o.Button2.PerformClick()
               End Sub)
        ' Saving is refused with a message, the dialog stays open, and the saved format keeps its
        ' default.
        Assert.Equal({"显示内容中未包含" & ChrW(&H201C) & "结果" & ChrW(&H201D) & "段，请至少添加一次。"}, Ui.TakeMessages())
        Assert.False(Ui.Run(Function() o.IsDisposed))
        Assert.Equal("n|context|lf|（|pth|）|lf|", Ui.Run(Function() Settings1.Default.set_out))
    End Sub

    <Fact>
    Public Sub Fonts_and_colours_of_the_three_kinds_of_text_are_saved_and_shown()
        Dim p As String = Nothing
        Dim f As Form1 = OneFile("one apple", "apple", p)
        Dim o As out_set = OpenDialog(f)
        Ui.Run(Sub()
                   ' Index 9 of the size list is 12 points, as the assert below shows.
                   o.toolbasesize.SelectedIndex = 9
                   o.toolbasebold.PerformClick()
                   ' Italic for the current-hit text; ToolStripButton3 and ToolStripButton9 then
                   ' take the base and current-hit fore colours from the colour dialog.
                   o.toolhlnowxt.PerformClick()
                   o.ColorDialog1.Color = Color.Blue
                   o.ToolStripButton3.PerformClick()
                   o.ColorDialog1.Color = Color.Red
                   o.ToolStripButton9.PerformClick()
                   ' The preview starts in base format, and the current hit begins at hlnow_start.
                   o.RichTextBox1.Select(0, 1)
                   Assert.Equal("True 12 Color [Blue]", o.RichTextBox1.SelectionFont.Bold & " " & o.RichTextBox1.SelectionFont.Size & " " & o.RichTextBox1.SelectionColor.ToString())
                   o.RichTextBox1.Select(o.hlnow_start, 2)
                   Assert.Equal("True Color [Red]", o.RichTextBox1.SelectionFont.Italic & " " & o.RichTextBox1.SelectionColor.ToString())
                   o.Button2.PerformClick()
               End Sub)
        Ui.Run(Sub()
                   Dim s As Settings1 = Settings1.Default
                   Assert.Equal("True 12 Color [Blue] True Color [Red]", s.basefont.Bold & " " & s.basefont.Size & " " & s.baseforecolor.ToString() & " " & s.hlnowfont.Italic & " " & s.hlnowforecolor.ToString())
               End Sub)
        ' Choosing a result applies the saved base font and colour to the first box; in the
        ' second, blue base text reads as "?" in Marks, so it is mapped to dots before the red
        ' current hit is checked.
        SelectNode(f, "0_0")
        Ui.Run(Sub()
                   Assert.Equal("True 12 Color [Blue]", f.RichTextBox1.Font.Bold & " " & f.RichTextBox1.Font.Size & " " & f.RichTextBox1.ForeColor.ToString())
                   Assert.Equal("....RRRRR", Marks(f.RichTextBox2).Replace("?", "."))
               End Sub)
    End Sub

    <Fact>
    Public Sub Bold_then_italic_in_the_current_hit_row_saves_both()
        Dim o As out_set = OpenDialog(Ui.Fresh())
        Ui.Run(Sub()
                   ' The two style buttons add up: bold then italic saves both flags, not just the
                   ' last.
                   o.toolhlnowbold.PerformClick()
                   o.toolhlnowxt.PerformClick()
                   o.Button2.PerformClick()
               End Sub)
        Assert.Equal(FontStyle.Bold Or FontStyle.Italic, Ui.Run(Function() Settings1.Default.hlnowfont.Style))
    End Sub

    <Fact>
    Public Sub Saving_keeps_each_back_colour_and_after_the_defaults_saves_those()
        Dim f As Form1 = Ui.Fresh()
        Ui.Run(Sub()
                   ' A base back colour is saved before the dialog opens, so the dialog starts
                   ' from red.
                   Settings1.Default.basebackcolor = Color.Red
                   Settings1.Default.Save()
               End Sub)
        Dim o As out_set = OpenDialog(f)
        ' Cancel in the colour dialog keeps the colour.
        Ui.Answer = Sub(d) Ui.Press(d, "cancelButton")
        Ui.Run(Sub()
                   o.ColorDialog1.Color = Color.Blue
                   o.ToolStripButton8.PerformClick()
                   o.Button2.PerformClick()
               End Sub)
        Ui.Answer = Nothing
        Assert.Equal({Color.Red, Color.Fuchsia, Color.Yellow}, Ui.Run(Function() {Settings1.Default.basebackcolor, Settings1.Default.hlbackcolor, Settings1.Default.hlnowbackcolor}))
        ' A colour picked before the defaults is gone from the preview that a token button builds.
        o = OpenDialog(f)
        Ui.Run(Sub()
                   o.ColorDialog1.Color = Color.Blue
                   o.ToolStripButton3.PerformClick()
                   o.Button4.PerformClick()
                   o.set_num.PerformClick()
                   o.Button2.PerformClick()
               End Sub)
        Assert.Equal({Color.White, Color.Black}, Ui.Run(Function() {Settings1.Default.basebackcolor, Settings1.Default.baseforecolor}))
    End Sub

    <Fact>
    Public Sub The_snippet_settings_are_saved_shown_again_and_bound_the_snippets()
        Dim p As String = Nothing
        Dim f As Form1 = OneFile("甲。" & vbCrLf & "乙有苹果，丙。丁", "苹果", p)
        Dim o As out_set = OpenDialog(f)
        Ui.Run(Sub()
                   ' CheckBox1 checked is saved as basic_out False; "^p" is saved as a line feed
                   ' and shown back as one.
                   o.CheckBox1.Checked = True
                   o.txt_Pchr.Text = "^p"
                   o.txt_nchr.Text = "。"
                   ' Only the end string is kept in the snippet; the start string is left out.
                   o.chk_nchr.Checked = True
                   o.txt_pre_n.Text = "20"
                   o.txt_next_n.Text = "30"
                   o.Button2.PerformClick()
               End Sub)
        Ui.Run(Sub()
                   Dim s As Settings1 = Settings1.Default
                   Assert.Equal({"False", vbLf, "。", "False", "True", "20", "30"},
                                {CStr(s.basic_out), s.outchr_pre, s.outchr_next, CStr(s.prechr_ild), CStr(s.nextchr_ild), CStr(s.outn_pre), CStr(s.outn_next)})
               End Sub)
        o = OpenDialog(f)
        Assert.Equal("True " & vbLf & " 。 False True 20 30", Ui.Run(Function() o.CheckBox1.Checked & " " & o.txt_Pchr.Text & " " & o.txt_nchr.Text & " " &
                                                                      o.chk_pchr.Checked & " " & o.chk_nchr.Checked & " " & o.txt_pre_n.Text & " " & o.txt_next_n.Text))
        ' The snippet starts after the line break before 乙, leaving it out, and ends with the 。
        ' after 丙, which is kept.
        Search(f, "苹果")
        Assert.Equal("1、乙有苹果，丙。", Ui.Run(Function() f.TreeView1.Nodes(0).Nodes(0).Nodes(0).Text))
    End Sub

    <Fact>
    Public Sub Cancel_closes_without_saving_and_defaults_restore_and_clear_the_history()
        Dim p As String = Nothing
        Dim f As Form1 = OneFile("one apple", "apple", p)
        Dim o As out_set = OpenDialog(f)
        Ui.Run(Sub()
                   o.TextBox1.Text = "context|"
                   ' Button3 closes the dialog, and the format typed here is not saved.
                   o.Button3.PerformClick()
               End Sub)
        Assert.True(Ui.Run(Function() o.IsDisposed))
        Assert.Equal("n|context|lf|（|pth|）|lf|", Ui.Run(Function() Settings1.Default.set_out))

        o = OpenDialog(f)
        Ui.Run(Sub()
                   o.TextBox1.Text = "context|"
                   o.toolbasebold.PerformClick()
                   o.toolhlsize.SelectedIndex = 0
                   o.CheckBox1.Checked = True
                   o.txt_pre_n.Text = "3"
                   ' Button4 puts each control shown back to its default, including the 五号 size
                   ' for hit text and 15 characters before the hit.
                   o.Button4.PerformClick()
               End Sub)
        Assert.Equal("n|context|lf|（|pth|）|lf| False False 五号 15", Ui.Run(Function() o.TextBox1.Text & " " & o.toolbasebold.Checked & " " & o.CheckBox1.Checked & " " & o.toolhlsize.Text & " " & o.txt_pre_n.Text))
        ' The defaults also empty the keyword history, both in the window and in what is saved.
        Assert.Empty(Items(f))
        Assert.Empty(Items(Ui.Restart()))
    End Sub

End Class
