Imports System.IO
Imports Microsoft.VisualBasic.ApplicationServices
Imports UpdateLibary.Updater
''' <summary>
''' Counts which of four companion files sit beside the executable when the form loads and, if any
''' are missing, switches Button5 into a mode that fetches ffmpeg.exe. Button5 then does double
''' duty, with its caption deciding whether a click downloads ffmpeg or checks for an update. The
''' update path reads a version string from a remote text file and saves the matching zip archive
''' next to the executable. Status text goes to Label2, and a failed ffmpeg download also writes to
''' subform3's Labelstat.
''' </summary>
Public Class subform2
    Private Sub subform2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dock = DockStyle.Fill

        ' Holds how many of the four checked files exist; the total of 4 passed to fouroffour must
        ' match the number of checks below.
        Dim number As Integer = 0
        Label2.Text = "Status: Checking all files..."

        Try
            If System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\UpdateLibary.dll") = True Then
                number = number + 1
            End If

            If System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\Newtonsoft.Json.dll") = True Then
                number = number + 1
            End If

            If System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\libvideo.dll") = True Then
                number = number + 1
            End If

            If System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\ffmpeg.exe") = True Then
                number = number + 1
            End If

            Label2.Text = "Status: " & number & " of 4 Files aviable."

            ' For example, with only ffmpeg.exe missing the count is 3, which is below 4 and
            ' switches Button5 to download mode.
            fouroffour(number, 4)

        Catch ex As Exception
            Label2.Text = "Status: There is a fucking ERROR - Start again as Admin"
        End Try

    End Sub
    ''' <summary>
    ''' Acts only when files are missing, changing the caption that Button5_Click reads to choose
    ''' the ffmpeg branch; with all files present, the button keeps its caption.
    ''' </summary>
    Private Sub fouroffour(ByVal numberfound As Integer, ByVal numbertotal As Integer)
        If numberfound < numbertotal Then
            Button5.Text = "Download FFmpeg"
            MsgBox("Missing File(s)!", vbExclamation)
            Exit Sub
        End If

    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The caption serves as mode state: once ffmpeg is fetched the caption becomes "Download",
        ' so the next click runs the update check.
        If Button5.Text = "Download FFmpeg" Then
            downloadffmpeg()
            Button5.Text = "Download"
            Exit Sub
        End If

        ' Shows the running version on Form1 as Major.Minor, for example 2.5.
        Form1.Labelversion.Text = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' Everything below runs only when UpdateURL returns True; otherwise the click does nothing
        ' further.
        If UpdateURL("https://updates.example/ProLoader/master/version.txt") = True Then
            Label2.Text = "Status: New Version aviable!"

            Dim answer As DialogResult

            answer = MessageBox.Show("Update aviable! Do you want to Download?", "Updater", System.Windows.Forms.MessageBoxButtons.YesNo)


            If answer = System.Windows.Forms.DialogResult.Yes Then
                Dim downloader As New System.Net.WebClient
                Try
                    ' The downloaded text is used as the archive name unchanged, so "1.3" requests
                    ' archive/1.3.zip and any trailing newline becomes part of the URL.
                    Dim NewVersion As String = downloader.DownloadString("https://updates.example/ProLoader/master/version.txt")
                    ' Using Ticks gives each saved zip a new name, so a later update never
                    ' overwrites an earlier one.
                    Dim savePath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\" & DateTime.Now.Ticks & ".zip"
                    downloader.DownloadFile("https://updates.example/ProLoader/archive/" & NewVersion & ".zip", savePath)

                    MsgBox("File was saved as " + savePath, vbInformation)
                Catch ex As Exception
                    MsgBox(ex.Message, vbCritical)
                End Try

                Exit Sub
            Else
                Exit Sub
            End If

        End If

    End Sub

    Private Sub downloadffmpeg()
        ' Returns early if ffmpeg.exe already exists, so a second click doesn't fetch it again.
        If System.IO.File.Exists(System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\ffmpeg.exe") = True Then
            Exit Sub
        End If
        Dim downloader As New System.Net.WebClient
        Dim AppURL As String = "https://downloads.example/ffmpeg/ffmpeg.exe"
        Try
            downloader.DownloadFile(AppURL, System.IO.Path.GetDirectoryName(Application.ExecutablePath) + "\ffmpeg.exe")
        Catch ex As Exception
            subform3.Labelstat.Text = "Status: Missing FFmpeg.exe - Please Install it"
            Label2.Text = "Status: Missing FFmpeg.exe - Please Install it"
        End Try

    End Sub

    ''' <summary>
    ''' Converts bytes to megabytes by dividing by 1024 twice, so 5242880 bytes shows as 5; results
    ''' are not rounded, and an unknown total size (-1) shows as a tiny negative number.
    ''' </summary>
    Private Sub downloadprogress(sender As Object, e As System.Net.DownloadProgressChangedEventArgs)
        'Receiving Bytes
        Dim ReceivedMegabytes As String = (e.BytesReceived / 1024 / 1024).ToString
        Dim TotalMegabytes As String = (e.TotalBytesToReceive / 1024 / 1024).ToString
        Dim ProgressPercentage As String = e.ProgressPercentage.ToString + "%"
        Label2.Text = "Status: Downloading... " + ReceivedMegabytes + " MB / " + TotalMegabytes + " - " + ProgressPercentage
    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
