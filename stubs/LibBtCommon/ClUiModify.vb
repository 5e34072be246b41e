' Stand-in for ClUiModify of the maker's shared library LibBtCommon, which can't be had.
' A form's position is kept under the form's name with Visual Basic's SaveSetting and GetSetting.
Public Class ClUiModify
    ' Puts the form back where FormLayout2Settings found it; with nothing stored it stays put.
    Public Sub FormLayoutFromSettings(ByVal form As Form)
        Dim left As String = GetSetting(form.ProductName, form.Name, "Left")
        Dim top As String = GetSetting(form.ProductName, form.Name, "Top")
        If left <> "" And top <> "" Then
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Drawing.Point(CInt(left), CInt(top))
        End If
    End Sub

    Public Sub FormLayout2Settings(ByVal form As Form)
        SaveSetting(form.ProductName, form.Name, "Left", CStr(form.Left))
        SaveSetting(form.ProductName, form.Name, "Top", CStr(form.Top))
    End Sub
End Class
