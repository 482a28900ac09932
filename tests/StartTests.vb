' The program as a user starts it, under the X display the tests run on: its window comes up, Go Scan
' ends with a message box, and after it a click on Exit ends the program. xdotool finds each window
' (Mono names a control's window after its text) and clicks it.
Public Class StartTests

    Private Shared Function Xdotool(ByVal arguments As String) As String
        Dim info As New ProcessStartInfo("timeout", "30 xdotool " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool As Process = Process.Start(info)
            Return tool.StandardOutput.ReadToEnd().Trim()
        End Using
    End Function

    ' Clicks the window named name. A window can show, or be made anew, before it takes clicks, so it
    ' is looked up and clicked again until done says the click has taken.
    Private Shared Sub Click(ByVal name As String, ByVal done As Func(Of Boolean))
        For tries As Integer = 1 To 20
            Xdotool("search --sync --onlyvisible --name """ & name & """ mousemove --window %1 5 5 click 1")
            Threading.Thread.Sleep(500)
            If done() Then Return
        Next
        Assert.True(done())
    End Sub

    <Fact>
    Public Sub StartShowsForm1AndExitEndsTheProgramAfterAScan()
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "scancard.exe") & """") With {.UseShellExecute = False})
            Try
                Assert.NotEqual("", Xdotool("search --sync --name ^Form1$"))
                Click("^Go Scan$", Function() Xdotool("search --onlyvisible --name ""^M3500A Scanner card example$""") <> "")
                Click("^OK$", Function() Xdotool("search --onlyvisible --name ""^M3500A Scanner card example$""") = "")
                Click("^Exit $", Function() program.WaitForExit(1000))
                Assert.Equal(0, program.ExitCode)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
