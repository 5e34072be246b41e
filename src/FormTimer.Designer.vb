<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTimer
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTimer))
        Me.TimerSerie = New System.Windows.Forms.Timer(Me.components)
        Me.TimerEinzel = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPortTimer = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.bzeit = New System.Windows.Forms.TextBox
        Me.Shutter = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.LbStatus = New System.Windows.Forms.Label
        Me.Endzeit = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Restbeli = New System.Windows.Forms.TextBox
        Me.Restdauer = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Aufnahme = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Restdark = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Restsave = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtDownload = New System.Windows.Forms.Button
        Me.B_Options = New System.Windows.Forms.Button
        Me.TimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.Gbzeit = New System.Windows.Forms.TextBox
        Me.Start = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.CbPort = New System.Windows.Forms.ComboBox
        Me.SaveTime = New System.Windows.Forms.NumericUpDown
        Me.AnzahlAufnahmen = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Spiegel = New System.Windows.Forms.CheckBox
        Me.Rausch = New System.Windows.Forms.CheckBox
        Me.Button_Stop = New System.Windows.Forms.Button
        Me.PBGesamt = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolTipTimer = New System.Windows.Forms.ToolTip(Me.components)
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.ProcessIE = New System.Diagnostics.Process
        Me.TimerVersionCheck = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SaveTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AnzahlAufnahmen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TimerSerie
        '
        Me.TimerSerie.Enabled = True
        Me.TimerSerie.Interval = 1000
        '
        'TimerEinzel
        '
        Me.TimerEinzel.Interval = 1000
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.bzeit)
        Me.GroupBox3.Controls.Add(Me.Shutter)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(189, 43)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Einzelaufnahme"
        '
        'bzeit
        '
        Me.bzeit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.bzeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bzeit.Location = New System.Drawing.Point(124, 14)
        Me.bzeit.Name = "bzeit"
        Me.bzeit.ReadOnly = True
        Me.bzeit.Size = New System.Drawing.Size(56, 25)
        Me.bzeit.TabIndex = 34
        Me.bzeit.TabStop = False
        '
        'Shutter
        '
        Me.Shutter.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Shutter.Location = New System.Drawing.Point(4, 13)
        Me.Shutter.Name = "Shutter"
        Me.Shutter.Size = New System.Drawing.Size(108, 25)
        Me.Shutter.TabIndex = 0
        Me.Shutter.Text = "Start"
        Me.Shutter.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.LbStatus)
        Me.GroupBox2.Controls.Add(Me.Endzeit)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Restbeli)
        Me.GroupBox2.Controls.Add(Me.Restdauer)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Aufnahme)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Restdark)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Restsave)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(199, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(236, 245)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Ablauf"
        '
        'LbStatus
        '
        Me.LbStatus.BackColor = System.Drawing.Color.Yellow
        Me.LbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbStatus.Location = New System.Drawing.Point(7, 202)
        Me.LbStatus.Name = "LbStatus"
        Me.LbStatus.Size = New System.Drawing.Size(219, 37)
        Me.LbStatus.TabIndex = 30
        Me.LbStatus.Text = "Bereit"
        Me.LbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Endzeit
        '
        Me.Endzeit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Endzeit.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Endzeit.Location = New System.Drawing.Point(126, 85)
        Me.Endzeit.Name = "Endzeit"
        Me.Endzeit.ReadOnly = True
        Me.Endzeit.Size = New System.Drawing.Size(100, 25)
        Me.Endzeit.TabIndex = 23
        Me.Endzeit.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(8, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(75, 20)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Belichten"
        '
        'Restbeli
        '
        Me.Restbeli.BackColor = System.Drawing.SystemColors.Control
        Me.Restbeli.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restbeli.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Restbeli.Location = New System.Drawing.Point(126, 115)
        Me.Restbeli.Name = "Restbeli"
        Me.Restbeli.ReadOnly = True
        Me.Restbeli.Size = New System.Drawing.Size(100, 26)
        Me.Restbeli.TabIndex = 17
        Me.Restbeli.TabStop = False
        '
        'Restdauer
        '
        Me.Restdauer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Restdauer.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restdauer.Location = New System.Drawing.Point(126, 50)
        Me.Restdauer.Name = "Restdauer"
        Me.Restdauer.ReadOnly = True
        Me.Restdauer.Size = New System.Drawing.Size(100, 25)
        Me.Restdauer.TabIndex = 16
        Me.Restdauer.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Dunkelbild"
        '
        'Aufnahme
        '
        Me.Aufnahme.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Aufnahme.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Aufnahme.Location = New System.Drawing.Point(126, 14)
        Me.Aufnahme.Name = "Aufnahme"
        Me.Aufnahme.ReadOnly = True
        Me.Aufnahme.Size = New System.Drawing.Size(100, 25)
        Me.Aufnahme.TabIndex = 13
        Me.Aufnahme.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(7, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 26)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Ende"
        '
        'Restdark
        '
        Me.Restdark.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restdark.Location = New System.Drawing.Point(126, 143)
        Me.Restdark.Name = "Restdark"
        Me.Restdark.ReadOnly = True
        Me.Restdark.Size = New System.Drawing.Size(100, 26)
        Me.Restdark.TabIndex = 18
        Me.Restdark.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Speichern"
        '
        'Restsave
        '
        Me.Restsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Restsave.Location = New System.Drawing.Point(126, 171)
        Me.Restsave.Name = "Restsave"
        Me.Restsave.ReadOnly = True
        Me.Restsave.Size = New System.Drawing.Size(100, 26)
        Me.Restsave.TabIndex = 19
        Me.Restsave.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 26)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Restdauer"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(7, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 26)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Aufnahme"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtDownload)
        Me.GroupBox1.Controls.Add(Me.B_Options)
        Me.GroupBox1.Controls.Add(Me.TimePicker1)
        Me.GroupBox1.Controls.Add(Me.Gbzeit)
        Me.GroupBox1.Controls.Add(Me.Start)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.CbPort)
        Me.GroupBox1.Controls.Add(Me.SaveTime)
        Me.GroupBox1.Controls.Add(Me.AnzahlAufnahmen)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Spiegel)
        Me.GroupBox1.Controls.Add(Me.Rausch)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 52)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(189, 197)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Serienaufnahme"
        '
        'BtDownload
        '
        Me.BtDownload.Image = My.Resources.Resources.update_recommended
        Me.BtDownload.Location = New System.Drawing.Point(139, 103)
        Me.BtDownload.Name = "BtDownload"
        Me.BtDownload.Size = New System.Drawing.Size(41, 38)
        Me.BtDownload.TabIndex = 2
        Me.BtDownload.UseVisualStyleBackColor = True
        Me.BtDownload.Visible = False
        '
        'B_Options
        '
        Me.B_Options.Image = My.Resources.Resources.Options
        Me.B_Options.Location = New System.Drawing.Point(159, 78)
        Me.B_Options.Name = "B_Options"
        Me.B_Options.Size = New System.Drawing.Size(22, 22)
        Me.B_Options.TabIndex = 31
        Me.ToolTipTimer.SetToolTip(Me.B_Options, "Port-Konfiguration")
        Me.B_Options.UseVisualStyleBackColor = True
        '
        'TimePicker1
        '
        Me.TimePicker1.CustomFormat = "mm:ss"
        Me.TimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TimePicker1.Location = New System.Drawing.Point(125, 37)
        Me.TimePicker1.MinDate = New Date(1753, 1, 1, 0, 1, 0, 0)
        Me.TimePicker1.Name = "TimePicker1"
        Me.TimePicker1.ShowUpDown = True
        Me.TimePicker1.Size = New System.Drawing.Size(55, 20)
        Me.TimePicker1.TabIndex = 1
        Me.ToolTipTimer.SetToolTip(Me.TimePicker1, "Belichtungszeit mm:ss")
        Me.TimePicker1.Value = New Date(2007, 12, 20, 0, 0, 1, 0)
        '
        'Gbzeit
        '
        Me.Gbzeit.Location = New System.Drawing.Point(125, 144)
        Me.Gbzeit.Name = "Gbzeit"
        Me.Gbzeit.ReadOnly = True
        Me.Gbzeit.Size = New System.Drawing.Size(55, 20)
        Me.Gbzeit.TabIndex = 6
        Me.Gbzeit.TabStop = False
        Me.ToolTipTimer.SetToolTip(Me.Gbzeit, "Anzahl Aufnahmen * Belichtungszeit")
        '
        'Start
        '
        Me.Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Start.Location = New System.Drawing.Point(4, 167)
        Me.Start.Name = "Start"
        Me.Start.Size = New System.Drawing.Size(112, 25)
        Me.Start.TabIndex = 7
        Me.Start.Text = "Start"
        Me.Start.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(4, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Gesamtbelichtungszeit"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(4, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Port"
        '
        'CbPort
        '
        Me.CbPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbPort.FormattingEnabled = True
        Me.CbPort.Location = New System.Drawing.Point(75, 79)
        Me.CbPort.Name = "CbPort"
        Me.CbPort.Size = New System.Drawing.Size(81, 21)
        Me.CbPort.TabIndex = 3
        Me.CbPort.TabStop = False
        Me.ToolTipTimer.SetToolTip(Me.CbPort, "Port Auswahl")
        '
        'SaveTime
        '
        Me.SaveTime.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.SaveTime.Location = New System.Drawing.Point(125, 58)
        Me.SaveTime.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.SaveTime.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SaveTime.Name = "SaveTime"
        Me.SaveTime.Size = New System.Drawing.Size(55, 20)
        Me.SaveTime.TabIndex = 2
        Me.ToolTipTimer.SetToolTip(Me.SaveTime, "Wartezeit vor nächster Aufnahme")
        Me.SaveTime.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'AnzahlAufnahmen
        '
        Me.AnzahlAufnahmen.Location = New System.Drawing.Point(125, 16)
        Me.AnzahlAufnahmen.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.AnzahlAufnahmen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.AnzahlAufnahmen.Name = "AnzahlAufnahmen"
        Me.AnzahlAufnahmen.Size = New System.Drawing.Size(55, 20)
        Me.AnzahlAufnahmen.TabIndex = 0
        Me.AnzahlAufnahmen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Anzahl Aufnahmen"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Belichtungszeit"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Zeit für Speichern sec"
        '
        'Spiegel
        '
        Me.Spiegel.AutoSize = True
        Me.Spiegel.Checked = True
        Me.Spiegel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Spiegel.Location = New System.Drawing.Point(4, 102)
        Me.Spiegel.Name = "Spiegel"
        Me.Spiegel.Size = New System.Drawing.Size(124, 17)
        Me.Spiegel.TabIndex = 4
        Me.Spiegel.Text = "Spiegelvorauslösung"
        Me.ToolTipTimer.SetToolTip(Me.Spiegel, "2 Sekunden berücksichtigen")
        Me.Spiegel.UseVisualStyleBackColor = True
        '
        'Rausch
        '
        Me.Rausch.AutoSize = True
        Me.Rausch.Checked = True
        Me.Rausch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Rausch.Location = New System.Drawing.Point(4, 124)
        Me.Rausch.Name = "Rausch"
        Me.Rausch.Size = New System.Drawing.Size(132, 17)
        Me.Rausch.TabIndex = 5
        Me.Rausch.Text = "Rauschunterdrückung"
        Me.Rausch.UseVisualStyleBackColor = True
        '
        'Button_Stop
        '
        Me.Button_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Stop.Location = New System.Drawing.Point(128, 219)
        Me.Button_Stop.Name = "Button_Stop"
        Me.Button_Stop.Size = New System.Drawing.Size(56, 25)
        Me.Button_Stop.TabIndex = 2
        Me.Button_Stop.Text = "Stopp"
        Me.Button_Stop.UseVisualStyleBackColor = True
        '
        'PBGesamt
        '
        Me.PBGesamt.Location = New System.Drawing.Point(4, 255)
        Me.PBGesamt.Name = "PBGesamt"
        Me.PBGesamt.Size = New System.Drawing.Size(421, 10)
        Me.PBGesamt.TabIndex = 35
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PBGesamt)
        Me.Panel1.Controls.Add(Me.Button_Stop)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 271)
        Me.Panel1.TabIndex = 0
        '
        'ToolTipTimer
        '
        Me.ToolTipTimer.AutoPopDelay = 3000
        Me.ToolTipTimer.InitialDelay = 500
        Me.ToolTipTimer.ReshowDelay = 100
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 271)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(440, 20)
        Me.WebBrowser1.TabIndex = 1
        '
        'ProcessIE
        '
        Me.ProcessIE.StartInfo.Arguments = "https://www.dslr-timer.example/software/dslr-timer"
        Me.ProcessIE.StartInfo.Domain = ""
        Me.ProcessIE.StartInfo.LoadUserProfile = False
        Me.ProcessIE.StartInfo.Password = Nothing
        Me.ProcessIE.StartInfo.StandardErrorEncoding = Nothing
        Me.ProcessIE.StartInfo.StandardOutputEncoding = Nothing
        Me.ProcessIE.StartInfo.UserName = ""
        Me.ProcessIE.SynchronizingObject = Me
        '
        'TimerVersionCheck
        '
        Me.TimerVersionCheck.Enabled = True
        Me.TimerVersionCheck.Interval = 5000
        '
        'FormTimer
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(440, 270)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Panel1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormTimer"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Tag = "$notrans"
        Me.Text = "DSLR Timer 1.10"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SaveTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AnzahlAufnahmen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerSerie As System.Windows.Forms.Timer
    Friend WithEvents TimerEinzel As System.Windows.Forms.Timer
    Friend WithEvents SerialPortTimer As System.IO.Ports.SerialPort
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents bzeit As System.Windows.Forms.TextBox
    Private WithEvents Shutter As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents LbStatus As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Restbeli As System.Windows.Forms.TextBox
    Friend WithEvents Restdauer As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Aufnahme As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Restdark As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Restsave As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Gbzeit As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CbPort As System.Windows.Forms.ComboBox
    Friend WithEvents SaveTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents AnzahlAufnahmen As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Spiegel As System.Windows.Forms.CheckBox
    Friend WithEvents Rausch As System.Windows.Forms.CheckBox
    Friend WithEvents Start As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button_Stop As System.Windows.Forms.Button
    Friend WithEvents PBGesamt As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolTipTimer As System.Windows.Forms.ToolTip
    Private WithEvents B_Options As System.Windows.Forms.Button
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ProcessIE As System.Diagnostics.Process
    Friend WithEvents Endzeit As System.Windows.Forms.TextBox
    Friend WithEvents TimerVersionCheck As System.Windows.Forms.Timer
    Friend WithEvents BtDownload As System.Windows.Forms.Button
End Class
