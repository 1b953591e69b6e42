<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class out_set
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(out_set))
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.set_num = New System.Windows.Forms.Button
        Me.set_pth = New System.Windows.Forms.Button
        Me.set_get = New System.Windows.Forms.Button
        Me.set_cr = New System.Windows.Forms.Button
        Me.set_str = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label11 = New System.Windows.Forms.Label
        Me.chk_nchr = New System.Windows.Forms.CheckBox
        Me.chk_pchr = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.txt_next_n = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txt_pre_n = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.txt_nchr = New System.Windows.Forms.TextBox
        Me.txt_Pchr = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.toolhlnowfont = New System.Windows.Forms.ToolStripComboBox
        Me.toolhlnowsize = New System.Windows.Forms.ToolStripComboBox
        Me.toolhlnowbold = New System.Windows.Forms.ToolStripButton
        Me.toolhlnowxt = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.toolhl = New System.Windows.Forms.ToolStrip
        Me.toolhlfont = New System.Windows.Forms.ToolStripComboBox
        Me.toolhlsize = New System.Windows.Forms.ToolStripComboBox
        Me.toolhlbold = New System.Windows.Forms.ToolStripButton
        Me.toolhlxt = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.toolbase = New System.Windows.Forms.ToolStrip
        Me.toolbasefont = New System.Windows.Forms.ToolStripComboBox
        Me.toolbasesize = New System.Windows.Forms.ToolStripComboBox
        Me.toolbasebold = New System.Windows.Forms.ToolStripButton
        Me.toolbasext = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.toolhl.SuspendLayout()
        Me.toolbase.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(4, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "输出模式设置"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(3, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(410, 24)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PictureBox2.Location = New System.Drawing.Point(3, 8)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(409, 24)
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.RichTextBox1.HideSelection = False
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 335)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(414, 144)
        Me.RichTextBox1.TabIndex = 2
        Me.RichTextBox1.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(4, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "显示格式"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(3, 39)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(340, 21)
        Me.TextBox1.TabIndex = 3
        '
        'set_num
        '
        Me.set_num.Location = New System.Drawing.Point(3, 67)
        Me.set_num.Name = "set_num"
        Me.set_num.Size = New System.Drawing.Size(57, 23)
        Me.set_num.TabIndex = 2
        Me.set_num.Text = "序　号"
        Me.set_num.UseVisualStyleBackColor = True
        '
        'set_pth
        '
        Me.set_pth.Location = New System.Drawing.Point(143, 67)
        Me.set_pth.Name = "set_pth"
        Me.set_pth.Size = New System.Drawing.Size(61, 23)
        Me.set_pth.TabIndex = 4
        Me.set_pth.Text = "文件路径"
        Me.set_pth.UseVisualStyleBackColor = True
        '
        'set_get
        '
        Me.set_get.Location = New System.Drawing.Point(72, 67)
        Me.set_get.Name = "set_get"
        Me.set_get.Size = New System.Drawing.Size(58, 23)
        Me.set_get.TabIndex = 3
        Me.set_get.Text = "结　果"
        Me.set_get.UseVisualStyleBackColor = True
        '
        'set_cr
        '
        Me.set_cr.Location = New System.Drawing.Point(215, 67)
        Me.set_cr.Name = "set_cr"
        Me.set_cr.Size = New System.Drawing.Size(53, 23)
        Me.set_cr.TabIndex = 5
        Me.set_cr.Text = "换　行"
        Me.set_cr.UseVisualStyleBackColor = True
        '
        'set_str
        '
        Me.set_str.Location = New System.Drawing.Point(283, 67)
        Me.set_str.Name = "set_str"
        Me.set_str.Size = New System.Drawing.Size(61, 23)
        Me.set_str.TabIndex = 6
        Me.set_str.Text = "其它字符"
        Me.set_str.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(350, 67)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(62, 21)
        Me.TextBox2.TabIndex = 7
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(349, 38)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "清空重设"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(188, 485)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 11
        Me.Button2.Text = "保存退出"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(300, 485)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "取消"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(76, 485)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(63, 23)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "默认设置"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(227, 12)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "帮助：1、点击""清空重设""清空现有设置；"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(40, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(383, 12)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "2、点击以上按钮添加需要在结果中显示的内容，同一内容可多次添加。"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PictureBox3.Location = New System.Drawing.Point(4, 302)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(417, 24)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(14, 305)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 19)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "效果预览"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, -1)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(426, 299)
        Me.TabControl1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.chk_nchr)
        Me.TabPage1.Controls.Add(Me.chk_pchr)
        Me.TabPage1.Controls.Add(Me.CheckBox1)
        Me.TabPage1.Controls.Add(Me.txt_next_n)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.txt_pre_n)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txt_nchr)
        Me.TabPage1.Controls.Add(Me.txt_Pchr)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.set_num)
        Me.TabPage1.Controls.Add(Me.set_pth)
        Me.TabPage1.Controls.Add(Me.set_get)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.set_cr)
        Me.TabPage1.Controls.Add(Me.TextBox2)
        Me.TabPage1.Controls.Add(Me.set_str)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(418, 274)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "输出内容设置"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(63, 194)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 36
        Me.Label11.Text = "前"
        '
        'chk_nchr
        '
        Me.chk_nchr.AutoSize = True
        Me.chk_nchr.Location = New System.Drawing.Point(181, 247)
        Me.chk_nchr.Name = "chk_nchr"
        Me.chk_nchr.Size = New System.Drawing.Size(84, 16)
        Me.chk_nchr.TabIndex = 14
        Me.chk_nchr.Text = "包含结束符"
        Me.chk_nchr.UseVisualStyleBackColor = True
        '
        'chk_pchr
        '
        Me.chk_pchr.AutoSize = True
        Me.chk_pchr.Location = New System.Drawing.Point(83, 247)
        Me.chk_pchr.Name = "chk_pchr"
        Me.chk_pchr.Size = New System.Drawing.Size(84, 16)
        Me.chk_pchr.TabIndex = 13
        Me.chk_pchr.Text = "包含起始符"
        Me.chk_pchr.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 224)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(72, 16)
        Me.CheckBox1.TabIndex = 10
        Me.CheckBox1.Text = "结果段以"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txt_next_n
        '
        Me.txt_next_n.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt_next_n.Location = New System.Drawing.Point(180, 190)
        Me.txt_next_n.Name = "txt_next_n"
        Me.txt_next_n.Size = New System.Drawing.Size(33, 21)
        Me.txt_next_n.TabIndex = 9
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(219, 194)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(29, 12)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "字。"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(133, 194)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 12)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "字，后"
        '
        'txt_pre_n
        '
        Me.txt_pre_n.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt_pre_n.Location = New System.Drawing.Point(84, 190)
        Me.txt_pre_n.Name = "txt_pre_n"
        Me.txt_pre_n.Size = New System.Drawing.Size(37, 21)
        Me.txt_pre_n.TabIndex = 8
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 174)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(149, 12)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "结果段最大长度为：关键词"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(25, 175)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(0, 12)
        Me.Label17.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(219, 226)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "结束。"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(125, 226)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 12)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "开始，以"
        '
        'txt_nchr
        '
        Me.txt_nchr.Location = New System.Drawing.Point(179, 222)
        Me.txt_nchr.Name = "txt_nchr"
        Me.txt_nchr.Size = New System.Drawing.Size(36, 21)
        Me.txt_nchr.TabIndex = 12
        '
        'txt_Pchr
        '
        Me.txt_Pchr.Location = New System.Drawing.Point(83, 222)
        Me.txt_Pchr.Name = "txt_Pchr"
        Me.txt_Pchr.Size = New System.Drawing.Size(38, 21)
        Me.txt_Pchr.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label10.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label10.Location = New System.Drawing.Point(118, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "本块设置不提供效果预览"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(11, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(107, 19)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "检索结果段设置"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(231, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.PictureBox4.Location = New System.Drawing.Point(2, 135)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(410, 24)
        Me.PictureBox4.TabIndex = 1
        Me.PictureBox4.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Window
        Me.TabPage2.Controls.Add(Me.ToolStrip1)
        Me.TabPage2.Controls.Add(Me.toolhl)
        Me.TabPage2.Controls.Add(Me.toolbase)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.PictureBox2)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(418, 274)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "输出格式设置"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolhlnowfont, Me.toolhlnowsize, Me.toolhlnowbold, Me.toolhlnowxt, Me.ToolStripButton9, Me.ToolStripButton10})
        Me.ToolStrip1.Location = New System.Drawing.Point(8, 215)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(274, 25)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'toolhlnowfont
        '
        Me.toolhlnowfont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.toolhlnowfont.Name = "toolhlnowfont"
        Me.toolhlnowfont.Size = New System.Drawing.Size(100, 25)
        '
        'toolhlnowsize
        '
        Me.toolhlnowsize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.toolhlnowsize.Name = "toolhlnowsize"
        Me.toolhlnowsize.Size = New System.Drawing.Size(75, 25)
        '
        'toolhlnowbold
        '
        Me.toolhlnowbold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolhlnowbold.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolhlnowbold.Image = CType(resources.GetObject("toolhlnowbold.Image"), System.Drawing.Image)
        Me.toolhlnowbold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolhlnowbold.Name = "toolhlnowbold"
        Me.toolhlnowbold.Size = New System.Drawing.Size(23, 22)
        Me.toolhlnowbold.Text = "B"
        '
        'toolhlnowxt
        '
        Me.toolhlnowxt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolhlnowxt.Font = New System.Drawing.Font("宋体", 10.5!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.toolhlnowxt.Image = CType(resources.GetObject("toolhlnowxt.Image"), System.Drawing.Image)
        Me.toolhlnowxt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolhlnowxt.Name = "toolhlnowxt"
        Me.toolhlnowxt.Size = New System.Drawing.Size(23, 22)
        Me.toolhlnowxt.Text = "I"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton9.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "A"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.BackColor = System.Drawing.Color.Yellow
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Text = "A"
        '
        'toolhl
        '
        Me.toolhl.BackColor = System.Drawing.SystemColors.Control
        Me.toolhl.Dock = System.Windows.Forms.DockStyle.None
        Me.toolhl.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolhl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolhlfont, Me.toolhlsize, Me.toolhlbold, Me.toolhlxt, Me.ToolStripButton7, Me.ToolStripButton8})
        Me.toolhl.Location = New System.Drawing.Point(8, 138)
        Me.toolhl.Name = "toolhl"
        Me.toolhl.Size = New System.Drawing.Size(274, 25)
        Me.toolhl.TabIndex = 16
        Me.toolhl.Text = "ToolStrip1"
        '
        'toolhlfont
        '
        Me.toolhlfont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.toolhlfont.Name = "toolhlfont"
        Me.toolhlfont.Size = New System.Drawing.Size(100, 25)
        '
        'toolhlsize
        '
        Me.toolhlsize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.toolhlsize.Name = "toolhlsize"
        Me.toolhlsize.Size = New System.Drawing.Size(75, 25)
        '
        'toolhlbold
        '
        Me.toolhlbold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolhlbold.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolhlbold.Image = CType(resources.GetObject("toolhlbold.Image"), System.Drawing.Image)
        Me.toolhlbold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolhlbold.Name = "toolhlbold"
        Me.toolhlbold.Size = New System.Drawing.Size(23, 22)
        Me.toolhlbold.Text = "B"
        '
        'toolhlxt
        '
        Me.toolhlxt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolhlxt.Font = New System.Drawing.Font("Times New Roman", 10.5!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.toolhlxt.Image = CType(resources.GetObject("toolhlxt.Image"), System.Drawing.Image)
        Me.toolhlxt.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolhlxt.Name = "toolhlxt"
        Me.toolhlxt.Size = New System.Drawing.Size(23, 22)
        Me.toolhlxt.Text = "I"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton7.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "A"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.BackColor = System.Drawing.Color.Yellow
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "A"
        '
        'toolbase
        '
        Me.toolbase.BackColor = System.Drawing.SystemColors.Control
        Me.toolbase.Dock = System.Windows.Forms.DockStyle.None
        Me.toolbase.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolbase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolbasefont, Me.toolbasesize, Me.toolbasebold, Me.toolbasext, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.toolbase.Location = New System.Drawing.Point(7, 67)
        Me.toolbase.Name = "toolbase"
        Me.toolbase.Size = New System.Drawing.Size(274, 25)
        Me.toolbase.TabIndex = 15
        Me.toolbase.Text = "ToolStrip2"
        '
        'toolbasefont
        '
        Me.toolbasefont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.toolbasefont.Name = "toolbasefont"
        Me.toolbasefont.Size = New System.Drawing.Size(100, 25)
        '
        'toolbasesize
        '
        Me.toolbasesize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.toolbasesize.Name = "toolbasesize"
        Me.toolbasesize.Size = New System.Drawing.Size(75, 25)
        '
        'toolbasebold
        '
        Me.toolbasebold.BackColor = System.Drawing.SystemColors.Control
        Me.toolbasebold.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.toolbasebold.Checked = True
        Me.toolbasebold.CheckState = System.Windows.Forms.CheckState.Checked
        Me.toolbasebold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbasebold.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolbasebold.Image = CType(resources.GetObject("toolbasebold.Image"), System.Drawing.Image)
        Me.toolbasebold.ImageTransparentColor = System.Drawing.SystemColors.Highlight
        Me.toolbasebold.Name = "toolbasebold"
        Me.toolbasebold.Size = New System.Drawing.Size(23, 22)
        Me.toolbasebold.Text = "B"
        Me.toolbasebold.ToolTipText = "设置字体加粗"
        '
        'toolbasext
        '
        Me.toolbasext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolbasext.Font = New System.Drawing.Font("Times New Roman", 10.5!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolbasext.Image = CType(resources.GetObject("toolbasext.Image"), System.Drawing.Image)
        Me.toolbasext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolbasext.Name = "toolbasext"
        Me.toolbasext.Size = New System.Drawing.Size(23, 22)
        Me.toolbasext.Text = "I"
        Me.toolbasext.ToolTipText = "设置斜体"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton3.ForeColor = System.Drawing.Color.Red
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "A"
        Me.ToolStripButton3.ToolTipText = "点击设置文本前景色"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.BackColor = System.Drawing.Color.Yellow
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Font = New System.Drawing.Font("Times New Roman", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "A"
        Me.ToolStripButton4.ToolTipText = "设置文本背景色"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Teal
        Me.Label6.Location = New System.Drawing.Point(4, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 14)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "基础文本格式"
        Me.ToolTip1.SetToolTip(Me.Label6, "非关键词的正常文本的格式")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Teal
        Me.Label9.Location = New System.Drawing.Point(6, 181)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(127, 14)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "当前高亮文本格式"
        Me.ToolTip1.SetToolTip(Me.Label9, "当前被选中的关键词的格式")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Teal
        Me.Label7.Location = New System.Drawing.Point(4, 110)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 14)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "非当前高亮文本格式"
        Me.ToolTip1.SetToolTip(Me.Label7, "未被选中的高亮关键词格式")
        '
        'ColorDialog1
        '
        '
        'out_set
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(440, 522)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.PictureBox3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "out_set"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "输出格式设置"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.toolhl.ResumeLayout(False)
        Me.toolhl.PerformLayout()
        Me.toolbase.ResumeLayout(False)
        Me.toolbase.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents set_num As System.Windows.Forms.Button
    Friend WithEvents set_pth As System.Windows.Forms.Button
    Friend WithEvents set_get As System.Windows.Forms.Button
    Friend WithEvents set_cr As System.Windows.Forms.Button
    Friend WithEvents set_str As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents toolbase As System.Windows.Forms.ToolStrip
    Friend WithEvents toolbasebold As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolbasext As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolbasefont As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents toolbasesize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents toolhl As System.Windows.Forms.ToolStrip
    Friend WithEvents toolhlfont As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents toolhlsize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents toolhlbold As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolhlxt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents toolhlnowfont As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents toolhlnowsize As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents toolhlnowbold As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolhlnowxt As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txt_nchr As System.Windows.Forms.TextBox
    Friend WithEvents txt_Pchr As System.Windows.Forms.TextBox
    Friend WithEvents txt_next_n As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txt_pre_n As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_pchr As System.Windows.Forms.CheckBox
    Friend WithEvents chk_nchr As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
