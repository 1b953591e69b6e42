<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.btn_go = New System.Windows.Forms.Button
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.btn_sel_pth = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Label1 = New System.Windows.Forms.Label
        Me.chk_txt = New System.Windows.Forms.CheckBox
        Me.chk_rtf = New System.Windows.Forms.CheckBox
        Me.chk_xml = New System.Windows.Forms.CheckBox
        Me.chk_htm = New System.Windows.Forms.CheckBox
        Me.chk_doc = New System.Windows.Forms.CheckBox
        Me.Chk_all = New System.Windows.Forms.CheckBox
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.RichTextBox2 = New System.Windows.Forms.RichTextBox
        Me.tree_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menu_open = New System.Windows.Forms.ToolStripMenuItem
        Me.menu_copy = New System.Windows.Forms.ToolStripMenuItem
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.chk_hl_t1 = New System.Windows.Forms.CheckBox
        Me.chk_hl_t2 = New System.Windows.Forms.CheckBox
        Me.link_pre = New System.Windows.Forms.LinkLabel
        Me.link_next = New System.Windows.Forms.LinkLabel
        Me.txt_f = New System.Windows.Forms.TextBox
        Me.txt_n = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lb_pth = New System.Windows.Forms.Label
        Me.lb_do = New System.Windows.Forms.Label
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rztsearch_chk = New System.Windows.Forms.CheckBox
        Me.txt_pth = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chk_eab_sub = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txt_keyword = New System.Windows.Forms.ComboBox
        Me.xmlsouc = New System.Windows.Forms.RadioButton
        Me.xmlcontext = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.rich_menu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.iconmenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.全选ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.字体ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.关于ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.icon_close = New System.Windows.Forms.ToolStripMenuItem
        Me.tree_menu.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.rich_menu.SuspendLayout()
        Me.iconmenu.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_go
        '
        Me.btn_go.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_go.Location = New System.Drawing.Point(548, 79)
        Me.btn_go.Name = "btn_go"
        Me.btn_go.Size = New System.Drawing.Size(70, 22)
        Me.btn_go.TabIndex = 4
        Me.btn_go.Text = "查找"
        Me.btn_go.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(5, 26)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(512, 157)
        Me.RichTextBox1.TabIndex = 1
        Me.RichTextBox1.Text = ""
        '
        'btn_sel_pth
        '
        Me.btn_sel_pth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_sel_pth.Location = New System.Drawing.Point(548, 24)
        Me.btn_sel_pth.Name = "btn_sel_pth"
        Me.btn_sel_pth.Size = New System.Drawing.Size(71, 23)
        Me.btn_sel_pth.TabIndex = 0
        Me.btn_sel_pth.Text = "选择路径"
        Me.btn_sel_pth.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(548, 50)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 25)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "加载文件"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(12, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 14)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "检索结果列表"
        '
        'chk_txt
        '
        Me.chk_txt.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_txt.AutoSize = True
        Me.chk_txt.Location = New System.Drawing.Point(76, 3)
        Me.chk_txt.Name = "chk_txt"
        Me.chk_txt.Size = New System.Drawing.Size(54, 16)
        Me.chk_txt.TabIndex = 11
        Me.chk_txt.Text = "*.txt"
        Me.chk_txt.UseVisualStyleBackColor = True
        '
        'chk_rtf
        '
        Me.chk_rtf.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_rtf.AutoSize = True
        Me.chk_rtf.Location = New System.Drawing.Point(156, 3)
        Me.chk_rtf.Name = "chk_rtf"
        Me.chk_rtf.Size = New System.Drawing.Size(54, 16)
        Me.chk_rtf.TabIndex = 12
        Me.chk_rtf.Text = "*.rtf"
        Me.chk_rtf.UseVisualStyleBackColor = True
        '
        'chk_xml
        '
        Me.chk_xml.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_xml.AutoSize = True
        Me.chk_xml.Location = New System.Drawing.Point(417, 3)
        Me.chk_xml.Name = "chk_xml"
        Me.chk_xml.Size = New System.Drawing.Size(54, 16)
        Me.chk_xml.TabIndex = 15
        Me.chk_xml.Text = "*.xml"
        Me.chk_xml.UseVisualStyleBackColor = True
        '
        'chk_htm
        '
        Me.chk_htm.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_htm.AutoSize = True
        Me.chk_htm.Location = New System.Drawing.Point(314, 3)
        Me.chk_htm.Name = "chk_htm"
        Me.chk_htm.Size = New System.Drawing.Size(60, 16)
        Me.chk_htm.TabIndex = 14
        Me.chk_htm.Text = "*.html"
        Me.chk_htm.UseVisualStyleBackColor = True
        '
        'chk_doc
        '
        Me.chk_doc.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.chk_doc.AutoSize = True
        Me.chk_doc.Location = New System.Drawing.Point(230, 3)
        Me.chk_doc.Name = "chk_doc"
        Me.chk_doc.Size = New System.Drawing.Size(66, 16)
        Me.chk_doc.TabIndex = 13
        Me.chk_doc.Text = "*.doc|x"
        Me.chk_doc.UseVisualStyleBackColor = True
        '
        'Chk_all
        '
        Me.Chk_all.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Chk_all.AutoSize = True
        Me.Chk_all.Location = New System.Drawing.Point(514, 3)
        Me.Chk_all.Name = "Chk_all"
        Me.Chk_all.Size = New System.Drawing.Size(42, 16)
        Me.Chk_all.TabIndex = 16
        Me.Chk_all.Text = "*.*"
        Me.Chk_all.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Indent = 19
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(5, 26)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(222, 357)
        Me.TreeView1.TabIndex = 13
        '
        'RichTextBox2
        '
        Me.RichTextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox2.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox2.HideSelection = False
        Me.RichTextBox2.Location = New System.Drawing.Point(3, 34)
        Me.RichTextBox2.Name = "RichTextBox2"
        Me.RichTextBox2.ReadOnly = True
        Me.RichTextBox2.Size = New System.Drawing.Size(514, 170)
        Me.RichTextBox2.TabIndex = 15
        Me.RichTextBox2.Text = ""
        '
        'tree_menu
        '
        Me.tree_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menu_open, Me.menu_copy})
        Me.tree_menu.Name = "ContextMenuStrip1"
        Me.tree_menu.Size = New System.Drawing.Size(131, 48)
        '
        'menu_open
        '
        Me.menu_open.Name = "menu_open"
        Me.menu_open.Size = New System.Drawing.Size(130, 22)
        Me.menu_open.Text = "打开该文件"
        '
        'menu_copy
        '
        Me.menu_copy.Name = "menu_copy"
        Me.menu_copy.Size = New System.Drawing.Size(130, 22)
        Me.menu_copy.Text = "复制"
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(440, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 16
        Me.Button4.Text = "输出格式"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(11, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 14)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "检索结果输出"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Green
        Me.Label3.Location = New System.Drawing.Point(8, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 14)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "全文查看检索结果"
        '
        'chk_hl_t1
        '
        Me.chk_hl_t1.AutoSize = True
        Me.chk_hl_t1.BackColor = System.Drawing.Color.Transparent
        Me.chk_hl_t1.Location = New System.Drawing.Point(336, 5)
        Me.chk_hl_t1.Name = "chk_hl_t1"
        Me.chk_hl_t1.Size = New System.Drawing.Size(72, 16)
        Me.chk_hl_t1.TabIndex = 19
        Me.chk_hl_t1.Text = "全部高亮"
        Me.chk_hl_t1.UseVisualStyleBackColor = False
        '
        'chk_hl_t2
        '
        Me.chk_hl_t2.AutoSize = True
        Me.chk_hl_t2.BackColor = System.Drawing.Color.Transparent
        Me.chk_hl_t2.Location = New System.Drawing.Point(340, 8)
        Me.chk_hl_t2.Name = "chk_hl_t2"
        Me.chk_hl_t2.Size = New System.Drawing.Size(72, 16)
        Me.chk_hl_t2.TabIndex = 21
        Me.chk_hl_t2.Text = "全部高亮"
        Me.chk_hl_t2.UseVisualStyleBackColor = False
        '
        'link_pre
        '
        Me.link_pre.AutoSize = True
        Me.link_pre.Location = New System.Drawing.Point(136, 9)
        Me.link_pre.Name = "link_pre"
        Me.link_pre.Size = New System.Drawing.Size(41, 12)
        Me.link_pre.TabIndex = 6
        Me.link_pre.TabStop = True
        Me.link_pre.Text = "上一条"
        '
        'link_next
        '
        Me.link_next.AutoSize = True
        Me.link_next.Location = New System.Drawing.Point(286, 10)
        Me.link_next.Name = "link_next"
        Me.link_next.Size = New System.Drawing.Size(41, 12)
        Me.link_next.TabIndex = 9
        Me.link_next.TabStop = True
        Me.link_next.Text = "下一条"
        '
        'txt_f
        '
        Me.txt_f.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt_f.Location = New System.Drawing.Point(185, 6)
        Me.txt_f.Name = "txt_f"
        Me.txt_f.Size = New System.Drawing.Size(43, 21)
        Me.txt_f.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txt_f, "按A可以跳转到最后一个文件")
        '
        'txt_n
        '
        Me.txt_n.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt_n.Location = New System.Drawing.Point(234, 6)
        Me.txt_n.Name = "txt_n"
        Me.txt_n.Size = New System.Drawing.Size(43, 21)
        Me.txt_n.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txt_n, "按A可以跳转到当前文件的最后一条")
        '
        'lb_pth
        '
        Me.lb_pth.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lb_pth.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lb_pth.Location = New System.Drawing.Point(333, 383)
        Me.lb_pth.Name = "lb_pth"
        Me.lb_pth.Size = New System.Drawing.Size(299, 12)
        Me.lb_pth.TabIndex = 26
        Me.lb_pth.Text = "C:\1.txt"
        '
        'lb_do
        '
        Me.lb_do.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lb_do.Location = New System.Drawing.Point(133, 383)
        Me.lb_do.Name = "lb_do"
        Me.lb_do.Size = New System.Drawing.Size(199, 12)
        Me.lb_do.TabIndex = 27
        Me.lb_do.Text = "正在处理"
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(474, 230)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(742, 373)
        Me.SplitContainer1.SplitterDistance = 222
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 28
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnsave)
        Me.SplitContainer2.Panel1.Controls.Add(Me.RichTextBox1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.chk_hl_t1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBox2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.RichTextBox2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.link_pre)
        Me.SplitContainer2.Panel2.Controls.Add(Me.link_next)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txt_n)
        Me.SplitContainer2.Panel2.Controls.Add(Me.chk_hl_t2)
        Me.SplitContainer2.Panel2.Controls.Add(Me.txt_f)
        Me.SplitContainer2.Panel2.Controls.Add(Me.PictureBox3)
        Me.SplitContainer2.Size = New System.Drawing.Size(518, 373)
        Me.SplitContainer2.SplitterDistance = 169
        Me.SplitContainer2.SplitterWidth = 2
        Me.SplitContainer2.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.GroupBox2.Controls.Add(Me.rztsearch_chk)
        Me.GroupBox2.Controls.Add(Me.txt_pth)
        Me.GroupBox2.Controls.Add(Me.Chk_all)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.chk_txt)
        Me.GroupBox2.Controls.Add(Me.chk_doc)
        Me.GroupBox2.Controls.Add(Me.txt_keyword)
        Me.GroupBox2.Controls.Add(Me.chk_eab_sub)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.chk_htm)
        Me.GroupBox2.Controls.Add(Me.chk_rtf)
        Me.GroupBox2.Controls.Add(Me.btn_go)
        Me.GroupBox2.Controls.Add(Me.chk_xml)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.btn_sel_pth)
        Me.GroupBox2.Location = New System.Drawing.Point(59, 400)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(625, 102)
        Me.GroupBox2.TabIndex = 30
        Me.GroupBox2.TabStop = False
        '
        'rztsearch_chk
        '
        Me.rztsearch_chk.AutoSize = True
        Me.rztsearch_chk.Location = New System.Drawing.Point(445, 58)
        Me.rztsearch_chk.Name = "rztsearch_chk"
        Me.rztsearch_chk.Size = New System.Drawing.Size(96, 16)
        Me.rztsearch_chk.TabIndex = 5
        Me.rztsearch_chk.Text = "在结果中检索"
        Me.rztsearch_chk.UseVisualStyleBackColor = True
        '
        'txt_pth
        '
        Me.txt_pth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_pth.Enabled = False
        Me.txt_pth.Location = New System.Drawing.Point(76, 27)
        Me.txt_pth.Name = "txt_pth"
        Me.txt_pth.Size = New System.Drawing.Size(467, 21)
        Me.txt_pth.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(206, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 12)
        Me.Label7.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "文件类型："
        '
        'chk_eab_sub
        '
        Me.chk_eab_sub.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chk_eab_sub.AutoSize = True
        Me.chk_eab_sub.Location = New System.Drawing.Point(78, 51)
        Me.chk_eab_sub.Name = "chk_eab_sub"
        Me.chk_eab_sub.Size = New System.Drawing.Size(96, 16)
        Me.chk_eab_sub.TabIndex = 1
        Me.chk_eab_sub.Text = "包括子文件夹"
        Me.chk_eab_sub.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "查找内容："
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "检索路径："
        '
        'txt_keyword
        '
        Me.txt_keyword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_keyword.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.txt_keyword.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.txt_keyword.FormattingEnabled = True
        Me.txt_keyword.Location = New System.Drawing.Point(76, 76)
        Me.txt_keyword.MaxDropDownItems = 5
        Me.txt_keyword.Name = "txt_keyword"
        Me.txt_keyword.Size = New System.Drawing.Size(465, 20)
        Me.txt_keyword.TabIndex = 3
        '
        'xmlsouc
        '
        Me.xmlsouc.AutoSize = True
        Me.xmlsouc.Location = New System.Drawing.Point(0, 16)
        Me.xmlsouc.Name = "xmlsouc"
        Me.xmlsouc.Size = New System.Drawing.Size(47, 16)
        Me.xmlsouc.TabIndex = 34
        Me.xmlsouc.TabStop = True
        Me.xmlsouc.Text = "源码"
        Me.xmlsouc.UseVisualStyleBackColor = True
        '
        'xmlcontext
        '
        Me.xmlcontext.AutoSize = True
        Me.xmlcontext.Location = New System.Drawing.Point(0, 2)
        Me.xmlcontext.Name = "xmlcontext"
        Me.xmlcontext.Size = New System.Drawing.Size(47, 16)
        Me.xmlcontext.TabIndex = 33
        Me.xmlcontext.TabStop = True
        Me.xmlcontext.Text = "内容"
        Me.xmlcontext.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(3, 14)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 31
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "源码"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 0)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton1.TabIndex = 13
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "内容"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Location = New System.Drawing.Point(426, 397)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(44, 32)
        Me.Panel1.TabIndex = 32
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.xmlsouc)
        Me.Panel2.Controls.Add(Me.xmlcontext)
        Me.Panel2.Location = New System.Drawing.Point(523, 399)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(44, 32)
        Me.Panel2.TabIndex = 33
        '
        'rich_menu
        '
        Me.rich_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.全选ToolStripMenuItem, Me.复制ToolStripMenuItem, Me.字体ToolStripMenuItem})
        Me.rich_menu.Name = "rich_menu"
        Me.rich_menu.Size = New System.Drawing.Size(95, 70)
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.iconmenu
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "NotifyIcon1"
        Me.NotifyIcon1.Visible = True
        '
        'iconmenu
        '
        Me.iconmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.设置ToolStripMenuItem, Me.帮助ToolStripMenuItem, Me.关于ToolStripMenuItem, Me.icon_close})
        Me.iconmenu.Name = "iconmenu"
        Me.iconmenu.Size = New System.Drawing.Size(95, 92)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(219, 25)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.Transparent
        Me.btnsave.BackgroundImage = CType(resources.GetObject("btnsave.BackgroundImage"), System.Drawing.Image)
        Me.btnsave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnsave.FlatAppearance.BorderSize = 0
        Me.btnsave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.btnsave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Yellow
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsave.Location = New System.Drawing.Point(109, 2)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(22, 21)
        Me.btnsave.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btnsave, "保存当前显示的检索结果")
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(6, -1)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(509, 28)
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(4, 3)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(514, 28)
        Me.PictureBox3.TabIndex = 14
        Me.PictureBox3.TabStop = False
        '
        '全选ToolStripMenuItem
        '
        Me.全选ToolStripMenuItem.Image = CType(resources.GetObject("全选ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.全选ToolStripMenuItem.Name = "全选ToolStripMenuItem"
        Me.全选ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.全选ToolStripMenuItem.Text = "全选"
        '
        '复制ToolStripMenuItem
        '
        Me.复制ToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.复制ToolStripMenuItem.Image = CType(resources.GetObject("复制ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.复制ToolStripMenuItem.Name = "复制ToolStripMenuItem"
        Me.复制ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.复制ToolStripMenuItem.Text = "复制"
        '
        '字体ToolStripMenuItem
        '
        Me.字体ToolStripMenuItem.Image = CType(resources.GetObject("字体ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.字体ToolStripMenuItem.Name = "字体ToolStripMenuItem"
        Me.字体ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.字体ToolStripMenuItem.Text = "字体"
        '
        '设置ToolStripMenuItem
        '
        Me.设置ToolStripMenuItem.Image = CType(resources.GetObject("设置ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.设置ToolStripMenuItem.Name = "设置ToolStripMenuItem"
        Me.设置ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.设置ToolStripMenuItem.Text = "设置"
        '
        '帮助ToolStripMenuItem
        '
        Me.帮助ToolStripMenuItem.Image = CType(resources.GetObject("帮助ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.帮助ToolStripMenuItem.Name = "帮助ToolStripMenuItem"
        Me.帮助ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.帮助ToolStripMenuItem.Text = "帮助"
        '
        '关于ToolStripMenuItem
        '
        Me.关于ToolStripMenuItem.Image = CType(resources.GetObject("关于ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.关于ToolStripMenuItem.Name = "关于ToolStripMenuItem"
        Me.关于ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.关于ToolStripMenuItem.Text = "关于"
        '
        'icon_close
        '
        Me.icon_close.Image = CType(resources.GetObject("icon_close.Image"), System.Drawing.Image)
        Me.icon_close.Name = "icon_close"
        Me.icon_close.Size = New System.Drawing.Size(94, 22)
        Me.icon_close.Text = "退出"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(216, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(742, 518)
        Me.Controls.Add(Me.lb_do)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lb_pth)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(750, 550)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SOLNOTEC"
        Me.tree_menu.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.rich_menu.ResumeLayout(False)
        Me.iconmenu.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_go As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents btn_sel_pth As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chk_txt As System.Windows.Forms.CheckBox
    Friend WithEvents chk_rtf As System.Windows.Forms.CheckBox
    Friend WithEvents chk_xml As System.Windows.Forms.CheckBox
    Friend WithEvents chk_htm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_doc As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_all As System.Windows.Forms.CheckBox
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents tree_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menu_open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menu_copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chk_hl_t1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_hl_t2 As System.Windows.Forms.CheckBox
    Friend WithEvents link_pre As System.Windows.Forms.LinkLabel
    Friend WithEvents link_next As System.Windows.Forms.LinkLabel
    Friend WithEvents txt_f As System.Windows.Forms.TextBox
    Friend WithEvents txt_n As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lb_pth As System.Windows.Forms.Label
    Friend WithEvents lb_do As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_pth As System.Windows.Forms.TextBox
    Friend WithEvents chk_eab_sub As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xmlsouc As System.Windows.Forms.RadioButton
    Friend WithEvents xmlcontext As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rich_menu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 复制ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 字体ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents 全选ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents rztsearch_chk As System.Windows.Forms.CheckBox
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents iconmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents icon_close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt_keyword As System.Windows.Forms.ComboBox
    Friend WithEvents 帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

End Class
