' Looks for a USB VISA instrument whose resource string holds a fixed vendor and product ID pair,
' then drives a ten-channel DC-voltage scan on its scanner card. The Go Scan handler resets the
' instrument, checks that the card is present and clamps the scan count. It then configures and
' starts the scan, polls progress while keeping the form responsive, and fetches the readings into
' grid rows of ten. The instrument is sent back to local mode, the button re-enabled and the
' session disposed however the Try block exits.
Imports NationalInstruments.VisaNS
Public Class Form1

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim reply As String
        Dim rscStrings As String()
        Dim rscString As String
        Dim usbAddr As String = ""
        Dim usbNotFound As Boolean = True
        Dim scan_Reading As Integer

        ' Removes rows from the top until only one is left, so earlier results are cleared before
        ' a new scan.
        While DataGridView1.Rows.Count > 1
            DataGridView1.Rows.Remove(DataGridView1.Rows(0))
        End While



        Dim buffer(10) As String

        ' The "?*" pattern lists every local resource, and the first one containing the ID pair is
        ' used.
        rscStrings = ResourceManager.GetLocalManager().FindResources("?*")

        For Each rscString In rscStrings
            If (rscString.Contains("0x164E::0x0DAD")) Then
                usbNotFound = False
                usbAddr = rscString
                Exit For

            End If
        Next

        If (usbNotFound) Then
            MsgBox("M3500A USB device not found.")
            Return
        End If

        Dim session As MessageBasedSession = ResourceManager.GetLocalManager().Open(usbAddr)
        ' Go Scan stays off while the scan runs, as DoEvents below would let a second click start
        ' another scan inside this one.
        Button1.Enabled = False
        Try
            session.Write("*RST")
            session.Write("*CLS")
            session.Write("ROUT:STAT?")
            reply = session.ReadString()

            If (reply.Contains("1")) Then
                ' Clamps the count to 2 through 2000; for example, 5000 becomes 2000, and 1, 0 or
                ' non-numeric text (which Val reads as 0) becomes 2.
                If (Val(TextBox1.Text) > 2000) Then
                    TextBox1.Text = 2000
                ElseIf (Val(TextBox1.Text) <= 1) Then
                    TextBox1.Text = 2
                End If
                scan_Reading = Val(TextBox1.Text)
            Else
                MsgBox("Device Scanner card not found.", MsgBoxStyle.Exclamation, "M3500A Scanner card example")
                'put it in the local mode when done.
                session.Write("system:local")
                Return
            End If

            session.Write("CONF:VOLT:DC")
            session.Write("SENS:VOLT:DC:RANG:AUTO ON")

            ' 1 ~ 2000
            session.Write("ROUT:SCAN:COUNT " + TextBox1.Text)

            'Time of channel sacnning - range : 0.2 ~ 60 ( second)
            session.Write("ROUT:SCAN:TIMER 0.2")

            'channel number ,function
            For i As Integer = 1 To 10 Step 1
                session.Write("ROUT:SCAN:FUNC " + i.ToString + ",""VOLT:DC""")
            Next

            session.Write("ROUT:SCAN")

            ' Polls the completed-scan count until it reaches the requested count; DoEvents runs
            ' between the query and its read so the form can repaint.
            While (True)
                session.Write("ROUT:SCAN:STAT?")
                System.Windows.Forms.Application.DoEvents()
                reply = session.ReadString()
                ' CInt fails on a non-numeric reply, and that exception reaches the Catch below.
                Label2.Text = CInt(reply).ToString + " / " + scan_Reading.ToString
                If (Val(reply) >= scan_Reading) Then
                    Exit While
                End If
            End While

            ' The fetch can be long, so the timeout is raised to 20000 only around this read.
            Dim originaltimeout As Integer = session.Timeout
            session.Timeout = 20000
            session.Write("FETCH?")
            ' Each reading takes 16 characters, a 15-character value plus a separator; at the
            ' maximum count of 2000 this is 32000 characters, within the 32001 read below.
            scan_Reading *= 16
            reply = session.ReadString(32001)
            Dim index As Integer = 0

            While (index < scan_Reading)
                For i As Integer = 0 To 9
                    buffer(i) = ""
                Next
                Dim m As Integer = 0

                ' Fills up to ten cells per row; a count of 25 gives rows of 10, 10 and 5, and the
                ' cells left blank were reset above.
                While (m < 10)
                    If (index >= scan_Reading) Then
                        Exit While
                    End If
                    buffer(m) = reply.Substring(index, 15)
                    index += 16
                    m += 1
                End While

                DataGridView1.Rows.Add(buffer)
            End While
            session.Timeout = originaltimeout

            'put it in the local mode when done.
            session.Write("system:local")
        Catch
            'put it in the local mode when a step fails.
            session.Write("system:local")
            ' Rethrows after returning to local mode, and Finally still re-enables the button and
            ' disposes the session.
            Throw
        Finally
            Button1.Enabled = True
            session.Dispose()
        End Try
        MsgBox("End of Job.", MsgBoxStyle.Information, "M3500A Scanner card example")

    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        End
    End Sub
End Class
