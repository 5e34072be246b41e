Imports System.Globalization
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Opens the program's forms as the program does, through My.Forms, and closes what a test left open.
Public MustInherit Class FormTest
    Implements IDisposable

    Protected Function OpenTimer(Optional ByVal culture As String = "en-US") As FormTimer
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(culture)
        Dim form As FormTimer = My.Forms.FormTimer
        form.Show()
        Return form
    End Function

    ' Runs a timer's Tick handlers at once, as if its interval had passed.
    Protected Shared Sub Tick(ByVal timer As Timer)
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(timer, {EventArgs.Empty})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            form.Close()
        Next
    End Sub
End Class
