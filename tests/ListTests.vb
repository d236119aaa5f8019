Imports System.Globalization
Imports System.IO

Public Class ListTests
    <Fact>
    Public Sub ListDownloadsEveryVideoAsTitleMp3()
        ' The "/" in this title is expected to become "_" in the file name, as the songs array
        ' below shows.
        Media.Video("list1", "AC/DC Live", 1)
        Media.Video("list2", "Second Song", 3)
        Dim list As String = Path.Combine(Media.Folder, "YouTubeList.txt")
        ' The blank line must still appear in the list box, yet only the two real links count
        ' toward finsize.
        Dim links As String() = {"https://youtu.be/list1", "", "https://www.youtube.com/watch?v=list2"}
        File.WriteAllLines(list, links)
        ' Deleted first so that files from an earlier run cannot satisfy the checks.
        Dim songs As String() = {"AC_DC Live.mp3", "Second Song.mp3"}.Select(Function(song) Path.Combine(Media.Desktop, "ProLoader", song)).ToArray()
        Array.ForEach(songs, AddressOf File.Delete)
        Dim left As String() = Directory.GetFiles(Media.Desktop, "File-*")
        ' finsize is expected to grow by one for each finished video, so two here.
        Dim finished As Integer = Global.ProLoad.My.MySettings.Default.finsize + 2
        Ui.Run(Sub(forms)
                   Ui.Choose(list, "Open")
                   forms.subform3.Button3.PerformClick()
                   Assert.Equal(links, forms.subform3.CheckedListBox1.Items.Cast(Of String)())
                   Assert.True(Ui.WaitFor(Function() Global.ProLoad.My.MySettings.Default.finsize = finished))
                   Assert.Equal(left, Directory.GetFiles(Media.Desktop, "File-*"))
               End Sub)
        ' Rounded lengths of 1 and 3 seconds match the two tones, so each file holds its own
        ' video's stream.
        Dim seconds = songs.Select(Function(song) Math.Round(Double.Parse(Media.Probe(song)(1), CultureInfo.InvariantCulture)))
        Assert.Equal({1.0, 3.0}, seconds)
    End Sub

    <Fact>
    Public Sub FailedListDownloadEndsAfterErrorBox()
        Media.Video("broken", "Broken", 1)
        File.WriteAllText(Path.Combine(Media.Folder, "broken.aac"), "no stream")
        Dim list As String = Path.Combine(Media.Folder, "BrokenList.txt")
        File.WriteAllLines(list, {"https://youtu.be/broken"})
        Dim left As String() = Directory.GetFiles(Media.Desktop, "File-*")
        Ui.Run(Sub(forms)
                   Dim page = forms.subform3
                   Ui.Choose(list, "Open")
                   page.Button3.PerformClick()
                   ' The error box comes after Button3's click has returned, so CloseNext can be
                   ' armed afterwards and awaited.
                   Assert.True(Ui.WaitFor(Ui.CloseNext()))
                   Assert.Equal("Status: ERROR with ffmpeg.exe!", page.Labelstat.Text)

                   Dim closed As Func(Of Boolean) = Ui.CloseNext()
                   ' No video exists for this link; the box must already be closed when the call
                   ' returns, so closed() is checked without WaitFor.
                   page.DownloadList("https://youtu.be/none")
                   Assert.True(closed())
               End Sub)
        ' Removes the Desktop streams that the failed downloads left behind.
        For Each stream In Directory.GetFiles(Media.Desktop, "File-*").Except(left)
            File.Delete(stream)
        Next
    End Sub
End Class
