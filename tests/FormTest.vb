Imports System.Diagnostics
Imports System.Globalization
Imports System.IO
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

    ' Waits up to five seconds for ready to hold.
    Protected Shared Sub WaitUntil(ByVal ready As Func(Of Boolean))
        For attempt As Integer = 1 To 50
            If ready() Then Return
            Threading.Thread.Sleep(100)
        Next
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

    ' Opens the main window on COM1 in the given COM mode and runs action. COM1 is a pseudo-terminal from socat
    ' whose far end is a file; the serial device stand-in (stubs/serial, preloaded as README.md says) keeps
    ' the RTS and DTR lines. Gives what the far end saw: the bytes, then the changes of the modem lines.
    Protected Function AtFarEnd(ByVal mode As Integer, ByVal action As Action(Of FormTimer)) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "dslrtimer-com")
        Directory.CreateDirectory(folder)
        Dim received As String = Path.Combine(folder, "received")
        Dim lines As String = Path.Combine(folder, "lines")
        File.Delete(received)
        File.Delete(lines)
        File.Delete("COM1")
        Environment.SetEnvironmentVariable("SERIAL_LINES_FILE", lines)
        Dim farEnd As Func(Of String) = Function() If(File.Exists(received), File.ReadAllText(received), "") & If(File.Exists(lines), File.ReadAllText(lines), "")
        Dim form As FormTimer = Nothing
        Using socat As Process = Process.Start(New ProcessStartInfo("socat", "-u pty,raw,echo=0,link=COM1 CREATE:" & received) With {.UseShellExecute = False})
            Try
                WaitUntil(Function() File.Exists("COM1"))
                My.Settings.Port = "COM1"
                My.Settings.ComPortMode = mode
                form = OpenTimer()
                action(form)
                ' socat passes the bytes on in its own time: wait until what arrived stays the same.
                Dim seen As String = farEnd()
                For attempt As Integer = 1 To 50
                    Threading.Thread.Sleep(100)
                    If seen <> "" AndAlso seen = farEnd() Then Exit For
                    seen = farEnd()
                Next
                Return seen
            Finally
                form?.Close()
                socat.Kill()
            End Try
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            form.Close()
        Next
    End Sub
End Class
