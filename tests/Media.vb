Imports System.Diagnostics
Imports System.IO

' Videos for the libvideo stand-in, made with ffmpeg in a new folder named by YOUTUBE_DIR, and
' what ffprobe reads of a file.
Module Media
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "ProLoad.Tests-" & Guid.NewGuid().ToString("N"))).FullName
    Public ReadOnly Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

    ' A tone of the given length as ID.aac, and its title as ID.txt.
    Sub Video(ByVal id As String, ByVal title As String, ByVal seconds As Integer)
        Environment.SetEnvironmentVariable("YOUTUBE_DIR", Folder)
        File.WriteAllText(Path.Combine(Folder, id & ".txt"), title)
        Run("ffmpeg", "-v error -y -f lavfi -i sine=duration=" & seconds & " -c:a aac """ & Path.Combine(Folder, id & ".aac") & """")
    End Sub

    ' The format name and the length in seconds of a file.
    Function Probe(ByVal file As String) As String()
        Return Run("ffprobe", "-v error -show_entries format=format_name,duration -of csv=p=0 """ & file & """").Trim().Split(","c)
    End Function

    Private Function Run(ByVal program As String, ByVal arguments As String) As String
        Using tool As Process = Process.Start(New ProcessStartInfo(program, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output
        End Using
    End Function
End Module
