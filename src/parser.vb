Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.Xml

''' <summary>
''' Reads the text of each file type for Form1.get_str.
''' </summary>
Module parser

    ''' <summary>True: the text of an html page without its tags (内容); False: its source (源码).</summary>
    Public html_wb As Boolean
    ''' <summary>True: the text of an xml document's nodes (内容); False: its source (源码).</summary>
    Public xml_wb As Boolean
    ''' <summary>True after a Word document could not be read; get_str sets it back to False.</summary>
    Public word_wrong As Boolean

    ''' <summary>The text of the file, read by its extension.</summary>
    Public Function FileParse(ByVal path As String) As String
        Select Case IO.Path.GetExtension(path).ToLower
            Case ".rtf"
                Using box As New RichTextBox
                    box.LoadFile(path, RichTextBoxStreamType.RichText)
                    Return box.Text
                End Using
            Case ".xml"
                If xml_wb = False Then
                    Return File.ReadAllText(path, Text.Encoding.Default)
                End If
                Dim doc As New XmlDocument
                doc.Load(path)
                Dim texts As New List(Of String)
                For Each node As XmlNode In doc.SelectNodes("//text()")
                    texts.Add(node.Value)
                Next
                Return String.Join(vbCrLf, texts)
            Case ".htm", ".html"
                Dim page As String = File.ReadAllText(path, Text.Encoding.Default)
                If html_wb = False Then
                    Return page
                End If
                page = Regex.Replace(page, "<!--.*?-->|<(script|style)\b.*?</\1\s*>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                Return WebUtility.HtmlDecode(Regex.Replace(page, "<[^>]*>", ""))
            Case ".doc", ".docx"
                Dim oWord As New Microsoft.Office.Interop.Word.Application
                Try
                    Dim doc As Microsoft.Office.Interop.Word.Document = oWord.Documents.Open(path)
                    FileParse = doc.Content.Text
                    doc.Close()
                Catch ex As Exception
                    word_wrong = True
                    FileParse = ""
                Finally
                    oWord.Quit()
                End Try
            Case Else
                Return File.ReadAllText(path, Text.Encoding.Default)
        End Select
    End Function

End Module
