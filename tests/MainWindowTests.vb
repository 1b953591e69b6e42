Imports System.Reflection
Imports SOLNOTEC

''' <summary>The start, the folder, the type options, the text boxes' menu and the tray menu.</summary>
Public Class MainWindowTests

    <Fact>
    Public Sub The_start_opens_Form1_which_lists_the_saved_keywords()
        Ui.Fresh()
        Dim items As String() = Ui.Run(Function()
                                           ' The keywords are saved before a new main form is
                                           ' built, so the form finds them in the settings when it
                                           ' loads.
                                           Settings1.Default.keyword1 = "甲"
                                           Settings1.Default.keyword2 = "乙"
                                           Settings1.Default.Save()
                                           ' The default instance is cleared so that
                                           ' OnCreateMainForm, reached by reflection because it is
                                           ' not public, builds a new Form1. Assert.Same then
                                           ' checks that MainForm is that default instance.
                                           Forms.Form1 = Nothing
                                           Dim app As New Global.SOLNOTEC.My.MyApplication()
                                           Dim t As Type = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase)
                                           app.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
                                           Dim main As Form = CType(t.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Form)
                                           Assert.Same(Forms.Form1, main)
                                           main.Show()
                                           Return Forms.Form1.txt_keyword.Items.Cast(Of String).ToArray()
                                       End Function)
        Assert.Equal({"甲", "乙"}, items)
    End Sub

    <Fact>
    Public Sub Choosing_a_folder_fills_the_path_and_Label7_judges_it()
        Dim f As Form1 = Ui.Fresh()
        Dim d As String = NewFolder()
        Choose(f, d)
        ' For an existing folder, Label7 stays empty. A relative path such as "docs" gets the
        ' error message.
        Assert.Equal(d & "|", Ui.Run(Function() f.txt_pth.Text & "|" & f.Label7.Text))
        Ui.Run(Sub() f.txt_pth.Text = "docs")
        Assert.Equal("路径不合法，请重新输入或点击【选择路径】按钮添加！", Ui.Run(Function() f.Label7.Text))
    End Sub

    <Fact>
    Public Sub The_type_options_show_their_choices_and_all_ticks_every_type()
        Dim f As Form1 = Ui.Fresh()
        ' The string has four v or - marks for the visibility of the four option buttons. Then
        ' come five x or - marks for the type ticks, a space, and the two labels.
        Dim state As Func(Of String) = Function() Ui.Run(Function() String.Concat(
            {f.RadioButton1, f.RadioButton2, f.xmlcontext, f.xmlsouc}.Select(Function(r) If(r.Visible, "v", "-")).Concat(
            {f.chk_txt, f.chk_rtf, f.chk_doc, f.chk_htm, f.chk_xml}.Select(Function(c) If(c.Checked, "x", "-")))) & " " & f.lb_do.Text & f.lb_pth.Text)
        ' At the start only chk_txt is ticked and no option button shows. Ticking chk_htm shows
        ' the two html options.
        Assert.Equal("----x---- ", state())
        Ui.Run(Sub() f.chk_htm.Checked = True)
        Assert.Equal("vv--x--x- ", state())
        Ui.Run(Sub()
                   f.chk_htm.Checked = False
                   f.chk_xml.Checked = True
               End Sub)
        Assert.Equal("--vvx---x ", state())
        Ui.Run(Sub() f.chk_doc.Checked = True)
        ' Ticking chk_doc writes the Word warning to lb_do. It stays there until every type is
        ' cleared.
        Assert.Equal("--vvx-x-x 重要提示：为保证程序正常运行请关闭要检索的所有word文件后再加载文件！", state())
        Ui.Run(Sub() f.Chk_all.Checked = True)
        Assert.Equal("vvvvxxxxx 重要提示：为保证程序正常运行请关闭要检索的所有word文件后再加载文件！", state())
        Ui.Run(Sub() f.Chk_all.Checked = False)
        ' Clearing Chk_all clears every type, including chk_txt, and hides the options and the
        ' warning.
        Assert.Equal("--------- ", state())
    End Sub

    <Fact>
    Public Sub The_type_boxes_and_the_refine_box_lie_inside_their_group_clear_of_the_keyword_box()
        Dim f As Form1 = Ui.Fresh()
        Ui.Run(Sub()
                   For Each c As Control In {f.chk_txt, f.chk_rtf, f.chk_doc, f.chk_htm, f.chk_xml, f.Chk_all, f.rztsearch_chk}
                       ' Bounds are in the parent's coordinates. The check therefore treats each
                       ' box as a direct child of GroupBox2, compared with the group's client
                       ' area.
                       Assert.True(f.GroupBox2.ClientRectangle.Contains(c.Bounds), c.Name & " " & c.Bounds.ToString())
                       Assert.False(c.Bounds.IntersectsWith(f.txt_keyword.Bounds), c.Name & " " & c.Bounds.ToString())
                   Next
               End Sub)
    End Sub

    ''' <summary>A right-click on a box: the button's down and up messages; the up shows the box's menu.</summary>
    Private Shared Sub RightClick(ByVal box As RichTextBox)
        ' WndProc is protected, so it is called through reflection. &H204 and &H205 are the right
        ' button down and up messages. wParam 2 marks the right button. lParam packs x = 5 into
        ' the low word and y = 5 into the high word, which gives 327685.
        Dim wndProc As MethodInfo = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each msg As Integer In {&H204, &H205}
            wndProc.Invoke(box, {Message.Create(box.Handle, msg, New IntPtr(2), New IntPtr(5 + (5 << 16)))})
        Next
    End Sub

    <Fact>
    Public Sub The_text_box_menu_selects_all_copies_and_sets_the_font()
        Dim f As Form1 = Ui.Fresh()
        Ui.Answer = Sub(d)
                        Dim sizes As ListBox = CType(Ui.Field(d, "fontsizeListBox"), ListBox)
                        ' The answer picks "20" in the size list. If that entry were missing,
                        ' IndexOf would give -1 and no size would be selected.
                        sizes.SelectedIndex = sizes.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToList().IndexOf("20")
                        Ui.Press(d, "okButton")
                    End Sub
        Ui.Run(Sub()
                   f.RichTextBox1.Text = "结果"
                   RightClick(f.RichTextBox1)
                   ' RichTextBox1 has no selection, so the size applies to the whole box.
                   f.字体ToolStripMenuItem.PerformClick()
                   f.RichTextBox2.Text = "全文 text"
                   RightClick(f.RichTextBox2)
                   ' Select all, then copy, puts the full text on the clipboard. The font change
                   ' after that applies to the seven selected characters of "全文 text" and leaves
                   ' the box's own Font unchanged.
                   f.全选ToolStripMenuItem.PerformClick()
                   RightClick(f.RichTextBox2)
                   f.复制ToolStripMenuItem.PerformClick()
                   RightClick(f.RichTextBox2)
                   f.字体ToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Equal("全文 text", Ui.Run(Function() Clipboard.GetText()))
        ' With no selection the whole box takes the font, else the selection.
        Assert.Equal("20 7 20 False", Ui.Run(Function() f.RichTextBox1.Font.Size & " " & f.RichTextBox2.SelectionLength & " " &
                                                           f.RichTextBox2.SelectionFont.Size & " " & (f.RichTextBox2.Font.Size = 20)))
        ' Cancel leaves the font.
        Ui.Answer = Sub(d) Ui.Press(d, "cancelButton")
        ' The cancelled dialog must leave RichTextBox1 at size 20.
        Ui.Run(Sub()
                   RightClick(f.RichTextBox1)
                   f.字体ToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Equal(20, Ui.Run(Function() f.RichTextBox1.Font.Size))
    End Sub

    <Fact>
    Public Sub The_tray_menu_opens_settings_help_and_about_and_exits()
        Dim f As Form1 = Ui.Fresh()
        Ui.Run(Sub()
                   ' Settings and About show their default form instances. Help and exit are then
                   ' pressed on the same form.
                   f.设置ToolStripMenuItem.PerformClick()
                   Assert.True(Forms.out_set.Visible)
                   f.关于ToolStripMenuItem.PerformClick()
                   Assert.True(Forms.about.Visible)
                   f.帮助ToolStripMenuItem.PerformClick()
                   f.icon_close.PerformClick()
               End Sub)
        ' Mono's program keeps running while the icon is shown.
        Assert.Equal("True False", Ui.Run(Function() f.IsDisposed & " " & f.NotifyIcon1.Visible))
    End Sub

    <Fact>
    Public Sub About_shows_the_name_and_version_and_its_button_closes_it()
        Ui.Fresh()
        Dim a As about = Ui.Run(Function()
                                    Forms.about.Show()
                                    Return Forms.about
                                End Function)
        ' My.Application.Info tells of the program that runs: SOLNOTEC.exe, or here the test runner.
        Dim info As ApplicationServices.AssemblyInfo = Global.SOLNOTEC.My.MyProject.Application.Info
        ' The expected text is built the same way about_Load builds it, from the Title and the
        ' Version.
        Assert.Equal(info.Title & " 版本 " & info.Version.ToString(), Ui.Run(Function() a.lb_name.Text & " " & a.lb_version.Text))
        Ui.Run(Sub() a.btn_ok.PerformClick())
        Assert.True(Ui.Run(Function() a.IsDisposed))
    End Sub

    <Fact>
    Public Sub Help_names_the_help_file_beside_the_program()
        ' Application.StartupPath is the folder of the program's exe when it runs.
        Dim exe As String = GetType(Form1).Assembly.Location
        ' help.chm must sit beside the assembly that holds Form1. "ITSF" is the signature that
        ' starts a compiled HTML help file.
        Dim chm As String = Path.Combine(Path.GetDirectoryName(exe), "help.chm")
        Assert.True(File.Exists(chm))
        Assert.Equal("ITSF", Text.Encoding.ASCII.GetString(File.ReadAllBytes(chm), 0, 4))
    End Sub

End Class
