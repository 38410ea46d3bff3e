' Runs a single window for working with ESP32 boards over a serial port. It streams a device's
' serial log, picks a Bluetooth MAC address and a firmware version out of that log, and flashes
' firmware with a bundled esptool executable. Firmware lives in folders under Firmware beside the
' executable, one per ComboBox1 entry. CheckFlashing checks the required .bin files there and
' decides whether flashing is allowed, using the com_ports_found flag that RefreshComPortList
' sets. Serial lines and flasher output arrive on background threads and are marshalled to the UI
' thread before they touch controls, and Timer3 tracks each flash from start to result.
Imports DYMO.Label
Imports System.IO.File
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.IO.Ports
Imports System.Net

Public Class Form1

    ''' <summary>
    ''' Form1_Load opens this once it has found the file.
    ''' </summary>
    Private MACLabel
    Private first_data_received = False
    Private firmware_download_url As String = ""

    ''' <summary>
    ''' Set only by RefreshComPortList, and read by CheckFlashing and the N shortcut, so it is False
    ''' until the port list has been refreshed at least once.
    ''' </summary>
    Dim com_ports_found = False
    ''' <summary>
    ''' True only when the bootloader, partition table and OTA data files all exist for the current
    ''' ComboBox1 selection; CheckFlashing recomputes it on every call.
    ''' </summary>
    Dim full_local_firmware_found = False
    ''' <summary>
    ''' Outcome of the current flash, cleared in FlashFirmwareButton_Click and written by
    ''' Timer3_Tick from the programming log text.
    ''' </summary>
    Dim flashing_complete = False

    Private Declare Function GetTickCount Lib "kernel32" () As Long

    ''' <summary>
    ''' Waits by polling the clock and pumping the message queue, so the window keeps repainting and
    ''' other handlers, such as clicks, key presses and timer ticks, can run before it returns. A
    ''' delay of zero or less returns at once.
    ''' </summary>
    Sub Delay(ByVal delay_ms As Integer)

        Dim theTime As TimeSpan = New TimeSpan()
        Dim startTime As Date = Now()

        While theTime.TotalMilliseconds < delay_ms
            theTime = Now() - startTime
            Application.DoEvents()
        End While

    End Sub

    ''' <summary>
    ''' Last MAC sent to the label printer, which keeps repeated log scans from printing the same
    ''' address twice; ResetButton_Click clears it.
    ''' </summary>
    Dim last_mac_printed = ""
    ''' <summary>
    ''' Set by Form1_Load when the label file exists; the A shortcut uses it to keep
    ''' PrintMACCheckBox disabled otherwise.
    ''' </summary>
    Dim label_printer_enabled = False

    ''' <summary>
    ''' Delegates used to re-enter the log updaters on the UI thread from the serial and
    ''' process-output threads.
    ''' </summary>
    Private Delegate Sub UpdateUpdateSerialLogsDelegate(ByVal theText As String)
    Private Delegate Sub UpdateUpdateProgrammingLogDelegate(ByVal theText As String)

    ''' <summary>
    ''' Rebuilds the firmware list and flash status for the folder Firmware\&lt;ComboBox1
    ''' selection&gt;. Every step runs under On Error Resume Next, so a missing folder or text file
    ''' skips only the failing statement and the rest still runs.
    ''' </summary>
    Public Sub CheckFlashing()

        On Error Resume Next

        FirmwareSelectionBox.Items.Clear()

        Dim the_bootloader_file As Boolean = My.Computer.FileSystem.FileExists(Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\bootloader\bootloader.bin")
        BootloaderLabel.ForeColor = If(the_bootloader_file = True, Color.Green, Color.Red)
        Dim the_partition_file As Boolean = My.Computer.FileSystem.FileExists(Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\partition_table\partition-table.bin")
        PartitionTableLabel.ForeColor = If(the_partition_file = True, Color.Green, Color.Red)
        Dim the_ota_file As Boolean = My.Computer.FileSystem.FileExists(Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\ota\ota_data_initial.bin")
        OTADataLabel.ForeColor = If(the_ota_file = True, Color.Green, Color.Red)

        ' GetFiles lists only the top level of the folder, and Contains matches ".bin" anywhere in
        ' the name, so a file such as app.bin.old is listed too.
        For Each foundFile As String In My.Computer.FileSystem.GetFiles(Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\")
            If foundFile.Contains(".bin") Then
                FirmwareSelectionBox.Items.Add(Path.GetFileName(foundFile))
            End If
        Next

        If the_bootloader_file = True And the_partition_file = True And the_ota_file = True Then
            full_local_firmware_found = True
        Else
            full_local_firmware_found = False
        End If

        ' The status checks run in priority order: no ports first, then no CurrentVersion.txt,
        ' then missing files. Only the ready branch enables the button and turns its text green,
        ' and Timer3_Tick later reads that colour back.
        If com_ports_found = False Then
            FlashStatusLabel.Text = "No COM Ports Found!"
            FlashFirmwareButton.Enabled = False
            FlashStatusLabel.ForeColor = Color.Red
        ElseIf My.Computer.FileSystem.FileExists(Application.StartupPath & "\Firmware\CurrentVersion.txt") = False Then
            FlashStatusLabel.Text = "No Firmware Installed!"
            FlashFirmwareButton.Enabled = False
            FlashStatusLabel.ForeColor = Color.Red
        ElseIf full_local_firmware_found = True Then
            FlashStatusLabel.Text = "Ready To Flash Firmware!"
            FlashFirmwareButton.Enabled = True
            FlashFirmwareButton.ForeColor = Color.Green
            FlashStatusLabel.ForeColor = Color.Green
        Else
            FlashStatusLabel.Text = "Some Firmware Files Are Missing!" & vbNewLine & "Please Re-download!"
            FlashFirmwareButton.Enabled = False
            FlashStatusLabel.ForeColor = Color.Red
        End If

        ' Shows the stored version text only when all three support files exist; otherwise it
        ' shows Error!.
        LocalFirmwareVersionLabel.Text = If(full_local_firmware_found = True, My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Firmware\CurrentVersion.txt"), "Error!")

        ' Restores the choice saved by FirmwareSelectionBox_SelectedIndexChanged; when this
        ' changes the selection, that handler runs and writes the same value back.
        FirmwareSelectionBox.SelectedItem = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Firmware\SelectedFirmware.txt")

    End Sub

    ''' <summary>
    ''' Reloads the serial port names, selects the first one and sets com_ports_found before calling
    ''' CheckFlashing, which depends on that flag.
    ''' </summary>
    Public Sub RefreshComPortList()

        'Clear The COM Port Selection Box
        COMPortSelectionBox.Items.Clear()

        ' Get a list of serial port names.
        For Each foundPort As String In My.Computer.Ports.SerialPortNames
            COMPortSelectionBox.Items.Add(foundPort)
        Next

        If COMPortSelectionBox.Items.Count = 0 Then
            COMPortSelectionBox.Enabled = False
            StartLoggingButton.Enabled = False
            StopLoggingButton.Enabled = False
            FlashFirmwareButton.Enabled = False
            com_ports_found = False
        Else
            COMPortSelectionBox.Enabled = True
            COMPortSelectionBox.SelectedIndex = 0
            StartLoggingButton.Enabled = True
            StopLoggingButton.Enabled = False
            com_ports_found = True
        End If

        CheckFlashing()

    End Sub

    ''' <summary>
    ''' Runs on a serial worker thread; ReadLine blocks until a full line arrives, and On Error
    ''' Resume Next drops any exception it raises.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived

        On Error Resume Next

        If (SerialPort1.IsOpen) Then
            UpdateSerialLogs(SerialPort1.ReadLine())
        Else
            SerialPort1.Close()
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
        End If

    End Sub

    ''' <summary>
    ''' Appends one received line to SerialLogTextbox on the UI thread; each append raises
    ''' SerialLogTextbox_TextChanged, which rescans the whole log.
    ''' </summary>
    Private Sub UpdateSerialLogs(ByVal theText As String)

        If Me.InvokeRequired Then

            ' BeginInvoke doesn't wait, so closing the port on the UI thread can't deadlock with it.
            Me.BeginInvoke(New UpdateUpdateSerialLogsDelegate(AddressOf UpdateSerialLogs), New Object() {theText})

        Else

            ' AppendText moves the caret to the end, so the view follows new lines; assigning Text
            ' rewrites the whole contents without moving the view to the end.
            If AutoscrollCheckbox.Checked = True Then
                SerialLogTextbox.AppendText(theText & vbNewLine)
            Else
                SerialLogTextbox.Text += theText & vbNewLine
            End If

        End If

    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        SerialPort1.Close()
    End Sub

    ''' <summary>
    ''' A missing port, a non-numeric baud rate or a busy port throws into the Catch before any
    ''' button state changes. Resetting BTMacAddressTextbox to the None / Not Found sentinel re-arms
    ''' MAC detection in SerialLogTextbox_TextChanged.
    ''' </summary>
    Private Sub StartLoggingButton_Click(sender As Object, e As EventArgs) Handles StartLoggingButton.Click

        Try

            SerialPort1.PortName = COMPortSelectionBox.SelectedItem
            SerialPort1.BaudRate = LogBaudRateTextbox.Text
            SerialPort1.Open()
            ' Drops bytes that were buffered before logging started.
            SerialPort1.DiscardInBuffer()
            SerialPort1.DiscardOutBuffer()
            StartLoggingButton.Enabled = False
            StopLoggingButton.Enabled = True
            SerialLogTextbox.Clear()
            BTMacAddressTextbox.Text = "None / Not Found"
            CopyMACToClipboardLabel.Enabled = False
            first_data_received = False
            LogStatusLabel.Text = "Connecting - Press Reset/EN Button"

        Catch
            MsgBox("Could Not Open Serial Port!, Open Device Manager and Check!", MsgBoxStyle.Exclamation, "Error!")
            LogStatusLabel.Text = "Could Not Open Serial Port!"

        End Try


    End Sub

    ''' <summary>
    ''' FlashFirmwareButton_Click also calls this to free the port for the flasher. On Error Resume
    ''' Next lets it run when the port is already closed and still reset the buttons.
    ''' </summary>
    Private Sub StopLoggingButton_Click(sender As Object, e As EventArgs) Handles StopLoggingButton.Click

        On Error Resume Next

        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Close()
        StartLoggingButton.Enabled = True
        StopLoggingButton.Enabled = False
        LogStatusLabel.Text = "Not Connected"

    End Sub

    ''' <summary>
    ''' Writes Not Found rather than the None / Not Found sentinel, so SerialLogTextbox_TextChanged
    ''' stops looking for a MAC until logging restarts or a reset.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        SerialLogTextbox.Text = ""
        BTMacAddressTextbox.Text = "Not Found"
    End Sub

    ''' <summary>
    ''' Runs after every change to the log and rescans the entire text each time. The MAC search and
    ''' the version search are each gated by a sentinel value, so only the first match after a reset
    ''' or a logging start is taken.
    ''' </summary>
    Private Sub SerialLogTextbox_TextChanged(sender As Object, e As EventArgs) Handles SerialLogTextbox.TextChanged

        If SerialLogTextbox.Text.Contains("BlueRetro") Then
            LogStatusLabel.Text = "Connected - Found BlueRetro - Logging..."
        End If

        If BTMacAddressTextbox.Text = "None / Not Found" Then
            ' Group 2 holds six hex pairs joined by colons or dashes; for example, "#
            ' local_bdaddr: AA:BB:CC:DD:EE:FF" yields AA:BB:CC:DD:EE:FF.
            Dim match_bt_mac As Match = Regex.Match(SerialLogTextbox.Text, "(# local_bdaddr: )((?:[A-Fa-f0-9]{2}[:-]){5}(?:[A-Fa-f0-9]{2}))")
            If match_bt_mac.Success Then
                BTMacAddressTextbox.Text = match_bt_mac.Groups(2).Value
                CopyMACToClipboardLabel.Enabled = True
                ' Prints only when the option is on and the address differs from the last one
                ' printed; And evaluates both sides.
                If PrintMACCheckBox.Checked = True And Not last_mac_printed = BTMacAddressTextbox.Text Then
                    Dim label_printer_found As Boolean = False
                    ' Looks for an installed printer with exactly the name passed to Print below;
                    ' without it, the option is switched off and the user is told.
                    For Each printerName In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                        If printerName = "DYMO LabelManager PnP" Then
                            label_printer_found = True
                        End If
                    Next
                    If label_printer_found = True Then
                        ' These calls bind late because MACLabel has no declared type; the label's
                        ' object named MAC receives the address.
                        MACLabel.SetObjectText("MAC", BTMacAddressTextbox.Text)
                        MACLabel.Print("DYMO LabelManager PnP")
                        last_mac_printed = BTMacAddressTextbox.Text
                    Else
                        PrintMACCheckBox.Checked = False
                        MsgBox("Unable to Locate Printer!" & vbNewLine & vbNewLine & "Please Download ""DYMO Label Software 8.5.4""", MsgBoxStyle.Exclamation, "Printer Error!")
                    End If
                End If
            End If
        End If

        ' None is the sentinel that ResetButton_Click restores. In the pattern, the greedy .*
        ' backtracks to the last v followed by non-space text on the line, so "App version:
        ' v1.2.3" yields v1.2.3.
        If ESP32FirmwareVersionLabel.Text = "None" Then
            Dim match_firmware_version As Match = Regex.Match(SerialLogTextbox.Text, "(App version:.*)(v\S+)")
            If match_firmware_version.Success Then
                ESP32FirmwareVersionLabel.Text = match_firmware_version.Groups(2).Value
            End If
        End If

    End Sub


    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        Try
            Process.Start("C:\Windows\System32\devmgmt.msc")
        Catch
            MsgBox("Could Not Open Device Manager To Find Port!", MsgBoxStyle.Exclamation, "Error!")
        End Try
    End Sub

    ''' <summary>
    ''' Startup order is: load the optional label template, enable the key shortcuts, make sure the
    ''' Firmware folder exists, check online for a newer release, then select the first firmware
    ''' variant and scan the ports.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If My.Computer.FileSystem.FileExists(Application.StartupPath & "/Includes/MAC.label") = True Then
            label_printer_enabled = True
            MACLabel = DYMO.Label.Framework.Label.Open(Application.StartupPath & "/Includes/MAC.label")
        End If

        ' KeyPreview sends key presses to Form1_KeyPress before the focused control, so the letter
        ' shortcuts fire even while typing in a text box.
        Me.KeyPreview = True

        If Not My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "/Firmware/") Then
            My.Computer.FileSystem.CreateDirectory(Application.StartupPath & "/Firmware/")
        End If

        Try

            Dim request As WebRequest = WebRequest.Create("https://downloads.example/downloads/UnoRetro Helper Version.info")
            ' If the server does not answer, the request can hold up the form's load for up to
            ' 60000 ms, that is, 60 seconds.
            request.Timeout = 60000
            Dim response As WebResponse = request.GetResponse()
            Dim stream As Stream = response.GetResponseStream()
            Dim reader As New StreamReader(stream)
            Dim online_version = reader.ReadToEnd
            response.Close()

            ' Version compares part by part as numbers, so 1.10 counts as newer than 1.9. Text
            ' that is not two to four numeric parts throws, and the Catch shows the exception.
            If New Version(online_version.Trim()) > New Version(SoftwareVersionLabel.Text) Then
                UpdateSoftwareLabel.Visible = True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' Selecting index 0 raises ComboBox1_SelectedIndexChanged while com_ports_found is still
        ' False; RefreshComPortList then sets the flag and runs CheckFlashing again with the real
        ' port state.
        ComboBox1.SelectedIndex = 0
        RefreshComPortList()

    End Sub
    ''' <summary>
    ''' Returns the form to its idle state: it stops flash tracking, closes the port, clears the
    ''' logs and counters, and restores the MAC and version sentinels. On Error Resume Next lets
    ''' each step run even when the port is already closed.
    ''' </summary>
    Private Sub ResetButton_Click(sender As Object, e As EventArgs) Handles ResetButton.Click

        On Error Resume Next

        ' RefreshComPortList selects index 0, so the earlier choice is saved and restored. If the
        ' list has shrunk and the index is out of range, the error is skipped and index 0 stays.
        Dim previousSelectedComPort = COMPortSelectionBox.SelectedIndex
        SerialPort1.WriteLine("Clear!")
        SerialPort1.DiscardInBuffer()
        SerialPort1.DiscardOutBuffer()
        SerialPort1.Close()
        Timer3.Enabled = False
        first_data_received = False
        SerialLogTextbox.Clear()
        BulkProgramCheckBox.Checked = False
        ProgrammingLogTextbox.Clear()
        BTMacAddressTextbox.Text = "None / Not Found"
        ' Assigning 0 stores the text 0, which Timer3_Tick later adds to as a number.
        SuccessCountLabel.Text = 0
        FailCountLabel.Text = 0
        CopyMACToClipboardLabel.Enabled = False
        LogStatusLabel.Text = "Not Connected"
        ESP32FirmwareVersionLabel.Text = "None"
        ESP32FirmwareVersionLabel.ForeColor = Color.Black
        last_mac_printed = ""
        StartLoggingButton.Enabled = True

        RefreshComPortList()

        If COMPortSelectionBox.Items.Count > 0 Then
            COMPortSelectionBox.SelectedIndex = previousSelectedComPort
        End If

    End Sub

    Private Sub LaunchSixaxisTool_Click(sender As Object, e As EventArgs) Handles LaunchSixaxisTool.Click

        Try
            Process.Start(Application.StartupPath & "\Utilities\SixaxisPairTool\SixaxisPairTool.exe", 1)
        Catch ex As Exception
            MsgBox("Failed To Start SixaxisPairTool!, Please Download Tool Again!", MsgBoxStyle.Exclamation, "Error!")
        End Try

    End Sub

    ''' <summary>
    ''' Validates the selection and baud rate, frees the serial port, then starts the bundled
    ''' esptool with its output redirected; from then on, Timer3 watches the process.
    ''' </summary>
    Private Sub FlashFirmwareButton_Click(sender As Object, e As EventArgs) Handles FlashFirmwareButton.Click

        ' An empty selection is Nothing, which VB treats as equal to "", so this also catches the
        ' case where nothing is selected.
        If FirmwareSelectionBox.SelectedItem = "" Then
            MsgBox("Please Select The Firmware Type You Would Like To Flash Using The Above Selection Box!", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        Dim prog_baud_rate As Integer
        If Not Integer.TryParse(ProgBaudRateTextbox.Text, prog_baud_rate) Then
            MsgBox("Please Enter A Valid Programming Baud Rate!", MsgBoxStyle.Exclamation, "Error!")
            Exit Sub
        End If

        Dim com_port_number As String = COMPortSelectionBox.SelectedItem.ToString()

        ' Cleared together with the log below, so only text from this run can set it.
        flashing_complete = False
        Timer3.Enabled = True

        ' Closes the logging port first so the flasher can open the same COM port.
        StopLoggingButton_Click(Me, EventArgs.Empty)
        ProgrammingLogTextbox.Text = ""
        FlashFirmwareButton.Enabled = False
        FlashStatusLabel.Text = "Connecting..."
        FlashStatusLabel.ForeColor = Color.Green
        ProgressBar1.Value = 0
        ' Repaints now so the reset status and progress bar show before the flasher starts.
        Me.Refresh()

        Dim newProcess As New Process()
        Dim StartInfo As New ProcessStartInfo()
        StartInfo.FileName = Application.StartupPath & "\Utilities\Flasher\esptool.exe"
        ' Writes four images in one call, each path quoted because the startup folder may contain
        ' spaces: the bootloader at 0x1000, the partition table at 0x8000, the OTA data at 0xD000
        ' and the selected application .bin at 0x10000.
        StartInfo.Arguments = "--chip esp32 --port " & com_port_number & " --baud " & prog_baud_rate & " write_flash 0x1000 """ & Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\bootloader\bootloader.bin"" 0x8000 """ & Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\partition_table\partition-table.bin"" 0xD000 """ & Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\ota\ota_data_initial.bin"" 0x10000 """ & Application.StartupPath & "\Firmware\" & ComboBox1.SelectedItem & "\" & FirmwareSelectionBox.SelectedItem & """"
        StartInfo.RedirectStandardOutput = True
        StartInfo.RedirectStandardError = True
        ' UseShellExecute must be False for output redirection; CreateNoWindow hides the console
        ' window.
        StartInfo.UseShellExecute = False
        StartInfo.CreateNoWindow = True
        ' The handler is attached before Start, and BeginOutputReadLine begins reading after it;
        ' each output line then arrives on a pool thread through proc_OutputDataReceived.
        AddHandler newProcess.OutputDataReceived, AddressOf proc_OutputDataReceived
        newProcess.StartInfo = StartInfo
        Try
            newProcess.Start()
        Catch ex As Exception
            ' The timer waits while the box is open, then counts the failure.
            Timer3.Enabled = False
            MsgBox("Failed To Start esptool!, Please Download Tool Again!", MsgBoxStyle.Exclamation, "Error!")
            Timer3.Enabled = True
            Exit Sub
        End Try
        newProcess.BeginOutputReadLine()

    End Sub

    Public Sub proc_OutputDataReceived(sender As Object, e As DataReceivedEventArgs)
        UpdateProgrammingLogs(e.Data)
    End Sub

    ''' <summary>
    ''' Unlike UpdateSerialLogs, this uses Invoke, so the output thread waits until the line is
    ''' shown. A line holding a percentage such as "(42 %)" gives 42 in group 2 for the progress
    ''' bar.
    ''' </summary>
    Private Sub UpdateProgrammingLogs(ByVal theText As String)

        If Me.InvokeRequired Then
            Me.Invoke(New UpdateUpdateProgrammingLogDelegate(AddressOf UpdateProgrammingLogs), New Object() {theText})
        Else
            ProgrammingLogTextbox.AppendText(theText & vbNewLine)
            Try
                ' When the process closes its output, theText is Nothing: a blank line is appended
                ' and Regex.Match throws. The empty Catch discards that, as it does any value the
                ' progress bar rejects.
                Dim match_percentage As Match = Regex.Match(theText, "(([0-9]+) %)")
                If IsNumeric(match_percentage.Groups(2).Value) Then
                    ProgressBar1.Value = match_percentage.Groups(2).Value
                End If
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Saves the chosen image in SelectedFirmware.txt so CheckFlashing can restore it; write errors
    ''' are ignored.
    ''' </summary>
    Private Sub FirmwareSelectionBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FirmwareSelectionBox.SelectedIndexChanged

        On Error Resume Next

        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Firmware\SelectedFirmware.txt", FirmwareSelectionBox.SelectedItem, False)

    End Sub

    ''' <summary>
    ''' Delay keeps the message loop running, so the confirmation text shows for about two seconds
    ''' before it reverts.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

        RefreshComPortList()
        Label4.Text = "Ports Refreshed!"
        Label4.ForeColor = Color.Red
        Delay(2000)
        Label4.Text = "Refresh Port List"
        Label4.ForeColor = Color.Black

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

        MsgBox("If using the UnoRetro Adaptor, Hold P button, Click R Button, Release P Button - LED Should Be Solid - Click Flash Firmware" & vbNewLine & vbNewLine & "Otherwise, Connect IO0 (Boot) to GND / Hold Button and Press Reset Button Once (EN)", MsgBoxStyle.Information, "Flash Firmware!")

    End Sub

    ''' <summary>
    ''' Polls for the flasher: while a process is running, it maps log text to a status; once none
    ''' is left, it disables itself and records the result.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick

        If Process.GetProcessesByName("esptool").Count > 0 Then

            ' These checks run on the whole log in this order, so a connect failure wins over the
            ' reset text. flashing_complete, cleared when the flash starts, becomes the outcome once
            ' no process named esptool is left on the machine.
            If ProgrammingLogTextbox.Text.Contains("Failed to connect to ESP32") Then
                FlashStatusLabel.Text = "Failed to Connect!"
                ProgressBar1.Value = 0
                flashing_complete = False
                FlashStatusLabel.ForeColor = Color.Red
            ElseIf ProgrammingLogTextbox.Text.Contains("Hard resetting via RTS pin") Then
                FlashStatusLabel.Text = "Successfully Programmed!"
                ProgressBar1.Value = 0
                flashing_complete = True
                FlashStatusLabel.ForeColor = Color.Green
            ElseIf ProgrammingLogTextbox.Text.Contains("packet header") Or ProgrammingLogTextbox.Text.Contains("head of packet") Then
                FlashStatusLabel.Text = "Failed to Program!"
                flashing_complete = False
                FlashStatusLabel.ForeColor = Color.Red
            ElseIf ProgrammingLogTextbox.Text.Contains("Uploading stub...") Then
                FlashStatusLabel.Text = "Programming...."
                FlashStatusLabel.ForeColor = Color.Green
            End If

        Else

            ' Disabled first so the Delay calls below, which pump messages, cannot let another
            ' tick re-enter this branch.
            Timer3.Enabled = False

            If flashing_complete = True Then
                ' Text += 1 converts the label text to a number and adds one, so "3" becomes "4".
                SuccessCountLabel.Text += 1
                ' Bulk mode waits 2 s, shows the countdown for 5 s, then starts the next flash,
                ' which re-enables this timer.
                If BulkProgramCheckBox.Checked = True Then
                    flashing_complete = False
                    Delay(2000)
                    FlashStatusLabel.ForeColor = Color.Blue
                    FlashStatusLabel.Text = "Starting again in 5 Seconds..."
                    ProgressBar1.Value = 0
                    Delay(5000)
                    FlashFirmwareButton.Enabled = True
                    FlashFirmwareButton.ForeColor = Color.Green
                    FlashFirmwareButton_Click(Me, EventArgs.Empty)
                Else
                    ' Without bulk mode, the button is re-enabled only if its text is green, as
                    ' CheckFlashing leaves it when all files are present.
                    FlashFirmwareButton.Enabled = If(FlashFirmwareButton.ForeColor = Color.Green, True, False)
                End If
            Else
                ' A failed run still re-arms the button and, in bulk mode, retries after about 8
                ' seconds.
                FlashFirmwareButton.Enabled = True
                FlashFirmwareButton.ForeColor = Color.Green
                FailCountLabel.Text += 1
                FlashFirmwareButton.Enabled = True
                FlashFirmwareButton.ForeColor = Color.Green
                FlashStatusLabel.ForeColor = Color.Green
                FlashStatusLabel.Text = "Ready To Flash Firmware!"
                ProgressBar1.Value = 0
                If BulkProgramCheckBox.Checked = True Then
                    flashing_complete = False
                    Delay(3000)
                    FlashStatusLabel.ForeColor = Color.Blue
                    FlashStatusLabel.Text = "Restarting in 5 Seconds..."
                    ProgressBar1.Value = 0
                    Delay(5000)
                    FlashFirmwareButton_Click(Me, EventArgs.Empty)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Copies the found MAC and shows a confirmation for two seconds through Delay.
    ''' </summary>
    Private Sub CopyMACToClipboardLabel_Click(sender As Object, e As EventArgs) Handles CopyMACToClipboardLabel.Click

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(BTMacAddressTextbox.Text)
        CopyMACToClipboardLabel.Text = "MAC Address Copied!"
        CopyMACToClipboardLabel.ForeColor = Color.Red
        Delay(2000)
        CopyMACToClipboardLabel.Text = "Copy MAC to Clipboard"
        CopyMACToClipboardLabel.ForeColor = Color.Black

    End Sub

    ''' <summary>
    ''' Tracks the A shortcut's toggle of the advanced check boxes.
    ''' </summary>
    Dim advanced_utilities_enabled = False

    ''' <summary>
    ''' Letter shortcuts, matched in either case; most act only when the matching button is enabled.
    ''' e.Handled is never set, so the key still reaches the focused control.
    ''' </summary>
    Private Sub Form1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = "r" Or e.KeyChar = "R" Then
            ResetButton_Click(Me, EventArgs.Empty) 'Reset
        ElseIf e.KeyChar = "s" Or e.KeyChar = "S" Then
            If StartLoggingButton.Enabled = True Then
                StartLoggingButton_Click(Me, EventArgs.Empty) 'Start Logging
            End If
        ElseIf e.KeyChar = "x" Or e.KeyChar = "X" Then
            If StopLoggingButton.Enabled = True Then
                StopLoggingButton_Click(Me, EventArgs.Empty) 'Stop Logging
            End If
        ElseIf e.KeyChar = "w" Or e.KeyChar = "W" Then
            If FlashFirmwareButton.Enabled = True Then
                FlashFirmwareButton_Click(Me, EventArgs.Empty) 'Program Firmware
            End If
        ElseIf e.KeyChar = "n" Or e.KeyChar = "N" Then
            ' N resets, then starts logging on the restored port when ports exist.
            ResetButton_Click(Me, EventArgs.Empty) 'Reset
            If com_ports_found = True Then
                StartLoggingButton_Click(Me, EventArgs.Empty) 'Start Logging
            End If
        ElseIf e.KeyChar = "p" Or e.KeyChar = "P" Then
            Label4_Click(Me, EventArgs.Empty) 'Refresh Ports
        ElseIf e.KeyChar = "a" Or e.KeyChar = "A" Then
            ' A toggles both check boxes; PrintMACCheckBox is then forced off when no label file
            ' was loaded.
            If advanced_utilities_enabled = False Then
                PrintMACCheckBox.Enabled = True
                BulkProgramCheckBox.Enabled = True
                advanced_utilities_enabled = True
            Else
                PrintMACCheckBox.Enabled = False
                BulkProgramCheckBox.Enabled = False
                advanced_utilities_enabled = False
            End If
            If label_printer_enabled = False Then
                PrintMACCheckBox.Enabled = False
            End If
        End If

    End Sub

    Private Sub Label22_Click(sender As Object, e As EventArgs) Handles Label22.Click
        Form2.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens the download link with the system's default handler; any failure is ignored.
    ''' </summary>
    Private Sub UpdateSoftwareLabel_Click(sender As Object, e As EventArgs) Handles UpdateSoftwareLabel.Click
        Try
            Dim download_link = "https://downloads.example/downloads/UnoRetro Helper.zip"
            Process.Start(download_link)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-checks the files and status for the newly chosen firmware folder.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        CheckFlashing()
    End Sub
End Class
