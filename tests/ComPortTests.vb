Imports System.Diagnostics
Imports System.IO

' The shutter over COM1: a pseudo-terminal from socat whose far end is a file, with the serial device
' stand-in (stubs/serial, preloaded as README.md says) keeping the RTS and DTR lines.
Public Class ComPortTests
    Inherits FormTest

    ' Opens and closes the shutter in the given mode, closes the window, and gives what the far end saw:
    ' the bytes, then the changes of the modem lines.
    Private Function RunShutter(ByVal mode As Integer) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dslrtimer-com")
        Directory.CreateDirectory(folder)
        Dim received As String = Path.Combine(folder, "received")
        Dim lines As String = Path.Combine(folder, "lines")
        File.Delete(received)
        File.Delete(lines)
        Environment.SetEnvironmentVariable("SERIAL_LINES_FILE", lines)
        Using socat As Process = Process.Start(New ProcessStartInfo("socat", "-u pty,raw,echo=0,link=COM1 CREATE:" & received) With {.UseShellExecute = False})
            Try
                For attempt As Integer = 1 To 50
                    If File.Exists("COM1") Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                My.Settings.Port = "COM1"
                My.Settings.ComPortMode = mode
                Dim form As FormTimer = OpenTimer()
                Click(form, "Shutter")
                Click(form, "Shutter")
                form.Close()
                ' socat goes on after the port closes: wait until what it passed on stays the same.
                Dim seen As String = FarEnd(received, lines)
                For attempt As Integer = 1 To 50
                    Threading.Thread.Sleep(100)
                    If seen <> "" AndAlso seen = FarEnd(received, lines) Then Exit For
                    seen = FarEnd(received, lines)
                Next
                Return seen
            Finally
                socat.Kill()
            End Try
        End Using
    End Function

    Private Shared Function FarEnd(ByVal received As String, ByVal lines As String) As String
        Return If(File.Exists(received), File.ReadAllText(received), "") & If(File.Exists(lines), File.ReadAllText(lines), "")
    End Function

    <Fact>
    Public Sub McuCommandOpensAndClosesTheShutter()
        ' Closing the window switches the shutter off once more before the port closes.
        Assert.Equal("#>R#<R#<R", RunShutter(0))
    End Sub

    <Fact>
    Public Sub RtsFanCommandAndDtrModesSwitchTheShutter()
        Assert.Equal("RTS=1 DTR=0" & vbLf & "RTS=0 DTR=0" & vbLf, RunShutter(1))
        Assert.Equal("#:f+##:f-##:f-#", RunShutter(2))
        Assert.Equal("RTS=0 DTR=1" & vbLf & "RTS=0 DTR=0" & vbLf, RunShutter(3))
    End Sub

    <Fact>
    Public Sub PortThatCannotBeOpenedStopsTheTimersAndClosesTheWindow()
        My.Settings.Port = "COM9"
        Dim form As FormTimer = OpenTimer()
        Dim caption As String = Nothing
        WithModal(Sub() Click(form, "Shutter"), Sub(message)
                                                   caption = message.Text
                                                   message.Close()
                                               End Sub)
        Assert.Equal("Error", caption)
        Assert.False(form.TimerSerie.Enabled)
        Assert.False(form.TimerEinzel.Enabled)
        Assert.True(form.IsDisposed)
    End Sub
End Class
