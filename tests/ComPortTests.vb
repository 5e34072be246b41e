Imports System.Diagnostics

Public Class ComPortTests
    Inherits FormTest

    ' Opens and closes the shutter by the single exposure's Start and Stopp.
    Private Function RunShutter(ByVal mode As Integer) As String
        ' Clicks Shutter twice: the first click starts the single exposure and the second ends it.
        ' AtFarEnd returns the received bytes followed by the log of modem-line changes, so each
        ' mode's result joins both, in that order.
        Return AtFarEnd(mode, Sub(form)
                                  Click(form, "Shutter")
                                  Click(form, "Shutter")
                              End Sub)
    End Function

    <Fact>
    Public Sub McuCommandOpensAndClosesTheShutter()
        ' Mode 0 is expected to send two byte groups, one per click, and no line changes, so the
        ' result ends with the bytes.
        Assert.Equal("#>R#<R", RunShutter(0))
    End Sub

    <Fact>
    Public Sub RtsFanCommandAndDtrModesSwitchTheShutter()
        ' Modes 1 and 3 send no bytes, so the result holds only the line log, one line per click.
        ' RTS (mode 1) or DTR (mode 3) goes high at the first click, and both lines are low after
        ' the second. Mode 2 is expected to send bytes only.
        Assert.Equal("RTS=1 DTR=0" & vbLf & "RTS=0 DTR=0" & vbLf, RunShutter(1))
        Assert.Equal("#:f+##:f-#", RunShutter(2))
        Assert.Equal("RTS=0 DTR=1" & vbLf & "RTS=0 DTR=0" & vbLf, RunShutter(3))
    End Sub

    <Fact>
    Public Sub ExposureAfterChoosingAnotherComPortGoesToThatPort()
        ' Set inside the action, since AtFarEnd returns only what COM1's far end saw.
        Dim atCom2 As String = Nothing
        Dim atCom1 As String = AtFarEnd(0, Sub(form)
                                               Click(form, "Shutter")
                                               Click(form, "Shutter")
                                               ' This is a file separate from COM1's "received", so
                                               ' the two ports' data stay apart. Deleting it and
                                               ' any old COM2 link first means the waits below see
                                               ' only this run's files.
                                               Dim received As String = IO.Path.Combine(IO.Path.GetTempPath(), "dslrtimer-com", "received2")
                                               IO.File.Delete(received)
                                               IO.File.Delete("COM2")
                                               ' A second socat makes the COM2 link in the working
                                               ' directory, the same way AtFarEnd makes COM1.
                                               Using socat As Process = Process.Start(New ProcessStartInfo("socat", "-u pty,raw,echo=0,link=COM2 CREATE:" & received) With {.UseShellExecute = False})
                                                   WaitUntil(Function() IO.File.Exists("COM2"))
                                                   ' Adds COM2 to the port list, then selects it by
                                                   ' text, as a user's choice would.
                                                   form.CbPort.Items.Add("COM2")
                                                   form.CbPort.Text = "COM2"
                                                   Click(form, "Shutter")
                                                   Click(form, "Shutter")
                                                   ' WaitUntil gives up silently after five seconds, so
                                                   ' the next line reads whatever arrived, or nothing,
                                                   ' and the assertion below reports the mismatch.
                                                   WaitUntil(Function() IO.File.Exists(received) AndAlso IO.File.ReadAllText(received) = "#>R#<R")
                                                   atCom2 = If(IO.File.Exists(received), IO.File.ReadAllText(received), "")
                                                   ' Killed inside the action, before AtFarEnd closes
                                                   ' the form and its own socat.
                                                   socat.Kill()
                                               End Using
                                           End Sub)
        ' COM1 must hold only the first open and close; the second pair went to COM2.
        Assert.Equal("#>R#<R", atCom1)
        Assert.Equal("#>R#<R", atCom2)
    End Sub

    <Fact>
    Public Sub PortThatCannotBeOpenedStopsTheTimersAndClosesTheWindow()
        ' No test makes a COM9 link, so opening the port fails when the shutter is clicked.
        My.Settings.Port = "COM9"
        Dim form As FormTimer = OpenTimer()
        Dim caption As String = Nothing
        ' The click blocks on the modal error box. WithModal's timer reads the box's caption and
        ' closes it, which lets the click return.
        WithModal(Sub() Click(form, "Shutter"), Sub(message)
                                                   caption = message.Text
                                                   message.Close()
                                               End Sub)
        Assert.Equal("Error", caption)
        ' After the failure, both timers must be stopped and the main window disposed.
        Assert.False(form.TimerSerie.Enabled)
        Assert.False(form.TimerEinzel.Enabled)
        Assert.True(form.IsDisposed)
    End Sub
End Class
