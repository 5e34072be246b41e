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

    Protected Shared Sub Click(ByVal form As Form, ByVal name As String)
        DirectCast(form.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    ' Runs action, which shows a modal window, and hands that window to answer, which must close it.
    Protected Shared Sub WithModal(ByVal action As Action, ByVal answer As Action(Of Form))
        Using watcher As New Timer With {.Interval = 50}
            AddHandler watcher.Tick, Sub()
                                         Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                         If dialog IsNot Nothing Then
                                             watcher.Stop()
                                             answer(dialog)
                                         End If
                                     End Sub
            watcher.Start()
            action()
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            form.Close()
        Next
    End Sub
End Class
