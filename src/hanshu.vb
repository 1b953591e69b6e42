''' <summary>
''' 函数: the result snippets of a search, the highlighting of the two text boxes and the opening of
''' files, for Form1.
''' </summary>
Module hanshu

    ''' <summary>The start in the text of the snippet that out returned last.</summary>
    Public duanks As Integer
    ''' <summary>The current hit in RichTextBox1, kept by txt1_hl_now.</summary>
    Public f_pre, n_pre As Integer
    ''' <summary>The current hit in RichTextBox2, kept by txt2_hl_now.</summary>
    Public start_pre, len_pre As Integer

    ''' <summary>
    ''' The snippet of text around the match at index/length, bounded by Settings1: outn_pre
    ''' characters before it and outn_next after it, and with basic_out False by the nearest
    ''' outchr_pre before and outchr_next after within those lengths. Leaves the snippet's start in
    ''' duanks and the match's offset inside the snippet in Form1.induanstart(x, y).
    ''' </summary>
    Public Function out(ByVal index As Integer, ByVal length As Integer, ByVal text As String, ByVal x As Integer, ByVal y As Integer) As String
        Dim ks As Integer = Math.Max(0, index - Settings1.Default.outn_pre)
        Dim js As Integer = Math.Min(text.Length, index + length + Settings1.Default.outn_next)

        If Settings1.Default.basic_out = False Then
            Dim pre As String = Settings1.Default.outchr_pre
            Dim nxt As String = Settings1.Default.outchr_next
            If pre <> "" Then
                Dim p As Integer = text.Substring(ks, index - ks).LastIndexOf(pre, StringComparison.Ordinal)
                If p <> -1 Then
                    ks = ks + p
                    If Settings1.Default.prechr_ild = False Then
                        ks = ks + pre.Length
                    End If
                End If
            End If
            If nxt <> "" Then
                Dim q As Integer = text.Substring(index + length, js - index - length).IndexOf(nxt, StringComparison.Ordinal)
                If q <> -1 Then
                    js = index + length + q
                    If Settings1.Default.nextchr_ild Then
                        js = js + nxt.Length
                    End If
                End If
            End If
        End If

        duanks = ks
        Form1.induanstart(x, y) = index - ks
        Return text.Substring(ks, js - ks)
    End Function

    ''' <summary>Gives a range of RichTextBox1 the format of other hits.</summary>
    Public Sub txt1_highlight(ByVal start As Integer, ByVal length As Integer)
        highlight(Form1.RichTextBox1, start, length)
    End Sub

    ''' <summary>Gives a range of RichTextBox2 the format of other hits.</summary>
    Public Sub txt2_highlight(ByVal start As Integer, ByVal length As Integer)
        highlight(Form1.RichTextBox2, start, length)
    End Sub

    ''' <summary>
    ''' Marks the current hit of RichTextBox1 and scrolls to it; the previous one (prelength 0 when
    ''' there is none) goes back to the format of other hits, or to the base format while
    ''' chk_hl_t1 is not ticked.
    ''' </summary>
    Public Sub txt1_hl_now(ByVal start As Integer, ByVal length As Integer, ByVal prestart As Integer, ByVal prelength As Integer)
        hl_now(Form1.RichTextBox1, Form1.chk_hl_t1.Checked, start, length, prestart, prelength)
        f_pre = start
        n_pre = length
    End Sub

    ''' <summary>The same as txt1_hl_now, for RichTextBox2 and chk_hl_t2.</summary>
    Public Sub txt2_hl_now(ByVal start As Integer, ByVal length As Integer, ByVal prestart As Integer, ByVal prelength As Integer)
        hl_now(Form1.RichTextBox2, Form1.chk_hl_t2.Checked, start, length, prestart, prelength)
        start_pre = start
        len_pre = length
    End Sub

    ''' <summary>Opens the file with the program that the system has for it.</summary>
    Public Sub open_file(ByVal path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono does not hand a document to the desktop's opener itself.
            Process.Start("xdg-open", """" & path & """")
        Else
            Process.Start(path)
        End If
    End Sub

    Private Sub hl_now(ByVal box As RichTextBox, ByVal hl_all As Boolean, ByVal start As Integer, ByVal length As Integer, ByVal prestart As Integer, ByVal prelength As Integer)
        If prelength > 0 Then
            If hl_all Then
                highlight(box, prestart, prelength)
            Else
                paint(box, prestart, prelength, Settings1.Default.basefont, Settings1.Default.baseforecolor, Settings1.Default.basebackcolor)
            End If
        End If
        paint(box, start, length, Settings1.Default.hlnowfont, Settings1.Default.hlnowforecolor, Settings1.Default.hlnowbackcolor)
        box.ScrollToCaret()
    End Sub

    Private Sub highlight(ByVal box As RichTextBox, ByVal start As Integer, ByVal length As Integer)
        paint(box, start, length, Settings1.Default.hlfont, Settings1.Default.hlforecolor, Settings1.Default.hlbackcolor)
    End Sub

    Private Sub paint(ByVal box As RichTextBox, ByVal start As Integer, ByVal length As Integer, ByVal font As Font, ByVal forecolor As Color, ByVal backcolor As Color)
        box.SelectionStart = start
        box.SelectionLength = length
        box.SelectionFont = font
        box.SelectionColor = forecolor
        box.SelectionBackColor = backcolor
        box.SelectionLength = 0
    End Sub

End Module
