' Runs a timed series of exposures by driving a shutter line on a serial or parallel port, and
' also offers a manual single exposure. TimerSerie_Tick counts each shot through three phases
' (exposure, optional dark frame, save time) and calls einzelbelichtung to load the next shot.
' Start_Click and Button_Stop_Click move the status label between ready, recording, finishing and
' pause. Each status change runs LbStatusTextChanged, which enables or disables the inputs and
' recalculates the total time. TimerEinzel_Tick handles the manual exposure, and
' TimerEinzel_active stops the series tick from switching the shutter meanwhile.
Imports System
Imports System.ComponentModel
Imports System.IO.Ports
Imports LibBtCommon
Imports LibBtCommon.ClLangu

Public Class FormTimer
    ''' <summary>
    ''' Inp and Out read and write a byte at an I/O port address through inpout32.dll. The
    ''' parallel-port paths in ShutterOn and ShutterOff rely on them.
    ''' </summary>
    Declare Function Inp Lib "inpout32.dll" Alias "Inp32" (ByVal PortAddress As Integer) As Integer
    Declare Sub Out Lib "inpout32.dll" Alias "Out32" (ByVal PortAddress As Integer, ByVal Value As Integer)
    Private Inifile As String
    ''' <summary>
    ''' Seconds left for the remaining shots, computed by calculate. Start_Click copies it into
    ''' drestdauer, and ausgabe uses it as the progress bar scale.
    ''' </summary>
    Private dGesamtDauer As Double
    Private drestdauer As Double
    ''' <summary>
    ''' Per-shot phase counters in seconds (exposure, dark frame, save), counted down in that order
    ''' by TimerSerie_Tick.
    ''' </summary>
    Private drestbeli As Double
    Private drestdark As Double
    Private drestsave As Double
    ''' <summary>
    ''' Number of the current shot. calculate subtracts it so the total covers only shots not yet
    ''' started.
    ''' </summary>
    Private daufnahme As Double
    Private dbzeit As Double
    ''' <summary>
    ''' Seconds already run before a pause, added to both the progress maximum and its value so the
    ''' bar keeps its place after dGesamtDauer is recalculated.
    ''' </summary>
    Private elapsed As Integer
    ''' <summary>
    ''' While True, TimerSerie_Tick leaves the shutter and phase colours alone so a manual exposure
    ''' is not cut off.
    ''' </summary>
    Private TimerEinzel_active As Boolean = False
    ''' <summary>
    ''' Stops Port_SelectedIndexChanged from opening the LPTx dialog while Load restores the saved
    ''' port.
    ''' </summary>
    Private loading As Boolean = True
    ''' <summary>
    ''' Strings written to the COM port in ComPortMode 0 and 2 to switch the line on and off.
    ''' </summary>
    Const LShutterOn As String = "#>R"
    Const LShutterOff As String = "#<R"
    Const LFanOn As String = "#:f+#"
    Const LFanOff As String = "#:f-#"
    Private Lang As New ClLangu(Language.Default, Language.English)
    Private Uimod As New LibBtCommon.ClUiModify


    Private Sub FormTimer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lang.UiTranslate(Me, ToolTipTimer)
        Lang.UiTranslate(FormLPTx)
        SetColors()

        'LabelTextchanged
        LbStatusTextChanged()
        'Fenstergrösse
        MinimumSize = Size
        ' Setting both limits to the current size stops the user from resizing the form.
        MaximumSize = Size

        Uimod.FormLayoutFromSettings(Me)

        'Config einlesen
        AnzahlAufnahmen.Value = My.Settings.AnzahlAufnahmen
        TimePicker1.Value = My.Settings.Timepicker
        SaveTime.Value = My.Settings.Savetime
        Spiegel.Checked = My.Settings.Spiegel
        Rausch.Checked = My.Settings.Rausch
        CbPortFill()
        CbPort.Text = My.Settings.Port
        ' Cleared only after CbPort.Text is set, so restoring "LPTx" does not pop up the address
        ' dialog.
        loading = False
        'Fans aus
        ShutterOff()
    End Sub

    Private Sub ShutterOn()
        Try
            If Mid(CbPort.Text, 1, 3) = "LPT" Then
                ' Port I/O through inpout32 is only attempted in a 32-bit process. In a 64-bit
                ' process the LPT branch does nothing.
                If IntPtr.Size = 4 Then
                    Dim testadr As Integer
                    If Mid(CbPort.Text, 1, 4) = "LPTx" Then
                        testadr = My.Settings.Portadr
                    Else
                        ' Takes the hex address between the brackets of the list entry:
                        ' "LPT1(0378)" gives "&H0378", and Val turns that into 888.
                        testadr = Val("&H" & Mid(CbPort.Text, 6, 4))
                    End If
                    Dim Lptout32 As Integer
                    ' Reads the port and sets one data bit without touching the others. Pinout 4
                    ' gives 2^(4-2) = 4, so bit 2 is set.
                    Lptout32 = Inp(testadr) Or 2 ^ (My.Settings.Pinout - 2)
                    Out(testadr, Lptout32)
                End If
            End If
            If Mid(CbPort.Text, 1, 3) = "COM" Then
                Dim ComPort As String
                ComPort = CbPort.Text
                ' The port is opened on the first ShutterOn and stays open until the form closes or
                ' another COM port is chosen.
                If SerialPortTimer.IsOpen And SerialPortTimer.PortName <> ComPort Then
                    SerialPortTimer.Close()
                End If
                If Not (SerialPortTimer.IsOpen = True) Then
                    SerialPortTimer.PortName = ComPort
                    SerialPortTimer.Open()
                End If
                ' Each mode has a matching off action in ShutterOff. Modes 0 and 2 send a text
                ' command, while 1 and 3 raise the RTS or DTR line.
                Select Case My.Settings.ComPortMode
                    Case 0
                        SerialPortTimer.Write(LShutterOn)
                    Case 1
                        SerialPortTimer.RtsEnable = True
                    Case 2
                        SerialPortTimer.Write(LFanOn)
                    Case 3
                        SerialPortTimer.DtrEnable = True
                End Select
            End If
        Catch ex As Exception
            ' A port that cannot be opened or written ends the run: both timers stop and the form
            ' closes after the message.
            TimerEinzel.Stop()
            TimerSerie.Stop()
            MessageBox.Show(Lang.Text("Portnichtvorhanden"), Lang.Text("Fehler"))
            Me.Close()
        End Try
    End Sub

    Private Sub ShutterOff()
        Try
            ' The COM branch only acts on an already open port, because ShutterOff is also called
            ' at load before any ShutterOn.
            If Mid(CbPort.Text, 1, 3) = "COM" Then
                If (SerialPortTimer.IsOpen = True) Then
                    Select Case My.Settings.ComPortMode
                        Case 0
                            SerialPortTimer.Write(LShutterOff)
                        Case 1
                            SerialPortTimer.RtsEnable = False
                        Case 2
                            SerialPortTimer.Write(LFanOff)
                        Case 3
                            SerialPortTimer.DtrEnable = False
                    End Select
                End If
            End If
            If Mid(CbPort.Text, 1, 3) = "LPT" Then
                If IntPtr.Size = 4 Then
                    Dim testadr As Integer
                    If Mid(CbPort.Text, 1, 4) = "LPTx" Then
                        testadr = My.Settings.Portadr
                    Else
                        testadr = Val("&H" & Mid(CbPort.Text, 6, 4))
                    End If
                    Dim Lptout32 As Integer
                    ' The AND takes the inverse mask of the bit set in ShutterOn. Pinout 4 gives
                    ' 255-4 = 251, and the AND then clears only that pin.
                    Lptout32 = Inp(testadr) And (255 - (2 ^ (My.Settings.Pinout - 2)))
                    Out(testadr, Lptout32)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Per shot it adds exposure seconds, doubled with Rausch (a dark frame of equal length), plus
    ''' 2 with Spiegel, plus the save time, then multiplies by the shots left. With 1:30, Rausch,
    ''' Spiegel, save 5, 10 shots and 3 done: (180+2+5)*7 = 1309. Only minutes and seconds of the
    ''' picker count.
    ''' </summary>
    Public Sub calculate()
        dGesamtDauer = TimePicker1.Value.Minute * 60 + TimePicker1.Value.Second
        ' Shows pure exposure time for all shots, taken before the dark-frame, extra and save
        ' seconds are added.
        Gbzeit.Text = TimeSerial(0, 0, dGesamtDauer * AnzahlAufnahmen.Value)
        If Rausch.Checked = True Then
            dGesamtDauer = dGesamtDauer * 2
        End If
        If Spiegel.Checked = True Then
            dGesamtDauer = dGesamtDauer + 2
        End If
        dGesamtDauer = dGesamtDauer + SaveTime.Value
        dGesamtDauer = dGesamtDauer * (AnzahlAufnahmen.Value - daufnahme)
    End Sub

    Private Sub Rausch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rausch.CheckedChanged
        calculate()
    End Sub

    Private Sub Spiegel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Spiegel.CheckedChanged
        calculate()
    End Sub

    ''' <summary>
    ''' Each tick takes one second off the current phase counter, so a shot runs exposure, then dark
    ''' frame, then save time. After save, the next shot starts via einzelbelichtung, or the series
    ''' ends and the status returns to ready.
    ''' </summary>
    Private Sub TimerSerie_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSerie.Tick
        Dim mynow As Date = Now
        Dim newendtime As Date
        If LbStatus.Text <> Lang.Text("Pause") Then
            'Restdauer anpassen
            If drestdauer >= 0 Then
                drestdauer = drestdauer - 1
            End If
        Else 'Pause
            ' While paused the remaining time is held at the recalculated total, and the end time
            ' moves forward with the clock.
            drestdauer = dGesamtDauer
            newendtime = DateAdd(DateInterval.Second, drestdauer, mynow)
            Me.Endzeit.Text = Format(newendtime, "Long time")
        End If
        If drestbeli > 0 Then
            drestbeli = drestbeli - 1
        Else
            If drestdark > 0 Then
                drestdark = drestdark - 1
                Restdark.BackColor = Color.Yellow
            Else
                If drestsave > 0 Then
                    drestsave = drestsave - 1
                End If
                If drestsave = 0 Then
                    Restsave.BackColor = Panel1.BackColor
                    'Zustand Aufnahme beendet
                    If LbStatus.Text = Lang.Text("Abschliessen") Then
                        LbStatus.Text = Lang.Text("Pause")
                        'Neue EndZeit Berechnen
                        calculate()
                    End If

                    If drestdauer > 0 Then
                        ' einzelbelichtung only loads a shot while the button reads "Pause", so in
                        ' the paused state this call does nothing.
                        einzelbelichtung()
                    Else
                        LbStatus.Text = Lang.Text("Bereit")
                        Start.Text = Lang.Text("Start")
                        daufnahme = 0
                    End If
                End If
            End If
        End If
        'shutter anpassen
        If drestbeli > 0 Then
            ' The yellow back colour works as a latch, so ShutterOn runs once per exposure and not
            ' on every tick.
            If Me.Restbeli.BackColor <> Color.Yellow Then
                ShutterOn()
                Restbeli.BackColor = Color.Yellow
            End If
        Else
            'einzelaufnahme abgelaufen ?
            If Me.TimerEinzel_active = False Then
                If Restbeli.BackColor <> Panel1.BackColor Then
                    ShutterOff()
                    Restbeli.BackColor = Panel1.BackColor
                End If
                'dunkelbild 
                If drestdark > 0 Then
                    Restdark.BackColor = Color.Yellow
                Else
                    Restdark.BackColor = Panel1.BackColor
                    If drestsave > 0 Then
                        Restsave.BackColor = Color.Yellow
                    End If
                End If
            End If
        End If
        If LbStatus.Text = Lang.Text("Bereit") Then
            newendtime = DateAdd(DateInterval.Second, dGesamtDauer, mynow)
            Me.Endzeit.Text = Format(newendtime, "Long time")
        End If
        ausgabe()
    End Sub

    ''' <summary>
    ''' Button text cycles Start → Pause → Fortsetzen → Pause. The status goes to recording, then
    ''' finishing (the current shot completes and the series pauses), then recording again.
    ''' </summary>
    Private Sub Start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Start.Click
        Dim mynow As Date = Now
        Dim Status As String = LbStatus.Text
        Dim newendtime As Date
        If Start.Text = Lang.Text("Start") Then
            enable_field_serie(False)
            ' Stop before Start restarts the timer interval, so the first tick comes a full
            ' interval after the click.
            TimerSerie.Stop()
            TimerSerie.Start()
        End If
        If Start.Text = Lang.Text("Start") Then
            Start.Text = Lang.Text("Pause")
            LbStatus.Text = Lang.Text("Aufnahme")
            drestdauer = dGesamtDauer
            daufnahme = 0
        ElseIf Start.Text = Lang.Text("Pause") Then
            Start.Text = Lang.Text("Fortsetzen")
            LbStatus.Text = Lang.Text("Abschliessen")
        Else
            ' Resuming from pause must lock the inputs again, because the pause status re-enabled
            ' them.
            enable_field_serie(False)
            Start.Text = Lang.Text("Pause")
            LbStatus.Text = Lang.Text("Aufnahme")
        End If
        'Restdauer speicher anpassen
        If Start.Text = Lang.Text("Pause") And Status = Lang.Text("Bereit") Then
            newendtime = DateAdd(DateInterval.Second, drestdauer, mynow)
            Me.Endzeit.Text = Format(newendtime, "Long time")
            ausgabe()
        End If
    End Sub

    Private Sub Button_Stop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Stop.Click
        'Verfügung setzen
        drestdauer = 0
        drestbeli = 0
        drestsave = 0
        drestdark = 0
        daufnahme = 0
        Me.elapsed = 0
        Start.Text = Lang.Text("Start")
        LbStatus.Text = Lang.Text("Bereit")
        'Anzeige
        ausgabe()
        ShutterOff()
    End Sub

    Private Sub einzelbelichtung()
        ' Runs only while the series is recording. In pause or finishing state no new shot is
        ' loaded.
        If Start.Text = Lang.Text("Pause") Then
            'Anzahl Aufnahmen_erhöhen
            daufnahme = daufnahme + 1
            'belichtung checken()
            drestbeli = TimePicker1.Value.Minute * 60 + TimePicker1.Value.Second
            If Rausch.Checked = True Then
                ' The dark frame lasts as long as the plain exposure, taken before the 2 extra
                ' Spiegel seconds are added.
                drestdark = drestbeli
            Else
                drestdark = 0
            End If
            'vz einrechen()
            If Spiegel.Checked = True Then
                drestbeli = drestbeli + 2
            End If
            drestsave = CDbl(SaveTime.Value)
        End If
    End Sub

    Private Sub ausgabe()
        ' Shown one second higher because the tick has already counted this second down before
        ' ausgabe runs.
        Restdauer.Text = TimeSerial(0, 0, drestdauer + 1)
        Aufnahme.Text = daufnahme & "/" & AnzahlAufnahmen.Value
        Restbeli.Text = drestbeli
        Restdark.Text = drestdark
        Restsave.Text = drestsave
        If (LbStatus.Text = Lang.Text("Abschliessen") Or _
        LbStatus.Text = Lang.Text("Aufnahme")) AndAlso (drestdauer >= 0) Then
            ' Progress counts from the start of the whole series. With total 1000, remaining 400
            ' and elapsed 0, the bar reads 600 of 1000. Math.Max keeps the value from going below
            ' the minimum.
            PBGesamt.Maximum = dGesamtDauer + elapsed
            Dim top As Integer = dGesamtDauer - drestdauer + elapsed
            PBGesamt.Value = Math.Max(PBGesamt.Minimum, top)
        End If
        If LbStatus.Text = Lang.Text("Bereit") Then
            PBGesamt.Value = 0
        End If
        ' While nothing has run, the total time is shown in place of a zero remaining time.
        If Restdauer.Text = TimeSerial(0, 0, 0) Then
            Restdauer.Text = TimeSerial(0, 0, dGesamtDauer)
        End If
    End Sub

    Private Sub CbPortFill()
        CbPort.Items.Clear()
        For iai = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            Try
                CbPort.Items.Add(My.Computer.Ports.SerialPortNames(iai))
            Catch ex As Exception
            End Try
        Next
        ' The text in brackets is the hex port address that ShutterOn and ShutterOff parse. "LPTx"
        ' uses the address kept in settings.
        CbPort.Items.Add("LPT1(0378)")
        CbPort.Items.Add("LPT2(0278)")
        CbPort.Items.Add("LPT3(03BC)")
        CbPort.Items.Add("LPTx")
        ' Adds the saved port if it is not present now, so the saved selection can still be
        ' restored as text.
        If Not CbPort.Items.Contains(My.Settings.Port) Then
            CbPort.Items.Add(My.Settings.Port)
        End If
    End Sub

    Private Sub AnzahlAufnahmen_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnzahlAufnahmen.ValueChanged
        calculate()
    End Sub

    Private Sub SaveTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveTime.ValueChanged
        calculate()
    End Sub

    Private Sub Shutter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Shutter.Click
        If Shutter.Text = Lang.Text("Start") Then
            Shutter.Text = Lang.Text("Stopp")
            ' The manual exposure counts up in dbzeit on TimerEinzel. The series controls are
            ' locked until TimerEinzel_Tick brings it back to zero.
            TimerEinzel.Stop()
            TimerEinzel.Start()
            Shutter.BackColor = Color.Red
            Start.Enabled = False
            dbzeit = 0
            Button_Stop.Enabled = False
            TimerEinzel_active = True
            ShutterOn()
            TimerEinzel_active = True
        Else
            Shutter.Text = Lang.Text("Start")
            ' After Stop, TimerEinzel keeps running: it counts the same time down as a dark frame
            ' if Rausch is on, otherwise it ends on the next tick.
            Shutter.BackColor = bzeit.BackColor
            ShutterOff()
        End If
    End Sub

    Private Sub TimerEinzel_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerEinzel.Tick
        ' The first tick after Shutter_Click sees dbzeit 0 and raises it to 1, so the zero check
        ' below does not end the exposure at once.
        If Shutter.Text = Lang.Text("Stopp") Then
            dbzeit += 1
        Else
            If Rausch.Checked = True Then
                If dbzeit > 0 Then
                    dbzeit -= 1
                End If
            Else
                dbzeit = 0
            End If
        End If
        If dbzeit = 0 Then
            TimerEinzel.Stop()
            Start.Enabled = True
            Button_Stop.Enabled = True
            Shutter.Enabled = True
            TimerEinzel_active = False
            LbStatus.Text = Lang.Text("Bereit")
        End If
        ' Characters 4 to 8 of an hh:mm:ss string keep only mm:ss, e.g. "00:01:30" gives "01:30".
        bzeit.Text = Mid(TimeSerial(0, 0, dbzeit), 4, 5)
    End Sub

    Private Sub enable_field_serie(ByVal p As Boolean)
        Shutter.Enabled = p
        AnzahlAufnahmen.Enabled = p
        TimePicker1.Enabled = p
        SaveTime.Enabled = p
        CbPort.Enabled = p
        Spiegel.Enabled = p
        Rausch.Enabled = p
        B_Options.Enabled = p
    End Sub

    Private Sub Status_TextChanged(sender As Object, e As EventArgs) Handles LbStatus.TextChanged
        LbStatusTextChanged()
    End Sub

    ''' <summary>
    ''' Side effects depend on the status. Ready resets the shot count and recalculates. Pause adds
    ''' the time run so far to elapsed, e.g. total 1000 and remaining 399 add 600.
    ''' </summary>
    Private Sub LbStatusTextChanged()
        Select Case LbStatus.Text
            Case Lang.Text("Bereit")
                LbStatus.ForeColor = Color.Black
                LbStatus.BackColor = Color.LawnGreen
                enable_field_serie(True)
                daufnahme = 0
                elapsed = 0
                calculate()
            Case Lang.Text("Aufnahme")
                LbStatus.ForeColor = Color.Black
                LbStatus.BackColor = Color.Red
            Case Lang.Text("Abschliessen")
                LbStatus.ForeColor = Color.Black
                LbStatus.BackColor = Color.Yellow
            Case Lang.Text("Pause")
                enable_field_serie(True)
                LbStatus.ForeColor = Color.Black
                LbStatus.BackColor = Color.LightGreen
                elapsed = elapsed + dGesamtDauer - drestdauer - 1
            Case Else
                LbStatus.ForeColor = Color.White
        End Select
    End Sub

    Private Sub TimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimePicker1.ValueChanged
        Dim altertime As New Date(1999, 1, 1, 0, 0, 1)
        Dim oldtime As Date = TimePicker1.Value
        ' A zero exposure is replaced by one second. Setting Value raises this handler again, but
        ' with a non-zero value it stops there.
        If oldtime.Minute = 0 And TimePicker1.Value.Second = 0 Then
            TimePicker1.Value = altertime
        End If
        calculate()
    End Sub

    Private Sub FormTimer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saves layout and inputs, then switches the line off and releases the COM port so it is
        ' free after the form closes.
        Uimod.FormLayout2Settings(Me)
        My.Settings.Rausch = Rausch.Checked
        My.Settings.Spiegel = Spiegel.Checked
        My.Settings.AnzahlAufnahmen = AnzahlAufnahmen.Value
        My.Settings.Timepicker = TimePicker1.Value
        My.Settings.Savetime = SaveTime.Value
        My.Settings.Port = CbPort.Text
        ShutterOff()
        If Mid(CbPort.Text, 1, 3) = "COM" Then
            If (SerialPortTimer.IsOpen = True) Then
                SerialPortTimer.Close()
            End If
        End If
    End Sub

    Private Sub Port_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbPort.SelectedIndexChanged
        FormLPTx.LPTxAdr.Enabled = False
        ' The address dialog opens only for an interactive choice of "LPTx". Otherwise its address
        ' field stays disabled.
        If CbPort.Text = "LPTx" And Not loading Then
            FormLPTx.LPTxAdr.Enabled = True
            FormLPTx.ShowDialog()
        End If
        ' Moves focus away from the combo box to the shutter button.
        Shutter.Focus()
    End Sub

    Private Sub B_Options_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles B_Options.Click
        ' The options dialog always opens, but its address field can be edited only when the
        ' custom LPT port is chosen.
        If CbPort.Text = "LPTx" Then
            FormLPTx.LPTxAdr.Enabled = True
        Else
            FormLPTx.LPTxAdr.Enabled = False
        End If
        FormLPTx.ShowDialog()
    End Sub

    Private Sub FormTimer_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Dim Ieloc As String = My.Computer.FileSystem.SpecialDirectories.ProgramFiles + "\Internet Explorer\IExplore.exe"
        ProcessIE.EnableRaisingEvents = True
        ProcessIE.StartInfo.FileName = Ieloc
        ProcessIE.Start()
    End Sub

    Private Sub SetColors()
        Try
            ' Any failure while recolouring is ignored, so the form still loads with its designer
            ' colours.
            SetAllFormsColor(Color.FromArgb(20, 44, 98), Color.FromArgb(255, 255, 255), Color.FromArgb(41, 55, 128))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetAllFormsColor(backcolor As System.Drawing.Color, forecolor As System.Drawing.Color, midcolor As System.Drawing.Color)
        SetAllControlsColor(Me, backcolor, forecolor, midcolor)
        SetAllControlsColor(FormLPTx, backcolor, forecolor, midcolor)
    End Sub

    ''' <summary>
    ''' Walks the control tree. Input controls and buttons get the middle colour, menus and grids
    ''' get their own handling, and every other control gets the back colour, with its children
    ''' recursed into. Input controls are not recursed.
    ''' </summary>
    Private Sub SetAllControlsColor(control As System.Windows.Forms.Control, backcolor As System.Drawing.Color, forecolor As System.Drawing.Color, midcolor As System.Drawing.Color)
        Dim subC As Control
        If TypeOf (control) Is ComboBox _
            Or TypeOf (control) Is TextBox Or TypeOf (control) Is NumericUpDown _
            Or TypeOf (control) Is RichTextBox Or TypeOf (control) Is DateTimePicker Then
            control.BackColor = midcolor
            control.ForeColor = forecolor
            If control.ContextMenuStrip IsNot Nothing Then
                ContextMenuStripModify(control.ContextMenuStrip, backcolor, forecolor, midcolor)
            End If
        ElseIf TypeOf (control) Is Button Then
            ButtonModify(control, backcolor, forecolor, midcolor)
        ElseIf TypeOf (control) Is MenuStrip Then
            MenuStripModify(control, backcolor, forecolor, midcolor)
        ElseIf TypeOf (control) Is DataGridView Then
            DataGridViewModify(DirectCast(control, DataGridView), backcolor, forecolor, midcolor)
        Else
            control.BackColor = backcolor
            control.ForeColor = forecolor
            If control.HasChildren Then
                For Each subC In control.Controls
                    SetAllControlsColor(subC, backcolor, forecolor, midcolor)
                Next subC
            End If
        End If
    End Sub

    Private Sub ContextMenuStripModify(ByVal ms As ContextMenuStrip, ByVal backcolor As System.Drawing.Color, ByVal forecolor As System.Drawing.Color, ByVal midcolor As System.Drawing.Color)
        ms.BackColor = midcolor
        ms.ForeColor = forecolor
        Dim i As Integer
        Try
            For i = 0 To ms.Items.Count - 1
                ' Items are passed as menu items. An item of another kind throws, and the catch
                ' ends the loop for the rest.
                DropdownItemsModify(ms.Items(i), backcolor, forecolor, midcolor)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DropdownItemsModify(ByVal ddi As ToolStripMenuItem, ByVal backcolor As System.Drawing.Color, ByVal forecolor As System.Drawing.Color, ByVal midcolor As System.Drawing.Color)
        Dim i As Integer
        Try
            For i = 0 To ddi.DropDownItems.Count - 1
                ddi.DropDownItems(i).BackColor = midcolor
                ddi.DropDownItems(i).ForeColor = forecolor
                Try
                    ' Separators are skipped. The inner Try lets the loop go on past other items
                    ' that are not menu items.
                    If Not TypeOf ddi.DropDownItems(i) Is ToolStripSeparator Then
                        DropdownItemsModify(ddi.DropDownItems(i), backcolor, forecolor, midcolor)
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonModify(buttn As Button, backcolor As System.Drawing.Color, forecolor As System.Drawing.Color, midcolor As System.Drawing.Color)
        buttn.BackColor = midcolor
        buttn.ForeColor = forecolor
        buttn.UseVisualStyleBackColor = False
    End Sub

    Private Sub DataGridViewModify(ByVal dgv As DataGridView, ByVal backcolor As System.Drawing.Color, ByVal forecolor As System.Drawing.Color, ByVal midcolor As System.Drawing.Color)
        dgv.BackgroundColor = backcolor
        dgv.ForeColor = forecolor
        dgv.RowsDefaultCellStyle.BackColor = backcolor
        dgv.RowsDefaultCellStyle.ForeColor = forecolor
        dgv.RowsDefaultCellStyle.SelectionBackColor = midcolor
        dgv.RowsDefaultCellStyle.SelectionForeColor = forecolor
    End Sub

    Private Sub MenuStripModify(ByVal ms As MenuStrip, ByVal backcolor As System.Drawing.Color, ByVal forecolor As System.Drawing.Color, ByVal midcolor As System.Drawing.Color)
        ms.BackColor = midcolor
        ms.ForeColor = forecolor
        Dim i As Integer
        Try
            For i = 0 To ms.Items.Count - 1
                ms.Items(i).BackColor = midcolor
                ms.Items(i).ForeColor = forecolor
                DropdownItemsModify(ms.Items(i), backcolor, forecolor, midcolor)
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Shared by the three phase labels: white text on the form colour, black text on the yellow
    ''' highlight. sender is used late-bound.
    ''' </summary>
    Private Sub Restbeli_BackColorChanged(sender As Object, e As EventArgs) Handles Restbeli.BackColorChanged, Restdark.BackColorChanged, Restsave.BackColorChanged
        Dim c As Color = sender.BackColor
        If c = Me.BackColor Then
            sender.ForeColor = Drawing.Color.White
        Else
            sender.ForeColor = Drawing.Color.Black
        End If
    End Sub

    Private Sub TimerVersionCheck_Tick(sender As Object, e As EventArgs) Handles TimerVersionCheck.Tick
        ' Stopping first makes the check run only once per start of this timer.
        TimerVersionCheck.Stop()
        If My.Computer.Network.IsAvailable Then
            Dim checkver As New ClUpdateCheck
            AddHandler checkver.NewVersionAvailable, AddressOf NewVersionAvailable
            checkver.UpdateCheck(False)
        End If
    End Sub

    Private Sub BtDownload_Click(sender As Object, e As EventArgs) Handles BtDownload.Click
        Dim checkver As New ClUpdateCheck
        AddHandler checkver.NewVersionAvailable, AddressOf NewVersionAvailable
        checkver.UpdateCheck(True)
    End Sub

    Private Sub NewVersionAvailable()
        ToolTipTimer.SetToolTip(BtDownload, Lang.Text("TxtVersion"))
        BtDownload.Visible = True
        ' Shows the hint for 5000 ms, offset 30 pixels below the download button.
        ToolTipTimer.Show(Lang.Text("TxtVersion"), BtDownload,
                                      New Point(2, 30), _
                                      5000)
    End Sub
End Class
