Imports System.IO

Public Class DownloadTests
    ''' <summary>
    ''' The shared default settings instance, so the url value the page saves can be compared before
    ''' and after the rejected clicks.
    ''' </summary>
    Private ReadOnly settings As Global.ProLoad.My.MySettings = Global.ProLoad.My.MySettings.Default

    Public Sub New()
        ' xUnit builds a new instance for each test, so song1, a one-second tone titled "First
        ' Song", exists in YOUTUBE_DIR before every test here.
        Media.Video("song1", "First Song", 1)
    End Sub

    <Fact>
    Public Sub LookUpShowsTitleOfKnownLinks()
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   ' Both link shapes the YouTube class accepts, watch?v= and youtu.be/, must give
                   ' the same title; typing into TextBox1 alone, with no click, is expected to
                   ' update the label and enable Button1.
                   For Each link In {"https://www.youtube.com/watch?v=song1", "https://youtu.be/song1"}
                       page.TextBox1.Text = link
                       Assert.Equal("Video: First Song", page.Labelvid.Text)
                       Assert.True(page.Button1.Enabled)
                   Next
                   ' No none.txt exists in the folder, so GetVideo throws; the page is expected to
                   ' show "Not found" and disable Button1.
                   page.TextBox1.Text = "https://youtu.be/none"
                   Assert.Equal("Video: Not found", page.Labelvid.Text)
                   Assert.False(page.Button1.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadWritesMp3ToPathAndRemembersPath()
        Dim target As String = Path.Combine(Media.Folder, "First Song.mp3")
        Dim before As String = settings.url
        ' Snapshot of the Desktop's File-* files; the check after the download expects no new ones
        ' to be left behind.
        Dim left As String() = Directory.GetFiles(Media.Desktop, "File-*")
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   page.TextBox2.Text = target
                   ' TextBox1 is still empty on the new form, so the URL message comes first even
                   ' though a path is set.
                   page.Button1.PerformClick()
                   Assert.Equal("Status: Please enter a URL!", page.Labelstat.Text)
                   page.TextBox1.Text = "https://youtu.be/song1"
                   page.TextBox2.Text = ""
                   page.Button1.PerformClick()
                   Assert.Equal("Status: Please enter a Path!", page.Labelstat.Text)
                   ' Neither rejected click may change the saved url setting.
                   Assert.Equal(before, settings.url)

                   page.TextBox2.Text = target
                   page.Button1.PerformClick()
                   ' WaitFor pumps messages for up to 60 seconds; if it times out, the status
                   ' reached is shown as the failure message.
                   Assert.True(Ui.WaitFor(Function() page.Labelstat.Text = "Status: Download complete!"), page.Labelstat.Text)
               End Sub)
        ' Probe gives the format name, then the length; ffprobe must report mp3, not the AAC
        ' stream the video served.
        Assert.Equal("mp3", Media.Probe(target)(0))
        Assert.Equal(left, Directory.GetFiles(Media.Desktop, "File-*"))
        ' A second Run makes new default forms, so TextBox2 showing the target means the path was
        ' remembered beyond the first form.
        Ui.Run(Sub(forms) Assert.Equal(target, forms.subform3.TextBox2.Text))
    End Sub

    <Fact>
    Public Sub PathThatIsNotMp3EndsDownloadAfterBox()
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   page.TextBox1.Text = "https://youtu.be/song1"
                   page.TextBox2.Text = Path.Combine(Media.Folder, "First Song.mp4")
                   ' With an .mp4 path, the status is expected to stay at "Convert ..." three
                   ' seconds after the box is closed.
                   Assert.Equal("Status: Convert ...", StatusAfterBox(page))
               End Sub)
    End Sub

    <Fact>
    Public Sub FailedDownloadEndsAfterErrorBox()
        Media.Video("broken", "Broken", 1)
        ' Overwrites the tone that Video made with plain text, so ffmpeg cannot read the stream
        ' and the page should report its error.
        File.WriteAllText(Path.Combine(Media.Folder, "broken.aac"), "no stream")
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   page.TextBox1.Text = "https://youtu.be/broken"
                   page.TextBox2.Text = Path.Combine(Media.Folder, "Broken.mp3")
                   Assert.Equal("Status: ERROR with ffmpeg.exe!", StatusAfterBox(page))

                   page.TextBox1.Text = "https://youtu.be/song1"
                   ' The folder "gone" does not exist, so ffmpeg cannot write there and the same
                   ' error is expected.
                   page.TextBox2.Text = Path.Combine(Media.Folder, "gone", "First Song.mp3")
                   Assert.Equal("Status: ERROR with ffmpeg.exe!", StatusAfterBox(page))

                   ' Mono takes the Desktop from XDG_DESKTOP_DIR: a folder that is not there fails
                   ' the stream's write.
                   Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Media.Folder, "gone"))
                   Try
                       page.TextBox2.Text = Path.Combine(Media.Folder, "First Song.mp3")
                       ' StartsWith, because the status may carry more text after
                       ' "Downloading..."; the failed write is expected to leave the download at
                       ' that stage.
                       Assert.StartsWith("Status: Downloading...", StatusAfterBox(page))
                   Finally
                       Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
                   End Try
               End Sub)
    End Sub

    ' Starts the download, closes the box that it shows, and gives the status 3 seconds later; the
    ' files that it left on the Desktop are deleted.
    Private Function StatusAfterBox(ByVal page As subform3) As String
        Dim left As String() = Directory.GetFiles(Media.Desktop, "File-*")
        ' Armed before the click, because the box is modal and PerformClick does not return until
        ' it is closed; the timer ticks inside the box's message loop.
        Dim closed As Func(Of Boolean) = Ui.CloseNext()
        page.Button1.PerformClick()
        Assert.True(Ui.WaitFor(closed))
        ' A condition that never holds, so this just pumps messages for three seconds to let the
        ' status settle.
        Ui.WaitFor(Function() False, 3)
        ' Except(left) deletes only files made during this call.
        For Each stream In Directory.GetFiles(Media.Desktop, "File-*").Except(left)
            File.Delete(stream)
        Next
        Return page.Labelstat.Text
    End Function

    <Fact>
    Public Sub SaveDialogPutsChosenPathInPathBox()
        Dim target As String = Path.Combine(Media.Folder, "Chosen.mp3")
        Ui.Run(Sub(forms)
                   ' Armed before the click, because the save dialog is modal; it types the target
                   ' and presses "Save".
                   Ui.Choose(target, "Save")
                   forms.subform3.Button2.PerformClick()
                   Assert.Equal(target, forms.subform3.TextBox2.Text)
               End Sub)
    End Sub
End Class
