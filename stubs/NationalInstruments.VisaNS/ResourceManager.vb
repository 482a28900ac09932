' Stand-in for NI-VISA's resource manager: it lists the VISA resources that the setting
' VISA_RESOURCES names (separated by ";"; default: one meter on USB) and opens each one on the
' meter stand-in, Meter.vb.
Public Class ResourceManager
    Private Shared ReadOnly localManager As New ResourceManager()

    Public Shared Function GetLocalManager() As ResourceManager
        Return localManager
    End Function

    ' A VISA resource expression: "?" matches one character, "*" any run of them.
    Public Function FindResources(ByVal expression As String) As String()
        Dim present As String() = If(Environment.GetEnvironmentVariable("VISA_RESOURCES"), "USB0::0x164E::0x0DAD::TW00000001::INSTR").Split(";"c)
        Return Array.FindAll(present, Function(name) name Like expression)
    End Function

    Public Function Open(ByVal resourceName As String) As MessageBasedSession
        Return New MessageBasedSession(New Meter())
    End Function
End Class
