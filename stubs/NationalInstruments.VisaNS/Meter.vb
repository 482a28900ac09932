' Stand-in for the device behind NI-VISA: a multimeter with a 10-channel scanner card, answering
' the commands that scancard sends. It takes its readings at once, with no real waiting.
' Settings: METER_SCANNER_CARD, 1 when the scanner card is in (default) or 0;
' METER_CHANNEL_VOLTS, the DC voltages on channels 1 to 10, separated by "," (default 1 to 10).
Imports System.Globalization

Friend Class Meter
    Private ReadOnly scannerCard As Boolean = If(Environment.GetEnvironmentVariable("METER_SCANNER_CARD"), "1") <> "0"
    Private ReadOnly volts As String() = If(Environment.GetEnvironmentVariable("METER_CHANNEL_VOLTS"), "1,2,3,4,5,6,7,8,9,10").Split(","c)
    Private count As Integer = 1
    Private taken As Integer

    ' Carries out one command and returns its reply, ended by a newline, or Nothing for no reply.
    Public Function Execute(ByVal command As String) As String
        Dim words As String() = command.Split(New Char() {" "c}, 2)
        Select Case words(0).ToUpperInvariant()
            Case "*RST"
                count = 1
                taken = 0
            Case "*CLS", "CONF:VOLT:DC", "SENS:VOLT:DC:RANG:AUTO", "ROUT:SCAN:TIMER", "ROUT:SCAN:FUNC", "SYSTEM:LOCAL"
            Case "ROUT:STAT?"
                Return If(scannerCard, "1", "0") & vbLf
            Case "ROUT:SCAN:COUNT"
                count = CInt(words(1))
            Case "ROUT:SCAN"
                taken = 0
            Case "ROUT:SCAN:STAT?"
                taken = Math.Min(taken + 1, count)
                Return taken & vbLf
            Case "FETCH?"
                ' Reading k comes from channel (k mod 10) + 1, 15 characters such as +1.50000000E+00.
                Dim readings(taken - 1) As String
                For k As Integer = 0 To taken - 1
                    readings(k) = Double.Parse(volts(k Mod 10), CultureInfo.InvariantCulture).ToString("+0.00000000E+00;-0.00000000E+00", CultureInfo.InvariantCulture)
                Next
                Return String.Join(",", readings) & vbLf
            Case Else
                Throw New ArgumentException("Undefined header: " & command)
        End Select
        Return Nothing
    End Function
End Class
