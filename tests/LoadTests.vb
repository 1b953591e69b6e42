Imports SOLNOTEC

''' <summary>加载文件 and the reading of each file type (parser, the Word stand-in), and saving the results.</summary>
Public Class LoadTests

    ''' <summary>
    ''' The two labels are joined with "|", so an empty lb_pth leaves a trailing bar.
    ''' </summary>
    Private Shared Function Status(ByVal f As Form1) As String
        Return Ui.Run(Function() f.lb_do.Text & "|" & f.lb_pth.Text)
    End Function

    <Fact>
    Public Sub Loading_takes_the_ticked_types_of_the_folder_and_its_subfolders()
        Dim d As String = NewFolder()
        Dim a As String = Put(d, "a.txt", "a")
        Dim b As String = Put(d, Path.Combine("sub", "b.txt"), "b")
        Put(d, "c.xml", "<r/>")
        ' Only chk_txt is ticked, so c.xml is skipped. Subfolders are not searched yet, so
        ' sub/b.txt is not found either. That leaves a count of one.
        Dim f As Form1 = Loaded(d, "chk_txt")
        Assert.Equal("成功加载1个文件。|", Status(f))
        Ui.Run(Sub() f.chk_eab_sub.Checked = True)
        ' The same form is reloaded after chk_eab_sub is ticked. This time b.txt in the subfolder
        ' is found, giving two files, a before b.
        Ui.LoadFiles(f)
        Assert.Equal("成功加载2个文件。|", Status(f))
        Assert.Equal({a, b}, f.file_name_ok)
        Assert.Empty(Ui.TakeMessages())
    End Sub

    <Fact>
    Public Sub Loading_says_what_failed_and_why_nothing_was_loaded()
        Dim d As String = NewFolder()
        Dim bad As String = Put(d, "bad.doc", "not a document")
        PutDocx(d, "good.docx", "文档")
        ' bad.doc holds plain text, which ReadText rejects because it has no zip signature and no
        ' RTF head. FileParse therefore sets word_wrong, and the file appears in the failure list.
        ' good.docx still counts as loaded.
        Dim f As Form1 = Loaded(d, "chk_doc")
        Assert.Equal({"为保证程序正确运行，" & vbCr & "若您有正在运行的word程序，" & vbCr & "请在关闭它们之后点击" & ChrW(&H201C) & "确定" & ChrW(&H201D) & "继续。",
                      "以下文件加载失败：" & vbCr & bad & vbCr}, Ui.TakeMessages())
        Assert.Equal("成功加载1个文件。|", Status(f))

        ' A fresh form with no folder chosen is stopped before anything is read.
        Ui.LoadFiles(Ui.Fresh())
        Assert.Equal({"请先选择目录。"}, Ui.TakeMessages())

        ' No types are passed, so only the form's default chk_txt is ticked. Clearing it leaves no
        ' type at all.
        f = Loaded(d)
        Ui.Run(Sub() f.chk_txt.Checked = False)
        Ui.LoadFiles(f)
        Assert.Equal({"请至少选择一种文件类型。"}, Ui.TakeMessages())
        Assert.Equal("未加载任何文件！|该目录下没有符合条件的文件。", Status(f))

        ' The folder holds only .doc and .docx files, so the txt and xml types match nothing.
        f = Loaded(d, "chk_xml")
        Assert.Equal("未加载任何文件！|该目录下没有符合条件的文件。", Status(f))
    End Sub

    <Fact>
    Public Sub A_search_finds_text_in_every_type_and_in_both_modes_of_html_and_xml()
        Dim d As String = NewFolder()
        Put(d, "a.txt", "txt 苹果")
        Put(d, "b.rtf", "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 rtf \u33529?\u26524?\par}")
        Put(d, "c.xml", "<r><i>xml 苹果</i></r>")
        ' In the HTML the keyword is split by a <b> tag. It only matches in text mode, after the
        ' tags are stripped.
        Put(d, "d.html", "<html><body><p>html 苹<b>果</b></p></body></html>")
        PutDocx(d, "e.docx", "docx 苹果")
        Dim f As Form1 = Loaded(d, "Chk_all")
        Search(f, "苹果")
        Assert.Equal("在5个文件中共找到5条结果", Ui.Run(Function() f.TreeView1.Nodes(0).Text))

        Ui.Run(Sub()
                   f.RadioButton2.Checked = True
                   f.xmlsouc.Checked = True
               End Sub)
        ' The files are loaded again so they are read in the new source mode. In source mode the
        ' html's tags interrupt the keyword, which leaves four hits.
        Ui.LoadFiles(f)
        Search(f, "苹果")
        Assert.Equal("在4个文件中共找到4条结果", Ui.Run(Function() f.TreeView1.Nodes(0).Text))
        ' In the sources, <i> is found once in the xml and <b> once in the html.
        Search(f, "<i>|<b>")
        Assert.Equal("在2个文件中共找到2条结果", Ui.Run(Function() f.TreeView1.Nodes(0).Text))
    End Sub

    Private Shared Function Parse(ByVal p As String) As String
        Return Ui.Run(Function() parser.FileParse(p))
    End Function

    <Fact>
    Public Sub Xml_and_html_give_their_text_or_their_source()
        Dim d As String = NewFolder()
        ' The attribute value is not a text node, so it is left out. The whitespace-only text
        ' between the elements is not kept when the document loads. The CDATA content is selected
        ' by text() and comes back unescaped.
        Dim x As String = Put(d, "a.xml", "<?xml version=""1.0""?><r a=""attr""><i>一</i>  <i><![CDATA[二 < 三]]></i></r>")
        ' Script and style are removed together with their content, and the comment is removed
        ' too. Only then are the other tags stripped and &amp; decoded. This is why the '<p>'
        ' inside the script leaves nothing behind.
        Dim h As String = Put(d, "b.htm", "<html><head><style>p {}</style><script>var s = '<p>';</script></head>" &
                                          "<body><!-- note --><p>甲 &amp; <b>乙</b></p></body></html>")
        Ui.Run(Sub()
                   parser.xml_wb = True
                   parser.html_wb = True
               End Sub)
        Assert.Equal("一" & vbCrLf & "二 < 三", Parse(x))
        Assert.Equal("甲 & 乙", Parse(h))
        Ui.Run(Sub()
                   parser.xml_wb = False
                   parser.html_wb = False
               End Sub)
        Assert.Equal(File.ReadAllText(x), Parse(x))
        Assert.Equal(File.ReadAllText(h), Parse(h))
    End Sub

    Private Shared FileParseFailed As Boolean

    <Fact>
    Public Sub Word_documents_give_a_paragraph_a_line_and_a_failure_is_flagged()
        Dim d As String = NewFolder()
        Ui.Run(Sub() parser.word_wrong = False)
        ' ReadText joins the text of each w:p with a line feed.
        Assert.Equal("第一段" & vbLf & "第二段", Parse(PutDocx(d, "a.docx", "第一段", "第二段")))
        Assert.False(Ui.Run(Function() parser.word_wrong))
        ' The content starts with "PK", so it passes the signature check. ZipArchive then fails on
        ' it; FileParse catches the error, returns "" and sets word_wrong.
        Assert.Equal("", Parse(Put(d, "b.docx", "PK but no package")))
        Assert.True(Ui.Run(Function()
                               ' get_str clears it after each failed file.
                               FileParseFailed = parser.word_wrong
                               ' The flag is reset here so that later reads of word_wrong start
                               ' from False.
                               parser.word_wrong = False
                               Return FileParseFailed
                           End Function))
    End Sub

    <Fact>
    Public Sub Text_and_any_other_type_are_read_as_they_stand()
        Dim d As String = NewFolder()
        Dim p As String = Path.Combine(d, "a.txt")
        ' The file starts with a UTF-8 byte order mark. ReadAllText detects the mark and strips it
        ' even though an encoding is given.
        File.WriteAllText(p, "带BOM" & vbCrLf & "x", Text.Encoding.UTF8)
        Assert.Equal("带BOM" & vbCrLf & "x", Parse(p))
        ' An extension that FileParse does not list falls to Case Else and is read as plain text.
        Assert.Equal("日志 line", Parse(Put(d, "b.log", "日志 line")))
    End Sub

    ''' <summary>The save button, answered in the file dialog with the name and the type.</summary>
    Private Shared Sub Save(ByVal f As Form1, ByVal file As String, ByVal type As Integer)
        Ui.Answer = Sub(dialog)
                        ' type is 1-based, so it maps to SelectedIndex type - 1. Here 1 means txt,
                        ' 2 doc and 3 rtf.
                        CType(Ui.Field(dialog, "fileTypeComboBox"), ComboBox).SelectedIndex = type - 1
                        CType(Ui.Field(dialog, "fileNameComboBox"), ComboBox).Text = file
                        Ui.Press(dialog, "openSaveButton")
                    End Sub
        Ui.Run(Sub() f.btnsave.PerformClick())
        Ui.Answer = Nothing
    End Sub

    <Fact>
    Public Sub The_results_are_saved_as_txt_doc_or_rtf()
        Dim d As String = NewFolder()
        Dim p As String = Put(d, "a.txt", "one apple, two apple")
        Dim f As Form1 = Loaded(d, "chk_txt")
        Search(f, "apple")
        ' Selecting the root node means every result is saved.
        SelectNode(f, "root")
        ' Each hit gives three lines: a numbered snippet, the file path in full-width parentheses,
        ' and an empty line. The last entry, "", comes from the final line break.
        Dim lines As String() = {"1.1、one apple, two apple", "（" & p & "）", "", "1.2、one apple, two apple", "（" & p & "）", "", ""}
        Dim o As String = NewFolder()

        Save(f, Path.Combine(o, "r.txt"), 1)
        ' The first three bytes must be the UTF-8 preamble.
        Assert.Equal(Text.Encoding.UTF8.GetPreamble(), File.ReadAllBytes(Path.Combine(o, "r.txt")).Take(3).ToArray())
        Assert.Equal(String.Join(vbCrLf, lines) & Environment.NewLine, File.ReadAllText(Path.Combine(o, "r.txt")))

        Save(f, Path.Combine(o, "r.doc"), 2)
        ' The .doc is written as RTF text. Its "{\rtf" head is what lets Documents.ReadText read
        ' it back when it is loaded below.
        Assert.StartsWith("{\rtf", File.ReadAllText(Path.Combine(o, "r.doc")))
        Save(f, Path.Combine(o, "r.rtf"), 3)
        ' Mono's RichTextBox writes no RTF for characters past Latin-1: only the others are compared.
        For Each saved As String In {"r.doc", "r.rtf"}
            ' The text is split on line feeds. back(1), the path line, is not checked. EndsWith
            ' skips the number prefix.
            Dim back As String() = Parse(Path.Combine(o, saved)).Split(ChrW(10))
            Assert.EndsWith("one apple, two apple", back(0))
            Assert.Equal("", back(2))
            Assert.EndsWith("one apple, two apple", back(3))
        Next

        ' A .doc that this program saved loads again.
        Ui.TakeMessages()
        Dim g As Form1 = Loaded(o, "chk_doc")
        Assert.Contains(Path.Combine(o, "r.doc"), g.file_name_ok)
        ' The only message is the warning shown before Word files are loaded. No failure list
        ' appears.
        Assert.Single(Ui.TakeMessages())

        ' A fresh form has no results, so saving is refused with a message.
        Ui.Run(Sub() Ui.Fresh().btnsave.PerformClick())
        Assert.Equal({"没有可以保存的内容！"}, Ui.TakeMessages())
    End Sub

End Class
