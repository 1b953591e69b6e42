Imports SOLNOTEC

''' <summary>查找, 在结果中检索, the tree, the two boxes, stepping and the tree's menu (hanshu).</summary>
Public Class SearchTests

    ''' <summary>
    ''' a.txt's text: apple starts at index 4 and at index 20, so a box showing the whole file marks
    ''' four base characters, a hit, eleven base characters and the other hit, 25 characters in all.
    ''' </summary>
    Private Const A As String = "red apple and green apple"

    ''' <summary>a.txt (two hits) in the folder and sub/b.txt (one hit) below it, loaded in that order.</summary>
    Private Shared Function TwoFiles(ByRef pa As String, ByRef pb As String) As Form1
        Dim d As String = NewFolder()
        pa = Put(d, "a.txt", A)
        pb = Put(d, Path.Combine("sub", "b.txt"), "one apple")
        ' c.txt has no hit, and the tree asserted below lists only a.txt and sub/b.txt.
        Put(d, "c.txt", "no fruit")
        ' The results include sub/b.txt, so the loaded files reach into the subfolder.
        Dim f As Form1 = Loaded(d, "chk_txt", "chk_eab_sub")
        ' Marks reads red as R, so setting the current-hit colour to red before the search makes
        ' the current hit show as R in every Marks check below; other hits read W and base text
        ' reads as dots.
        Ui.Run(Sub() Settings1.Default.hlnowforecolor = Color.Red)
        ' The search finds three hits in two files, a.txt first and sub/b.txt second.
        Search(f, "apple")
        Return f
    End Function

    Private Shared Function Box1(ByVal f As Form1) As String
        Return Ui.Run(Function() f.RichTextBox1.Text)
    End Function

    <Fact>
    Public Sub Search_lists_the_hits_with_their_snippets_and_says_what_is_wrong()
        Dim pa As String = Nothing, pb As String = Nothing
        Dim f As Form1 = TwoFiles(pa, pb)
        ' Flattens the tree two levels down as "Name Text" lines: the root, then each file node
        ' followed by its hit nodes.
        Dim tree As String() = Ui.Run(Function()
                                          Dim lines As New List(Of String)
                                          Dim root As TreeNode = f.TreeView1.Nodes(0)
                                          lines.Add(root.Name & " " & root.Text)
                                          For Each n As TreeNode In root.Nodes
                                              lines.Add(n.Name & " " & n.Text)
                                              lines.AddRange(n.Nodes.Cast(Of TreeNode).Select(Function(c) c.Name & " " & c.Text))
                                          Next
                                          Return lines.ToArray()
                                      End Function)
        ' Node names are zero-based ("0|" for a file, "0_1" for its second hit) while the texts
        ' count from 1; both snippets are cut short by the snippet lengths, the first losing the
        ' final e of the second apple and the second starting inside the first apple.
        Assert.Equal({"root 在2个文件中共找到3条结果",
                      "0| 1，【" & pa & "】  2条  （" & pa & "）", "0_0 1、red apple and green appl", "0_1 2、pple and green apple",
                      "1| 2，【" & pb & "】  1条  （" & pb & "）", "1_0 1、one apple"}, tree)

        ' Enter in txt_keyword searches too.
        Ui.Run(Sub()
                   f.txt_keyword.Text = "green"
                   ' The handler is called directly with an Enter key, and the new search replaces
                   ' the whole tree.
                   Ui.Raise(f, "txt_keyword_KeyUp", New KeyEventArgs(Keys.Enter))
               End Sub)
        ' green occurs once, only in a.txt.
        Assert.Equal("在1个文件中共找到1条结果", Ui.Run(Function() f.TreeView1.Nodes(0).Text))

        ' An empty keyword and an unbalanced parenthesis each give one message box, and Ui keeps
        ' their texts in order.
        Search(f, "")
        Search(f, "(")
        Dim m As String() = Ui.TakeMessages()
        Assert.Equal("请输入查找内容", m(0))
        Assert.StartsWith("您输入的正则表达式有误:", m(1))
        ' A fresh window with nothing loaded refuses to search and asks for files to be loaded
        ' first.
        Search(Ui.Fresh(), "apple")
        Assert.Equal({"请先加载文件。"}, Ui.TakeMessages())
    End Sub

    <Fact>
    Public Sub Search_within_the_results_keeps_the_hits_whose_snippets_match()
        ' The first file has no hit of the new keyword.
        Dim d As String = NewFolder()
        Put(d, "b.txt", "one apple")
        Put(d, Path.Combine("sub", "a.txt"), "red apple pie and some green apple tart")
        Dim f As Form1 = Loaded(d, "chk_txt", "chk_eab_sub")
        Search(f, "apple")
        Assert.Equal("在2个文件中共找到3条结果", Ui.Run(Function() f.TreeView1.Nodes(0).Text))
        ' With this box checked, the next search filters the current hits by their snippets.
        Ui.Run(Sub() f.rztsearch_chk.Checked = True)
        ' A bad pattern only gives its message: the tree stays as it was and the box stays checked
        ' for the next search.
        Search(f, "(")
        Assert.StartsWith("您输入的正则表达式有误:", Ui.TakeMessages().Single())
        Assert.Equal("在2个文件中共找到3条结果", Ui.Run(Function() f.TreeView1.Nodes(0).Text))
        Search(f, "pie")
        Assert.Equal("在1个文件中共找到1条结果", Ui.Run(Function() f.TreeView1.Nodes(0).Text))
        ' The kept node still has the snippet cut around apple, not one cut around pie, so the hit
        ' was kept rather than found anew; it is numbered 1 within the only file left.
        Assert.Equal("1、red apple pie and some g", Ui.Run(Function() f.TreeView1.Nodes(0).Nodes(0).Nodes(0).Text))
        ' A successful search within the results unchecks the box.
        Assert.False(Ui.Run(Function() f.rztsearch_chk.Checked))
    End Sub

    <Fact>
    Public Sub Choosing_root_file_or_hit_fills_both_boxes_and_marks_the_hits()
        Dim pa As String = Nothing, pb As String = Nothing
        Dim f As Form1 = TwoFiles(pa, pb)
        ' Each result is written by the default format n|context|lf|（|pth|）|lf|: its number, the
        ' snippet, a line break, the path in brackets and a line break, then one more line break
        ' after the result.
        Dim e1 As String = "red apple and green appl" & vbLf & "（" & pa & "）" & vbLf & vbLf
        Dim e2 As String = "pple and green apple" & vbLf & "（" & pa & "）" & vbLf & vbLf
        Dim e3 As String = "one apple" & vbLf & "（" & pb & "）" & vbLf & vbLf

        ' Choosing the root lists every result numbered file.hit and shows a.txt, the file of the
        ' first hit, in the second box.
        SelectNode(f, "root")
        Dim all As String = "1.1、" & e1 & "1.2、" & e2 & "2.1、" & e3
        Assert.Equal(all, Box1(f))
        ' A line for each lf token and one after each result.
        Assert.Equal({"1.1、red apple and green appl", "（" & pa & "）", "", "1.2、pple and green apple", "（" & pa & "）", "",
                      "2.1、one apple", "（" & pb & "）", "", ""}, Ui.Run(Function() f.RichTextBox1.Lines))
        Dim m1 As String = Ui.Run(Function() Marks(f.RichTextBox1))
        ' "1.1、" and "red " are eight base characters before the current hit in the first snippet.
        Assert.Equal(New String("."c, 8) & "RRRRR", m1.Substring(0, 13))
        ' The cut-off "pple" at the start of the second snippet is not marked; the full apple at
        ' its end is another hit.
        Assert.Equal("WWWWW", m1.Substring(("1.1、" & e1 & "1.2、pple and green ").Length, 5))
        Assert.Equal("WWWWW", m1.Substring(("1.1、" & e1 & "1.2、" & e2 & "2.1、one ").Length, 5))
        ' The second box holds the whole file of the current hit, marked the same way as the first
        ' box.
        Assert.Equal(A, Ui.Run(Function() f.RichTextBox2.Text))
        Assert.Equal("....RRRRR" & New String("."c, 11) & "WWWWW", Ui.Run(Function() Marks(f.RichTextBox2)))

        ' A file node lists only that file's results, numbered by hit alone; b.txt's single apple
        ' is the current hit.
        SelectNode(f, "1|")
        Assert.Equal("1、" & e3, Box1(f))
        Assert.Equal("one apple", Ui.Run(Function() f.RichTextBox2.Text))
        Assert.Equal("....RRRRR", Ui.Run(Function() Marks(f.RichTextBox2)))

        ' A hit node shows that result alone: "2、" and "pple and green " make 17 base characters,
        ' then the current hit, and the path line after the line break starts in base format.
        SelectNode(f, "0_1")
        Assert.Equal("2、" & e2, Box1(f))
        Assert.StartsWith(".................RRRRR" & vbLf & ".", Ui.Run(Function() Marks(f.RichTextBox1)))
        ' In the second box the two apples swap: the first now reads as another hit and the second
        ' as current.
        Assert.Equal("....WWWWW" & New String("."c, 11) & "RRRRR", Ui.Run(Function() Marks(f.RichTextBox2)))
        SelectNode(f, "0_0")
        Assert.Equal("....RRRRR" & New String("."c, 11) & "WWWWW", Ui.Run(Function() Marks(f.RichTextBox2)))
    End Sub

    <Fact>
    Public Sub Previous_next_and_the_number_boxes_move_the_current_hit()
        Dim pa As String = Nothing, pb As String = Nothing
        Dim f As Form1 = TwoFiles(pa, pb)
        SelectNode(f, "root")
        ' Reports the zero-based current file and hit, whether the first R in the first box starts
        ' at t1_start for them, the second box's marks, and the two number boxes, which count from
        ' 1.
        Dim where As Func(Of String) = Function() Ui.Run(Function()
                                                              Dim m1 As String = Marks(f.RichTextBox1)
                                                              Return f.f_now & "," & f.n_now & " t1:" & (m1.IndexOf("R") = f.t1_start(f.f_now, f.n_now)) &
                                                                     " t2:" & Marks(f.RichTextBox2) & " " & f.txt_f.Text & "/" & f.txt_n.Text
                                                          End Function)
        ' The link handlers are invoked directly; the event argument carries no link.
        Dim nextHit As Action = Sub() Ui.Run(Sub() Ui.Raise(f, "link_next_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)))
        Dim preHit As Action = Sub() Ui.Run(Sub() Ui.Raise(f, "link_pre_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)))

        ' Next moves from a.txt's first apple to its second.
        nextHit()
        Assert.Equal("0,1 t1:True t2:....WWWWW...........RRRRR 1/2", where())
        ' Next crosses into b.txt, and the second box switches to its text.
        nextHit()
        Assert.Equal("1,0 t1:True t2:....RRRRR 2/1", where())
        ' At the last hit next stays put.
        nextHit()
        Assert.Equal("1,0 t1:True t2:....RRRRR 2/1", where())
        ' Previous crosses back to the last hit of a.txt.
        preHit()
        Assert.Equal("0,1 t1:True t2:....WWWWW...........RRRRR 1/2", where())

        ' txt_n: a number and Enter; txt_f: A for the last file.
        Ui.Run(Sub()
                   f.txt_n.Text = "1"
                   ' Enter in txt_n goes to that hit, counted from 1, within the current file.
                   Ui.Raise(f, "txt_n_KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
               End Sub)
        Assert.Equal("0,0 t1:True t2:....RRRRR...........WWWWW 1/1", where())
        Ui.Run(Sub() Ui.Raise(f, "txt_f_KeyPress", New KeyPressEventArgs("A"c)))
        Assert.Equal("1,0 t1:True t2:....RRRRR 2/1", where())

        ' Leaving a number box: past the last file the hit is kept within that file's count; an
        ' empty box or 0 is the first.
        Dim leave As Action(Of TextBox, String) = Sub(box, text) Ui.Run(Sub()
                                                                          box.Text = text
                                                                          Ui.Raise(f, box.Name & "_LostFocus", EventArgs.Empty)
                                                                      End Sub)
        preHit()
        ' From a.txt's second hit, file 9 is past the end, so the last file is taken and hit 2 is
        ' brought down to b.txt's single hit.
        leave(f.txt_f, "9")
        Assert.Equal("1,0 t1:True t2:....RRRRR 2/1", where())
        leave(f.txt_f, "")
        Assert.Equal("0,0 t1:True t2:....RRRRR...........WWWWW 1/1", where())
        nextHit()
        ' From a.txt's second hit, 0 in the hit box goes to the first hit.
        leave(f.txt_n, "0")
        Assert.Equal("0,0 t1:True t2:....RRRRR...........WWWWW 1/1", where())
        nextHit()
        Ui.Run(Sub()
                   f.txt_n.Text = ""
                   Ui.Raise(f, "txt_n_KeyPress", New KeyPressEventArgs(ChrW(Keys.Enter)))
               End Sub)
        Assert.Equal("0,0 t1:True t2:....RRRRR...........WWWWW 1/1", where())
    End Sub

    <Fact>
    Public Sub The_two_highlight_boxes_switch_the_other_hits_off_and_on()
        Dim pa As String = Nothing, pb As String = Nothing
        Dim f As Form1 = TwoFiles(pa, pb)
        SelectNode(f, "root")
        Ui.Run(Sub()
                   Ui.ClickOn(f.chk_hl_t1)
                   Ui.ClickOn(f.chk_hl_t2)
               End Sub)
        Assert.Equal("R", String.Concat(Ui.Run(Function() Marks(f.RichTextBox1)).Distinct().Where(Function(c) c <> "."c AndAlso c <> vbLf)))
        Assert.Equal("....RRRRR................", Ui.Run(Function() Marks(f.RichTextBox2)))
        ' Moving on gives the previous hit the base format back.
        Ui.Run(Sub() Ui.Raise(f, "link_next_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)))
        Assert.Equal("....................RRRRR", Ui.Run(Function() Marks(f.RichTextBox2)))
        ' Turning both boxes back on marks the other hits again: two of the three in the first box
        ' and the first apple in the second.
        Ui.Run(Sub()
                   Ui.ClickOn(f.chk_hl_t1)
                   Ui.ClickOn(f.chk_hl_t2)
               End Sub)
        Assert.Equal(2, Ui.Run(Function() Marks(f.RichTextBox1)).Count(Function(c) c = "W"c) \ 5)
        Assert.Equal("....WWWWW...........RRRRR", Ui.Run(Function() Marks(f.RichTextBox2)))
    End Sub

    <Fact>
    Public Sub The_tree_menu_opens_copies_expands_and_collapses()
        Dim pa As String = Nothing, pb As String = Nothing
        Dim f As Form1 = TwoFiles(pa, pb)
        ' Right-clicks a node by name at a point inside its bounds, two pixels in from its left
        ' edge and halfway down, through the tree's MouseDown handler.
        Dim rightClick As Action(Of String) = Sub(name) Ui.Run(Sub()
                                                                   Dim b As Rectangle = f.TreeView1.Nodes.Find(name, True)(0).Bounds
                                                                   Ui.Raise(f, "TreeView1_MouseDown", New MouseEventArgs(MouseButtons.Right, 1, b.X + 2, b.Y + b.Height \ 2, 0))
                                                               End Sub)
        rightClick("root")
        ' On the root the open item expands the file nodes, b.txt's included.
        Ui.Run(Sub() f.menu_open.PerformClick())
        Assert.True(Ui.Run(Function() f.TreeView1.Nodes.Find("1|", True)(0).IsExpanded))

        rightClick("0|")
        ' For a file node both menu items are relabelled to open the file and copy its path.
        Assert.Equal("打开文件 复制路径", Ui.Run(Function() f.menu_open.Text & " " & f.menu_copy.Text))
        ' Copy on a file node puts its full path on the clipboard.
        Ui.Run(Sub() f.menu_copy.PerformClick())
        Assert.Equal(pa, Ui.Run(Function() Clipboard.GetText()))

        ' A script named xdg-open, put first on PATH, writes its first argument to a file, which
        ' shows what opening a hit asks the system to open.
        Dim bin As String = NewFolder(), opened As String = Path.Combine(bin, "opened")
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            rightClick("1_0")
            Assert.Equal("打开所在文件 复制", Ui.Run(Function() f.menu_open.Text & " " & f.menu_copy.Text))
            Ui.Run(Sub() f.menu_open.PerformClick())
            ' The script runs in another process, so its output file is polled up to 50 times, 100
            ' ms apart.
            For i As Integer = 1 To 50
                If File.Exists(opened) AndAlso File.ReadAllText(opened) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' Opening a hit opens the file it was found in.
            Assert.Equal(pb, File.ReadAllText(opened).TrimEnd())
        Finally
            ' PATH is restored even when the wait or the assertion fails.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        ' With the hit node still chosen, copy puts its snippet on the clipboard.
        Ui.Run(Sub() f.menu_copy.PerformClick())
        Assert.Equal("one apple", Ui.Run(Function() Clipboard.GetText()))

        ' On the root the copy item collapses the tree instead of copying.
        rightClick("root")
        Ui.Run(Sub() f.menu_copy.PerformClick())
        Assert.False(Ui.Run(Function() f.TreeView1.Nodes(0).IsExpanded))
    End Sub

End Class
