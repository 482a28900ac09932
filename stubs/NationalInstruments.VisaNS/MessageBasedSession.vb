' Stand-in for NI-VISA's message-based session: it hands each command to the meter stand-in,
' Meter.vb, and reads back its replies.
Public Class MessageBasedSession
    Implements IDisposable

    Private ReadOnly meter As Meter
    Private replies As String = ""

    Friend Sub New(ByVal meter As Meter)
        Me.meter = meter
    End Sub

    ' Milliseconds a read may wait; the stand-in never waits, and a read with no reply fails.
    Public Property Timeout As Integer = 2000

    Public Sub Write(ByVal command As String)
        replies &= meter.Execute(command)
    End Sub

    Public Function ReadString() As String
        Return ReadString(Integer.MaxValue)
    End Function

    ' Reads one reply, up to and including its newline, or its first count characters.
    Public Function ReadString(ByVal count As Integer) As String
        If replies.Length = 0 Then Throw New TimeoutException("No reply within " & Timeout & " ms.")
        Dim reply As String = replies.Substring(0, Math.Min(count, replies.IndexOf(vbLf) + 1))
        replies = replies.Substring(reply.Length)
        Return reply
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        replies = ""
    End Sub
End Class
