''' <summary>
''' 关于: the program's name and version.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lb_name.Text = My.Application.Info.Title
        ' The label holds the prefix, one space and Version.ToString of the running assembly. The
        ' About test builds the same string to compare.
        lb_version.Text = "版本 " & My.Application.Info.Version.ToString
    End Sub

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click
        Close()
    End Sub

End Class
