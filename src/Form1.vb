' Keyword search window over the files of a chosen folder. get_str runs on a worker thread started
' by Button3: it collects matching paths through TargetPaths and get_filename, parses each with
' parser.FileParse, and keeps the texts with line breaks reduced to LF. search_go runs the regex
' from txt_keyword over those texts, or over the earlier snippets when rztsearch_chk is ticked. It
' fills shared 2-D arrays indexed by (file row, hit) and builds a tree whose node names encode
' those indexes. TreeView1_AfterSelect rebuilds RichTextBox1 from the set_out format and the hit
' offsets, and the link, txt_f and txt_n handlers move through hits using f_now, n_now and jd. A
' load must come before a search, and a search before any tree or navigation handler, since all of
' them read the arrays search_go sizes.
Imports System.IO
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Xml


Partial Public Class Form1

    Dim treeMenu As ContextMenuStrip


    ''' <summary>
    ''' Set only from the folder dialog. get_str refuses to run while it is empty, and get_filename
    ''' reports a path that TargetPaths cannot list.
    ''' </summary>
    Public dir As String   '选择的目录

    ''' <summary>
    ''' Built by get_filename with ReDim Preserve, one slot per accepted path. It stays Nothing when
    ''' no path passes the type filter, and get_str stops on that.
    ''' </summary>
    Public file_name() As String  '获得的文件名称（全部匹配的文件）
    ''' <summary>
    ''' Parallel to str_file: entry k is the path whose parsed text is str_file(k). Paths that
    ''' failed to parse are skipped in both.
    ''' </summary>
    Public file_name_ok() As String '可以加载的文件全称
    ''' <summary>
    ''' Set True at the end of a get_str run even when every file failed to parse, so search_go also
    ''' checks str_file.
    ''' </summary>
    Public get_str_ok As Boolean  '判断是否已经加载的变量

    ''' <summary>
    ''' Rows of every result array follow this order: file_get(r) is the path of row r and
    ''' str_get(r) its text. Only paths with at least one hit are kept.
    ''' </summary>
    Public file_get() As String   '需要搜索（关键字出现在文本中的文件）的文件
    ''' <summary>
    ''' Indexed (row, hit). Holds the matched text, and its Length is the hit length passed to the
    ''' highlight calls. Cells past jgs(row) stay Nothing.
    ''' </summary>
    Public jieguo(,) As String  '文本中匹配的相关信息
    ''' <summary>
    ''' Snippet around each hit, as returned by hanshu.out. RichTextBox1 shows it for the context
    ''' token, and the in-results search matches against it.
    ''' </summary>
    Public duan(,) As String    '结果的段落的结果
    ''' <summary>
    ''' Offset in str_get(row) where duan(row, hit) begins, taken from hanshu.duanks. The in-results
    ''' search adds a match's index inside the snippet to it to get a position in the full text.
    ''' </summary>
    Public duan_ks(,) As Integer   '各找到结果在各段落中的开始位置
    ''' <summary>
    ''' Offset of the hit in str_get(row). That text is LF-only, so the offset lines up with
    ''' positions in RichTextBox2.
    ''' </summary>
    Public weizhi(,) As Long   '文本中各匹配的所在位置
    ''' <summary>
    ''' Hit count per row. After a full search it keeps file_name.Length slots, and the slots past
    ''' wjs_get - 1 hold 0.
    ''' </summary>
    Public jgs() As Integer      '各文件中检索结果的数量
    ''' <summary>
    ''' Sum of jgs. The root node's branch in TreeView1_AfterSelect exits when it is 0.
    ''' </summary>
    Public count As Integer      '一共找到的条数
    ''' <summary>
    ''' Number of rows in file_get and str_get after a search.
    ''' </summary>
    Public wjs_get As Integer     '一共找到的文件个数

    ''' <summary>
    ''' Parsed text of each loaded file, with CRLF turned into LF. A full search copies the texts
    ''' that have hits into str_get.
    ''' </summary>
    Public str_file() As String  '加载获得的文本
    Public str_get() As String   '搜索的文件中的文本
    ''' <summary>
    ''' Largest entry of jgs. The second bound of every 2-D result array is max_y - 1.
    ''' </summary>
    Public max_y As Integer   '各文件中找到的最大结果数
    Public pre_len_2 As Integer '搜索前缀，长度
    Public get_result As Boolean '是否已经取得检索结果
    ''' <summary>
    ''' The in-results search fills it with the match's index inside the snippet.
    ''' TreeView1_AfterSelect adds it to the snippet's start in RichTextBox1 to place the hit.
    ''' </summary>
    Public induanstart(,) As Integer   '各找到结果在各段落中的开始位置
    ''' <summary>
    ''' Offsets into RichTextBox1's current text, rewritten whenever the root or a file node is
    ''' picked. They are valid only for the view built last.
    ''' </summary>
    Public t1_start(,) As Long  '各检索结果在文本一中的开始位置
    Public t1_len(,) As Integer  '各检索结果的长度
    Public duan_pre_len As Integer = 50  '各段落结果的前言长度
    Public duan_next_len As Integer = 50  '各段落结果的后言长度
    Public duan_pre_char As String  '段落前言
    Public duan_next_char As String   '段落后言
    ''' <summary>
    ''' Set by TreeView1_MouseDown for the node under the pointer and read by menu_open_Click and
    ''' menu_copy_Click.
    ''' </summary>
    Public node_pth As String    '路径（用于选择节点检索结果时）
    Public node_context As String   '内容（用于选择节点段落结果时）
    ''' <summary>
    ''' Set by TreeView1_AfterSelect. link_next and link_pre branch on it, and chk_hl_t1_Click uses
    ''' it to choose between all rows and row f_now alone.
    ''' </summary>
    Public jd As Integer   '进度，0：所有；1：按文件；2：按段落
    ''' <summary>
    ''' Zero-based row and hit of the current hit. txt_f and txt_n show them plus 1.
    ''' </summary>
    Public f_now, n_now As Integer   '跳转的文件，内容


    '窗体加载的代码
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '允许跨线程调用控件
        CheckForIllegalCrossThreadCalls = False
        '打开程序时全部控件为默认值
        chk_hl_t1.Checked = True
        chk_hl_t2.Checked = True
        chk_eab_sub.Checked = False
        chk_txt.Checked = True
        RadioButton1.Visible = False
        RadioButton2.Visible = False
        RadioButton1.Checked = True
        xmlcontext.Visible = False
        xmlsouc.Visible = False
        xmlcontext.Checked = True
        ' These match the RadioButton1 and xmlcontext ticks set above, because the CheckedChanged
        ' handlers that set these flags run only when a tick changes.
        parser.html_wb = True
        parser.xml_wb = True

        hide_link()
        lb_pth.Text = ""
        lb_do.Text = ""
        ' search_go refuses a full search until get_str sets this.
        get_str_ok = False
        get_result = False

        '在结果中检索
        rztsearch_chk.Enabled = False
        rztsearch_chk.Checked = False
        '获得上一次结果

        If Settings1.Default.keyword1 <> "" Then
            txt_keyword.Items.Insert(0, Settings1.Default.keyword1)
            If Settings1.Default.keyword2 <> "" Then
                txt_keyword.Items.Insert(1, Settings1.Default.keyword2)
                If Settings1.Default.keyword3 <> "" Then
                    txt_keyword.Items.Insert(2, Settings1.Default.keyword3)
                    If Settings1.Default.keyword4 <> "" Then
                        txt_keyword.Items.Insert(3, Settings1.Default.keyword4)
                        If Settings1.Default.keyword5 <> "" Then
                            txt_keyword.Items.Insert(4, Settings1.Default.keyword5)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btn_sel_pth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sel_pth.Click
        FolderBrowserDialog1.ShowDialog()
        ' On cancel SelectedPath keeps its previous value, so dir keeps the last chosen folder,
        ' which is empty before any choice.
        dir = FolderBrowserDialog1.SelectedPath
        txt_pth.Text = dir

    End Sub

    Private Sub btn_go_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_go.Click
        search_go()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' get_str runs on this separate thread and writes straight to labels and buttons. That
        ' only works because Form1_Load turns off CheckForIllegalCrossThreadCalls. With the check
        ' on, those writes raise InvalidOperationException.
        ' This thread waits for it: Mono's libgdiplus crashes when the window paints while get_str
        ' writes to it.
        Dim t As New Threading.Thread(AddressOf get_str)
        t.Start()
        t.Join()
    End Sub



    ''' <summary>
    ''' Enter in the keyword box runs the same search as btn_go.
    ''' </summary>
    Private Sub txt_keyword_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_keyword.KeyUp
        '检测是否按下了回车键
        If e.KeyCode = Keys.Enter Then
            search_go()
        End If
    End Sub

    '树的节点被选中时触发
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Node names come from search_go: "root", "r|" for file row r, and "r_h" for hit h of row
        ' r. The three branches below parse these names.
        Dim sel_str As String = TreeView1.SelectedNode.Name
        Dim x, y As Integer
        ' This Static value keeps the index of the file shown in RichTextBox2 between calls, so
        ' picking another match in that file can skip the reload.
        Static c_last As Integer

        '判断选择的节点，root:所有结果；x|:按文件；x_y:按内容
        If sel_str = "root" Then
            ' With no hits the result arrays have no usable cells, so nothing is built.
            If count = 0 Then
                Exit Sub
            End If

            show_link()

            chk_hl_t1.Visible = True
            txt_f.Enabled = True
            jd = 0  '选择所有结果

            RichTextBox2.Text = ""

            Dim dtpstr As String = ""  '段落开始
            Dim d_start As Integer = 0
            Dim str_pre() As String
            Dim jg_n As Integer

            '遍历初始结果
            str_pre = Settings1.Default.set_out.Split("|"c)
            '遍历所有文件
            lb_do.Text = "正在构造检索结果，请稍候……"
            ' Builds one string for all hits, rows outer and hits inner, numbered row.hit from 1.
            ' Example with set_out "n|pth|lf|context": hit 1 of row 0 in C:\a.txt begins with
            ' "1.1、" (4 chars), the path (8) and a vbLf (1), so d_start is 13. If the hit sits 5
            ' characters into its snippet, t1_start becomes 18.
            For wj_n = 0 To file_get.Length - 1   '遍历文件
                For jg_n = 0 To jgs(wj_n) - 1    '遍历文件中的结果
                    For Each form As String In str_pre
                        ' set_out is a |-separated token list. n, pth, context and lf are replaced
                        ' as below, and any other token is copied as literal text.
                        If form = "n" Then
                            dtpstr = dtpstr & wj_n + 1 & "." & jg_n + 1 & "、"
                        ElseIf form = "pth" Then
                            dtpstr = dtpstr & file_get(wj_n)
                        ElseIf form = "context" Then
                            '找到段落开始的位置
                            d_start = dtpstr.Length
                            dtpstr = dtpstr & duan(wj_n, jg_n)
                        ElseIf form = "lf" Then
                            ' A single vbLf keeps one character per break, so the offsets counted
                            ' in dtpstr stay aligned with RichTextBox1's text.
                            dtpstr = dtpstr & vbLf
                        Else
                            dtpstr = dtpstr & form
                        End If
                        '防止程序卡顿，未响应
                        Application.DoEvents()
                    Next
                    ' Each hit's block ends with one vbLf whatever the format, so the blocks never
                    ' run together.
                    dtpstr = dtpstr & vbLf
                    '记住各段落结果在各段落中的开始位置，长度
                    t1_start(wj_n, jg_n) = d_start + induanstart(wj_n, jg_n)
                    ' t1_start, set just above, adds the hit's offset in its snippet to where the
                    ' snippet begins in dtpstr. If set_out has no context token, d_start keeps its
                    ' last value, 0 at first.
                    t1_len(wj_n, jg_n) = jieguo(wj_n, jg_n).Length
                    ' Only cell (0, 0) is read, so after the first pass these hold the first hit's
                    ' start and length. The navigation handlers pass them to txt1_hl_now as its
                    ' last two arguments.
                    hanshu.f_pre = t1_start(0, 0)
                    hanshu.n_pre = t1_len(0, 0)
                Next
            Next


            RichTextBox1.Text = dtpstr   '在文本框1中输出
            RichTextBox1.Font = Settings1.Default.basefont
            RichTextBox1.ForeColor = Settings1.Default.baseforecolor
            RichTextBox1.BackColor = Settings1.Default.basebackcolor

            ' RichTextBox2 shows row 0's text, which matches f_now = 0 set below.
            RichTextBox2.Text = str_get(0)  '文本二加载
            RichTextBox2.Font = Settings1.Default.basefont
            RichTextBox2.ForeColor = Settings1.Default.baseforecolor
            RichTextBox2.BackColor = Settings1.Default.basebackcolor

            lb_do.Text = ""

            ' The t1_start offsets were just computed against dtpstr, which is now RichTextBox1's
            ' text, so they apply directly.
            If chk_hl_t1.Checked Then
                For wj_n = 0 To file_get.Length - 1
                    For jg_n = 0 To jgs(wj_n) - 1
                        hanshu.txt1_highlight(t1_start(wj_n, jg_n), t1_len(wj_n, jg_n))
                        '防止程序卡顿，未响应
                        Application.DoEvents()
                    Next
                Next
            End If

            If chk_hl_t2.Checked Then
                ' x is not assigned in this branch, so it is 0 here and the loop covers row 0, the
                ' text now in RichTextBox2.
                For jg_n = 0 To jgs(x) - 1
                    hanshu.txt2_highlight(weizhi(0, jg_n), jieguo(0, jg_n).Length)
                    '防止程序卡顿，未响应
                    Application.DoEvents()
                Next
            End If

            '跳转、上一条
            f_now = 0
            n_now = 0
            hanshu.txt1_hl_now(t1_start(0, 0), t1_len(0, 0), 0, 0)
            hanshu.txt2_hl_now(weizhi(0, 0), jieguo(0, 0).Length, 0, 0)
        ElseIf sel_str.Substring(sel_str.Length - 1, 1) = "|" Then
            chk_hl_t1.Visible = True
            '每次只改变一个文本区域4的颜色
            RichTextBox2.Text = ""
            show_link()
            ' File jumping is turned off in this view because RichTextBox1 holds only this row's
            ' hits.
            txt_f.Enabled = False

            jd = 1  '选择文件结果

            hanshu.f_pre = 0
            hanshu.n_pre = 0
            ' Val reads the digits before the "|", so node "12|" gives row 12. c_last records the
            ' row so that a later hit node in the same row can keep RichTextBox2's text.
            x = Val(sel_str.Substring(0, sel_str.Length - 1))
            c_last = x

            Dim ck As String = ""  '段落开始
            Dim start_ds As Integer = 0
            Dim str_pre() As String
            Dim jg_n As Integer
            str_pre = Settings1.Default.set_out.Split("|"c)
            '遍历初始结果
            lb_do.Text = "正在构造检索结果，请稍候……"
            ' Same format loop as the root branch, but numbered by hit only. It overwrites
            ' t1_start and t1_len for row x with offsets into this shorter text, so the root
            ' view's offsets for row x are gone until the root is picked again.
            For jg_n = 0 To jgs(x) - 1    '遍历文件中的结果
                For Each form As String In str_pre
                    If form = "n" Then
                        ck = ck & jg_n + 1 & "、"
                    ElseIf form = "pth" Then
                        ck = ck & file_get(x)
                    ElseIf form = "context" Then
                        start_ds = ck.Length
                        ck = ck & duan(x, jg_n)
                    ElseIf form = "lf" Then
                        ck = ck & vbLf
                    Else
                        ck = ck & form
                    End If
                    '防止程序卡顿，未响应
                    Application.DoEvents()
                Next
                ck = ck & vbLf
                '记住各段落结果在各段落中的开始位置，长度
                t1_start(x, jg_n) = start_ds + induanstart(x, jg_n)
                t1_len(x, jg_n) = jieguo(x, jg_n).Length

            Next
            lb_do.Text = ""
            RichTextBox1.Text = ck   '在文本框1中输出
            RichTextBox1.Font = Settings1.Default.basefont
            RichTextBox1.ForeColor = Settings1.Default.baseforecolor
            RichTextBox1.BackColor = Settings1.Default.basebackcolor


            RichTextBox2.Text = str_get(x)  '文本二加载
            RichTextBox2.Font = Settings1.Default.basefont
            RichTextBox2.ForeColor = Settings1.Default.baseforecolor
            RichTextBox2.BackColor = Settings1.Default.basebackcolor

            If chk_hl_t1.Checked Then
                '处理文本框3中高亮度显示
                For n = 0 To jgs(x) - 1
                    If t1_start(x, n) = -1 Then

                    End If

                    hanshu.txt1_highlight(t1_start(x, n), t1_len(x, n))
                    '防止程序卡顿，未响应
                    Application.DoEvents()
                Next
            End If

            '处理文本框4中高亮度显示
            If chk_hl_t2.Checked Then
                For n = 0 To jgs(x) - 1
                    hanshu.txt2_highlight(weizhi(x, n), jieguo(x, n).Length)
                    '防止程序卡顿，未响应
                    Application.DoEvents()
                Next

            End If

            '文件的跳转更新
            f_now = x
            n_now = 0
            ' start_pre and len_pre take hit 0 of this row. link_next, link_pre and the txt_n
            ' handlers pass them to txt2_hl_now as its last two arguments.
            hanshu.start_pre = weizhi(x, 0)
            hanshu.len_pre = jieguo(x, 0).Length
            hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
            hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)

        Else
            ' The navigation controls are hidden because this view holds a single hit. link_next
            ' and link_pre also return at once when jd is 2.
            hide_link()
            '每次只改变一个文本区域4的颜色
            chk_hl_t1.Visible = False

            jd = 2  '选择单个段落结果

            Dim t_start, t_len As Integer
            '此处不能获得前面的正则表达式，因为会导致当正则表达式可以向后匹配时，获得indexof的值不是想要的值。
            x = Val(Regex.Match(sel_str, "^\d+").Value)
            y = Val(Regex.Match(sel_str, "\d+\z").Value)
            f_now = x
            n_now = y


            Dim ck As String = ""  '段落开始
            Dim str_pre() As String
            Dim form As String
            str_pre = Settings1.Default.set_out.Split("|"c)
            '遍历初始结果
            For Each form In str_pre
                If form = "n" Then
                    ck = ck & y + 1 & "、"
                ElseIf form = "pth" Then
                    ck = ck & file_get(x)
                ElseIf form = "context" Then
                    t_start = ck.Length
                    ck = ck & duan(x, y)
                ElseIf form = "lf" Then
                    ck = ck & vbLf
                Else
                    ck = ck & form
                End If
            Next

            ck = ck & vbLf
            ' The snippet's start plus the hit's offset inside it, as in the other two branches.
            t_start = t_start + induanstart(x, y)
            t_len = jieguo(x, y).Length
            RichTextBox1.Text = ck
            RichTextBox1.Font = Settings1.Default.basefont
            RichTextBox1.ForeColor = Settings1.Default.baseforecolor
            RichTextBox1.BackColor = Settings1.Default.basebackcolor
            hanshu.txt1_hl_now(t_start, t_len, 0, 0)

            '处理文本框4中高亮度显示
            If RichTextBox2.Text = "" Or x <> c_last Then
                RichTextBox2.Text = ""
                RichTextBox2.Text = str_get(x)
                RichTextBox2.Font = Settings1.Default.basefont
                RichTextBox2.ForeColor = Settings1.Default.baseforecolor
                RichTextBox2.BackColor = Settings1.Default.basebackcolor

                ' The tree is disabled while the loop below calls Application.DoEvents, so a click
                ' on another node is not handled in the middle of this reload. It is re-enabled at
                ' the end of the method.
                TreeView1.Enabled = False

                If chk_hl_t2.Checked Then
                    For n = 0 To jgs(x) - 1
                        hanshu.txt2_highlight(weizhi(x, n), jieguo(x, n).Length)
                        '防止程序卡顿，未响应
                        Application.DoEvents()
                    Next

                End If


                hanshu.txt2_hl_now(weizhi(x, y), jieguo(x, y).Length, 0, 0)
                c_last = x

            ElseIf x = c_last Then
                If chk_hl_t2.Checked = False Then
                    hanshu.txt2_hl_now(weizhi(x, y), jieguo(x, y).Length, hanshu.start_pre, hanshu.len_pre)
                Else
                    hanshu.txt2_hl_now(weizhi(x, y), jieguo(x, y).Length, hanshu.start_pre, hanshu.len_pre)
                End If
                c_last = x

            End If

        End If

        ' Reached after every branch except the count = 0 exit. It re-enables the tree after a
        ' reload and gives it focus back.
        TreeView1.Enabled = True
        TreeView1.Select()
    End Sub

    Private Sub TreeView1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TreeView1.KeyPress
        '按回车展开/收起子节点
        If e.KeyChar = vbCr Then
            If TreeView1.SelectedNode Is Nothing Then
                Exit Sub
            Else
                TreeView1.SelectedNode.Toggle()
            End If
        End If
    End Sub


    '树的右键菜单
    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        ' Right-click first selects the node under the pointer, which also raises
        ' TreeView1_AfterSelect, and then sets the menu texts. menu_open_Click and menu_copy_Click
        ' choose their action by comparing against these exact texts, so the strings in both
        ' places must match.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Dim x, y As Integer
            Dim t As String
            Dim node_ As TreeNode

            node_ = TreeView1.GetNodeAt(e.X, e.Y)
            If node_ Is Nothing Then
                Exit Sub
            Else
                TreeView1.SelectedNode = node_
                t = TreeView1.SelectedNode.Name
            End If
            If t.Substring(t.Length - 1, 1) = "|" Then
                ' Same parsing as in TreeView1_AfterSelect: the digits before "|" give the row,
                ' and file_get gives its path.
                x = Val(t.Substring(0, t.Length - 1))
                node_pth = file_get(x)
                menu_open.Text = "打开文件"
                menu_copy.Text = "复制路径"

                TreeView1.SelectedNode.ContextMenuStrip = tree_menu
            ElseIf t.Contains("_") Then
                x = Val(Regex.Match(t, "^\d+").Value)
                y = Val(Regex.Match(t, "\d+\z").Value)
                ' For a hit node, the snippet is what the copy item puts on the clipboard, and the
                ' row's path is what the open item opens.
                node_context = duan(x, y)
                node_pth = file_get(x)

                menu_open.Text = "打开所在文件"
                menu_copy.Text = "复制"
                TreeView1.SelectedNode.ContextMenuStrip = tree_menu
            ElseIf t = "root" Then
                ' On the root the two items expand or collapse the whole tree instead.
                menu_open.Text = "展开所有节点"
                menu_copy.Text = "折叠所有节点"
                TreeView1.SelectedNode.ContextMenuStrip = tree_menu
            End If
        End If

    End Sub

    '打开文件
    Private Sub menu_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_open.Click
        ' This text is set only for the root node. Every other text opens node_pth through
        ' hanshu.open_file.
        If menu_open.Text = "展开所有节点" Then
            TreeView1.ExpandAll()
        Else
            hanshu.open_file(node_pth)
        End If

    End Sub
    '路径复制
    Private Sub menu_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menu_copy.Click
        ' The path text is set for file nodes and the collapse text for the root. Any other text,
        ' set for hit nodes, copies the snippet.
        If menu_copy.Text = "复制路径" Then
            My.Computer.Clipboard.SetText(node_pth)
        ElseIf menu_copy.Text = "折叠所有节点" Then
            TreeView1.CollapseAll()
        Else
            My.Computer.Clipboard.SetText(node_context)
        End If
    End Sub

    '上一条，下一条
    Private Sub link_next_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles link_next.LinkClicked
        '全部
        If jd = 0 Then
            ' Moves to the next hit in the same row. At a row's last hit it moves to the first hit
            ' of the next row, and at the last hit of the last row nothing changes.
            If n_now < jgs(f_now) - 1 Then
                n_now = n_now + 1
                hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, hanshu.start_pre, hanshu.len_pre)
                txt_n.Text = n_now + 1

            ElseIf f_now < wjs_get - 1 Then

                ' Changing rows replaces RichTextBox2's text, which clears its formatting, so all
                ' of the row's hits are marked again before the current one.
                f_now = f_now + 1
                n_now = 0
                RichTextBox2.Text = ""
                RichTextBox2.Text = str_get(f_now)
                RichTextBox2.Font = Settings1.Default.basefont
                RichTextBox2.ForeColor = Settings1.Default.baseforecolor
                RichTextBox2.BackColor = Settings1.Default.basebackcolor

                '文本四 高亮度显示
                If chk_hl_t2.Checked Then
                    For j = 0 To jgs(f_now) - 1
                        hanshu.txt2_highlight(weizhi(f_now, j), jieguo(f_now, j).Length)
                        '防止程序卡顿，未响应
                        Application.DoEvents()
                    Next
                End If
                hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)

                ' The boxes show 1-based numbers: row f_now + 1 and hit 1.
                txt_f.Text = f_now + 1
                txt_n.Text = 1
            End If

            '按单个
        ElseIf jd = 1 Then
            ' In the file view RichTextBox1 holds only row f_now, so moves stay inside that row
            ' and stop at its ends.
            If n_now + 1 < jgs(f_now) Then
                hanshu.txt1_hl_now(t1_start(f_now, n_now + 1), t1_len(f_now, n_now + 1), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now + 1), jieguo(f_now, n_now + 1).Length, hanshu.start_pre, hanshu.len_pre)
                n_now = n_now + 1
                txt_n.Text = n_now + 1

            End If
        ElseIf jd = 2 Then
            Exit Sub
        End If

    End Sub

    Private Sub link_pre_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles link_pre.LinkClicked
        If jd = 0 Then
            ' Moves to the previous hit in the row. At hit 0 it goes to the last hit of the
            ' previous row, and at row 0, hit 0 nothing changes.
            If n_now - 1 > -1 Then
                hanshu.txt1_hl_now(t1_start(f_now, n_now - 1), t1_len(f_now, n_now - 1), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now - 1), jieguo(f_now, n_now - 1).Length, hanshu.start_pre, hanshu.len_pre)
                n_now = n_now - 1
                txt_n.Text = n_now + 1
            ElseIf f_now > 0 Then
                f_now = f_now - 1
                ' Entering a row from behind lands on its last hit, jgs(f_now) - 1.
                n_now = jgs(f_now) - 1
                RichTextBox2.Text = ""
                RichTextBox2.Text = str_get(f_now)
                RichTextBox2.Font = Settings1.Default.basefont
                RichTextBox2.ForeColor = Settings1.Default.baseforecolor
                RichTextBox2.BackColor = Settings1.Default.basebackcolor

                '文本四 高亮度显示
                If chk_hl_t2.Checked Then
                    For j = 0 To jgs(f_now) - 1
                        hanshu.txt2_highlight(weizhi(f_now, j), jieguo(f_now, j).Length)
                        '防止程序卡顿，未响应
                        Application.DoEvents()
                    Next
                End If
                hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)
                txt_f.Text = f_now + 1
                txt_n.Text = n_now + 1
            End If
        ElseIf jd = 1 Then
            ' Same as link_next for the file view: the move stays inside row f_now and stops at
            ' hit 0.
            If n_now - 1 > -1 Then
                hanshu.txt1_hl_now(t1_start(f_now, n_now - 1), t1_len(f_now, n_now - 1), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now - 1), jieguo(f_now, n_now - 1).Length, hanshu.start_pre, hanshu.len_pre)
                n_now = n_now - 1
                txt_n.Text = n_now + 1
            End If
        ElseIf jd = 2 Then
            Exit Sub

        End If

    End Sub

    Private Sub txt_f_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_f.KeyPress
        Dim x As Integer

        ' Digits and Backspace reach the box, Enter, Tab and A are acted on, and every other key
        ' is swallowed by e.Handled.
        Select Case e.KeyChar
            Case "0" To "9"

            Case ControlChars.Back
            Case Chr(Keys.Enter), Chr(Keys.Tab)
                ' Moving focus to txt_n raises txt_f's LostFocus, which applies the typed row
                ' number.
                txt_n.Focus()
            Case "a", "A" '按A键跳转到最后

                ' A jumps to the last row without the letter being typed. n_now is kept when that
                ' row has enough hits and is clamped to its last hit otherwise. Example: at hit 5
                ' with 3 hits in the last row, n_now becomes 2 and txt_n shows 3.
                e.Handled = True
                ' When f_now is already the last row, nothing happens.
                If f_now < file_get.Length - 1 Then
                    txt_f.Text = file_get.Length
                    f_now = file_get.Length - 1
                    If n_now > jgs(f_now) - 1 Then
                        n_now = jgs(f_now) - 1
                    End If
                    txt_n.Text = n_now + 1
                    RichTextBox2.Text = ""
                    RichTextBox2.Text = str_get(f_now)
                    RichTextBox2.Font = Settings1.Default.basefont
                    RichTextBox2.ForeColor = Settings1.Default.baseforecolor
                    RichTextBox2.BackColor = Settings1.Default.basebackcolor

                    '文本四 高亮度显示
                    If chk_hl_t2.Checked Then
                        For x = 0 To jgs(f_now) - 1
                            hanshu.txt2_highlight(weizhi(f_now, x), jieguo(f_now, x).Length)
                            '防止程序卡顿，未响应
                            Application.DoEvents()
                        Next
                    End If
                    hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                    hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)
                End If
            Case Else
                e.Handled = True
        End Select


    End Sub

    Private Sub txt_f_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_f.LostFocus
        Dim f_input As Integer
        Dim x As Integer

        If (txt_f.Text <> "a") And (txt_f.Text <> "A") Then
            ' The KeyPress filter leaves only digits. An empty box or 0 goes to the first file, as a
            ' number above the count goes to the last.
            If Val(txt_f.Text) < 1 Then
                txt_f.Text = 1
            End If
            ' f_input is 1-based, and f_now stores it minus 1.
            f_input = txt_f.Text

            '1、文件编号大于最大编号
            If f_input > file_get.Length Then
                ' Example: with 3 rows, typing 7 makes the box show 3 and f_input 3, so row index
                ' 2 is used.
                txt_f.Text = file_get.Length
                f_input = file_get.Length
                '1.1、更新前也是最后一个文件
                '显示最后一个文件的信息
                '如果原有文件是最后一个，只需要修改n_now值
                If f_now = file_get.Length - 1 Then
                    n_now = CInt(txt_n.Text) - 1
                    hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                    hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)
                    '1.2、不是最后一个文件，则需要修改文件和内容编号值
                Else
                    '显示最后一个文件的信息
                    f_now = f_input - 1
                    n_now = CInt(txt_n.Text) - 1
                    ' Clamped so a shorter row is not overrun. Example: typing row 2 while on hit
                    ' 6, where row 2 has 4 hits, lands on hit 4 (n_now 3).
                    If n_now > jgs(f_now) - 1 Then
                        n_now = jgs(f_now) - 1
                    End If
                    txt_n.Text = n_now + 1
                    RichTextBox2.Text = ""
                    RichTextBox2.Text = str_get(f_now)
                    RichTextBox2.Font = Settings1.Default.basefont
                    RichTextBox2.ForeColor = Settings1.Default.baseforecolor
                    RichTextBox2.BackColor = Settings1.Default.basebackcolor

                    hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                    hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)
                End If
                '2、文件编号小于最大编号时，输入的编号文件和当前文件一致
            ElseIf f_now = f_input - 1 Then
                ' Same row, so RichTextBox2 is not reloaded; only the hit number from txt_n is
                ' applied.
                n_now = CInt(txt_n.Text) - 1
                hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)

                '3、文件编号小于最大编号时，输入编号和当前文件不一致
            Else
                f_now = f_input - 1
                n_now = CInt(txt_n.Text) - 1
                If n_now > jgs(f_now) - 1 Then
                    n_now = jgs(f_now) - 1

                End If
                txt_n.Text = n_now + 1
                RichTextBox2.Text = ""
                RichTextBox2.Text = str_get(f_input - 1)
                RichTextBox2.Font = Settings1.Default.basefont
                RichTextBox2.ForeColor = Settings1.Default.baseforecolor
                RichTextBox2.BackColor = Settings1.Default.basebackcolor

                hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)
            End If

            ' Runs after all three cases, so RichTextBox2's hits are marked and the current hit is
            ' set again after any reload above.
            If chk_hl_t2.Checked Then
                For x = 0 To jgs(f_now) - 1
                    hanshu.txt2_highlight(weizhi(f_now, x), jieguo(f_now, x).Length)
                    '防止程序卡顿，未响应
                    Application.DoEvents()
                Next
            End If
            hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
            hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)


        End If

    End Sub

    Private Sub txt_n_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_n.KeyPress
        Dim x As Integer

        Select Case e.KeyChar
            Case "0" To "9"

            Case ControlChars.Back
            Case Chr(Keys.Enter), Chr(Keys.Tab)
                ' Enter and Tab apply the number. Values above the file's count go to its last
                ' match, and an empty box or 0 to its first.
                If Val(txt_n.Text) < 1 Then
                    txt_n.Text = 1
                End If
                x = txt_n.Text
                ' Example: with 4 hits in the row, typing 9 makes the box show 4 and sets n_now to
                ' 3.
                If x > jgs(f_now) Then
                    txt_n.Text = jgs(f_now)
                    n_now = jgs(f_now) - 1
                    hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                    hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, hanshu.start_pre, hanshu.len_pre)
                Else
                    n_now = x - 1
                    hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                    hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, hanshu.start_pre, hanshu.len_pre)
                End If
            Case "a", "A" '按A键跳转到最后

                e.Handled = True

                ' The box shows the row's count even when n_now is already the last hit. The marks
                ' move only when it was not.
                txt_n.Text = jgs(f_now)
                If n_now < jgs(f_now) - 1 Then
                    n_now = jgs(f_now) - 1
                    hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
                    hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, hanshu.start_pre, hanshu.len_pre)

                End If

            Case Else
                e.Handled = True
        End Select
    End Sub

    Private Sub txt_n_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_n.LostFocus
        Dim x As Integer
        ' Same clamping as Enter in txt_n_KeyPress, applied when the box loses focus, so pressing
        ' Enter and then leaving the box applies it twice.
        If Val(txt_n.Text) < 1 Then
            txt_n.Text = 1
        End If
        x = txt_n.Text
        If x > jgs(f_now) Then
            txt_n.Text = jgs(f_now)
            n_now = jgs(f_now) - 1
            hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
            hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, hanshu.start_pre, hanshu.len_pre)
        Else
            n_now = x - 1
            hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), hanshu.f_pre, hanshu.n_pre)
            hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, hanshu.start_pre, hanshu.len_pre)
        End If
    End Sub

    '高亮结果一的当前结果
    Private Sub chk_hl_t1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_hl_t1.Click
        ' Click is raised after the CheckBox has toggled, so Checked here is the new state.
        If chk_hl_t1.Checked = True And RichTextBox1.Text <> "" Then
            Dim x, y, z As Integer
            ' With jd 0 RichTextBox1 holds every row, so every row's offsets apply. In the other
            ' views only row f_now's offsets apply.
            If jd = 0 Then
                For x = 0 To file_get.Length - 1
                    For y = 0 To jgs(x) - 1


                        hanshu.txt1_highlight(t1_start(x, y), t1_len(x, y))
                        '防止程序卡顿，未响应
                        Application.DoEvents()

                    Next
                Next
            Else
                For z = 0 To jgs(f_now) - 1
                    hanshu.txt1_highlight(t1_start(f_now, z), t1_len(f_now, z))
                    '防止程序卡顿，未响应
                    Application.DoEvents()
                Next

            End If
            ' The current hit is marked after the others, so its marking is applied last.
            hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), 0, 0)

        ElseIf RichTextBox1.Text <> "" Then
            '如果文本框1中有内容，则直接去黑即可
            '此种方法的原理：每次在文本框完成查找操作时：
            '先将文本框的所有结果均设为指定颜色，再将当前选中结果高亮
            '现在选择去掉高亮，所以只选择全部文本再设回普通颜色即可。

            RichTextBox1.SelectAll()
            RichTextBox1.SelectionFont = Settings1.Default.basefont
            RichTextBox1.SelectionColor = Settings1.Default.baseforecolor
            RichTextBox1.SelectionBackColor = Settings1.Default.basebackcolor
            hanshu.txt1_hl_now(t1_start(f_now, n_now), t1_len(f_now, n_now), 0, 0)
        End If


    End Sub


    Private Sub chk_hl_t2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_hl_t2.Click

        If chk_hl_t2.Checked = True And RichTextBox2.Text <> "" Then
            Dim z As Integer
            ' RichTextBox2 holds only row f_now's text, so only that row's hits are marked.
            For z = 0 To jgs(f_now) - 1
                hanshu.txt2_highlight(weizhi(f_now, z), jieguo(f_now, z).Length)
                '防止程序卡顿，未响应
                Application.DoEvents()
            Next

            hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)

        ElseIf RichTextBox2.Text <> "" Then
            '如果文本框2中有内容，则直接去黑即可
            RichTextBox2.SelectAll()
            RichTextBox2.SelectionFont = Settings1.Default.basefont
            RichTextBox2.SelectionColor = Settings1.Default.baseforecolor
            RichTextBox2.SelectionBackColor = Settings1.Default.basebackcolor
            hanshu.txt2_hl_now(weizhi(f_now, n_now), jieguo(f_now, n_now).Length, 0, 0)
        End If

    End Sub

    Private Sub chk_htm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_htm.CheckedChanged
        ' Turning the HTML type on ticks RadioButton1 again, resetting the choice each time.
        If chk_htm.Checked = False Then
            RadioButton1.Visible = False
            RadioButton2.Visible = False
        Else
            RadioButton1.Visible = True
            RadioButton2.Visible = True
            RadioButton1.Checked = True
        End If
    End Sub

    Private Sub chk_doc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_doc.CheckedChanged
        ' get_str and get_filename later overwrite these labels with their own progress text.
        If chk_doc.Checked Then
            lb_do.Text = "重要提示：为保证程序正常运行"
            lb_pth.Text = "请关闭要检索的所有word文件后再加载文件！"

        Else
            lb_do.Text = ""
            lb_pth.Text = ""
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        ' parser.html_wb follows RadioButton1's state and changes only when RadioButton1 changes.
        If RadioButton1.Checked Then
            parser.html_wb = True
        Else
            parser.html_wb = False
        End If
    End Sub

    Private Sub chk_xml_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_xml.CheckedChanged
        If chk_xml.Checked = False Then
            xmlcontext.Visible = False
            xmlsouc.Visible = False
        Else
            xmlcontext.Visible = True
            xmlsouc.Visible = True
            xmlcontext.Checked = True
        End If
    End Sub

    Private Sub xmlcontext_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xmlcontext.CheckedChanged
        ' parser.xml_wb follows xmlcontext's state and changes only when xmlcontext changes.
        If xmlcontext.Checked = True Then
            parser.xml_wb = True
        Else
            parser.xml_wb = False
        End If
    End Sub

    '所有文件类型的全选
    Private Sub Chk_all_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk_all.CheckedChanged
        ' Setting each Checked raises that box's CheckedChanged, so the HTML and XML option
        ' buttons appear or hide along with it.
        If Chk_all.Checked = True Then
            chk_txt.Checked = True
            chk_rtf.Checked = True
            chk_doc.Checked = True
            chk_htm.Checked = True
            chk_xml.Checked = True
        Else
            chk_txt.Checked = False
            chk_rtf.Checked = False
            chk_doc.Checked = False
            chk_htm.Checked = False
            chk_xml.Checked = False

        End If

    End Sub

    '文本框1的鼠标按下事件（右键菜单弹出）
    Private Sub RichTextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox1.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            ' Focusing the box on right-click lets the menu handlers below tell which box was
            ' clicked through Focused.
            RichTextBox1.Focus()
            RichTextBox1.ContextMenuStrip = rich_menu
        End If
    End Sub

    '文本框2的右键菜单
    Private Sub RichTextBox2_mouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RichTextBox2.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            RichTextBox2.Focus()
            RichTextBox2.ContextMenuStrip = rich_menu
        End If
    End Sub

    '复制
    Private Sub 复制ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制ToolStripMenuItem.Click
        ' Copies nothing when the focused box has no selection. If RichTextBox1 lacks focus,
        ' RichTextBox2 is used.
        If RichTextBox1.Focused Then
            If RichTextBox1.SelectionLength > 0 Then
                My.Computer.Clipboard.SetText(RichTextBox1.SelectedText)
            End If
        Else
            If RichTextBox2.SelectionLength > 0 Then
                My.Computer.Clipboard.SetText(RichTextBox2.SelectedText)
            End If

        End If
    End Sub


    '字体
    Private Sub 字体ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 字体ToolStripMenuItem.Click

        ' The dialog opens on this fixed font each time, not on the box's current font.
        FontDialog1.Font = New System.Drawing.Font("宋体", 10.5F)
        Dim result As DialogResult = FontDialog1.ShowDialog()
        ' Mono gives the focus to the form, not back to the box, when the dialog closes.
        rich_menu.SourceControl.Focus()
        ' Cancel leaves the font as it was.
        If result <> DialogResult.OK Then
            Exit Sub
        End If


        ' Without a selection the font applies to the whole box; with one it applies only to the
        ' selected text.
        If RichTextBox1.Focused Then

            If RichTextBox1.SelectionLength = 0 Then
                RichTextBox1.Font = FontDialog1.Font
            Else
                RichTextBox1.SelectionFont = FontDialog1.Font

            End If


        ElseIf RichTextBox2.Focused Then
            If RichTextBox2.SelectionLength = 0 Then
                RichTextBox2.Font = FontDialog1.Font
            Else
                RichTextBox2.SelectionFont = FontDialog1.Font

            End If
        End If
    End Sub


    Private Sub 全选ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选ToolStripMenuItem.Click
        If RichTextBox1.Focused Then
            RichTextBox1.SelectAll()
        ElseIf RichTextBox2.Focused Then
            RichTextBox2.SelectAll()

        End If

    End Sub

    Private Sub Btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        '点击保存按钮之后，从其它地方选择关键词
        txt_keyword.Focus()
        If RichTextBox1.Text = "" Then
            MsgBox("没有可以保存的内容！", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        SaveFileDialog1.Filter = "纯文本(*.txt)|*.txt|word文档(*.doc)|*.doc|rtf文档(*.rtf)|*.rtf"  '强行设置
        SaveFileDialog1.FileName = "检索结果"
        SaveFileDialog1.Title = "保存检索结果"
        SaveFileDialog1.AddExtension = True
        ' FilterIndex is 1-based, so 3 picks the rtf entry and RTF is the default type.
        ' SaveFileDialog1_FileOk does the writing.
        SaveFileDialog1.FilterIndex = 3
        SaveFileDialog1.ShowDialog()


    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        Dim sfilename As String
        Dim i As Integer
        Dim str_save As String

        sfilename = SaveFileDialog1.FileName

        ' The branch follows the filter left selected in the dialog, not the extension typed in
        ' the name.
        If SaveFileDialog1.FilterIndex = 1 Then
            Dim sw As New StreamWriter(sfilename, False, System.Text.Encoding.UTF8)

            str_save = ""
            ' Lines splits RichTextBox1's LF-only text, and the loop rejoins it with CRLF.
            ' Example: "a" LF "b" becomes "a" CRLF "b", and WriteLine adds one more CRLF at the
            ' end. Encoding.UTF8 makes the writer put a byte-order mark first.
            For i = 0 To RichTextBox1.Lines.Length - 1
                If i > 0 Then
                    str_save = str_save & vbCrLf & (RichTextBox1.Lines(i))
                Else
                    str_save = RichTextBox1.Lines(i)
                End If


            Next


            sw.WriteLine(str_save)
            sw.Close()
        ElseIf SaveFileDialog1.FilterIndex = 2 Then
            ' Word is driven through COM interop: RichTextBox1 is saved as RTF to the temp folder,
            ' opened in Word, saved under the chosen name, and the temp file is deleted. Any
            ' exception along the way only shows the message.
            Dim oWord As Microsoft.Office.Interop.Word.Application
            oWord = New Microsoft.Office.Interop.Word.Application

            Try
                RichTextBox1.SaveFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\tempfile.rtf")
                oWord.Documents.Open(My.Computer.FileSystem.SpecialDirectories.Temp & "\tempfile.rtf", Visible:=True)
                oWord.ActiveDocument.SaveAs(SaveFileDialog1.FileName)
                oWord.Quit()
                oWord = Nothing
                My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.Temp & "\tempfile.rtf")

            Catch ex As Exception
                MsgBox("保存失败：" & vbCr & ex.Message, MsgBoxStyle.Exclamation, "提示")
            End Try



        Else
            ' RichTextBox.SaveFile given only a path writes RTF.
            RichTextBox1.SaveFile(SaveFileDialog1.FileName)

        End If

    End Sub


    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        out_set.Show()

    End Sub

    Private Sub icon_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icon_close.Click
        ' Under Mono the program keeps running after its last window closes while the icon is shown.
        NotifyIcon1.Visible = False
        Me.Close()
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于ToolStripMenuItem.Click
        about.Show()
    End Sub

    Private Sub 设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置ToolStripMenuItem.Click
        out_set.Show()
    End Sub


    '获取文件名字集合（TargetFolder为目标路径，如：C:\）
    '关于文件节点的数组
    Function TargetPaths(ByVal TargetFolder As String) As String()
        '特定目录下所有的文件夹
        Dim CurrentFolders() As String = System.IO.Directory.GetDirectories(TargetFolder)
        '特定目录下所有的文件
        Dim CurrentFiles() As String = System.IO.Directory.GetFiles(TargetFolder)

        ' Without the subfolder option only the files directly in TargetFolder are returned.
        ' GetDirectories and GetFiles above throw for a missing or unreadable folder, and
        ' get_filename catches that.
        If (chk_eab_sub.Checked = True) Then
            '遍历所有文件夹（包括新加入的子文件夹）
            Dim a As Integer = 0
            ' CurrentFolders grows while it is walked: each visited folder appends its subfolders
            ' to the end, so the loop reaches every depth, breadth first. Example: root has A and
            ' B, and A has A1; the list becomes A, B, A1, and files follow the root's own in that
            ' folder order.
            Do While a < CurrentFolders.Length
                '特定子文件夹下所有的子文件夹
                Dim CurrentSubFolders() As String = System.IO.Directory.GetDirectories(CurrentFolders(a))
                '保存原有数组的大小
                Dim SaveLength As Integer = CurrentFolders.Length
                '重新为数组分配内存
                ReDim Preserve CurrentFolders(0 To CurrentFolders.Length + CurrentSubFolders.Length - 1)
                'A数组拼接B数组
                Array.Copy(CurrentSubFolders, 0, CurrentFolders, SaveLength, CurrentSubFolders.Length)

                '特定子文件夹下所有的文件
                Dim CurrentSubFiles() As String = System.IO.Directory.GetFiles(CurrentFolders(a))
                '保存原有数组的大小
                SaveLength = CurrentFiles.Length
                '重新为数组分配内存
                ReDim Preserve CurrentFiles(0 To CurrentFiles.Length + CurrentSubFiles.Length - 1)
                'A数组拼接B数组
                Array.Copy(CurrentSubFiles, 0, CurrentFiles, SaveLength, CurrentSubFiles.Length)
                a = a + 1
            Loop

            TargetPaths = CurrentFiles
            Exit Function
        End If

        TargetPaths = CurrentFiles
    End Function



    Sub get_filename(ByVal dir As String)

        ' chk_str concatenates one tag per ticked type, and an extension is accepted when it
        ' occurs anywhere inside it.
        Dim chk_str As String = ""
        Dim y As Integer
        Dim first_extension, second_extension As String

        If chk_txt.Checked = True Then
            chk_str = chk_str & "txt"
        End If

        If chk_xml.Checked = True Then
            chk_str = chk_str & "xml"
        End If

        If chk_rtf.Checked = True Then
            chk_str = chk_str & "rtf"
        End If

        If chk_doc.Checked = True Then
            ' "docx" also contains "doc", so both Word extensions pass.
            chk_str = chk_str & "docx"
        End If

        If chk_htm.Checked = True Then
            ' "html" also contains "htm", so both extensions pass.
            chk_str = chk_str & "html"
        End If

        If Chk_all.Checked Then
            ' Chk_all adds "all", which lets every file through whatever its extension.
            chk_str = chk_str & "all"
        End If

        ' With no type ticked the scan still runs, but no extension occurs in an empty chk_str, so
        ' file_name stays Nothing.
        If chk_str = "" Then
            MsgBox("请至少选择一种文件类型。", MsgBoxStyle.Exclamation, "提示")
            file_name = Nothing
        End If

        lb_do.Text = "正在搜索文件："

        Dim files() As String  '所有文件
        Try
            files = TargetPaths(dir)
        Catch ex As Exception
            MsgBox("请选择目录1！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End Try

        y = 0
        For Each file As String In files

            ' Mid is 1-based, so these take the last three and last four characters. Example:
            ' "C:\d\a.docx" gives "ocx" and "docx".
            first_extension = Mid(file, file.Length - 2, 3).ToLower
            second_extension = Mid(file, file.Length - 3, 4).ToLower

            '去掉临时文件
            If (InStr(chk_str, first_extension) <> 0 Or InStr(chk_str, second_extension) <> 0 Or InStr(chk_str, "all") <> 0) AndAlso file.Substring(file.LastIndexOf("\") + 1, 2) <> "~$" Then
                ' Accepted when either tail occurs in chk_str and the file name does not start
                ' with "~$". file_name grows by one slot per accepted path, in listing order.
                ReDim Preserve file_name(y)
                file_name(y) = file
                lb_pth.Text = file.Substring(file.LastIndexOf("\") + 1, file.Length - file.LastIndexOf("\") - 1)
                y = y + 1
                Application.DoEvents()
            End If

        Next

        lb_pth.Text = ""
        lb_do.Text = ""

    End Sub


    Sub show_link()
        link_pre.Visible = True
        link_next.Visible = True
        txt_f.Visible = True
        txt_n.Visible = True

        ' Both counters reset to 1 whenever the navigation controls are shown.
        txt_f.Text = 1

        txt_n.Text = 1

    End Sub

    Sub hide_link()
        link_pre.Visible = False
        link_next.Visible = False
        txt_f.Visible = False
        txt_n.Visible = False
    End Sub


    '选择目录，处理所有的文件
    Sub get_str()

        ' Top index of failed_files; -1 means no failures yet.
        Dim last_failed As Integer = -1
        Dim f_n, x As Integer
        Dim types As String
        Dim i As Integer
        Dim pth_w_x As String
        Dim failed_files() As String

        Dim str_ks As String
        Dim str_ngx, str_ng As String


        ' Cleared so that an empty or failed scan leaves Nothing for the check after get_filename,
        ' and a load in which every file fails keeps no texts of the last one.
        file_name = Nothing
        str_file = Nothing
        file_name_ok = Nothing
        ' Both buttons stay off during loading, and each exit path below turns them back on.
        Button3.Enabled = False
        btn_go.Enabled = False

        Try
            If dir = "" Then
                MsgBox("请先选择目录。", MsgBoxStyle.Exclamation, "提示")
                Button3.Enabled = True
                btn_go.Enabled = True

                Exit Sub
            End If

            ' get_filename leaves file_name Nothing when no file passes the type filter or the
            ' folder cannot be read.
            Call get_filename(dir)

            If file_name Is Nothing Then
                lb_do.Text = "未加载任何文件！"
                lb_do.ForeColor = Color.Red
                lb_pth.Text = "该目录下没有符合条件的文件。"
                lb_pth.ForeColor = Color.Red
                Button3.Enabled = True
                btn_go.Enabled = True
                Thread.CurrentThread.Abort()
            End If

            lb_do.Text = "正在加载文件内容"
            lb_do.ForeColor = Color.Black

            If file_name.Length > 0 Then
                '当前文件的序号
                f_n = 0
                '能用的文件
                x = 0

                ' Shows the prompt at most once before loading, at the first doc or docx path. The
                ' extension comparison is case-sensitive.
                For i = 0 To file_name.Length - 1
                    '获得当前文件的信息
                    types = file_name(i).Substring(file_name(i).LastIndexOf(".") + 1, file_name(i).Length - file_name(i).LastIndexOf(".") - 1)

                    '如果搜索文件类型中有word类型，则警告不要打开其它word文件，以防止出故障
                    If types = "doc" Or types = "docx" Then
                        MsgBox("为保证程序正确运行，" & vbCr & _
                               "若您有正在运行的word程序，" & vbCr & _
                               "请在关闭它们之后点击" & Chr(-24144) & "确定" & Chr(-24143) & "继续。", MsgBoxStyle.OkOnly, "温馨提示")
                        Exit For
                    End If
                Next

                ' f_n counts every path and x only the ones that parsed, so file_name_ok gets the
                ' path that matches each str_file entry. Example: paths a, b, c with b failing
                ' give str_file and file_name_ok of length 2, holding a and c.
                For Each pth_w_x In file_name

                    lb_pth.Text = pth_w_x.Substring(pth_w_x.LastIndexOf("\") + 1, pth_w_x.Length - pth_w_x.LastIndexOf("\") - 1)

                    '打开各文件
                    str_ks = parser.FileParse(pth_w_x)

                    '如果打开的word有错误，记在一个数组中
                    If parser.word_wrong Then
                        parser.word_wrong = False
                        last_failed = last_failed + 1
                        ReDim Preserve failed_files(last_failed)
                        failed_files(last_failed) = pth_w_x
                    Else
                        ' str_file and file_name_ok are parallel arrays indexed by x, which only
                        ' advances on success. Both start empty, so after the loop both have one
                        ' entry per loaded file.
                        ReDim Preserve str_file(x)
                        ReDim Preserve file_name_ok(x)
                        file_name_ok(x) = file_name(f_n)
                        ' Turns each CRLF into a single vbLf, so every line break is one
                        ' character. The offsets Regex reports on this text then line up with
                        ' positions in a RichTextBox, which also counts each break as one
                        ' character.
                        str_file(x) = Regex.Replace(str_ks, "\r\n", vbLf)
                        x = x + 1
                    End If
                    f_n = f_n + 1


                Next


            End If
        Catch ex As Exception

        End Try

        ' Runs after the Try, so paths that failed in parser are listed even when a later step
        ' threw. One message lists them all, one per line.
        If last_failed > -1 Then
            str_ngx = ""
            For Each str_ng In failed_files
                str_ngx = str_ngx & str_ng & vbCr
            Next
            str_ngx = "以下文件加载失败：" & vbCr & str_ngx
            MsgBox(str_ngx, MsgBoxStyle.Exclamation, "提示")
        End If


        ' str_file stays Nothing when every file failed, since it was cleared at the start.
        If str_file Is Nothing Then
            lb_do.Text = "未加载任何文件！"
            lb_do.ForeColor = Color.Red
        Else
            lb_do.Text = "成功加载" & str_file.Length & "个文件。"
            lb_do.ForeColor = Color.Black
        End If

        Button3.Enabled = True
        btn_go.Enabled = True
        lb_pth.Text = ""
        get_str_ok = True

        Thread.CurrentThread.Abort()
    End Sub


    Sub search_go()


        Dim i, j As Integer
        Dim txtn_now As String

        ' Both boxes are cleared first, so they stay empty when the search stops early below.
        RichTextBox1.Text = ""   '置空搜索结果
        RichTextBox2.Text = ""   '置空搜索结果


        If rztsearch_chk.Checked = True Then   '仅在结果中检索
            '检测用户输入的正则表达式是否有效
            Try
                ' Matching the fixed input "test" only makes Regex throw for an invalid pattern
                ' before any real work.
                Regex.Matches("test", txt_keyword.Text)
            Catch ex As Exception
                MsgBox("您输入的正则表达式有误:" & vbCr & "-----------------------" & vbCr & ex.Message & vbCr & "-----------------------", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End Try
            '得到下拉菜单的值
            fresh_combo()

            ' Scratch arrays shaped like the current results: row i and kept-snippet slot j of the
            ' new hit set.
            Dim duanS_Rz(wjs_get - 1, max_y - 1) As String
            Dim jieguoS_Rz(wjs_get - 1, max_y - 1), weizhiS_Rz(wjs_get - 1, max_y - 1) As String
            Dim d_ksS_Rz(wjs_get - 1, max_y - 1), induanstartS_Rz(wjs_get - 1, max_y - 1), jgs_now As Integer
            ' cntS_Rz(i) stays Nothing for a row with no matching snippet, which marks that row to
            ' be dropped.
            Dim cntS_Rz(wjs_get - 1) As Object

            jgs_now = wjs_get

            For i = 0 To wjs_get - 1   '遍历所有文档
                j = -1
                ' Each snippet of row i is matched again, and only its first match is kept because
                ' the GoTo leaves after one pass. A row's new count is therefore at most its old
                ' one.
                For v = 0 To jgs(i) - 1  '遍历文档中的所有结果
                    txtn_now = txt_keyword.Text

                    Dim result As MatchCollection = _
                    Regex.Matches(duan(i, v), txtn_now)

                    If result.Count > 0 Then
                        For Each m As Match In result
                            duanS_Rz(i, j + 1) = duan(i, v)

                            jieguoS_Rz(i, j + 1) = m.Value
                            induanstartS_Rz(i, j + 1) = m.Index

                            ' Position in the full text is snippet start plus index in snippet.
                            ' Example: a snippet beginning at 120 with the match 7 characters in
                            ' gives 127.
                            weizhiS_Rz(i, j + 1) = duan_ks(i, v) + m.Index
                            d_ksS_Rz(i, j + 1) = duan_ks(i, v)
                            j = j + 1
                            GoTo next_s
                        Next
next_s:

                        cntS_Rz(i) = j + 1

                    End If
                Next
            Next


            ' True when no row kept a snippet. The arrays are then cut to one empty cell and the
            ' counts set to 0, so the tree gets only the root.
            If Array.TrueForAll(cntS_Rz, Function(c) c Is Nothing) Then  '一个也未找到
                ReDim duan(0, 0)
                ReDim jieguo(0, 0)
                ReDim weizhi(0, 0)
                ReDim duan_ks(0, 0)
                count = 0
                ReDim jgs(0)
                wjs_get = 0
                jgs(0) = 0
            Else
                Dim m, x, y As Integer
                Dim pre_len, start_n As Integer
                Dim str_get_now(), file_get_now() As String


                ' y is the last new row written; kept rows are renumbered densely through y + 1
                ' below.
                y = -1

                '用于重新定义范围
                ReDim duan(0, 0)
                ReDim jieguo(0, 0)
                ReDim weizhi(0, 0)
                ReDim duan_ks(0, 0)

                start_n = 0
                '循环，得到结果数不为空的文件
                For i = 0 To wjs_get - 1
                    '取得结果不为空的文件，组成新的数组
                    '存放str_get 、file_get
                    If duanS_Rz(i, 0) IsNot Nothing Then
                        ' duanS_Rz(i, 0) is filled exactly when the row kept a snippet, since the
                        ' first kept snippet goes to slot 0, so this test agrees with cntS_Rz(i).
                        ReDim Preserve str_get_now(start_n)
                        ReDim Preserve file_get_now(start_n)

                        str_get_now(start_n) = str_get(i)
                        file_get_now(start_n) = file_get(i)
                        start_n = start_n + 1
                    End If
                Next

                '给对应的新数组赋值
                ReDim str_get(str_get_now.Length - 1)
                ' str_get and file_get are rebuilt from the kept rows in order. Example: rows 0,
                ' 1, 2 with row 1 empty become rows 0 and 1, holding the old 0 and 2.
                ReDim file_get(str_get_now.Length - 1)
                For x = 0 To str_get_now.Length - 1
                    str_get(x) = str_get_now(x)
                    file_get(x) = file_get_now(x)

                Next

                wjs_get = start_n


                ReDim jgs(wjs_get - 1)
                count = 0
                m = 0

                ' cntS_Rz and the kept rows skip empty rows in the same order, so jgs(m) lines up
                ' with new row m.
                For i = 0 To cntS_Rz.Length - 1
                    If cntS_Rz(i) IsNot Nothing Then
                        jgs(m) = cntS_Rz(i)
                        m = m + 1

                        count = count + cntS_Rz(i)
                    End If
                Next


                pre_len = 0
                For Each m In jgs
                    If pre_len < m Then
                        pre_len = m
                    End If

                Next

                ' The new maximum can be below the old one, since each snippet keeps at most one
                ' match.
                max_y = pre_len


                ReDim duan(start_n - 1, max_y - 1)
                ReDim jieguo(start_n - 1, max_y - 1)
                ReDim weizhi(start_n - 1, max_y - 1)
                ReDim duan_ks(start_n - 1, max_y - 1)

                ' These are cleared too, so TreeView1_AfterSelect's root and file branches rebuild
                ' the offsets before they are used.
                ReDim t1_start(start_n - 1, max_y - 1)
                ReDim t1_len(start_n - 1, max_y - 1)
                ReDim induanstart(start_n - 1, max_y - 1)

                '将结果不为null的写到新的范围里边去。
                For i = 0 To jgs_now - 1
                    If duanS_Rz(i, 0) IsNot Nothing Then
                        For j = 0 To max_y - 1
                            If duanS_Rz(i, j) IsNot Nothing Then
                                duan(y + 1, j) = duanS_Rz(i, j)
                                jieguo(y + 1, j) = jieguoS_Rz(i, j)
                                weizhi(y + 1, j) = weizhiS_Rz(i, j)
                                duan_ks(y + 1, j) = d_ksS_Rz(i, j)
                                induanstart(y + 1, j) = induanstartS_Rz(i, j)

                            End If
                        Next
                        y = y + 1
                    End If
                Next
            End If

        Else '在所有内容的检索

            ' Both checks are needed: get_str_ok is set even when every file failed, which leaves
            ' str_file Nothing.
            If get_str_ok = False Or str_file Is Nothing Then
                MsgBox("请先加载文件。", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            link_pre.Visible = False
            link_next.Visible = False
            txt_f.Visible = False
            txt_n.Visible = False

            '得到下拉菜单的值
            txtn_now = txt_keyword.Text

            '检测用户输入的正则表达式是否有效
            Try
                Regex.Matches("test", txtn_now)

            Catch ex As Exception
                MsgBox("您输入的正则表达式有误:" & vbCr & "-----------------------" & vbCr & ex.Message & vbCr & "-----------------------", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End Try


            Call fresh_combo()


            Dim file_n As Integer
            file_n = file_name.Length
            Dim file_nw As Integer
            file_nw = 0

            ' Sized by file_name.Length, which exceeds str_file.Length when some files failed.
            ' file_get and str_get are trimmed below; jgs keeps its extra slots at 0.
            ReDim jgs(file_n - 1)  '放单个文件的结果数量的数组
            ReDim file_get(file_n - 1)
            ReDim str_get(file_n - 1)


            wjs_get = 0

            '遍历解析后的文本
            For i = 0 To str_file.Length - 1
                ' The empty-keyword check is inside the loop, so it stops the search on the first
                ' pass, before any counting.
                If txtn_now = "" Then
                    MsgBox("请输入查找内容", , "提示")
                    Exit Sub
                End If

                '得到各文件匹配的字符数
                Dim result As MatchCollection = _
               Regex.Matches(str_file(i), txtn_now)

                ' jgs(file_nw) is written for every file, but file_nw advances only on a hit, so a
                ' zero count is overwritten by the next file's count. Example: counts 0, 3, 0, 2
                ' leave jgs = 3, 2, 0, 0.
                jgs(file_nw) = result.Count

                If result.Count > 0 Then
                    file_get(file_nw) = file_name_ok(i)
                    str_get(file_nw) = str_file(i)

                    wjs_get = wjs_get + 1
                    file_nw = file_nw + 1

                End If
            Next


            count = 0
            Dim max_y_pre = 0

            '取得找到结果总数、单个文件最大的结果数
            For Each jgs_s In jgs
                If max_y_pre < jgs_s Then
                    max_y_pre = jgs_s
                End If
                count = count + jgs_s

            Next

            '将数组范围调整到匹配的文件数
            max_y = max_y_pre


            ReDim Preserve file_get(wjs_get - 1)
            ReDim Preserve str_get(wjs_get - 1)

            '变更检索结果数组的范围
            ReDim jieguo(wjs_get - 1, max_y_pre - 1)
            ReDim weizhi(wjs_get - 1, max_y_pre - 1)
            ReDim t1_start(wjs_get - 1, max_y_pre - 1)
            ReDim t1_len(wjs_get - 1, max_y_pre - 1)
            ReDim induanstart(wjs_get - 1, max_y_pre - 1)
            ReDim duan(wjs_get - 1, max_y_pre - 1)
            ReDim duan_ks(wjs_get - 1, max_y_pre - 1)


            ' The matches are run a second time over the kept texts to fill the hit arrays. Row x
            ' here is the compacted row, whose text is str_get(x).
            For x = 0 To wjs_get - 1
                Dim result As MatchCollection = _
            Regex.Matches(str_get(x), txtn_now)
                Dim y As Integer = 0

                For Each m As Match In result
                    jieguo(x, y) = m.Value
                    weizhi(x, y) = m.Index
                    ' hanshu.out gets the hit's index, length, the row's text and its (row, hit)
                    ' cell. duan_ks then reads hanshu.duanks right after that call.
                    duan(x, y) = hanshu.out(m.Index, m.Value.Length, str_get(x), x, y) '段落结果的取得
                    duan_ks(x, y) = hanshu.duanks
                    y = y + 1

                Next

            Next

        End If

        TreeView1.Nodes.Clear()

        ' One node per row and one per hit cell. Only the node names are read back later.
        Dim txt2_2(wjs_get - 1) As TreeNode
        Dim txt3s(wjs_get - 1, max_y - 1) As TreeNode

        Dim root As New TreeNode
        root.Name = "root"
        root.Text = "在" & wjs_get & "个文件中" & "共找到" & count & "条结果"
        TreeView1.Nodes.Add(root)


        For i = 0 To wjs_get - 1
            txt2_2(i) = New TreeNode

            txt2_2(i).Text = i + 1 & "，【" & file_get(i).Substring(file_get(i).LastIndexOf("\") + 1, file_get(i).Length - file_get(i).LastIndexOf("\") - 1) & "】  " & jgs(i) & "条  （" & file_get(i) & "）"
            ' The "r|" and "r_h" names are what TreeView1_AfterSelect and TreeView1_MouseDown
            ' parse into row and hit, so this format must stay in step with them.
            txt2_2(i).Name = i & "|"
            root.Nodes.Add(txt2_2(i))

            For x = 0 To max_y - 1
                ' Cells past jgs(i) are Nothing and get no node. VB compares a String with Nothing
                ' as with "", so a zero-length match also gets no node, although it still counts
                ' in jgs(i).
                If jieguo(i, x) <> Nothing Then
                    txt3s(i, x) = New TreeNode
                    txt3s(i, x).Name = i & "_" & x
                    txt3s(i, x).Text = x + 1 & "、" & duan(i, x)
                    txt2_2(i).Nodes.Add(txt3s(i, x))
                End If
            Next

        Next


        lb_do.Text = ""
        lb_pth.Text = ""

        ' The in-results option is offered only after a search with hits and is unticked after
        ' each search, so the next search runs over all loaded texts unless it is ticked again.
        If count = 0 Then
            rztsearch_chk.Enabled = False
            rztsearch_chk.Checked = False
        Else
            rztsearch_chk.Checked = False
            rztsearch_chk.Enabled = True
        End If


        If TreeView1.Nodes(0) Is Nothing Then
            Exit Sub
        Else
            ' Expands the root, which is collapsed right after being added.
            TreeView1.Nodes(0).Toggle()
        End If

    End Sub
    '比较当前combolist中的值和历史值，并对历史记录优化

    Sub fresh_combo()

        ' The keyword is stored only when it equals none of the five saved ones. The slot follows
        ' the list's item count, which mirrors the saved keywords up to the first empty one. At
        ' five items the oldest drops off and the new one becomes keyword5. Example: saved a, b,
        ' c, d, e with new f gives b, c, d, e, f.
        If txt_keyword.Text <> Settings1.Default.keyword1 And txt_keyword.Text <> Settings1.Default.keyword2 And txt_keyword.Text <> Settings1.Default.keyword3 And txt_keyword.Text <> Settings1.Default.keyword4 And txt_keyword.Text <> Settings1.Default.keyword5 Then
            Select Case txt_keyword.Items.Count
                Case 0
                    Settings1.Default.keyword1 = txt_keyword.Text
                Case 1
                    Settings1.Default.keyword2 = txt_keyword.Text
                Case 2
                    Settings1.Default.keyword3 = txt_keyword.Text
                Case 3
                    Settings1.Default.keyword4 = txt_keyword.Text
                Case 4
                    Settings1.Default.keyword5 = txt_keyword.Text
                Case 5
                    Settings1.Default.keyword1 = Settings1.Default.keyword2
                    Settings1.Default.keyword2 = Settings1.Default.keyword3
                    Settings1.Default.keyword3 = Settings1.Default.keyword4
                    Settings1.Default.keyword4 = Settings1.Default.keyword5
                    Settings1.Default.keyword5 = txt_keyword.Text
            End Select

            ' Persists the keywords for the next run, where Form1_Load reads them back.
            Settings1.Default.Save()
        End If
        ' The list is rebuilt from the saved keywords, so it shows the new one in its slot.
        txt_keyword.Items.Clear()

        If Settings1.Default.keyword1 <> "" Then
            txt_keyword.Items.Insert(0, Settings1.Default.keyword1)
            If Settings1.Default.keyword2 <> "" Then
                txt_keyword.Items.Insert(1, Settings1.Default.keyword2)
                If Settings1.Default.keyword3 <> "" Then
                    txt_keyword.Items.Insert(2, Settings1.Default.keyword3)
                    If Settings1.Default.keyword4 <> "" Then
                        txt_keyword.Items.Insert(3, Settings1.Default.keyword4)
                        If Settings1.Default.keyword5 <> "" Then
                            txt_keyword.Items.Insert(4, Settings1.Default.keyword5)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub 保存结果ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RichTextBox1.Text = "" Then
            MsgBox("没有可以保存的内容！", MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' Same dialog setup as Btnsave_Click. The writing happens in SaveFileDialog1_FileOk.
        SaveFileDialog1.Filter = "纯文本(*.txt)|*.txt|word文档(*.doc)|*.doc|rtf文档(*.rtf)|*.rtf"  '强行设置
        SaveFileDialog1.FileName = "检索结果"
        SaveFileDialog1.Title = "保存检索结果"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.FilterIndex = 3
        SaveFileDialog1.ShowDialog()
    End Sub

    Private Sub txt_pth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_pth.TextChanged
        '输入的路径，在输入过程中引起警告，在加载文件时再次判定，不合法不能加载。
        Dim pth_input = txt_pth.Text
        ' The pattern is not anchored and only needs one backslash or slash, optionally after a
        ' drive letter. "D:\docs", "/home" and "\x" pass and "docs" fails. txt_pth is disabled, so
        ' its text changes only through btn_sel_pth.
        If System.Text.RegularExpressions.Regex.IsMatch(pth_input, "(?:[a-zA-Z]:)?[\\/]") Then
            Label7.Text = ""
        Else
            Label7.Text = "路径不合法，请重新输入或点击【选择路径】按钮添加！"
        End If

    End Sub

    Private Sub 帮助ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助ToolStripMenuItem.Click
        '打开帮助文档
        Help.ShowHelp(Me, Application.StartupPath & "\help.chm")


    End Sub

End Class
