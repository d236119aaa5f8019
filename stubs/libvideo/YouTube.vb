' Stand-in for the VideoLibrary package (libvideo.dll), which the package registry does not serve.
' It plays YouTube with a folder named by the environment variable YOUTUBE_DIR: the video with id
' ID is ID.txt (its title on the first line) and ID.aac (its stream).
Imports System.IO
Imports System.Text.RegularExpressions

Public Class YouTube
    Public Shared ReadOnly Property [Default] As New YouTube

    Public Function GetVideo(ByVal link As String) As YouTubeVideo
        Dim found As Match = Regex.Match(link, "^https://(www\.youtube\.com/watch\?v=|youtu\.be/)([\w-]+)$")
        If Not found.Success Then Throw New ArgumentException("Not a YouTube link: " & link)
        Dim video As String = Path.Combine(Environment.GetEnvironmentVariable("YOUTUBE_DIR"), found.Groups(2).Value)
        If Not File.Exists(video & ".txt") OrElse Not File.Exists(video & ".aac") Then
            Throw New InvalidOperationException("Video not found: " & link)
        End If
        Return New YouTubeVideo(File.ReadAllLines(video & ".txt")(0), video & ".aac")
    End Function
End Class

Public Class YouTubeVideo
    Private ReadOnly stream As String

    Friend Sub New(ByVal title As String, ByVal stream As String)
        Me.Title = title
        Me.stream = stream
    End Sub

    Public ReadOnly Property Title As String

    Public Function GetBytes() As Byte()
        Return File.ReadAllBytes(stream)
    End Function
End Class
