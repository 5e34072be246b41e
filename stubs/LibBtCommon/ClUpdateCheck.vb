' Stand-in for ClUpdateCheck of the maker's shared library LibBtCommon, which can't be had.
' The update server's address is the setting UpdateUrl in the program's App.config. It answers in plain
' text: first line the newest version, second line its download address. The download address goes to the
' desktop's opener, xdg-open, since Mono's Process.Start of an address fails here.
Imports System.Configuration
Imports System.Diagnostics
Imports System.Net
Imports System.Reflection
Imports System.Runtime.CompilerServices

Public Class ClUpdateCheck
    Public Event NewVersionAvailable()

    ' Compares the server's version with that of the program that calls; a server that can't be reached,
    ' or a bad answer, changes nothing.
    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Sub UpdateCheck(ByVal download As Boolean)
        Dim running As Version = Assembly.GetCallingAssembly().GetName().Version
        Dim newest As Version
        Dim address As Uri
        Try
            Using client As New WebClient
                Dim lines As String() = client.DownloadString(ConfigurationManager.AppSettings("UpdateUrl")).Split({ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                newest = New Version(lines(0).Trim())
                address = New Uri(lines(1).Trim())
            End Using
        Catch ex As Exception
            Return
        End Try
        If newest > running Then
            RaiseEvent NewVersionAvailable()
            If download Then Process.Start("xdg-open", address.AbsoluteUri)
        End If
    End Sub
End Class
