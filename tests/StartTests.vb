''' <summary>
''' Checks that Form1 opens with subform3 shown in Panel1, and that Button2 swaps in subform2, which
''' then reports all four files as available.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainFormShowsDownloadPageThenUpdatePage()
        Ui.Run(Sub(forms)
                   Assert.Same(forms.subform3, forms.Form1.Panel1.Controls(0))
                   Assert.True(forms.subform3.Visible)

                   forms.Form1.Button2.PerformClick()
                   Assert.Same(forms.subform2, forms.Form1.Panel1.Controls(0))
                   Assert.Equal("Status: 4 of 4 Files aviable.", forms.subform2.Label2.Text)
               End Sub)
    End Sub
End Class
