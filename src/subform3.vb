' Downloads the audio of YouTube videos through VideoLibrary and converts it to mp3 with an
' ffmpeg.exe that sits beside the executable. A single URL (TextBox1) goes to a chosen path
' (TextBox2), and a text file of URLs goes to a ProLoader folder on the Desktop. Each download
' runs on its own thread. It writes a temporary File-N.aac on the Desktop, starts ffmpeg hidden,
' polls for the mp3, copies it to the destination and deletes both temporaries. Stage counters in
' My.Settings (download, downlaodsize, convertsize, finsize) rise and fall as each stage starts
' and ends, and SetLabelText routes status text to the UI thread.
Imports System.IO
Imports VideoLibrary

Public Class subform3

    Private Sub subform3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill
        ' Restores the destination path saved by the last successful start in Button1_Click_1.
        TextBox2.Text = My.Settings.url
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        ' Both boxes must be non-empty before a thread starts; the button itself is enabled only
        ' once TextChanged has resolved the URL.
        If TextBox1.Text = "" Then
            Labelstat.Text = "Status: Please enter a URL!"
        ElseIf TextBox2.Text = "" Then
            Labelstat.Text = "Status: Please enter a Path!"
        Else
            Labelstat.Text = "Status: Start download..."
            Dim tds As New System.Threading.Thread(AddressOf DownloadSingle)
            My.Settings.download = True
            tds.Start()
            ' The path is stored after the thread starts, so the next Load shows the last chosen
            ' destination.
            My.Settings.url = TextBox2.Text
            My.Settings.Save()
        End If

    End Sub


    Public Delegate Sub SetLabelTextInvoker(ByVal label As Label, ByVal [Text] As String)

    ''' <summary>
    ''' Worker threads call this; when the label belongs to another thread, Invoke runs this same
    ''' method synchronously on the UI thread, and the Return keeps the worker from also setting the
    ''' text.
    ''' </summary>
    Public Sub SetLabelText(ByVal Label As Label, ByVal [Text] As String)
        If Label.InvokeRequired Then
            Label.Invoke(New SetLabelTextInvoker(AddressOf SetLabelText), New Object() {Label, [Text]})
            Return
        End If

        Label.Text = [Text]
    End Sub


    ''' <summary>
    ''' Errors are shown and swallowed here; False tells the caller that no stream was saved.
    ''' </summary>
    Private Function SaveVideo(ByVal Link As String, ByVal Path As String) As Boolean

        Try
            Dim YouTube As YouTube = YouTube.Default
                Dim vid As YouTubeVideo = YouTube.GetVideo(Link)

                ' The whole stream is held in memory as one byte array and written in a single
                ' call, replacing any file already at Path.
                File.WriteAllBytes(Path, vid.GetBytes())
                Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The filter order gives three entries: Audio, Video, All Files.
        SaveFileDialog1.Filter = "Audio|*.mp3|Video|*.mp4|All Files|*.*"
        If SaveFileDialog1.ShowDialog = DialogResult.OK Then
            TextBox2.Text = SaveFileDialog1.FileName

        End If
    End Sub

    Private Sub TextBox1_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Try
            ' Every keystroke looks the URL up; a failure leaves the download button disabled.
            Dim vid As YouTubeVideo = YouTube.Default.GetVideo(TextBox1.Text)
            Labelvid.Text = "Video: " & vid.Title
            Dim Words() As String
            ' Splitting "Video: My Song" on ":" gives Words(1) = " My Song", which becomes the
            ' dialog's suggested name; a title holding a colon keeps only the part before it.
            Words = Split(Labelvid.Text, ":")
            SaveFileDialog1.FileName = Words(1)

            Button1.Enabled = True
        Catch ex As Exception
            Labelvid.Text = "Video: Not found"
            Button1.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Thread entry for one line of a list, with the URL passed in by Button3_Click. The result
    ''' lands on Desktop\ProLoader under the sanitized title, so it does not read TextBox2.
    ''' </summary>
    Public Sub DownloadList(ByVal ylink As String)
        Try
            Dim nameofvid As String = ToFileName(VideoLibrary.YouTube.Default.GetVideo(ylink).Title)
            ' Seeding from a new Guid gives threads started at the same moment different
            ' sequences, so their temporary names are less likely to match.
            Dim rnd As New Random(Guid.NewGuid().GetHashCode())
            ' Next(999, 9999) yields 999 to 9998, so temporaries are named like File-1234.aac and
            ' File-1234.mp3.
            Dim rand As String = rnd.Next(999, 9999)
            My.Settings.download = True
            My.Settings.downlaodsize += 1
            Dim YouTube As YouTube = YouTube.Default
            Dim vid As YouTubeVideo = YouTube.GetVideo(ylink)
            SetLabelText(Labelstat, "Status: Downloading... ")

            File.WriteAllBytes(My.Computer.FileSystem.SpecialDirectories.Desktop + "\File-" & rand & ".aac", vid.GetBytes())

            My.Settings.downlaodsize -= 1
            Dim cProcess As New Process()
            Dim wName As String = My.Computer.FileSystem.SpecialDirectories.Desktop + "\File-" & rand & ".aac"
            Dim mPath As String = My.Computer.FileSystem.SpecialDirectories.Desktop + "\File-" & rand & ".mp3"
                My.Settings.convertsize += 1
                SetLabelText(Labelstat, "Status: Convert to mp3...")
            cProcess.StartInfo.FileName = System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\ffmpeg.exe"
            ' The ffmpeg arguments encode with libmp3lame, force two channels (-ac 2) and use VBR
            ' quality level 2 (-q:a 2).
            cProcess.StartInfo.Arguments = String.Format("-i ""{0}"" -c:a libmp3lame -ac 2 -q:a 2 ""{1}"" ", wName, mPath)
            cProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            cProcess.Start()
            SetLabelText(Labelstat, "Status: Convert to path...")
            waitfiles:
            ' The loop ends only after the copy and both deletes succeed; while ffmpeg runs, any
            ' exception, such as a file still held by ffmpeg, restarts the poll. Once ffmpeg has
            ' exited, a missing file or a failed copy ends the download with the error below.
            While True
                ' HasExited is read before FileExists. A True snapshot means ffmpeg had finished
                ' before the file check, so a missing mp3 at that point is final rather than a
                ' race.
                Dim exited As Boolean = cProcess.HasExited
                Try
                    If My.Computer.FileSystem.FileExists(mPath) Then
                        FileCopy(mPath, My.Computer.FileSystem.SpecialDirectories.Desktop + "\ProLoader\" & nameofvid & ".mp3")

                        File.Delete(wName)
                        File.Delete(mPath)
                        Exit While
                    ElseIf exited Then
                        Throw New FileNotFoundException("ffmpeg.exe wrote no mp3.", mPath)
                    End If
                Catch ex As Exception When Not exited
                    GoTo waitfiles
                End Try
                End While

                ' Reached only after the copy and both deletes succeed, so the completed counter
                ' counts delivered files.
                SetLabelText(Labelstat, "Status: Download complete!")
                My.Settings.download = False
                My.Settings.convertsize -= 1
                My.Settings.finsize += 1

            Catch ex As Exception
                SetLabelText(Labelstat, "Status: ERROR with ffmpeg.exe!")
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try


    End Sub
    ''' <summary>
    ''' Thread entry for the single download. It reads TextBox1 and TextBox2 directly for the URL
    ''' and destination.
    ''' </summary>
    Private Sub DownloadSingle()
        Dim rnd As New Random
        Dim rand As String = rnd.Next(999, 9999)
        My.Settings.download = True
        My.Settings.downlaodsize += 1
        Try
            Dim YouTube As YouTube = YouTube.Default
            Dim vid As YouTubeVideo = YouTube.GetVideo(TextBox1.Text)
            Dim bts As Integer = vid.GetBytes().Length
            ' Example: 3,670,016 bytes / 1024 / 1024 = 3.5, shown as "3.5MB".
            SetLabelText(Labelstat, "Status: Downloading... " & Math.Round(bts / 1024 / 1024, 1) & "MB")
            ' A False result means SaveVideo has already shown the error, so the thread just ends.
            If Not SaveVideo(TextBox1.Text, My.Computer.FileSystem.SpecialDirectories.Desktop + "\File-" + rand + ".aac") Then Exit Sub
            My.Settings.downlaodsize -= 1
            Dim cProcess As New Process()
            Dim wName As String = My.Computer.FileSystem.SpecialDirectories.Desktop + "\File-" + rand + ".aac"
            ' The extension is appended only in the mp3 branch, so mPath names exactly the file
            ' ffmpeg writes and the poll checks.
            Dim mPath As String = My.Computer.FileSystem.SpecialDirectories.Desktop + "\File-" + rand
            My.Settings.convertsize += 1
            SetLabelText(Labelstat, "Status: Convert ...")
            cProcess.StartInfo.FileName = System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\ffmpeg.exe"
            ' Only destinations ending in ".mp3" continue; any other choice ends the thread after
            ' the message.
            If TextBox2.Text.EndsWith(".mp3") Then
                cProcess.StartInfo.Arguments = String.Format("-i ""{0}"" -c:a libmp3lame -ac 2 -q:a 2 ""{1}"" ", wName, mPath + ".mp3")
                mPath = mPath + ".mp3"
            Else
                MsgBox("This function is currently disabled!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            cProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
            cProcess.Start()
            SetLabelText(Labelstat, "Status: Convert to path...")

            waitfiles:

            While True
                Dim exited As Boolean = cProcess.HasExited
                Try
                    If My.Computer.FileSystem.FileExists(mPath) Then
                        ' The mp3 is copied to the user's chosen path; the polling works as in
                        ' DownloadList.
                        FileCopy(mPath, TextBox2.Text)
                        File.Delete(wName)
                        File.Delete(mPath)
                        Exit While
                    ElseIf exited Then
                        Throw New FileNotFoundException("ffmpeg.exe wrote no mp3.", mPath)
                    End If
                Catch ex As Exception When Not exited
                    GoTo waitfiles
                End Try
            End While

            SetLabelText(Labelstat, "Status: Download complete!")
            My.Settings.download = False
                My.Settings.convertsize -= 1
                My.Settings.finsize += 1
        Catch ex As Exception
            SetLabelText(Labelstat, "Status: ERROR with ffmpeg.exe!")
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces each character that the platform forbids in file names with "_"; on Windows,
    ''' "AC/DC: Live?" becomes "AC_DC_ Live_". The length never changes.
    ''' </summary>
    Private Shared Function ToFileName(ByVal title As String) As String
        Dim chars() As Char = title.ToCharArray()
        Dim invalid() As Char = System.IO.Path.GetInvalidFileNameChars()
        For i As Integer = 0 To chars.Length - 1
            If Array.IndexOf(invalid, chars(i)) >= 0 Then chars(i) = "_"c
        Next
        Return New String(chars)
    End Function

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        OpenFileDialog1.Filter = "Textfile|*.txt"
        OpenFileDialog1.Title = "Choose your List"
        OpenFileDialog1.FileName = "YouTubeList.txt"
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' Each line of the file becomes one item in CheckedListBox1.
            Dim SR As New IO.StreamReader(OpenFileDialog1.FileName) 'Create a new StreamReader, tell it which file to open
            Dim SS As String = ""
            Dim List As New ArrayList
            Do
                SS = SR.ReadLine 'Read the next line of text
                If SS Is Nothing Then
                    'Carry on
                Else
                    List.Add(SS)
                    CheckedListBox1.Items.Add(SS)
                End If
            Loop Until SS Is Nothing
            SR.Close() 'Don't forget to close the sreader!
            ' Setting TextBox1 fires TextChanged for each item. A line that fails the title lookup
            ' is skipped by the empty Catch, so the remaining lines still start.
            For Each item As Object In CheckedListBox1.Items
                Try
                    TextBox1.Text = item

                    Dim nameofvid As String = ToFileName(YouTube.Default.GetVideo(item).Title)
                    IO.Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.Desktop & "\ProLoader\")
                    TextBox2.Text = My.Computer.FileSystem.SpecialDirectories.Desktop & "\ProLoader\" & nameofvid & ".mp3"
                    Dim tt As New System.Threading.Thread(AddressOf DownloadList)

                    ' The item becomes DownloadList's ylink argument. Every resolvable line gets
                    ' its own thread, so all downloads and ffmpeg conversions run at once.
                    tt.Start(item)
                Catch ex As Exception

                End Try
            Next
            ' This click runs once all threads have been started, not when they have finished.
            Form1.Button1.PerformClick()
        End If
    End Sub
End Class
