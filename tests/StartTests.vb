' The program as a user starts it, under the X display the tests run on: its window comes up, and a
' click on Exit ends it. xdotool finds the window and clicks.
Public Class StartTests

    Private Shared Function Xdotool(ByVal arguments As String) As String
        Dim info As New ProcessStartInfo("timeout", "30 xdotool " & arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using tool As Process = Process.Start(info)
            Return tool.StandardOutput.ReadToEnd().Trim()
        End Using
    End Function

    <Fact>
    Public Sub StartShowsForm1AndExitEndsTheProgram()
        Using program As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(Form1).Assembly.Location & """") With {.UseShellExecute = False})
            Try
                Dim window As String = Xdotool("search --sync --name ^Form1$")
                Assert.NotEqual("", window)
                ' Exit's centre in the form's design units, scaled as the window is to its design width.
                Dim scale As Double = CInt(Xdotool("getwindowgeometry --shell " & window).Split(vbLf)(3).Substring(6)) / 742
                ' The window can show before it takes clicks, so the click is repeated until the program ends.
                Dim tries As Integer = 0
                Do
                    Xdotool("mousemove --window " & window & " " & CInt(656 * scale) & " " & CInt(28 * scale) & " click 1")
                    tries += 1
                Loop Until program.WaitForExit(1000) OrElse tries = 20
                Assert.True(program.HasExited)
                Assert.Equal(0, program.ExitCode)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
