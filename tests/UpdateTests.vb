Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Tasks
Imports UpdateLibary

Public Class UpdateTests
    <Fact>
    Public Sub MissingFfmpegOffersDownloadThatReportsUnreachableServer()
        ' ffmpeg.exe beside the test program is moved into the temp folder so that one of the four
        ' files is missing; the Finally below copies it back even when an assertion fails.
        Dim ffmpeg As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), "ffmpeg.exe")
        Dim away As String = Path.Combine(Media.Folder, "ffmpeg.exe")
        File.Copy(ffmpeg, away, True)
        File.Delete(ffmpeg)
        Try
            Ui.Run(Sub(forms)
                       Dim page = forms.subform2
                       ' Closes the box that is expected when subform2 is shown with ffmpeg
                       ' missing.
                       Ui.Answer(Sub(box) box.Close())
                       forms.Form1.Button2.PerformClick()
                       Assert.Equal("Status: 3 of 4 Files aviable.", page.Label2.Text)
                       Assert.Equal("Download FFmpeg", page.Button5.Text)

                       ' The first click is expected to report the missing file on both pages and
                       ' to turn Button5 into "Download".
                       page.Button5.PerformClick()
                       Assert.Equal("Status: Missing FFmpeg.exe - Please Install it", page.Label2.Text)
                       Assert.Equal("Status: Missing FFmpeg.exe - Please Install it", forms.subform3.Labelstat.Text)
                       Assert.Equal("Download", page.Button5.Text)

                       ' The second click must leave the version label at 1.0 and not announce a
                       ' new version.
                       page.Button5.PerformClick()
                       Assert.Equal("1.0", forms.Form1.Labelversion.Text)
                       Assert.NotEqual("Status: New Version aviable!", page.Label2.Text)
                   End Sub)
        Finally
            File.Copy(away, ffmpeg, True)
        End Try
    End Sub

    <Fact>
    Public Sub UpdateUrlTellsWhetherServedVersionIsNewer()
        Dim own As Version = GetType(UpdateTests).Assembly.GetName().Version
        ' With an assembly version of 1.0, "1.1" is newer and gives True, while "1.0" equals
        ' Version(1, 0) and gives False.
        Assert.True(Served(own.Major & "." & (own.Minor + 1)))
        Assert.False(Served(own.Major & "." & own.Minor))
        ' Nothing listens at this URL, so DownloadString throws, and the Catch returns False.
        Assert.False(Updater.UpdateURL(FreeUrl()))
    End Sub

    ' What UpdateURL answers for a version text served once on 127.0.0.1.
    Private Shared Function Served(ByVal version As String) As Boolean
        Dim url As String = FreeUrl()
        Using server As New HttpListener
            server.Prefixes.Add(url)
            server.Start()
            ' The answer runs on another task because UpdateURL blocks this thread until the
            ' response arrives.
            Dim answer As Task = Task.Run(Sub()
                                              Dim context As HttpListenerContext = server.GetContext()
                                              Dim text As Byte() = Encoding.ASCII.GetBytes(version)
                                              context.Response.OutputStream.Write(text, 0, text.Length)
                                              context.Response.Close()
                                          End Sub)
            Served = Updater.UpdateURL(url)
            ' Bounded, so that a request that never arrived cannot hang the test.
            answer.Wait(TimeSpan.FromSeconds(10))
        End Using
    End Function

    ' A URL on 127.0.0.1 at a port where nothing answers.
    Private Shared Function FreeUrl() As String
        ' Port 0 lets the system choose a free port; stopping the listener releases it, so nothing
        ' listens there until a server takes it.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        FreeUrl = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
    End Function
End Class
