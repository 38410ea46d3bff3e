''' <summary>
''' Tests Form1's serial log features against the Adaptor, which replays BootLog on its own port.
''' StartLogging selects that port, clicks Start and passes the form to Until. That makes Until
''' raise DataReceived for waiting lines until "ready" reaches the log. The tests cover the port
''' list, MAC and version parsing, copying, autoscroll, DYMO label printing, Reset, the hotkeys and
''' closing.
''' </summary>
Public Class SerialTests

    ''' <summary>
    ''' A boot log holding a reset line, an app version line that yields v1.8.3, a local_bdaddr line
    ''' with the MAC, and a last "ready" line that StartLogging waits for.
    ''' </summary>
    Shared ReadOnly BootLog As String() = {"rst:0x1 (POWERON_RESET),boot:0x13 (SPI_FAST_FLASH_BOOT)",
        "I (205) cpu_start: App version:      v1.8.3", "# local_bdaddr: 24:0a:c4:12:34:56", "I (900) BlueRetro: ready"}

    Shared Function StartLogging(form As Form1) As Boolean
        form.COMPortSelectionBox.SelectedItem = Adaptor.Port
        form.StartLoggingButton.PerformClick()
        ' Passing the form makes Until raise SerialPort1_DataReceived itself, since Mono never
        ' raises it.
        Return Until(Function() form.SerialLogTextbox.Text.Contains("ready"), form)
    End Function

    <Fact>
    Sub PortList_ShowsTheAdaptor_AndRefreshes()
        Using form = StartProgram()
            ' Before any Adaptor runs, its port is not listed.
            Assert.DoesNotContain(Adaptor.Port, form.COMPortSelectionBox.Items.Cast(Of String))
            Using New Adaptor(BootLog)
                ' The "p" hotkey refreshes the port list, which picks up the new port.
                Press(form, "p"c)
                Assert.Contains(Adaptor.Port, form.COMPortSelectionBox.Items.Cast(Of String))
                ' Clicking Label4 also refreshes and shows "Ports Refreshed!" for a while; the
                ' last sample shows the text has gone back.
                Dim texts = During(Sub() Click(form.Label4), Function() form.Label4.Text)
                Assert.Contains("Ports Refreshed!", texts)
                Assert.Equal("Refresh Port List", texts.Last())
            End Using
        End Using
    End Sub

    <Fact>
    Sub Logging_ReadsMacAndVersion_CopiesMac_AndStops()
        Using adaptor As New Adaptor(BootLog), form = StartProgram()
            form.COMPortSelectionBox.SelectedItem = Adaptor.Port
            ' The "s" hotkey starts logging; the status reads "Connecting" before any line has
            ' arrived.
            Press(form, "s"c)
            Assert.Equal("Connecting - Press Reset/EN Button", form.LogStatusLabel.Text)
            Assert.True(Until(Function() form.SerialLogTextbox.Text.Contains("ready"), form))
            Assert.Equal("Connected - Found BlueRetro - Logging...", form.LogStatusLabel.Text)
            Assert.Equal("24:0a:c4:12:34:56", form.BTMacAddressTextbox.Text)
            Assert.Equal("v1.8.3", form.ESP32FirmwareVersionLabel.Text)
            ' The copy label briefly confirms the copy, and the clipboard then holds the MAC
            ' parsed from the log.
            Dim texts = During(Sub() Click(form.CopyMACToClipboardLabel), Function() form.CopyMACToClipboardLabel.Text)
            Assert.Contains("MAC Address Copied!", texts)
            Assert.Equal("24:0a:c4:12:34:56", Clipboard.GetText())
            form.StopLoggingButton.PerformClick()
            ' Stopping closes the port at once and resets the status.
            Assert.False(form.SerialPort1.IsOpen)
            Assert.Equal("Not Connected", form.LogStatusLabel.Text)
        End Using
    End Sub

    <Fact>
    Sub StartLogging_OnAPortThatWontOpenOrWithABadBaud_ShowsTheError()
        Using form = StartProgram()
            Until(Function() Boxes.Count > 0)
            Boxes.Clear()
            ' This port has no device, so it is added to the list by hand; opening it fails and
            ' shows one box with the matching status.
            form.COMPortSelectionBox.Items.Add("/dev/ttyUSB99")
            form.COMPortSelectionBox.SelectedItem = "/dev/ttyUSB99"
            form.StartLoggingButton.PerformClick()
            Assert.Equal({"Could Not Open Serial Port!, Open Device Manager and Check!"}, Boxes)
            Assert.Equal("Could Not Open Serial Port!", form.LogStatusLabel.Text)
            ' A baud rate that is not a number makes a second click show a second box.
            form.LogBaudRateTextbox.Text = "fast"
            form.StartLoggingButton.PerformClick()
            Assert.Equal(2, Boxes.Count)
        End Using
    End Sub

    <Fact>
    Sub AutoScroll_KeepsTheViewAtTheEndOnlyWhenTicked()
        Using form = StartProgram()
            ' Each line is appended with a newline; with autoscroll ticked, the caret moves to the
            ' end of the text.
            Run(form, "UpdateSerialLogs", "first")
            Assert.Equal(form.SerialLogTextbox.TextLength, form.SerialLogTextbox.SelectionStart)
            form.AutoscrollCheckbox.Checked = False
            Run(form, "UpdateSerialLogs", "second")
            ' Untitled here means unticked: with autoscroll off the caret stays at 0 while text is
            ' still appended.
            Assert.Equal(0, form.SerialLogTextbox.SelectionStart)
            Assert.Equal("first" & vbNewLine & "second" & vbNewLine, form.SerialLogTextbox.Text)
        End Using
    End Sub

    <Fact>
    Sub PrintMac_WithoutTheDymoPrinter_ShowsTheErrorAndUnticks()
        Using form = StartProgram()
            ' The "a" hotkey enables PrintMAC. Without PRINTERS set, a MAC line makes the form
            ' show the missing-printer box and untick the option.
            Press(form, "a"c)
            form.PrintMACCheckBox.Checked = True
            Run(form, "UpdateSerialLogs", "# local_bdaddr: 24:0a:c4:12:34:56")
            Until(Function() Boxes.Any(Function(b) b.StartsWith("Unable to Locate Printer!")))
            Assert.Contains("Unable to Locate Printer!" & vbNewLine & vbNewLine & "Please Download ""DYMO Label Software 8.5.4""", Boxes)
            Assert.False(form.PrintMACCheckBox.Checked)
        End Using
    End Sub

    <Fact>
    Sub PrintMac_WithTheDymoPrinter_PrintsEachMacOnceUntilReset()
        ' This is exactly what Label.Print writes for one label: the printer name, then the MAC
        ' object's text.
        Dim label = "Printing label on DYMO LabelManager PnP:" & Environment.NewLine & "  MAC: 24:0a:c4:12:34:56" & Environment.NewLine
        Dim printed As New StringWriter(), output = Console.Out
        Environment.SetEnvironmentVariable("PRINTERS", "DYMO LabelManager PnP")
        ' Label.Print writes to standard output, so capturing it shows how many labels were
        ' printed.
        Console.SetOut(printed)
        Try
            Using adaptor As New Adaptor(BootLog), form = StartProgram()
                Press(form, "a"c)
                form.PrintMACCheckBox.Checked = True
                Assert.True(StartLogging(form))
                Assert.Equal(label, printed.ToString())
                ' The adaptor stand-in boots again on a port that stayed closed for 0.1 s or more.
                form.StopLoggingButton.PerformClick()
                ' The pause keeps the port closed long enough for the Adaptor to boot again and
                ' resend the same MAC.
                Threading.Thread.Sleep(500)
                Assert.True(StartLogging(form))
                ' The same MAC is not printed a second time.
                Assert.Equal(label, printed.ToString())
                ' After Reset the same MAC prints again, giving two labels in all.
                form.ResetButton.PerformClick()
                Threading.Thread.Sleep(500)
                Assert.True(StartLogging(form))
                Assert.Equal(label & label, printed.ToString())
            End Using
        Finally
            Console.SetOut(output)
            Environment.SetEnvironmentVariable("PRINTERS", Nothing)
        End Try
    End Sub

    <Fact>
    Sub Reset_SendsClear_ClearsEverything_AndKeepsThePort()
        Using adaptor As New Adaptor(BootLog), form = StartProgram()
            Assert.True(StartLogging(form))
            ' A nonzero count is set so the test can show that Reset zeroes it.
            form.SuccessCountLabel.Text = 3
            form.ResetButton.PerformClick()
            ' Reset sends "Clear!" to the adaptor; the adaptor reports that on standard error,
            ' which HasReceived checks.
            Assert.True(Until(Function() adaptor.HasReceived("Clear!")))
            Assert.Equal("", form.SerialLogTextbox.Text)
            Assert.Equal("None / Not Found", form.BTMacAddressTextbox.Text)
            Assert.Equal("None", form.ESP32FirmwareVersionLabel.Text)
            Assert.Equal("0", form.SuccessCountLabel.Text)
            Assert.Equal("Not Connected", form.LogStatusLabel.Text)
            ' Reset clears the log and readings and closes the port, but keeps the port selected.
            Assert.Equal(Adaptor.Port, form.COMPortSelectionBox.SelectedItem)
            Assert.False(form.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub ResetAndStartHotkey_SendsClear_ThenStartsLoggingAgain()
        Using adaptor As New Adaptor(BootLog), form = StartProgram()
            Assert.True(StartLogging(form))
            ' The "n" hotkey sends Clear and then reopens the port, so the status is back at
            ' "Connecting".
            Press(form, "n"c)
            Assert.True(Until(Function() adaptor.HasReceived("Clear!")))
            Assert.True(form.SerialPort1.IsOpen)
            Assert.Equal("Connecting - Press Reset/EN Button", form.LogStatusLabel.Text)
        End Using
    End Sub

    <Fact>
    Sub Closing_ClosesThePort()
        Using adaptor As New Adaptor(BootLog), form = StartProgram()
            Assert.True(StartLogging(form))
            ' Closing the form closes the serial port before the Using block disposes the form.
            form.Close()
            Assert.False(form.SerialPort1.IsOpen)
        End Using
    End Sub

    <Fact>
    Sub TheFirstMacStays_AndTheVersionStaysAcrossStartLoggingUntilReset()
        Using adaptor As New Adaptor(BootLog), form = StartProgram()
            Assert.True(StartLogging(form))
            ' A second MAC line does not replace the first.
            Run(form, "UpdateSerialLogs", "# local_bdaddr: 11:22:33:44:55:66")
            Assert.Equal("24:0a:c4:12:34:56", form.BTMacAddressTextbox.Text)
            ' A new version line is ignored while logging, and after a stop and start as well;
            ' only Reset lets v2.0.0 replace v1.8.3.
            Run(form, "UpdateSerialLogs", "I (205) cpu_start: App version:      v2.0.0")
            form.StopLoggingButton.PerformClick()
            form.StartLoggingButton.PerformClick()
            Run(form, "UpdateSerialLogs", "I (205) cpu_start: App version:      v2.0.0")
            Assert.Equal("v1.8.3", form.ESP32FirmwareVersionLabel.Text)
            form.ResetButton.PerformClick()
            Run(form, "UpdateSerialLogs", "I (205) cpu_start: App version:      v2.0.0")
            Assert.Equal("v2.0.0", form.ESP32FirmwareVersionLabel.Text)
        End Using
    End Sub

End Class
