Imports System.IO

Public Class DownloadTests
    Private ReadOnly settings As Global.ProLoad.My.MySettings = Global.ProLoad.My.MySettings.Default

    Public Sub New()
        Media.Video("song1", "First Song", 1)
    End Sub

    <Fact>
    Public Sub LookUpShowsTitleOfKnownLinks()
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   For Each link In {"https://www.youtube.com/watch?v=song1", "https://youtu.be/song1"}
                       page.TextBox1.Text = link
                       Assert.Equal("Video: First Song", page.Labelvid.Text)
                       Assert.True(page.Button1.Enabled)
                   Next
                   page.TextBox1.Text = "https://youtu.be/none"
                   Assert.Equal("Video: Not found", page.Labelvid.Text)
                   Assert.False(page.Button1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadWritesMp3ToPathAndRemembersPath()
        Dim target As String = Path.Combine(Media.Folder, "First Song.mp3")
        Dim before As String = settings.url
        Dim left As String() = Directory.GetFiles(Media.Desktop, "File-*")
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   page.TextBox2.Text = target
                   page.Button1.PerformClick()
                   Assert.Equal("Status: Please enter a URL!", page.Labelstat.Text)
                   page.TextBox1.Text = "https://youtu.be/song1"
                   page.TextBox2.Text = ""
                   page.Button1.PerformClick()
                   Assert.Equal("Status: Please enter a Path!", page.Labelstat.Text)
                   Assert.Equal(before, settings.url)

                   page.TextBox2.Text = target
                   page.Button1.PerformClick()
                   Assert.True(Ui.WaitFor(Function() page.Labelstat.Text = "Status: Download complete!"), page.Labelstat.Text)
               End Sub)
        Assert.Equal("mp3", Media.Probe(target)(0))
        Assert.Equal(left, Directory.GetFiles(Media.Desktop, "File-*"))
        Ui.Run(Sub(forms) Assert.Equal(target, forms.subform3.TextBox2.Text))
    End Sub

    <Fact>
    Public Sub PathThatIsNotMp3EndsDownloadAfterBox()
        Dim left As String() = Directory.GetFiles(Media.Desktop, "File-*")
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   Dim answered As Boolean = False
                   page.TextBox1.Text = "https://youtu.be/song1"
                   page.TextBox2.Text = Path.Combine(Media.Folder, "First Song.mp4")
                   Ui.Answer(Sub(box)
                                 box.Close()
                                 answered = True
                             End Sub)
                   page.Button1.PerformClick()
                   Assert.True(Ui.WaitFor(Function() answered))
                   Ui.WaitFor(Function() page.Labelstat.Text <> "Status: Convert ...", 3)
                   Assert.Equal("Status: Convert ...", page.Labelstat.Text)
               End Sub)
        For Each stream In Directory.GetFiles(Media.Desktop, "File-*").Except(left)
            File.Delete(stream)
        Next
    End Sub

    <Fact>
    Public Sub SaveDialogPutsChosenPathInPathBox()
        Dim target As String = Path.Combine(Media.Folder, "Chosen.mp3")
        Ui.Run(Sub(forms)
                   Ui.Choose(target, "Save")
                   forms.subform3.Button2.PerformClick()
                   Assert.Equal(target, forms.subform3.TextBox2.Text)
               End Sub)
    End Sub
End Class
