' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word.Documents): Word is not on these
' machines and there is no COM. Open reads a .docx package or a file that holds RTF; any other
' file throws, as Word fails on a document it cannot read.
Imports System.IO
Imports System.IO.Compression
Imports System.Xml.Linq

Public Class Documents

    Friend Property Active As Document

    Public Function Open(FileName As Object, Optional Visible As Object = Nothing) As Document
        Dim path As String = CStr(FileName)
        Dim bytes As Byte() = File.ReadAllBytes(path)
        Dim doc As New Document(Me, bytes, ReadText(bytes))
        Active = doc
        Return doc
    End Function

    Private Shared Function ReadText(bytes As Byte()) As String
        If bytes.Length > 4 AndAlso bytes(0) = &H50 AndAlso bytes(1) = &H4B Then
            Using zip As New ZipArchive(New MemoryStream(bytes), ZipArchiveMode.Read)
                Dim entry As ZipArchiveEntry = zip.GetEntry("word/document.xml")
                If entry Is Nothing Then
                    Throw New IOException("The package holds no word/document.xml.")
                End If
                Dim w As XNamespace = "http://schemas.openxmlformats.org/wordprocessingml/2006/main"
                Using s As Stream = entry.Open()
                    Dim xml As XDocument = XDocument.Load(s)
                    Dim lines As New List(Of String)
                    For Each p As XElement In xml.Descendants(w + "p")
                        lines.Add(String.Concat(p.Descendants(w + "t").Select(Function(t) t.Value)))
                    Next
                    Return String.Join(vbLf, lines)
                End Using
            End Using
        End If
        Dim head As String = Text.Encoding.ASCII.GetString(bytes, 0, Math.Min(5, bytes.Length))
        If head = "{\rtf" Then
            Using box As New System.Windows.Forms.RichTextBox()
                box.LoadFile(New MemoryStream(bytes), System.Windows.Forms.RichTextBoxStreamType.RichText)
                Return box.Text
            End Using
        End If
        Throw New IOException("The file is neither a .docx package nor RTF.")
    End Function

End Class
