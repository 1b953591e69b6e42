Imports System.IO.Compression
Imports SOLNOTEC

''' <summary>Folders of files for the tests, and the user's steps that load and search them.</summary>
Public Module Data

    ''' <summary>
    ''' Each call creates an empty folder under the temp path, with a new GUID in its name. This
    ''' keeps tests from seeing each other's files.
    ''' </summary>
    Public Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "solnotec-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' name may contain subfolders, for example Path.Combine("sub", "b.txt"). They are created
    ''' before writing. The full path is returned so tests can compare it with file_name_ok.
    ''' </summary>
    Public Function Put(ByVal folder As String, ByVal name As String, ByVal text As String) As String
        Dim p As String = Path.Combine(folder, name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllText(p, text)
        Return p
    End Function

    ''' <summary>A minimal .docx package with one w:p a paragraph.</summary>
    Public Function PutDocx(ByVal folder As String, ByVal name As String, ByVal ParamArray paragraphs As String()) As String
        ' Paragraph text is written into the XML unescaped, so it must not contain < or &.
        Dim p As String = Path.Combine(folder, name)
        Using zip As ZipArchive = ZipFile.Open(p, ZipArchiveMode.Create)
            Using w As New StreamWriter(zip.CreateEntry("word/document.xml").Open())
                ' This namespace must match the one Documents.ReadText looks for. If it differs,
                ' no w:p is found and the text comes back empty.
                w.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body>")
                For Each para As String In paragraphs
                    w.Write("<w:p><w:r><w:t>" & para & "</w:t></w:r></w:p>")
                Next
                w.Write("</w:body></w:document>")
            End Using
        End Using
        Return p
    End Function

    ''' <summary>选择路径: picks the folder in the folder dialog.</summary>
    Public Sub Choose(ByVal f As Form1, ByVal folder As String)
        ' The answer fills in the path and presses OK on the dialog that btn_sel_pth opens. Answer
        ' is reset afterwards so that later dialogs are not handled the same way.
        Ui.Answer = Sub(d)
                        CType(d, FolderBrowserDialog).SelectedPath = folder
                        Ui.Press(d, "okButton")
                    End Sub
        Ui.Run(Sub() f.btn_sel_pth.PerformClick())
        Ui.Answer = Nothing
    End Sub

    ''' <summary>A new main window with the folder chosen, the types ticked and the files loaded.</summary>
    Public Function Loaded(ByVal folder As String, ByVal ParamArray types As String()) As Form1
        ' The order matters: the folder is chosen and the types are ticked before LoadFiles reads.
        ' types are control names inside GroupBox2, such as "chk_txt" or "Chk_all". If none are
        ' given, the form's own default ticks stay as they are.
        Dim f As Form1 = Ui.Fresh()
        Choose(f, folder)
        Ui.Run(Sub()
                   For Each t As String In types
                       CType(f.GroupBox2.Controls(t), CheckBox).Checked = True
                   Next
               End Sub)
        Ui.LoadFiles(f)
        Return f
    End Function

    ''' <summary>查找 with the keyword.</summary>
    Public Sub Search(ByVal f As Form1, ByVal keyword As String)
        Ui.Run(Sub()
                   f.txt_keyword.Text = keyword
                   f.btn_go.PerformClick()
               End Sub)
    End Sub

    Public Sub SelectNode(ByVal f As Form1, ByVal name As String)
        ' Find searches every level by node name. Indexing (0) throws if no node has that name.
        Ui.Run(Sub() f.TreeView1.SelectedNode = f.TreeView1.Nodes.Find(name, True)(0))
    End Sub

End Module
