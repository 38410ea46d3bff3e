<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.SerialLogTextbox = New System.Windows.Forms.TextBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.AutoscrollCheckbox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StartLoggingButton = New System.Windows.Forms.Button()
        Me.StopLoggingButton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LogStatusLabel = New System.Windows.Forms.Label()
        Me.ESP32FirmwareVersionLabel = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LogBaudRateTextbox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ResetButton = New System.Windows.Forms.Button()
        Me.COMPortSelectionBox = New System.Windows.Forms.ComboBox()
        Me.LaunchSixaxisTool = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LocalFirmwareVersionLabel = New System.Windows.Forms.Label()
        Me.FlashFirmwareButton = New System.Windows.Forms.Button()
        Me.FirmwareSelectionBox = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.FlashStatusLabel = New System.Windows.Forms.Label()
        Me.BootloaderLabel = New System.Windows.Forms.Label()
        Me.PartitionTableLabel = New System.Windows.Forms.Label()
        Me.ProgrammingLogTextbox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.OTADataLabel = New System.Windows.Forms.Label()
        Me.BulkProgramCheckBox = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.FailCountLabel = New System.Windows.Forms.Label()
        Me.SuccessCountLabel = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PrintMACCheckBox = New System.Windows.Forms.CheckBox()
        Me.CopyMACToClipboardLabel = New System.Windows.Forms.Label()
        Me.BTMacAddressTextbox = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.SoftwareVersionLabel = New System.Windows.Forms.Label()
        Me.UpdateSoftwareLabel = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ProgBaudRateTextbox = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'SerialLogTextbox
        '
        Me.SerialLogTextbox.Location = New System.Drawing.Point(7, 19)
        Me.SerialLogTextbox.Multiline = True
        Me.SerialLogTextbox.Name = "SerialLogTextbox"
        Me.SerialLogTextbox.ReadOnly = True
        Me.SerialLogTextbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SerialLogTextbox.Size = New System.Drawing.Size(287, 245)
        Me.SerialLogTextbox.TabIndex = 0
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 912600
        Me.SerialPort1.DtrEnable = True
        Me.SerialPort1.PortName = "COM10"
        Me.SerialPort1.RtsEnable = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(10, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "COM Port"
        '
        'AutoscrollCheckbox
        '
        Me.AutoscrollCheckbox.AutoSize = True
        Me.AutoscrollCheckbox.Checked = True
        Me.AutoscrollCheckbox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoscrollCheckbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoscrollCheckbox.ForeColor = System.Drawing.Color.Red
        Me.AutoscrollCheckbox.Location = New System.Drawing.Point(7, 338)
        Me.AutoscrollCheckbox.Name = "AutoscrollCheckbox"
        Me.AutoscrollCheckbox.Size = New System.Drawing.Size(88, 17)
        Me.AutoscrollCheckbox.TabIndex = 3
        Me.AutoscrollCheckbox.Text = "Auto-Scroll"
        Me.AutoscrollCheckbox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 315)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "BT MAC Address:"
        '
        'StartLoggingButton
        '
        Me.StartLoggingButton.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.StartLoggingButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StartLoggingButton.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartLoggingButton.ForeColor = System.Drawing.Color.ForestGreen
        Me.StartLoggingButton.Location = New System.Drawing.Point(13, 431)
        Me.StartLoggingButton.Name = "StartLoggingButton"
        Me.StartLoggingButton.Size = New System.Drawing.Size(114, 23)
        Me.StartLoggingButton.TabIndex = 6
        Me.StartLoggingButton.Text = "Start Logging"
        Me.StartLoggingButton.UseVisualStyleBackColor = False
        '
        'StopLoggingButton
        '
        Me.StopLoggingButton.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.StopLoggingButton.Enabled = False
        Me.StopLoggingButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StopLoggingButton.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopLoggingButton.ForeColor = System.Drawing.Color.Red
        Me.StopLoggingButton.Location = New System.Drawing.Point(133, 431)
        Me.StopLoggingButton.Name = "StopLoggingButton"
        Me.StopLoggingButton.Size = New System.Drawing.Size(108, 23)
        Me.StopLoggingButton.TabIndex = 8
        Me.StopLoggingButton.Text = "Stop Logging"
        Me.StopLoggingButton.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label3.Location = New System.Drawing.Point(7, 267)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Status: "
        '
        'LogStatusLabel
        '
        Me.LogStatusLabel.AutoSize = True
        Me.LogStatusLabel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.LogStatusLabel.Location = New System.Drawing.Point(51, 267)
        Me.LogStatusLabel.Name = "LogStatusLabel"
        Me.LogStatusLabel.Size = New System.Drawing.Size(79, 13)
        Me.LogStatusLabel.TabIndex = 10
        Me.LogStatusLabel.Text = "Not Connected"
        '
        'ESP32FirmwareVersionLabel
        '
        Me.ESP32FirmwareVersionLabel.AutoSize = True
        Me.ESP32FirmwareVersionLabel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.ESP32FirmwareVersionLabel.Location = New System.Drawing.Point(99, 289)
        Me.ESP32FirmwareVersionLabel.Name = "ESP32FirmwareVersionLabel"
        Me.ESP32FirmwareVersionLabel.Size = New System.Drawing.Size(33, 13)
        Me.ESP32FirmwareVersionLabel.TabIndex = 12
        Me.ESP32FirmwareVersionLabel.Text = "None"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label6.Location = New System.Drawing.Point(7, 289)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Firmware Version:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(27, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Open Device Manager"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(264, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Log Baud:"
        '
        'LogBaudRateTextbox
        '
        Me.LogBaudRateTextbox.Location = New System.Drawing.Point(321, 36)
        Me.LogBaudRateTextbox.Name = "LogBaudRateTextbox"
        Me.LogBaudRateTextbox.Size = New System.Drawing.Size(55, 20)
        Me.LogBaudRateTextbox.TabIndex = 14
        Me.LogBaudRateTextbox.TabStop = False
        Me.LogBaudRateTextbox.Text = "115200"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 457)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(313, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Software Created By Sam @ ExampleMods - Version: "
        '
        'ResetButton
        '
        Me.ResetButton.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ResetButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ResetButton.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetButton.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.ResetButton.Location = New System.Drawing.Point(247, 431)
        Me.ResetButton.Name = "ResetButton"
        Me.ResetButton.Size = New System.Drawing.Size(260, 23)
        Me.ResetButton.TabIndex = 23
        Me.ResetButton.Text = "Reset"
        Me.ResetButton.UseVisualStyleBackColor = False
        '
        'COMPortSelectionBox
        '
        Me.COMPortSelectionBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.COMPortSelectionBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.COMPortSelectionBox.FormattingEnabled = True
        Me.COMPortSelectionBox.Location = New System.Drawing.Point(66, 35)
        Me.COMPortSelectionBox.Name = "COMPortSelectionBox"
        Me.COMPortSelectionBox.Size = New System.Drawing.Size(175, 21)
        Me.COMPortSelectionBox.TabIndex = 24
        '
        'LaunchSixaxisTool
        '
        Me.LaunchSixaxisTool.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.LaunchSixaxisTool.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LaunchSixaxisTool.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LaunchSixaxisTool.ForeColor = System.Drawing.Color.Black
        Me.LaunchSixaxisTool.Location = New System.Drawing.Point(9, 117)
        Me.LaunchSixaxisTool.Name = "LaunchSixaxisTool"
        Me.LaunchSixaxisTool.Size = New System.Drawing.Size(216, 23)
        Me.LaunchSixaxisTool.TabIndex = 25
        Me.LaunchSixaxisTool.Text = "Launch Sixaxis Pair Tool"
        Me.LaunchSixaxisTool.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label16.Location = New System.Drawing.Point(6, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(219, 26)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "3. Copy BT MAC Address to Sixaxis Pair Tool" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     In The Change Ma" &
    "ster Text Box"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label17.Location = New System.Drawing.Point(6, 38)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(135, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "2. Launch Sixaxis Pair Tool"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label18.Location = New System.Drawing.Point(6, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(222, 13)
        Me.Label18.TabIndex = 30
        Me.Label18.Text = "4. Click Update, Remove Adaptor + Controller"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label19.Location = New System.Drawing.Point(6, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(186, 13)
        Me.Label19.TabIndex = 31
        Me.Label19.Text = "1. Connect Adaptor and Start Logging"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Local Firmware Version:"
        '
        'LocalFirmwareVersionLabel
        '
        Me.LocalFirmwareVersionLabel.AutoSize = True
        Me.LocalFirmwareVersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocalFirmwareVersionLabel.Location = New System.Drawing.Point(133, 9)
        Me.LocalFirmwareVersionLabel.Name = "LocalFirmwareVersionLabel"
        Me.LocalFirmwareVersionLabel.Size = New System.Drawing.Size(37, 13)
        Me.LocalFirmwareVersionLabel.TabIndex = 34
        Me.LocalFirmwareVersionLabel.Text = "None"
        '
        'FlashFirmwareButton
        '
        Me.FlashFirmwareButton.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.FlashFirmwareButton.Enabled = False
        Me.FlashFirmwareButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlashFirmwareButton.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlashFirmwareButton.ForeColor = System.Drawing.Color.Black
        Me.FlashFirmwareButton.Location = New System.Drawing.Point(7, 137)
        Me.FlashFirmwareButton.Name = "FlashFirmwareButton"
        Me.FlashFirmwareButton.Size = New System.Drawing.Size(217, 49)
        Me.FlashFirmwareButton.TabIndex = 40
        Me.FlashFirmwareButton.Text = "Flash Firmware"
        Me.FlashFirmwareButton.UseVisualStyleBackColor = False
        '
        'FirmwareSelectionBox
        '
        Me.FirmwareSelectionBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.FirmwareSelectionBox.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.FirmwareSelectionBox.FormattingEnabled = True
        Me.FirmwareSelectionBox.Location = New System.Drawing.Point(7, 79)
        Me.FirmwareSelectionBox.Name = "FirmwareSelectionBox"
        Me.FirmwareSelectionBox.Size = New System.Drawing.Size(217, 21)
        Me.FirmwareSelectionBox.TabIndex = 41
        Me.FirmwareSelectionBox.TabStop = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label23.Location = New System.Drawing.Point(5, 193)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(77, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Current Status:"
        '
        'FlashStatusLabel
        '
        Me.FlashStatusLabel.AutoSize = True
        Me.FlashStatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlashStatusLabel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FlashStatusLabel.Location = New System.Drawing.Point(5, 206)
        Me.FlashStatusLabel.Name = "FlashStatusLabel"
        Me.FlashStatusLabel.Size = New System.Drawing.Size(37, 13)
        Me.FlashStatusLabel.TabIndex = 44
        Me.FlashStatusLabel.Text = "None"
        '
        'BootloaderLabel
        '
        Me.BootloaderLabel.AutoSize = True
        Me.BootloaderLabel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.BootloaderLabel.Location = New System.Drawing.Point(8, 104)
        Me.BootloaderLabel.Name = "BootloaderLabel"
        Me.BootloaderLabel.Size = New System.Drawing.Size(74, 13)
        Me.BootloaderLabel.TabIndex = 45
        Me.BootloaderLabel.Text = "bootloader.bin"
        '
        'PartitionTableLabel
        '
        Me.PartitionTableLabel.AutoSize = True
        Me.PartitionTableLabel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.PartitionTableLabel.Location = New System.Drawing.Point(137, 104)
        Me.PartitionTableLabel.Name = "PartitionTableLabel"
        Me.PartitionTableLabel.Size = New System.Drawing.Size(87, 13)
        Me.PartitionTableLabel.TabIndex = 46
        Me.PartitionTableLabel.Text = "partition-table.bin"
        '
        'ProgrammingLogTextbox
        '
        Me.ProgrammingLogTextbox.Location = New System.Drawing.Point(6, 19)
        Me.ProgrammingLogTextbox.Multiline = True
        Me.ProgrammingLogTextbox.Name = "ProgrammingLogTextbox"
        Me.ProgrammingLogTextbox.ReadOnly = True
        Me.ProgrammingLogTextbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ProgrammingLogTextbox.Size = New System.Drawing.Size(174, 245)
        Me.ProgrammingLogTextbox.TabIndex = 47
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(41, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Refresh Port List"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.OTADataLabel)
        Me.GroupBox1.Controls.Add(Me.BulkProgramCheckBox)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.Controls.Add(Me.FailCountLabel)
        Me.GroupBox1.Controls.Add(Me.SuccessCountLabel)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.FlashFirmwareButton)
        Me.GroupBox1.Controls.Add(Me.FirmwareSelectionBox)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.FlashStatusLabel)
        Me.GroupBox1.Controls.Add(Me.BootloaderLabel)
        Me.GroupBox1.Controls.Add(Me.PartitionTableLabel)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.GroupBox1.Location = New System.Drawing.Point(513, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(232, 276)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Update Firmware"
        '
        'OTADataLabel
        '
        Me.OTADataLabel.AutoSize = True
        Me.OTADataLabel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.OTADataLabel.Location = New System.Drawing.Point(8, 121)
        Me.OTADataLabel.Name = "OTADataLabel"
        Me.OTADataLabel.Size = New System.Drawing.Size(95, 13)
        Me.OTADataLabel.TabIndex = 66
        Me.OTADataLabel.Text = "ota_data_initial.bin"
        '
        'BulkProgramCheckBox
        '
        Me.BulkProgramCheckBox.AutoSize = True
        Me.BulkProgramCheckBox.Enabled = False
        Me.BulkProgramCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BulkProgramCheckBox.ForeColor = System.Drawing.Color.Red
        Me.BulkProgramCheckBox.Location = New System.Drawing.Point(122, 54)
        Me.BulkProgramCheckBox.Name = "BulkProgramCheckBox"
        Me.BulkProgramCheckBox.Size = New System.Drawing.Size(101, 17)
        Me.BulkProgramCheckBox.TabIndex = 63
        Me.BulkProgramCheckBox.Text = "Bulk Program"
        Me.BulkProgramCheckBox.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"HW1", "HW2"})
        Me.ComboBox1.Location = New System.Drawing.Point(8, 52)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox1.TabIndex = 65
        Me.ComboBox1.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label24.Location = New System.Drawing.Point(120, 230)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(111, 13)
        Me.Label24.TabIndex = 64
        Me.Label24.Text = "Flashing Progress:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(123, 246)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 23)
        Me.ProgressBar1.TabIndex = 63
        '
        'FailCountLabel
        '
        Me.FailCountLabel.AutoSize = True
        Me.FailCountLabel.ForeColor = System.Drawing.Color.Black
        Me.FailCountLabel.Location = New System.Drawing.Point(82, 259)
        Me.FailCountLabel.Name = "FailCountLabel"
        Me.FailCountLabel.Size = New System.Drawing.Size(13, 13)
        Me.FailCountLabel.TabIndex = 60
        Me.FailCountLabel.Text = "0"
        '
        'SuccessCountLabel
        '
        Me.SuccessCountLabel.AutoSize = True
        Me.SuccessCountLabel.ForeColor = System.Drawing.Color.Black
        Me.SuccessCountLabel.Location = New System.Drawing.Point(82, 245)
        Me.SuccessCountLabel.Name = "SuccessCountLabel"
        Me.SuccessCountLabel.Size = New System.Drawing.Size(13, 13)
        Me.SuccessCountLabel.TabIndex = 59
        Me.SuccessCountLabel.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(6, 244)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(82, 13)
        Me.Label20.TabIndex = 58
        Me.Label20.Text = "Success Count:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(6, 257)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 57
        Me.Label15.Text = "Fail Count:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label14.Location = New System.Drawing.Point(6, 220)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(219, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "-----------------------------------------------------"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label13.Location = New System.Drawing.Point(5, 231)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Statistics:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label11.Location = New System.Drawing.Point(8, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(164, 13)
        Me.Label11.TabIndex = 54
        Me.Label11.Text = "View ESP32 Flashing Guide"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label5.Location = New System.Drawing.Point(6, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(219, 13)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "-----------------------------------------------------"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.ProgrammingLogTextbox)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.GroupBox2.Location = New System.Drawing.Point(321, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(186, 280)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Programming Logs"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.PrintMACCheckBox)
        Me.GroupBox3.Controls.Add(Me.CopyMACToClipboardLabel)
        Me.GroupBox3.Controls.Add(Me.BTMacAddressTextbox)
        Me.GroupBox3.Controls.Add(Me.SerialLogTextbox)
        Me.GroupBox3.Controls.Add(Me.LogStatusLabel)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.ESP32FirmwareVersionLabel)
        Me.GroupBox3.Controls.Add(Me.AutoscrollCheckbox)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.GroupBox3.Location = New System.Drawing.Point(15, 64)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(300, 361)
        Me.GroupBox3.TabIndex = 52
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Serial Logs"
        '
        'PrintMACCheckBox
        '
        Me.PrintMACCheckBox.AutoSize = True
        Me.PrintMACCheckBox.Enabled = False
        Me.PrintMACCheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintMACCheckBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PrintMACCheckBox.Location = New System.Drawing.Point(212, 288)
        Me.PrintMACCheckBox.Name = "PrintMACCheckBox"
        Me.PrintMACCheckBox.Size = New System.Drawing.Size(82, 17)
        Me.PrintMACCheckBox.TabIndex = 54
        Me.PrintMACCheckBox.Text = "Print MAC"
        Me.PrintMACCheckBox.UseVisualStyleBackColor = True
        '
        'CopyMACToClipboardLabel
        '
        Me.CopyMACToClipboardLabel.AutoSize = True
        Me.CopyMACToClipboardLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CopyMACToClipboardLabel.Enabled = False
        Me.CopyMACToClipboardLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyMACToClipboardLabel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CopyMACToClipboardLabel.Location = New System.Drawing.Point(153, 338)
        Me.CopyMACToClipboardLabel.Name = "CopyMACToClipboardLabel"
        Me.CopyMACToClipboardLabel.Size = New System.Drawing.Size(141, 13)
        Me.CopyMACToClipboardLabel.TabIndex = 53
        Me.CopyMACToClipboardLabel.Text = "Copy MAC To Clipboard"
        Me.CopyMACToClipboardLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BTMacAddressTextbox
        '
        Me.BTMacAddressTextbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTMacAddressTextbox.Location = New System.Drawing.Point(98, 306)
        Me.BTMacAddressTextbox.Name = "BTMacAddressTextbox"
        Me.BTMacAddressTextbox.ReadOnly = True
        Me.BTMacAddressTextbox.Size = New System.Drawing.Size(196, 31)
        Me.BTMacAddressTextbox.TabIndex = 53
        Me.BTMacAddressTextbox.TabStop = False
        Me.BTMacAddressTextbox.Text = "None / Not Found"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.LaunchSixaxisTool)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.GroupBox4.Location = New System.Drawing.Point(513, 294)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(232, 160)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "PS3 Controller Pairing"
        '
        'Timer3
        '
        Me.Timer3.Interval = 10
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(12, 470)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(648, 13)
        Me.Label21.TabIndex = 53
        Me.Label21.Text = "HOTKEYS: S = Start Logging, X = Stop Logging, W = Program, R = Reset, N = Reset + " &
    "Start Logging, P = Refresh Ports, A = Advanced"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label22.Location = New System.Drawing.Point(11, 20)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(169, 13)
        Me.Label22.TabIndex = 54
        Me.Label22.Text = "Adaptor Connection Diagram"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.GroupBox5.Location = New System.Drawing.Point(321, 350)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(186, 75)
        Me.GroupBox5.TabIndex = 53
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tools"
        '
        'SoftwareVersionLabel
        '
        Me.SoftwareVersionLabel.AutoSize = True
        Me.SoftwareVersionLabel.ForeColor = System.Drawing.SystemColors.Desktop
        Me.SoftwareVersionLabel.Location = New System.Drawing.Point(320, 457)
        Me.SoftwareVersionLabel.Name = "SoftwareVersionLabel"
        Me.SoftwareVersionLabel.Size = New System.Drawing.Size(22, 13)
        Me.SoftwareVersionLabel.TabIndex = 61
        Me.SoftwareVersionLabel.Text = "2.2"
        '
        'UpdateSoftwareLabel
        '
        Me.UpdateSoftwareLabel.AutoSize = True
        Me.UpdateSoftwareLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.UpdateSoftwareLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateSoftwareLabel.ForeColor = System.Drawing.Color.Red
        Me.UpdateSoftwareLabel.Location = New System.Drawing.Point(373, 457)
        Me.UpdateSoftwareLabel.Name = "UpdateSoftwareLabel"
        Me.UpdateSoftwareLabel.Size = New System.Drawing.Size(134, 13)
        Me.UpdateSoftwareLabel.TabIndex = 62
        Me.UpdateSoftwareLabel.Text = "New Version Available"
        Me.UpdateSoftwareLabel.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(391, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "Prog Baud:"
        '
        'ProgBaudRateTextbox
        '
        Me.ProgBaudRateTextbox.Location = New System.Drawing.Point(452, 36)
        Me.ProgBaudRateTextbox.Name = "ProgBaudRateTextbox"
        Me.ProgBaudRateTextbox.Size = New System.Drawing.Size(55, 20)
        Me.ProgBaudRateTextbox.TabIndex = 64
        Me.ProgBaudRateTextbox.TabStop = False
        Me.ProgBaudRateTextbox.Text = "460800"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(761, 491)
        Me.Controls.Add(Me.ProgBaudRateTextbox)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.UpdateSoftwareLabel)
        Me.Controls.Add(Me.SoftwareVersionLabel)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LocalFirmwareVersionLabel)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.COMPortSelectionBox)
        Me.Controls.Add(Me.ResetButton)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LogBaudRateTextbox)
        Me.Controls.Add(Me.StopLoggingButton)
        Me.Controls.Add(Me.StartLoggingButton)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BlueRetro Helper"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SerialLogTextbox As TextBox
    Friend WithEvents SerialPort1 As IO.Ports.SerialPort
    Friend WithEvents Label1 As Label
    Friend WithEvents AutoscrollCheckbox As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents StartLoggingButton As Button
    Friend WithEvents StopLoggingButton As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents LogStatusLabel As Label
    Friend WithEvents ESP32FirmwareVersionLabel As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents LogBaudRateTextbox As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ResetButton As Button
    Friend WithEvents COMPortSelectionBox As ComboBox
    Friend WithEvents LaunchSixaxisTool As Button
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents LocalFirmwareVersionLabel As Label
    Friend WithEvents FlashFirmwareButton As Button
    Friend WithEvents FirmwareSelectionBox As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents FlashStatusLabel As Label
    Friend WithEvents BootloaderLabel As Label
    Friend WithEvents PartitionTableLabel As Label
    Friend WithEvents ProgrammingLogTextbox As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents BTMacAddressTextbox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Timer3 As Timer
    Friend WithEvents Label13 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents FailCountLabel As Label
    Friend WithEvents SuccessCountLabel As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents CopyMACToClipboardLabel As Label
    Friend WithEvents PrintMACCheckBox As CheckBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents SoftwareVersionLabel As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label24 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents UpdateSoftwareLabel As Label
    Friend WithEvents BulkProgramCheckBox As CheckBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ProgBaudRateTextbox As TextBox
    Friend WithEvents OTADataLabel As Label
End Class
