Imports System.Reflection
Imports System.Runtime.CompilerServices

Public Class Updater
    ''' <summary>
    ''' Reads the version text at url ("1.1") and tells whether it is newer than the Major.Minor
    ''' version of the program that calls. Text that cannot be read or parsed gives False.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Shared Function UpdateURL(ByVal url As String) As Boolean
        Dim own As Version = Assembly.GetCallingAssembly().GetName().Version
        Try
            Dim latest As New Version(New System.Net.WebClient().DownloadString(url).Trim())
            Return latest > New Version(own.Major, own.Minor)
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
