' The port dialog FormLPTx, opened from the main window as the program does.
Public Class PortDialogTests
    Inherits FormTest

    ' Opens the dialog by action, and gives whether its address, COM mode and pin fields are enabled.
    Private Shared Function EnabledFields(ByVal action As Action) As String
        ' Stays "no dialog" if no modal window appears, so a failed assertion shows that text
        ' instead of a blank.
        Dim fields As String = "no dialog"
        WithModal(action, Sub(shown)
                              Dim dialog As FormLPTx = DirectCast(shown, FormLPTx)
                              ' Joins the three Enabled values with spaces. For example, "True
                              ' False True" means the address and pin fields are editable and the
                              ' COM mode field is not.
                              fields = String.Join(" ", dialog.LPTxAdr.Enabled, dialog.ComPortMode.Enabled, dialog.Pinout.Enabled)
                              ' Cancel closes the modal dialog, which lets the action return.
                              dialog.Cancel_Button.PerformClick()
                          End Sub)
        Return fields
    End Function

    <Fact>
    Public Sub PortChoiceAndOptionsOpenTheDialogWithTheFieldsThatThePortUses()
        My.Settings.Port = "COM1"
        Dim form As FormTimer = OpenTimer()
        ' Choosing "LPTx" in the port list is expected to open the dialog by itself, with the free
        ' address field enabled.
        Assert.Equal("True False True", EnabledFields(Sub() form.CbPort.Text = "LPTx"))
        Assert.Equal("True False True", EnabledFields(Sub() Click(form, "B_Options")))
        form.CbPort.Text = "LPT1(0378)"
        ' A fixed LPT port has a set address, so only the pin stays editable. A COM port uses only
        ' the COM mode.
        Assert.Equal("False False True", EnabledFields(Sub() Click(form, "B_Options")))
        form.CbPort.Text = "COM1"
        Assert.Equal("False True False", EnabledFields(Sub() Click(form, "B_Options")))
    End Sub

    <Fact>
    Public Sub OkSavesTheFieldsAndCancelPutsTheSavedValuesBack()
        Dim form As FormTimer = OpenTimer()
        WithModal(Sub() Click(form, "B_Options"), Sub(shown)
                                                     Dim dialog As FormLPTx = DirectCast(shown, FormLPTx)
                                                     ' &H278 is 632.
                                                     dialog.LPTxAdr.Value = &H278
                                                     dialog.Pinout.Value = 5
                                                     dialog.ComPortMode.SelectedIndex = 3
                                                     dialog.OK_Button.PerformClick()
                                                 End Sub)
        ' OK must write all three values to My.Settings.
        Assert.Equal({&H278, 5, 3}, {My.Settings.Portadr, My.Settings.Pinout, My.Settings.ComPortMode})
        Dim fields As Decimal() = Nothing
        WithModal(Sub() Click(form, "B_Options"), Sub(shown)
                                                     Dim dialog As FormLPTx = DirectCast(shown, FormLPTx)
                                                     dialog.LPTxAdr.Value = &H3BC
                                                     dialog.Pinout.Value = 7
                                                     dialog.ComPortMode.SelectedIndex = 1
                                                     dialog.Cancel_Button.PerformClick()
                                                     ' Read after Cancel: the fields must be back at the
                                                     ' values saved by the first dialog, not the &H3BC, 7
                                                     ' and 1 typed just now.
                                                     fields = {dialog.LPTxAdr.Value, dialog.Pinout.Value, dialog.ComPortMode.SelectedIndex}
                                                 End Sub)
        ' The numeric fields' Value is a Decimal, so the expected array is Decimal too, with the
        ' combo index 3 given as 3D.
        Assert.Equal({CDec(&H278), 5D, 3D}, fields)
    End Sub
End Class
