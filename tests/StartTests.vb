Imports System.Diagnostics
Imports System.IO
Imports System.Net

Public Class StartTests
    Inherits FormTest

    <Theory>
    <InlineData("en-US", "Ready", "Single exposure")>
    <InlineData("de-DE", "Bereit", "Einzelaufnahme")>
    Public Sub MainWindowStartsInTheUserLanguageWithTheSavedSettings(ByVal culture As String, ByVal ready As String, ByVal title As String)
        ' Saved and read back as at the last close and the next start; the rest keep their defaults.
        My.Settings.Reset()
        ' Each setting set to its default, so that Save writes its value and not an empty one.
        For Each setting In My.Settings.Properties
            My.Settings(setting.Name) = My.Settings(setting.Name)
        Next
        ' The frame count setting is a string; "7" must show as 7 in the numeric field.
        My.Settings.AnzahlAufnahmen = "7"
        My.Settings.Spiegel = False
        My.Settings.Port = "LPT2(0278)"
        My.Settings.Save()
        ' Reload reads back what Save wrote, so the form sees the stored values and not only those
        ' in memory.
        My.Settings.Reload()
        ' OpenTimer sets the thread's UI culture. ClLangu's Default language takes that culture's
        ' two-letter code, so de-DE selects the German column of Language.txt.
        Dim form As FormTimer = OpenTimer(culture)
        Assert.Equal(ready, form.LbStatus.Text)
        Assert.Equal(title, form.GroupBox3.Text)
        ' The window title is the same in both languages.
        Assert.Equal("DSLR Timer 1.10", form.Text)
        Assert.Equal(7D, form.AnzahlAufnahmen.Value)
        ' SaveTime was not set, so 20 is the value it holds after Reset.
        Assert.Equal(20D, form.SaveTime.Value)
        Assert.False(form.Spiegel.Checked)
        Assert.Equal("LPT2(0278)", form.CbPort.Text)
    End Sub

    <Fact>
    Public Sub WindowComesBackWhereItWasClosed()
        Dim form As FormTimer = OpenTimer()
        form.Location = New Point(137, 91)
        form.Close()
        ' My.Forms gives a new FormTimer, because the close disposed the old one. ClUiModify's
        ' FormLayoutFromSettings sets StartPosition to Manual, so the stored Left and Top take
        ' effect.
        Assert.Equal(New Point(137, 91), OpenTimer().Location)
    End Sub

    <Fact>
    Public Sub UpdateCheckShowsTheDownloadButtonOnlyForANewerVersion()
        ' The update server stand-in, serving a folder of the test's own on the port that App.config names.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dslrtimer-update")
        Directory.CreateDirectory(folder)
        Dim versionFile As String = Path.Combine(folder, "version.txt")
        ' A recording xdg-open, first on PATH: the download button hands the address to it.
        Dim opened As String = Path.Combine(folder, "opened")
        File.Delete(opened)
        ' The script writes its first argument to the opened file, which shows the test what
        ' address was handed to xdg-open.
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        ' Changed in this process's environment, which processes started afterwards inherit.
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
        Using server As Process = Process.Start(New ProcessStartInfo("python3", "-m http.server 8081 --bind 127.0.0.1 --directory " & folder) With {.UseShellExecute = False})
            Try
                For Each offer In {New With {.Version = "1.11", .Shown = True}, New With {.Version = "1.10.0.0", .Shown = False}}
                    File.WriteAllText(versionFile, offer.Version & vbLf & "http://localhost:8081/DSLRTimer.zip" & vbLf)
                    ' Waits until the server has started and serves the file just written.
                    WaitUntil(Function() ServerAnswers("http://localhost:8081/version.txt"))
                    Dim form As FormTimer = OpenTimer()
                    ' The version check runs on TimerVersionCheck's Tick, invoked here at once.
                    Tick(form.TimerVersionCheck)
                    Assert.Equal(offer.Shown, form.BtDownload.Visible)
                    If offer.Shown Then
                        form.BtDownload.PerformClick()
                        ' The script runs in its own process, so wait for its file.
                        WaitUntil(Function() File.Exists(opened) AndAlso File.ReadAllText(opened) <> "")
                        Assert.Equal("http://localhost:8081/DSLRTimer.zip", File.ReadAllText(opened).Trim())
                    End If
                    form.Close()
                Next
            Finally
                ' Killed in Finally, so a failed assertion does not leave the server running and
                ' holding the port.
                server.Kill()
            End Try
        End Using
    End Sub

    Private Shared Function ServerAnswers(ByVal url As String) As Boolean
        Try
            Using client As New WebClient
                ' WebClient throws a WebException both when nothing listens and on an error status
                ' such as 404, so only a successful download counts.
                client.DownloadString(url)
                Return True
            End Using
        Catch ex As WebException
            Return False
        End Try
    End Function
End Class
