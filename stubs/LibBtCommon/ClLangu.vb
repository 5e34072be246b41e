' Stand-in for ClLangu of the maker's shared library LibBtCommon, which can't be had.
' The texts come from Language.txt beside the program: one line a text, its key, German and English text
' split by tabs.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO

Public Class ClLangu
    Public Enum Language
        [Default]
        English
    End Enum

    ' The languages of the text columns, in the order of the file.
    Private Shared ReadOnly Columns As String() = {"de", "en"}
    Private ReadOnly Texts As New Dictionary(Of String, String)

    Public Sub New(ByVal uiLanguage As Language, ByVal fallback As Language)
        Dim column As Integer = Array.IndexOf(Columns, Code(uiLanguage))
        If column < 0 Then column = Array.IndexOf(Columns, Code(fallback))
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language.txt"))
            Dim parts As String() = line.Split(ControlChars.Tab)
            If column >= 0 AndAlso parts.Length > column + 1 Then Texts(parts(0)) = parts(column + 1)
        Next
    End Sub

    Private Shared Function Code(ByVal lang As Language) As String
        If lang = Language.English Then Return "en"
        Return CultureInfo.CurrentUICulture.TwoLetterISOLanguageName
    End Function

    ' The key's text in the chosen language; a key without one is its own text.
    Public Function Text(ByVal key As String) As String
        Dim translated As String = Nothing
        If key IsNot Nothing AndAlso Texts.TryGetValue(key, translated) Then Return translated
        Return key
    End Function

    ' Replaces each text, tooltip and list item that is a key, on the control and all its children.
    ' A control tagged "$notrans" keeps its own text.
    Public Sub UiTranslate(ByVal ctl As Control, Optional ByVal tooltip As ToolTip = Nothing)
        If Not "$notrans".Equals(ctl.Tag) AndAlso Texts.ContainsKey(ctl.Text) Then ctl.Text = Text(ctl.Text)
        If tooltip IsNot Nothing AndAlso Texts.ContainsKey(tooltip.GetToolTip(ctl)) Then
            tooltip.SetToolTip(ctl, Text(tooltip.GetToolTip(ctl)))
        End If
        If TypeOf ctl Is ComboBox Then
            Dim items As ComboBox.ObjectCollection = DirectCast(ctl, ComboBox).Items
            For i As Integer = 0 To items.Count - 1
                items(i) = Text(CStr(items(i)))
            Next
        End If
        For Each child As Control In ctl.Controls
            UiTranslate(child, tooltip)
        Next
    End Sub
End Class
