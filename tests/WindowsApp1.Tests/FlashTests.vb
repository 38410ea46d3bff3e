''' <summary>
''' Tests Form1's firmware checks and flashing by driving the real form through the Harness module.
''' Before each test the constructor rebuilds a Firmware folder beside the program. WriteFirmware
''' then lays out each hardware's files there. Flash selects the Adaptor's port and an image,
''' presses W, and uses During to sample the status text and progress value until either counter
''' changes. The assertions check labels, counters, message box texts, the programming log and the
''' bytes in Utilities/Flasher/esp32-flash.bin.
''' </summary>
Public Class FlashTests

    ''' <summary>
    ''' Each test writes its firmware here, and Form1 reads it at load and whenever the hardware
    ''' changes.
    ''' </summary>
    Shared ReadOnly Firmware As String = Path.Combine(Application.StartupPath, "Firmware")
    ''' <summary>
    ''' These three files, plus at least one app image, make up a hardware folder the first test
    ''' treats as complete, with its OTA label green.
    ''' </summary>
    Shared ReadOnly SupportFiles As String() = {"bootloader/bootloader.bin", "partition_table/partition-table.bin", "ota/ota_data_initial.bin"}

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from an empty Firmware
    ''' folder holding only CurrentVersion.txt with v1.8.3, which is the version the first test
    ''' expects on the label.
    ''' </summary>
    Sub New()
        If Directory.Exists(Firmware) Then Directory.Delete(Firmware, True)
        Directory.CreateDirectory(Firmware)
        File.WriteAllText(Path.Combine(Firmware, "CurrentVersion.txt"), "v1.8.3")
    End Sub

    ' Writes firmware files of one hardware, each 10000 bytes of the length of its name.
    Shared Sub WriteFirmware(hardware As String, ParamArray names As String())
        For Each name In names
            Dim file = Path.Combine(Firmware, hardware, name)
            ' Names such as "bootloader/bootloader.bin" need their subfolder under the hardware
            ' folder created first.
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllBytes(file, Enumerable.Repeat(CByte(name.Length), 10000).ToArray())
        Next
    End Sub

    ' Chooses the adaptor's port and the image, flashes with W, and returns each status and
    ' progress shown until the flash is counted.
    Shared Function Flash(form As Form1, image As String, Optional seconds As Integer = 10) As List(Of String)
        ' The port is only listed if an Adaptor was running when the form loaded or last refreshed
        ' its port list.
        form.COMPortSelectionBox.SelectedItem = Adaptor.Port
        form.FirmwareSelectionBox.SelectedItem = image
        ' Joining both counters means any result ends the wait: "00" becomes "10" on a success or
        ' "01" on a failure.
        Dim counted = Function() form.SuccessCountLabel.Text & form.FailCountLabel.Text
        Dim before = counted()
        ' During samples every 20 ms on a UI timer while the action pumps events, and takes one
        ' more sample at the end, so the last entry is the state after the count changed.
        Return During(Sub()
                          Press(form, "w"c)
                          ' No form is passed to Until here, so it raises no DataReceived and only
                          ' pumps window events while the flash runs.
                          Until(Function() counted() <> before, seconds:=seconds)
                      End Sub, Function() form.FlashStatusLabel.Text & " " & form.ProgressBar1.Value)
    End Function

    <Fact>
    Sub FirmwareCheck_ShowsTheFilesVersionAndStatusPerHardware()
        ' HW1 gets every support file; HW2 lacks the OTA data file, which lets one form show both
        ' a complete and an incomplete hardware.
        WriteFirmware("HW1", SupportFiles.Concat({"app-a.bin", "app-b.bin"}).ToArray())
        WriteFirmware("HW2", "bootloader/bootloader.bin", "partition_table/partition-table.bin", "app-c.bin")
        File.WriteAllText(Path.Combine(Firmware, "SelectedFirmware.txt"), "app-b.bin")
        Using form = StartProgram()
            Assert.Equal(Color.Green, form.OTADataLabel.ForeColor)
            ' Only the app images are offered, not the support files; they are sorted because the
            ' test does not rely on listing order.
            Assert.Equal({"app-a.bin", "app-b.bin"}, form.FirmwareSelectionBox.Items.Cast(Of String).OrderBy(Function(n) n))
            Assert.Equal("app-b.bin", form.FirmwareSelectionBox.SelectedItem)
            Assert.Equal("v1.8.3", form.LocalFirmwareVersionLabel.Text)
            Assert.Equal("Ready To Flash Firmware!", form.FlashStatusLabel.Text)
            Assert.True(form.FlashFirmwareButton.Enabled)

            ' Changing the hardware reruns the check, so HW2's missing OTA file turns its label
            ' red, empties the list down to app-c.bin and disables flashing.
            form.ComboBox1.SelectedItem = "HW2"
            Assert.Equal(Color.Green, form.BootloaderLabel.ForeColor)
            Assert.Equal(Color.Red, form.OTADataLabel.ForeColor)
            Assert.Equal({"app-c.bin"}, form.FirmwareSelectionBox.Items.Cast(Of String))
            Assert.Equal("Some Firmware Files Are Missing!" & vbNewLine & "Please Re-download!", form.FlashStatusLabel.Text)
            ' The version shows "Error!" for incomplete firmware even though CurrentVersion.txt
            ' still exists.
            Assert.Equal("Error!", form.LocalFirmwareVersionLabel.Text)
            Assert.False(form.FlashFirmwareButton.Enabled)

            ' Without CurrentVersion.txt, even the complete HW1 reports no installed firmware.
            File.Delete(Path.Combine(Firmware, "CurrentVersion.txt"))
            form.ComboBox1.SelectedItem = "HW1"
            Assert.Equal("No Firmware Installed!", form.FlashStatusLabel.Text)
        End Using
    End Sub

    <Fact>
    Sub ChoosingAnImage_IsRemembered()
        WriteFirmware("HW1", "app-a.bin", "app-b.bin")
        Using form = StartProgram()
            ' Choosing an image writes it straight away, and the file is read only after the form
            ' is disposed.
            form.FirmwareSelectionBox.SelectedItem = "app-b.bin"
        End Using
        Assert.Equal("app-b.bin", File.ReadAllText(Path.Combine(Firmware, "SelectedFirmware.txt")))
    End Sub

    <Fact>
    Sub Flash_WithoutAnImageABadBaudOrTheFlasher_ShowsTheErrors()
        WriteFirmware("HW1", SupportFiles.Concat({"app.bin"}).ToArray())
        Using form = StartProgram()
            ' Load shows at least one box at start, such as the update-check error when no server
            ' runs. Clearing the list leaves only the boxes this test causes.
            Until(Function() Boxes.Count > 0)
            Boxes.Clear()
            ' The first click has no image chosen and the second has a baud rate that is not a
            ' number; each shows one box, in that order.
            form.FlashFirmwareButton.PerformClick()
            form.FirmwareSelectionBox.SelectedItem = "app.bin"
            form.ProgBaudRateTextbox.Text = "fast"
            form.FlashFirmwareButton.PerformClick()
            Assert.Equal({"Please Select The Firmware Type You Would Like To Flash Using The Above Selection Box!", "Please Enter A Valid Programming Baud Rate!"}, Boxes)
            ' Neither check reached esptool, so nothing was logged.
            Assert.Equal("", form.ProgrammingLogTextbox.Text)
            form.ProgBaudRateTextbox.Text = "460800"
            Dim flasher = Path.Combine(Application.StartupPath, "Utilities/Flasher/esptool.exe")
            ' Moving esptool.exe away makes its start fail. The Finally block puts it back so
            ' later tests can still flash.
            File.Move(flasher, flasher & ".away")
            Try
                form.FlashFirmwareButton.PerformClick()
            Finally
                File.Move(flasher & ".away", flasher)
            End Try
            Assert.Equal("Failed To Start esptool!, Please Download Tool Again!", Boxes.Last())
            ' The failure is counted asynchronously, so the test waits for it rather than reading
            ' the label at once.
            Assert.True(Until(Function() form.FailCountLabel.Text = "1"))
            Assert.True(form.FlashFirmwareButton.Enabled)
        End Using
    End Sub

    <Fact>
    Sub Flash_WritesTheImagesAtTheirOffsets_AndCountsASuccess()
        WriteFirmware("HW1", SupportFiles.Concat({"app.bin"}).ToArray())
        ' The Adaptor is created before the form, so its port is in the list that Load builds.
        Using adaptor As New Adaptor(), form = StartProgram()
            Dim shown = Flash(form, "app.bin")
            ' At least one sample during programming has a nonzero progress value.
            Assert.Contains(shown, Function(s) s.StartsWith("Programming.... ") And Not s.EndsWith(" 0"))
            ' After a success the status reads "Successfully Programmed!" and progress is back at
            ' 0.
            Assert.Equal("Successfully Programmed! 0", shown.Last())
            Assert.Equal("1", form.SuccessCountLabel.Text)
            Assert.Contains("Hard resetting via RTS pin", form.ProgrammingLogTextbox.Text)
            Dim flashImage = File.ReadAllBytes(Path.Combine(Application.StartupPath, "Utilities/Flasher/esp32-flash.bin"))
            ' Reading the last byte of each 10000-byte file at its offset shows each file was
            ' written whole where it belongs: bootloader 25 at &H1000, partition table 35 at
            ' &H8000, OTA data 24 at &H D000 and app 7 at &H10000.
            Assert.Equal({25, 35, 24, 7}, {&H1000, &H8000, &HD000, &H10000}.Select(Function(offset) CInt(flashImage(offset + 9999))))
        End Using
    End Sub

    <Fact>
    Sub Flash_WithThePortGone_CountsAFailure()
        WriteFirmware("HW1", SupportFiles.Concat({"app.bin"}).ToArray())
        Using form = StartProgram()
            ' The Adaptor exists only while the list refreshes, so the port is listed but its
            ' device is gone by the time of the flash.
            Using New Adaptor()
                form.RefreshComPortList()
            End Using
            Dim shown = Flash(form, "app.bin")
            Assert.Contains("Failed to Connect! 0", shown)
            ' After the connect failure the status returns to ready with progress 0.
            Assert.Equal("Ready To Flash Firmware! 0", shown.Last())
            Assert.Equal("1", form.FailCountLabel.Text)
            Assert.Equal("0", form.SuccessCountLabel.Text)
        End Using
    End Sub

    <Fact>
    Sub AConnectFailure_WinsOverTheResetText()
        WriteFirmware("HW1", SupportFiles.Concat({"app.bin"}).ToArray())
        Using adaptor As New Adaptor(), form = StartProgram()
            form.COMPortSelectionBox.SelectedItem = Adaptor.Port
            form.FirmwareSelectionBox.SelectedItem = "app.bin"
            Press(form, "w"c)
            ' A fatal connect line is fed into the log while the flash runs, and it is counted as
            ' a failure even though the log also gets the hard reset text that a success shows.
            Run(form, "UpdateProgrammingLogs", "A fatal error occurred: Failed to connect to ESP32")
            Until(Function() form.FailCountLabel.Text = "1")
            Assert.Contains("Hard resetting via RTS pin", form.ProgrammingLogTextbox.Text)
            Assert.Equal("0", form.SuccessCountLabel.Text)
        End Using
    End Sub

    <Fact>
    Sub AFailingFlashAfterASuccess_CountsAsAFailure()
        WriteFirmware("HW1", SupportFiles.Concat({"app.bin", "gone.bin"}).ToArray())
        Using adaptor As New Adaptor(), form = StartProgram()
            Flash(form, "app.bin")
            ' gone.bin stays in the selection list but its file is deleted, so the second flash
            ' fails after the first has succeeded.
            File.Delete(Path.Combine(Firmware, "HW1/gone.bin"))
            Flash(form, "gone.bin")
            Assert.Equal("1", form.SuccessCountLabel.Text)
            Assert.Equal("1", form.FailCountLabel.Text)
        End Using
    End Sub

    <Fact>
    Sub BulkProgram_FlashesAgainAfterEachResult()
        WriteFirmware("HW1", SupportFiles.Concat({"app.bin"}).ToArray())
        Using adaptor As New Adaptor(), form = StartProgram()
            ' The "a" hotkey enables the bulk program checkbox, which is disabled until then.
            Press(form, "a"c)
            form.BulkProgramCheckBox.Checked = True
            Flash(form, "app.bin")
            ' With bulk programming on, a second success follows without another key press; the
            ' sampled status shows the restart countdown between the two flashes.
            Dim shown = During(Sub() Until(Function() form.SuccessCountLabel.Text = "2", seconds:=30), Function() form.FlashStatusLabel.Text)
            Assert.Contains("Starting again in 5 Seconds...", shown)
            Assert.Equal("2", form.SuccessCountLabel.Text)
            form.BulkProgramCheckBox.Checked = False
            ' Unticking and waiting for Timer3 to stop means no further flash starts while the
            ' form is being disposed.
            Until(Function() Not form.Timer3.Enabled, seconds:=30)
        End Using
    End Sub

    <Fact>
    Sub SixaxisPairTool_StartsOrShowsTheError()
        Using form = StartProgram()
            Until(Function() Boxes.Count > 0)
            Boxes.Clear()
            Click(form.LaunchSixaxisTool)
            Assert.Empty(Boxes)
            Dim tool = Path.Combine(Application.StartupPath, "Utilities/SixaxisPairTool")
            ' With the tool folder renamed, the launch fails and shows one box; the Finally block
            ' restores the folder for later tests.
            Directory.Move(tool, tool & ".away")
            Try
                Click(form.LaunchSixaxisTool)
            Finally
                Directory.Move(tool & ".away", tool)
            End Try
            Assert.Equal({"Failed To Start SixaxisPairTool!, Please Download Tool Again!"}, Boxes)
        End Using
    End Sub

End Class
