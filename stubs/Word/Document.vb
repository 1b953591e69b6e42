' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word.Document and Range): Word is not on
' these machines and there is no COM. A document keeps the bytes it was opened from and their text.
Imports System.IO

Public Class Document

    Private ReadOnly owner As Documents
    Private ReadOnly bytes As Byte()

    Public ReadOnly Property Content As Range

    Friend Sub New(owner As Documents, bytes As Byte(), text As String)
        Me.owner = owner
        Me.bytes = bytes
        Content = New Range(text)
    End Sub

    ''' <summary>Writes the open document under the new name, as it was read.</summary>
    Public Sub SaveAs(FileName As Object)
        File.WriteAllBytes(CStr(FileName), bytes)
    End Sub

    Public Sub Close()
        If owner.Active Is Me Then
            owner.Active = Nothing
        End If
    End Sub

End Class

Public Class Range

    Public ReadOnly Property Text As String

    Friend Sub New(text As String)
        Me.Text = text
    End Sub

End Class
