Imports SOLNOTEC

''' <summary>hanshu.out's rules for a result snippet.</summary>
Public Class SnippetTests

    ''' <summary>
    ''' Gives induanstart one cell, calls hanshu.out for one hit and returns the snippet,
    ''' hanshu.duanks (the snippet's start in the text) and induanstart(0, 0) (the hit's offset
    ''' within the snippet).
    ''' </summary>
    Private Shared Function Out(ByVal text As String, ByVal index As Integer, ByVal length As Integer) As String
        Return Ui.Run(Function()
                          Forms.Form1.induanstart = New Integer(0, 0) {}
                          Dim s As String = hanshu.out(index, length, text, 0, 0)
                          Return s & "|" & hanshu.duanks & "|" & Forms.Form1.induanstart(0, 0)
                      End Function)
    End Function

    <Fact>
    Public Sub By_lengths_alone_it_is_cut_at_the_text_ends()
        Ui.Fresh()
        Ui.Run(Sub()
                   Settings1.Default.outn_pre = 5
                   Settings1.Default.outn_next = 4
               End Sub)
        ' The hit at 10 takes five characters before it and four after, so the snippet runs from 5
        ' to 16 with the hit at offset 5.
        Assert.Equal("56789KEY0123|5|5", Out("0123456789KEY0123456789", 10, 3))
        ' Only two characters precede the hit and one follows, so the snippet is the whole text.
        Assert.Equal("01KEY0|0|2", Out("01KEY0", 2, 3))
    End Sub

    <Fact>
    Public Sub By_start_and_end_strings_within_the_lengths_with_or_without_them()
        Ui.Fresh()
        Ui.Run(Sub()
                   Settings1.Default.outn_pre = 5
                   Settings1.Default.outn_next = 5
                   Settings1.Default.basic_out = False
                   Settings1.Default.outchr_pre = "."
                   Settings1.Default.outchr_next = vbLf
               End Sub)
        Dim text As String = "xx.ab.cdKEYef" & vbLf & "gh" & vbLf
        ' The window before the hit starts at 3; the "." at 5 moves the start to 6, and the line
        ' feed after "ef" ends the snippet, both left out.
        Assert.Equal("cdKEYef|6|2", Out(text, 8, 3))
        Ui.Run(Sub()
                   Settings1.Default.prechr_ild = True
                   Settings1.Default.nextchr_ild = True
               End Sub)
        ' Included, the "." and the line feed widen the snippet to start at 5, with the hit at
        ' offset 3.
        Assert.Equal(".cdKEYef" & vbLf & "|5|3", Out(text, 8, 3))
        ' Not found within the lengths: the lengths are the bounds.
        Assert.Equal("23456KEY78901|2|5", Out("0123456KEY789012", 7, 3))
    End Sub

End Class
