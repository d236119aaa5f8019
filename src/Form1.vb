Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowPage(subform3)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ShowPage(subform3)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ShowPage(subform2)
    End Sub

    ' The pages are shown inside Panel1 as child forms; each docks itself in its Load.
    Private Sub ShowPage(ByVal page As Form)
        Panel1.Controls.Clear()
        page.TopLevel = False
        Panel1.Controls.Add(page)
        page.Show()
    End Sub
End Class
