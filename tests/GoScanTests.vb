Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Go Scan as the program runs it: Form1 shown and its button clicked, the meter stand-in set by
' its environment variables. A timer reads and closes each message box, as a user would (Mono's
' message box keeps its text in msgbox_text).
Public Class GoScanTests
    Implements IDisposable

    Private ReadOnly form As New Form1()

    Public Sub New()
        Environment.SetEnvironmentVariable("VISA_RESOURCES", Nothing)
        Environment.SetEnvironmentVariable("METER_SCANNER_CARD", Nothing)
        Environment.SetEnvironmentVariable("METER_CHANNEL_VOLTS", "0.5,1,1.5,2,2.5,3,3.5,4,4.5,-5")
        form.Show()
    End Sub

    ' Events are handled once more so that the form's windows are gone before another test looks.
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Application.DoEvents()
    End Sub

    ' Types count into the scan-count box, clicks Go Scan and returns the message it ends with.
    Private Function GoScan(ByVal count As String) As String
        Dim message As String = Nothing
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms
                        If box IsNot form Then
                            message = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                            box.Close()
                            Return
                        End If
                    Next
                End Sub
            timer.Start()
            form.Controls("TextBox1").Text = count
            CType(form.Controls("Button1"), Button).PerformClick()
        End Using
        Return message
    End Function

    Private ReadOnly Property Grid As DataGridView
        Get
            Return CType(form.Controls("DataGridView1"), DataGridView)
        End Get
    End Property

    <Fact>
    Public Sub ScanPutsTenReadingsInEachRowInTheirChannelsColumns()
        Assert.Equal("End of Job.", GoScan("25"))
        Assert.Equal("25 / 25", form.Controls("Label2").Text)
        Assert.Equal(4, Grid.Rows.Count) ' three rows of readings and the new-row placeholder
        Assert.Equal("+5.00000000E-01", Grid.Rows(0).Cells(0).Value)
        Assert.Equal("-5.00000000E+00", Grid.Rows(1).Cells(9).Value)
        Assert.Equal("+2.50000000E+00", Grid.Rows(2).Cells(4).Value)
        Assert.Equal("", Grid.Rows(2).Cells(5).Value)
        Assert.Equal("", Grid.Rows(2).Cells(9).Value)
    End Sub

    <Fact>
    Public Sub CountIsClampedTo2To2000AndEachScanReplacesTheRows()
        Assert.Equal("End of Job.", GoScan(""))
        Assert.Equal("2", form.Controls("TextBox1").Text)
        Assert.Equal("2 / 2", form.Controls("Label2").Text)
        Assert.Equal("End of Job.", GoScan("2001"))
        Assert.Equal("2000", form.Controls("TextBox1").Text)
        Assert.Equal("2000 / 2000", form.Controls("Label2").Text)
        Assert.Equal(201, Grid.Rows.Count)
    End Sub

    ' While the scan polls the meter, at 3 of 25, a new count is typed and Go Scan clicked again.
    <Fact>
    Public Sub GoScanAndANewCountDuringAScanLeaveThatScanAsItIs()
        AddHandler form.Controls("Label2").TextChanged,
            Sub()
                If form.Controls("Label2").Text = "3 / 25" Then
                    form.Controls("TextBox1").Text = "5"
                    CType(form.Controls("Button1"), Button).PerformClick()
                End If
            End Sub
        Assert.Equal("End of Job.", GoScan("25"))
        Assert.Equal("25 / 25", form.Controls("Label2").Text)
        Assert.Equal(4, Grid.Rows.Count)
    End Sub

    <Theory>
    <InlineData("VISA_RESOURCES", "ASRL1::INSTR;GPIB0::22::INSTR", "M3500A USB device not found.")>
    <InlineData("METER_SCANNER_CARD", "0", "Device Scanner card not found.")>
    Public Sub NoMeterOnUsbOrNoScannerCardIsReportedAndNothingIsRead(ByVal setting As String, ByVal value As String, ByVal message As String)
        Environment.SetEnvironmentVariable(setting, value)
        Assert.Equal(message, GoScan("10"))
        Assert.Equal(1, Grid.Rows.Count)
    End Sub
End Class
