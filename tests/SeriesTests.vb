' The series and the single exposure of the main window, driven by calling the timers' Tick handlers.
Public Class SeriesTests
    Inherits FormTest

    ' Two frames of 1 s with dark frame, mirror lock-up and 1 s save time: 5 s a frame.
    Private Function OpenSeries(Optional ByVal port As String = "LPT1(0378)") As FormTimer
        ' The default is a parallel port, so these tests need no socat. The 64-bit test below
        ' expects such a port to switch nothing.
        My.Settings.Port = port
        Dim form As FormTimer = OpenTimer()
        form.AnzahlAufnahmen.Value = 2
        ' Only the time of day is used as the exposure, here 1 s.
        form.TimePicker1.Value = New Date(2000, 1, 1, 0, 0, 1)
        form.SaveTime.Value = 1
        form.Rausch.Checked = True
        form.Spiegel.Checked = True
        Return form
    End Function

    ' The counter, the seconds left of exposure, dark frame and save wait, and which of them is yellow.
    Private Shared Function Phase(ByVal form As FormTimer) As String
        ' Holds the names of the yellow fields run together. It is empty when none is yellow,
        ' which leaves a trailing space in the result.
        Dim active As String = ""
        For Each field As TextBox In {form.Restbeli, form.Restdark, form.Restsave}
            If field.BackColor = Color.Yellow Then active &= field.Name
        Next
        ' For example, "1/2 3 1 1 Restbeli" means frame 1 of 2, with 3 s of exposure, 1 s of dark
        ' frame and 1 s of save left, and the exposure running.
        Return String.Join(" ", form.Aufnahme.Text, form.Restbeli.Text, form.Restdark.Text, form.Restsave.Text, active)
    End Function

    <Fact>
    Public Sub PlanAddsDarkFrameMirrorLockUpAndSaveTimeToEachFrame()
        Dim form As FormTimer = OpenSeries()
        ' 10 frames of 90 s each, with 5 s save time.
        form.AnzahlAufnahmen.Value = 10
        form.TimePicker1.Value = New Date(2000, 1, 1, 0, 1, 30)
        form.SaveTime.Value = 5
        Dim before As Date = Now
        Tick(form.TimerSerie)
        ' Gbzeit is the exposure alone: 10 × 90 s = 900 s.
        Assert.Equal(TimeSpan.FromSeconds(900), CDate(form.Gbzeit.Text).TimeOfDay)
        ' Restdauer is 10 × (90 exposure + 90 dark frame + 5 save + 2 mirror lock-up) = 1870 s.
        ' The same 2 s explains the 3 s exposure countdown in the series test.
        Assert.Equal(TimeSpan.FromSeconds(1870), CDate(form.Restdauer.Text).TimeOfDay)
        ' Endzeit is now plus 1870 s. Both ends of the Tick are allowed, since the clock's second
        ' may change in between.
        Assert.Contains(form.Endzeit.Text, {Format(before.AddSeconds(1870), "Long time"), Format(Now.AddSeconds(1870), "Long time")})
        form.Rausch.Checked = False
        form.Spiegel.Checked = False
        Tick(form.TimerSerie)
        ' Without dark frame and mirror lock-up: 10 × (90 + 5) = 950 s.
        Assert.Equal(TimeSpan.FromSeconds(950), CDate(form.Restdauer.Text).TimeOfDay)
        form.TimePicker1.Value = New Date(2000, 1, 1, 0, 0, 0)
        ' A zero exposure is expected to be raised to 1 s, and Gbzeit follows as 10 × 1 s.
        Assert.Equal(TimeSpan.FromSeconds(1), form.TimePicker1.Value.TimeOfDay)
        Assert.Equal(TimeSpan.FromSeconds(10), CDate(form.Gbzeit.Text).TimeOfDay)
    End Sub

    <Fact>
    Public Sub SeriesRunsEachFrameThroughExposureDarkFrameAndSaveToItsEnd()
        Dim form As FormTimer = OpenSeries()
        ' Start begins the capture and turns into the Pause button.
        Click(form, "Start")
        Assert.Equal("Capture", form.LbStatus.Text)
        Assert.Equal("Pause", form.Start.Text)
        Dim phases As New List(Of String)
        ' Each Tick stands for one second: 2 frames × 5 s is 10 ticks, plus one tick for the end.
        For second As Integer = 1 To 11
            Tick(form.TimerSerie)
            phases.Add(Phase(form))
            ' Halfway through, the progress bar is at 5 of the 10 s in total.
            If second = 5 Then Assert.Equal({5, 10}, {form.PBGesamt.Value, form.PBGesamt.Maximum})
        Next
        ' In each frame the exposure counts 3, 2, 1, then the dark frame turns yellow, then the
        ' save wait. The eleventh tick ends the series with counter 0 and nothing yellow.
        Assert.Equal({"1/2 3 1 1 Restbeli", "1/2 2 1 1 Restbeli", "1/2 1 1 1 Restbeli", "1/2 0 1 1 Restdark", "1/2 0 0 1 Restsave",
                      "2/2 3 1 1 Restbeli", "2/2 2 1 1 Restbeli", "2/2 1 1 1 Restbeli", "2/2 0 1 1 Restdark", "2/2 0 0 1 Restsave",
                      "0/2 0 0 0 "}, phases)
        Assert.Equal("Ready", form.LbStatus.Text)
        Assert.Equal("Start", form.Start.Text)
        ' The progress bar is back at zero.
        Assert.Equal(0, form.PBGesamt.Value)
    End Sub

    <Fact>
    Public Sub PauseFinishesTheFrameThenHoldsAndContinueTakesTheNextFrame()
        Dim form As FormTimer = OpenSeries()
        Click(form, "Start")
        Tick(form.TimerSerie)
        Tick(form.TimerSerie)
        ' Clicking Start while capturing asks for a pause: the current frame goes on
        ' ("Finishing"), and the button offers Continue.
        Click(form, "Start")
        Assert.Equal("Finishing", form.LbStatus.Text)
        Assert.Equal("Continue", form.Start.Text)
        ' Ticks 3 to 6 finish frame 1's five seconds and one tick more; after them the status
        ' reads Pause.
        For second As Integer = 3 To 6
            Tick(form.TimerSerie)
        Next
        Assert.Equal("Pause", form.LbStatus.Text)
        Dim before As Date = Now
        ' While paused, a tick keeps frame 1 with every field at zero and none yellow. It moves
        ' Endzeit to now plus the one frame left, 5 s.
        Tick(form.TimerSerie)
        Assert.Equal("1/2 0 0 0 ", Phase(form))
        Assert.Contains(form.Endzeit.Text, {Format(before.AddSeconds(5), "Long time"), Format(Now.AddSeconds(5), "Long time")})
        Click(form, "Start")
        Assert.Equal("Capture", form.LbStatus.Text)
        ' After Continue, the next tick starts frame 2 with its full 3 s.
        Tick(form.TimerSerie)
        Assert.Equal("2/2 3 1 1 Restbeli", Phase(form))
    End Sub

    <Fact>
    Public Sub StopResetsTheSeriesAndSwitchesTheShutterOff()
        Dim form As FormTimer = Nothing
        ' Runs on COM1 in mode 0: Start opens the shutter and Stop must close it, giving the same
        ' bytes as one open and close by the Shutter button.
        Assert.Equal("#>R#<R", AtFarEnd(0, Sub(opened)
                                               ' Kept outside the action, so the fields can be read
                                               ' after AtFarEnd has closed the form.
                                               form = opened
                                               Click(form, "Start")
                                               Tick(form.TimerSerie)
                                               Click(form, "Button_Stop")
                                           End Sub))
        ' Only the counter part before "/" is checked.
        Assert.Equal({"0", "0", "0", "0"}, {form.Aufnahme.Text.Split("/"c)(0), form.Restbeli.Text, form.Restdark.Text, form.Restsave.Text})
        Assert.Equal("Ready", form.LbStatus.Text)
        Assert.Equal("Start", form.Start.Text)
    End Sub

    <Fact>
    Public Sub SingleExposureCountsUpThenTheDarkFrameDownBeforeTheSeriesControlsComeBack()
        ' One pass with dark frame and one without; each pass opens and closes its own window.
        For Each rausch As Boolean In {True, False}
            Dim form As FormTimer = OpenSeries()
            form.Rausch.Checked = rausch
            Click(form, "Shutter")
            ' The series buttons stay disabled throughout a single exposure.
            Assert.False(form.Start.Enabled Or form.Button_Stop.Enabled)
            Tick(form.TimerEinzel)
            Tick(form.TimerEinzel)
            ' TimerEinzel counts the exposure up: two ticks give 00:02.
            Assert.Equal("00:02", form.bzeit.Text)
            Click(form, "Shutter")
            ' With a dark frame, the second click starts a countdown as long as the exposure, 2 →
            ' 1 → 0, and Start stays disabled until it ends. Without one, a single tick reaches
            ' 00:00.
            If rausch Then
                Tick(form.TimerEinzel)
                Assert.Equal("00:01", form.bzeit.Text)
                Assert.False(form.Start.Enabled)
            End If
            Tick(form.TimerEinzel)
            Assert.Equal("00:00", form.bzeit.Text)
            Assert.True(form.Start.Enabled And form.Button_Stop.Enabled)
            Assert.False(form.TimerEinzel.Enabled)
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub ParallelPortSwitchesNothingInA64BitProcessAndTheSeriesRuns()
        ' Covers both the fixed-address port and the free LPTx port.
        For Each port As String In {"LPT1(0378)", "LPTx"}
            Dim form As FormTimer = OpenSeries(port)
            Dim message As String = Nothing
            ' WithModal catches any message box the series shows; message stays Nothing only if
            ' none appears.
            WithModal(Sub()
                          Click(form, "Start")
                          For second As Integer = 1 To 11
                              Tick(form.TimerSerie)
                          Next
                      End Sub, Sub(box)
                                   message = box.Text
                                   box.Close()
                               End Sub)
            ' The series must run to Ready without a message box.
            Assert.Null(message)
            Assert.Equal("Ready", form.LbStatus.Text)
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub ClosingSavesTheSeriesAndThePortForTheNextStart()
        Dim form As FormTimer = OpenTimer()
        form.AnzahlAufnahmen.Value = 12
        form.TimePicker1.Value = New Date(2000, 1, 1, 0, 2, 5)
        form.SaveTime.Value = 30
        form.Rausch.Checked = False
        form.Spiegel.Checked = True
        form.CbPort.Text = "LPT3(03BC)"
        form.Close()
        ' The frame count and save time are compared as they are, so they are held as strings;
        ' Rausch and Spiegel need CStr.
        Assert.Equal({"12", "30", "False", "True", "LPT3(03BC)"}, {My.Settings.AnzahlAufnahmen, My.Settings.Savetime, CStr(My.Settings.Rausch), CStr(My.Settings.Spiegel), My.Settings.Port})
        form = OpenTimer()
        Assert.Equal({12D, 30D}, {form.AnzahlAufnahmen.Value, form.SaveTime.Value})
        ' Only the time of day is restored: 2 min 5 s.
        Assert.Equal(New TimeSpan(0, 2, 5), form.TimePicker1.Value.TimeOfDay)
        Assert.False(form.Rausch.Checked)
        Assert.True(form.Spiegel.Checked)
        Assert.Equal("LPT3(03BC)", form.CbPort.Text)
        ' Reopening must not add the saved port to the list a second time.
        Assert.Single(form.CbPort.Items.Cast(Of String)().Where(Function(port) port = "LPT3(03BC)"))
    End Sub
End Class
