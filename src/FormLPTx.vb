''' <summary>
''' Edits the saved port address, pinout and COM port mode: Load copies the settings into the
''' controls, OK writes the controls back, and Cancel reloads the controls from the settings, each
''' closing with its dialog result.
''' </summary>
Public Class FormLPTx

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Only this handler writes the settings, so any edits are dropped unless OK is pressed.
        My.Settings.Portadr = LPTxAdr.Value
        My.Settings.Pinout = Pinout.Value
        My.Settings.ComPortMode = ComPortMode.SelectedIndex
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        LPTxAdr.Value = My.Settings.Portadr
        Pinout.Value = My.Settings.Pinout
        ComPortMode.SelectedIndex = My.Settings.ComPortMode
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub FormLPTx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LPTxAdr.Value = My.Settings.Portadr
        Pinout.Value = My.Settings.Pinout
        ComPortMode.SelectedIndex = My.Settings.ComPortMode
        ' Checks the first three characters of FormTimer's port text: "COM3" enables the mode list
        ' and disables the pinout, and any other text does the reverse.
        If Mid(FormTimer.CbPort.Text, 1, 3) = "COM" Then
            ComPortMode.Enabled = True
            Pinout.Enabled = False
        Else
            ComPortMode.Enabled = False
            Pinout.Enabled = True
        End If
    End Sub

End Class
