' Stand-in for the Windows ffmpeg.exe that ProLoad downloads: hands on to Debian's ffmpeg with the
' same arguments, each "\" turned into "/". ffmpeg writes the output (the last argument) under a
' temporary name with the same extension, moved to the asked name once ffmpeg has finished, so
' that ProLoad's polling copy never sees a half-written file. Returns ffmpeg's exit code.
Imports System.Diagnostics
Imports System.IO
Imports System.Linq

Module Program
    Function Main(ByVal args As String()) As Integer
        Dim paths As String() = args.Select(Function(a) a.Replace("\", "/")).ToArray()
        Dim output As String = paths.Last()
        Dim temporary As String = Path.ChangeExtension(output, ".part" & Path.GetExtension(output))
        paths(paths.Length - 1) = temporary
        Dim info As New ProcessStartInfo("ffmpeg", String.Join(" ", paths.Select(Function(a) """" & a.Replace("""", "\""") & """")))
        info.UseShellExecute = False
        Using run As Process = Process.Start(info)
            run.WaitForExit()
            If run.ExitCode = 0 Then File.Move(temporary, output)
            Return run.ExitCode
        End Using
    End Function
End Module
