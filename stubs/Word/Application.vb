' Stand-in for Microsoft Word (Microsoft.Office.Interop.Word.Application): Word is not on these
' machines and there is no COM. It holds only what SOLNOTEC calls: Documents, ActiveDocument, Quit.
Public Class Application

    Public ReadOnly Property Documents As Documents

    Public Sub New()
        Documents = New Documents()
    End Sub

    ''' <summary>The document opened last, Nothing once it is closed.</summary>
    Public ReadOnly Property ActiveDocument As Document
        Get
            Return Documents.Active
        End Get
    End Property

    Public Sub Quit()
        Documents.Active = Nothing
    End Sub

End Class
