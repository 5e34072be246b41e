Public Class ComPortTests
    Inherits FormTest

    ' Opens and closes the shutter by the single exposure's Start and Stopp.
    Private Function RunShutter(ByVal mode As Integer) As String
        Return AtFarEnd(mode, Sub(form)
                                  Click(form, "Shutter")
                                  Click(form, "Shutter")
                              End Sub)
    End Function

    <Fact>
    Public Sub McuCommandOpensAndClosesTheShutter()
        Assert.Equal("#>R#<R", RunShutter(0))
    End Sub

    <Fact>
    Public Sub RtsFanCommandAndDtrModesSwitchTheShutter()
        Assert.Equal("RTS=1 DTR=0" & vbLf & "RTS=0 DTR=0" & vbLf, RunShutter(1))
        Assert.Equal("#:f+##:f-#", RunShutter(2))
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
