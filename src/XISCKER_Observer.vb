Imports System.IO
Imports System.ComponentModel
Imports System.Media

Public Class XISCKER_Observer

	''' <summary>
	''' Sized for the 26-byte RISCKER frame. A CISCKER frame fills only bytes 0 to 21.
	''' </summary>
	Dim Rx_Byte_Array(0 To 25) As Byte
	Dim Opcode_R, Rd, Rs, Rt, Imm, Funct, CCR As String
	Dim Control_Labels_list As New List(Of Label)
	''' <summary>
	''' Zero until Send is pressed, so connecting sends an input word of 0 with the configuration.
	''' </summary>
	Dim IPBytes(0 To 1) As Byte
	Dim Conf_Byte As Byte
	Private Sub Observer_Form_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

		' Fills combobox with available COM ports
		For Each port_name As String In My.Computer.Ports.SerialPortNames
			COM_ComboBox.Items.Add(port_name)
		Next port_name
		' Selects first COM name, catches exception of no COM ports available
		Try
			' With no ports, Items(0) throws and the warning is shown instead.
			COM_ComboBox.SelectedItem = COM_ComboBox.Items(0)
		Catch ex As Exception
			MessageBox.Show("There are no COM Ports Available. Connect a device and refresh the COM Ports list.", "COM Port Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
		End Try

		' Sets Configuration byte to 0
		ConfByte_ComboBox.SelectedIndex = 0

		'Test for processor in used in IDE
		If XISCKER_ASM.IsCISCKER = True Then
			' Frame length determines the received bytes threshold
			SerialPort.ReceivedBytesThreshold = 22
			' Adds CCR flag values to  labels
			Control_Labels_list.Add(HLabel)
			Control_Labels_list.Add(ILabel)
			Control_Labels_list.Add(NLabel)
			Control_Labels_list.Add(ZLabel)
			Control_Labels_list.Add(VLabel)
			Control_Labels_list.Add(CLabel)
			' Changes form tittle and location of objects
			Me.Text = "CISCKER Observer"
			ConfByte_ComboBox.Location = New Point(520, 124)
			SendBtn.Location = New Point(29, 485)
			InputPort_Txt.Location = New Point(29, 457)
			Diagram.Image = My.Resources.CISCKER_Observer
			MARLabel.Visible = True
			SP_C_Label.Visible = True
			PC_C_Label.Visible = True
			ALU_C_Label.Visible = True
			Opcode_C_Label.Visible = True
			ACCALabel.Visible = True
			ACCBLabel.Visible = True
			ACCDLabel.Visible = True
			IXLabel.Visible = True
			MMLabel.Visible = True
			Tmr1_C_Label.Visible = True
			Tmr2_C_Label.Visible = True
			OP_C_Label.Visible = True
		Else
			' Changes form tittle and location of objects
			Me.Text = "RISCKER Observer"
			' This must equal the 26-byte frame length read in SerialPort_DataReceived.
			SerialPort.ReceivedBytesThreshold = 26
			' Adds Interrupt and peripheral labels to display change in state.
			Control_Labels_list.Add(TRST2)
			Control_Labels_list.Add(TRST1)
			Control_Labels_list.Add(TMRE2)
			Control_Labels_list.Add(TMRE1)
			Control_Labels_list.Add(PR2_2)
			Control_Labels_list.Add(PR2_1)
			Control_Labels_list.Add(PR1_2)
			Control_Labels_list.Add(PR1_1)
			Control_Labels_list.Add(EIE2)
			Control_Labels_list.Add(EIE1)
			Control_Labels_list.Add(TIE2)
			Control_Labels_list.Add(TIE1)
			Control_Labels_list.Add(EIRST2)
			Control_Labels_list.Add(EIRST1)
			Control_Labels_list.Add(TIRST2)
			Control_Labels_list.Add(TIRST1)
			' Changes location of objects
			ConfByte_ComboBox.Location = New Point(332, 125)
			SendBtn.Location = New Point(7, 463)
			InputPort_Txt.Location = New Point(7, 423)
			Diagram.Image = My.Resources.RISCKER_Observer
			SP_R_Label.Visible = True
			PC_R_Label.Visible = True
			ALU_R_Label.Visible = True
			InstrLabel.Visible = True
			RG0Label.Visible = True
			RG1Label.Visible = True
			RCLabel.Visible = True
			WriteDataLabel.Visible = True
			MemDataLabel.Visible = True
			Tmr1_R_Label.Visible = True
			Tmr2_R_Label.Visible = True
			OP_R_Label.Visible = True
		End If
		' Makes Interrupt and Peripherals labels visible
		For Each Rx_label In Control_Labels_list
			Rx_label.Visible = True
		Next
	End Sub

	Private Sub RefreshCOM_Btn_Click(sender As Object, e As System.EventArgs) Handles RefreshCOM_Btn.Click
		' Refreshes Ports list
		COM_ComboBox.Items.Clear()
		For Each port_name As String In My.Computer.Ports.SerialPortNames
			COM_ComboBox.Items.Add(port_name)
		Next port_name
	End Sub

	Private Sub Define_LogFile_Click(sender As Object, e As System.EventArgs) Handles Define_LogFile.Click
		' Filters and prepares Log file to save incoming data from Processor
		SaveLogDialog.Filter = "Comma Separated Values (*.csv)|*.csv"
		SaveLogDialog.DefaultExt = ".csv"
		SaveLogDialog.Title = "Log File Save Directory"
		SaveLogDialog.ShowDialog()
	End Sub

	Private Sub SaveLogDialog_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles SaveLogDialog.FileOk
		Try
			' Writes Header to CSV file
			Using MyWriter = New StreamWriter(SaveLogDialog.FileName, False)
				If XISCKER_ASM.IsCISCKER = True Then
					MyWriter.Write("PC,MAR,OPCODE,MM,ALU Result,ACCA,ACCB,ACCD,IX,Half-Carry,Interrupt Mask,Negative,Zero,Overflow,Carry,SP,OP,TMR1,TMR2,IP" & vbNewLine)
				Else
					' The column order here must match the row order written in SaveLogFile.
					MyWriter.Write("PC,OPCODE,RD,RS,RT,IMM,FUNCTION,ALUREG,MEMDATA,WRITEDATA,RG0,RG1,SP,OP,RC,TMR1,TMR2,IP" & vbNewLine)
				End If
			End Using
			' Catches exception of file being used by another process
		Catch ex As Exception
			SystemSounds.Exclamation.Play()
			MessageBox.Show("Log file (" & SaveLogDialog.FileName & ") is being used in another process.", "Log File Conflict", MessageBoxButtons.OK, MessageBoxIcon.Error)
			' Clearing the name makes Connect refuse logging until a new file is chosen.
			SaveLogDialog.FileName = ""
		End Try
	End Sub

	Private Sub ConfByte_ComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ConfByte_ComboBox.SelectedIndexChanged
		' Selectindex of combobox corresponds to the appropriate configuration byte value
		Conf_Byte = ConfByte_ComboBox.SelectedIndex

		' If serial port is open, sends configuration byte
		If SerialPort.IsOpen = True Then Write_SerialPort()
	End Sub

	Private Sub Connect_ToolStripBtn_Click(sender As Object, e As System.EventArgs) Handles Connect_ToolStripBtn.Click

		' If Serial port is NOT open
		If SerialPort.IsOpen = False Then

			' Checks if a valid log file has been set in case saving log is enabled
			If RecordPause_ToolStripBtn.Checked = True Then
				If SaveLogDialog.FileName = "" Then
					MessageBox.Show("Log cannot be saved without specifying a valid Log File, disable data logging or define a valid file name.", "Log File name invalid", MessageBoxButtons.OK, MessageBoxIcon.Error)
					Exit Sub
				End If
			End If


			' In case log file is not specified, disables data logging
			If SaveLogDialog.FileName = "" Then RecordPause_ToolStripBtn.Enabled = False

			' Tries to open selected serial port, if an error, shows exception error
			Try
				SerialPort.PortName = COM_ComboBox.SelectedItem
				' The combo text is converted to Integer here. Non-numeric text throws and is
				' reported like an open failure.
				SerialPort.BaudRate = BaudRate_ComboBox.Text
				SerialPort.Open()
			Catch ex As Exception
				SystemSounds.Exclamation.Play()
				MessageBox.Show("Port could not be opened." & vbNewLine & "Port Name: " & COM_ComboBox.SelectedItem & vbNewLine & "Baud Rate: " & BaudRate_ComboBox.SelectedItem, "Port Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
				Exit Sub ' If did not open, no need to retrieve any data, returns to Main thread
			End Try

			' Sends configuration byte
			Write_SerialPort()

			' Changes button choices accordingly.
			Connect_ToolStripBtn.ToolTipText = "Disconnect"
			COM_ComboBox.Enabled = False
			RefreshCOM_Btn.Enabled = False
			BaudRate_ComboBox.Enabled = False
			InputPort_Txt.Enabled = True
			SendBtn.Enabled = True
			Define_LogFile.Enabled = False
			Connect_ToolStripBtn.Image = My.Resources.Connect
			InputPort_Txt.Focus()

			' If Serial Port is open
		Else

			' Closes serial port and changes button options accordingly
			SerialPort.Close()
			Connect_ToolStripBtn.ToolTipText = "Connect"
			COM_ComboBox.Enabled = True
			RefreshCOM_Btn.Enabled = True
			BaudRate_ComboBox.Enabled = True
			InputPort_Txt.Enabled = False
			SendBtn.Enabled = False
			Define_LogFile.Enabled = True
			Connect_ToolStripBtn.Image = My.Resources.Disconnect

			' Re-enables the data logging option
			RecordPause_ToolStripBtn.Enabled = True

		End If
	End Sub

	' Handles Data received by serial port and sends to display
	Private Sub SerialPort_DataReceived(sender As System.Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort.DataReceived

		' The lock keeps a frame from being read into the array while the window decodes it.
		SyncLock Rx_Byte_Array
			' CISCKER frames are 22 bytes long
			If XISCKER_ASM.IsCISCKER Then
				' Only the last complete frame in the buffer is decoded, and a partial frame stays
				' queued for the next event. If no full frame was waiting, the array still holds the
				' previous frame, and that frame is decoded again.
				While SerialPort.BytesToRead >= 22
					SerialPort.Read(Rx_Byte_Array, 0, 22)
				End While
			Else
				' RISCKER frames are 26 bytes long
				While SerialPort.BytesToRead >= 26
					SerialPort.Read(Rx_Byte_Array, 0, 26)
				End While
			End If
		End SyncLock

		' Sends data received
		Received_Data(Rx_Byte_Array)
	End Sub

	' Sets Record/Pause button state according to states and tips for the operator
	Private Sub RecordPause_ToolStripBtn_Click(sender As Object, e As System.EventArgs) Handles RecordPause_ToolStripBtn.Click
		' CheckOnClick has already toggled Checked when Click fires, so this reads the new state.
		If RecordPause_ToolStripBtn.Checked = True Then
			RecordPause_ToolStripBtn.Image = My.Resources.Pause
			RecordPause_ToolStripBtn.ToolTipText = "Pause Log"
		Else
			RecordPause_ToolStripBtn.Image = My.Resources.Capture
			RecordPause_ToolStripBtn.ToolTipText = "Log Data"
		End If
	End Sub

	' Data_Received handles data serial port interaction
	Delegate Sub ThreadSafeCall(ByVal DataIn() As Byte)
	Private Sub Received_Data(ByVal DataIn() As Byte)

		' Handles Thread differences
		If Me.InvokeRequired = True Then
			' DataReceived runs off the UI thread, so controls may only be touched through
			' BeginInvoke. It does not wait for the window: closing the port waits for this thread,
			' and a wait for the window there would hang both.
			Dim d As New ThreadSafeCall(AddressOf Received_Data)
			Me.BeginInvoke(d, New Object() {DataIn})
			' A frame still queued when the port is closed is not shown.
		ElseIf SerialPort.IsOpen Then

			SyncLock Rx_Byte_Array
				' CISCKER data decoder and Display
				If XISCKER_ASM.IsCISCKER Then
					CISCKER_DecodeandDisplay()

					' RISCKER data decoder and Display
				Else
					RISCKER_DecodeandDisplay()
				End If
			End SyncLock

			' If Data Logging
			If RecordPause_ToolStripBtn.Checked = True Then SaveLogFile()

		End If
	End Sub

	' Decodes and displays data received from RISCKER serial port
	Private Sub RISCKER_DecodeandDisplay()
		' Program Counter
		PC_R_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(1) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(0))

		' Decodes received bytes and converts them to its binary string
		Dim Instruction As String = Str2Bin(Rx_Byte_Array(5), 8) & Str2Bin(Rx_Byte_Array(4), 8) & Str2Bin(Rx_Byte_Array(3), 8) & Str2Bin(Rx_Byte_Array(2), 8)

		' Separates Instruction frames
		Opcode_R = Instruction.Substring(0, 4)
		' Fields missing from an instruction form are left as empty strings. This keeps the CSV
		' row at a fixed column count.
		If Opcode_R = "0001" Then
			Rd = ""
			Rs = ""
			Rt = ""
			Imm = Instruction.Substring(4, 28)
			Funct = ""
		Else
			Rd = Instruction.Substring(4, 6)
			If Opcode_R = "0111" Then
				Rs = ""
				Rt = ""
				Imm = Instruction.Substring(10, 22)
				Funct = ""
			Else
				Rs = Instruction.Substring(10, 6)
				If Opcode_R = "0000" Then
					Rt = Instruction.Substring(16, 6)
					Imm = ""
					Funct = Instruction.Substring(22, 10)
				Else
					Rt = ""
					Imm = Instruction.Substring(16, 16)
					Funct = ""
				End If
			End If
		End If
		InstrLabel.Text = Opcode_R & " " & Rd & " " & Rs & " " & Rt & " " & Funct & " " & Imm

		' Arithmetic unit result
		ALU_R_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(7) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(6))

		' Registers
		MemDataLabel.Text = Str2Hex(Rx_Byte_Array(9)) & Str2Hex(Rx_Byte_Array(8))
		WriteDataLabel.Text = Str2Hex(Rx_Byte_Array(11)) & Str2Hex(Rx_Byte_Array(10))
		RG0Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(13) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(12))
		RG1Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(15) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(14))
		SP_R_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(17) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(16))
		OP_R_Label.Text = Str2Hex(Rx_Byte_Array(19)) & Str2Hex(Rx_Byte_Array(18))
		RCLabel.Text = Str2Hex(Rx_Byte_Array(21)) & Str2Hex(Rx_Byte_Array(20))

		' Interrupt and peripheral states
		Dim Stream As String = Str2Bin(Rx_Byte_Array(21), 8) & Str2Bin(Rx_Byte_Array(20), 8)
		For j As Integer = 0 To 15
			If Stream(j) = "1" Then
				' Sets corresponding labels to blue font color depending on which pin corresponds to each state
				Control_Labels_list.Item(j).ForeColor = Color.Blue
			Else
				Control_Labels_list.Item(j).ForeColor = Color.Red
			End If
		Next

		' Timers 1 and 2
		Tmr1_R_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(23) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(22))
		Tmr2_R_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(25) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(24))
	End Sub

	' Decodes and displays data received from CISCKER serial port
	Private Sub CISCKER_DecodeandDisplay()
		' Communication registers
		PC_C_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(1) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(0))
		MARLabel.Text = System.Convert.ToUInt16(Rx_Byte_Array(3) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(2))
		Opcode_C_Label.Text = Str2Hex(Rx_Byte_Array(4))
		MMLabel.Text = Str2Hex(Rx_Byte_Array(6)) & Str2Hex(Rx_Byte_Array(5))
		ALU_C_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(8) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(7))
		' ACCD is built the other way round from every other pair: byte 9 (ACCA) is the high byte
		' and byte 10 (ACCB) the low one. For example, ACCA 12h and ACCB 34h give 4660.
		ACCDLabel.Text = System.Convert.ToUInt16(Rx_Byte_Array(10)) + System.Convert.ToUInt16(Rx_Byte_Array(9) * 256)
		ACCALabel.Text = Str2Hex(Rx_Byte_Array(9))
		ACCBLabel.Text = Str2Hex(Rx_Byte_Array(10))
		IXLabel.Text = System.Convert.ToUInt16(Rx_Byte_Array(12) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(11))

		' CCR Byte and labels
		CCR = Str2Bin(Rx_Byte_Array(13), 8)
		' Changes CCR labels according to read CCR states
		For i As Integer = 0 To 5
			If CCR(i) = "1" Then
				Control_Labels_list(i).ForeColor = Color.Blue
			Else
				Control_Labels_list(i).ForeColor = Color.Red
			End If
		Next

		' Stack pointer
		SP_C_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(15) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(14))

		' Output port
		OP_C_Label.Text = Str2Hex(Rx_Byte_Array(17)) & Str2Hex(Rx_Byte_Array(16))

		' Timers 1 and 2
		Tmr1_C_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(19) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(18))
		Tmr2_C_Label.Text = System.Convert.ToUInt16(Rx_Byte_Array(21) * 256) + System.Convert.ToUInt16(Rx_Byte_Array(20))
	End Sub

	' Writes a CSV file to the user-selected location including the system state and available data
	Private Sub SaveLogFile()
		Try
			' Opened in append mode for each frame, so the file is held only while one row is
			' written.
			Using MyWriter = New StreamWriter(SaveLogDialog.FileName, True)
				If XISCKER_ASM.IsCISCKER Then
					MyWriter.WriteLine(PC_C_Label.Text & "," & MARLabel.Text & "," & Opcode_C_Label.Text & "," & MMLabel.Text & "," & ALU_C_Label.Text & _
					                   "," & ACCALabel.Text & "," & ACCBLabel.Text & "," & ACCDLabel.Text & "," & IXLabel.Text & "," & CCR.Substring(0, 1) & "," & CCR.Substring(1, 1) & _
					                   "," & CCR.Substring(2, 1) & "," & CCR.Substring(3, 1) & "," & CCR.Substring(4, 1) & "," & CCR.Substring(5, 1) & "," & SP_C_Label.Text & _
					                   "," & OP_C_Label.Text & "," & Tmr1_C_Label.Text & "," & Tmr2_C_Label.Text & "," & InputPort_Txt.Text)
				Else
					MyWriter.WriteLine(PC_R_Label.Text & "," & Opcode_R & "," & Rd & "," & Rs & "," & Rt & "," & Imm & "," & Funct & _
					                   "," & ALU_R_Label.Text & "," & MemDataLabel.Text & "," & WriteDataLabel.Text & "," & RG0Label.Text & _
					                   "," & RG1Label.Text & "," & SP_R_Label.Text & "," & OP_R_Label.Text & "," & RCLabel.Text & _
					                   "," & Tmr1_R_Label.Text & "," & Tmr2_R_Label.Text & "," & InputPort_Txt.Text)
				End If
				MyWriter.Flush()
				MyWriter.Close()
			End Using
		Catch ex As Exception
			SystemSounds.Exclamation.Play()
			MessageBox.Show("Log file (" & SaveLogDialog.FileName & ") is being used in another process. Therefore the incoming states will not be logged." & vbNewLine & "Make sure to close the process using the log file before continuing", "Log File Conflict", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	' Intended to send formatted data, Best effort implementation for sending characters to the Input Port in UART
	Private Sub SendBtn_Click(sender As Object, e As System.EventArgs) Handles SendBtn.Click
		' Converts String to Number
		Try
			' A UInt16 gives exactly two bytes in machine order. For example, 65534 gives FEh,
			' FFh. If parsing fails, IPBytes keeps its previous value, and that value is still
			' sent below.
			IPBytes = System.BitConverter.GetBytes(NumericalBase(InputPort_Txt.Text))
		Catch ex As Exception
			MessageBox.Show("The value corresponding to the Input Port is not valid, change it to a 16bit formatted word." & vbNewLine & _
			                "i.e FFFFh, 111111111111111b, 177777o or 65535", _
							"Input port data not valid", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try

		' First Byte conforms the Input Port, the Second defines the Configuration Byte
		Write_SerialPort()
	End Sub

	' Writes Configuration and or Input port serial data
	Private Sub Write_SerialPort()
		Try
			' The low byte of the input word is sent first, then the high byte, then the
			' configuration setting.
			SerialPort.Write(IPBytes, 0, 1)
			SerialPort.Write(IPBytes, 1, 1)
			SerialPort.Write({Conf_Byte}, 0, 1)
		Catch ex As Exception
			SystemSounds.Exclamation.Play()
			MessageBox.Show("Data could not be sent. Verify the system connection and data format", "Port write error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	' Decodes and parses Byte values to two character Hex string
	Private Function Str2Hex(ByVal strByte As Byte) As String
		' Convert.ToString gives lowercase digits without padding. For example, 10 becomes "a" and
		' then "0A".
		Str2Hex = UCase(Convert.ToString(strByte, 16))
		' If single digit
		If Str2Hex.Length = 1 Then Str2Hex = "0" & Str2Hex
	End Function

	''' <summary>
	''' Closing the port stops further DataReceived events while the form is torn down.
	''' </summary>
	Private Sub XISCKER_Observer_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		' Closes Serial Port
		If SerialPort.IsOpen = True Then SerialPort.Close()
		' Clears Label List
		Control_Labels_list.Clear()
		' Clears Port Bytes
		IPBytes = New Byte() {0, 0}
	End Sub

	' Number string string to Binary
	Public Function Str2Bin(ByVal strOP As String, Optional ByVal NumOfBits As Byte = 16, Optional ByVal Signed As Boolean = False) As String
		' Initializes variables
		Dim Number As Integer
		' Unsigned values must lie in 0 to 2^NumOfBits - 1. Signed values must lie in
		' -2^(NumOfBits-1) to 2^(NumOfBits-1) - 1. The result is "%" for non-numeric input and
		' "min" or "max" when out of range. For example, ("5", 8) gives "00000101".
		Dim BitWeigth As Double
		Dim k As Byte

		' Checks if number is signed
		If Signed = True Then
			Try
				Number = CType(strOP, Integer)
				k = NumOfBits - 1
			Catch ex As Exception
				Return "%"
			End Try
		Else
			Try
				Number = System.Convert.ToUInt32(strOP)
				k = NumOfBits
			Catch ex As Exception
				Return "%"
			End Try
		End If

		' Initializes output variable
		Str2Bin = ""

		' Checks if number does not exceeds the maximum or minimum value allocated in the specified bit length
		If Number < -2 ^ k Then
			Str2Bin = "min"
		ElseIf Number > 2 ^ k - 1 Then
			Str2Bin = "max"
		Else
			' Checks if number is negative
			If Signed = True And Number < 0 Then
				' Two's complement: the sign bit is written, then the remaining k bits of Number +
				' 2^k. For example, -3 in 8 bits gives "1" & "1111101" (125).
				Str2Bin = "1"
				' For negative numbers adds the maximum value of allocated bits until the result is positive
				Number = Number + 2 ^ k
				' Defines the weight of most significant bit
				BitWeigth = 2 ^ (k - 1)
			Else
				BitWeigth = 2 ^ (NumOfBits - 1)
			End If
			' Calculates binary digits
			Do While BitWeigth >= 1
				' Each quotient is 0 or 1, because Number is always below twice BitWeigth.
				Str2Bin = Str2Bin & Fix(Number / BitWeigth)
				Number = Number - BitWeigth * Fix(Number / BitWeigth)
				BitWeigth = BitWeigth / 2
			Loop
			' If Number of bits does not correspond to the specified, append Zeros
			If Str2Bin.Length < NumOfBits Then Str2Bin = "0" & Str2Bin
		End If
	End Function


	''' <summary>
	''' Only lowercase suffixes h, b and o choose a base. Anything else is parsed as decimal. For
	''' example, "177777o" is 65535. An empty string, bad digits, or a value above 65535 throws to
	''' the caller.
	''' </summary>
	Public Function NumericalBase(ByVal Number As String) As UInt16
		If Number.Last = "h" Then
			Number = Replace(Number, Number.Last, "")
			Return System.Convert.ToUInt16(Number, 16)
		ElseIf Number.Last = "b" Then
			Number = Replace(Number, Number.Last, "")
			Return System.Convert.ToUInt16(Number, 2)
		ElseIf Number.Last = "o" Then
			Number = Replace(Number, Number.Last, "")
			Return System.Convert.ToUInt16(Number, 8)
		Else
			Return System.Convert.ToUInt16(Number, 10)
		End If
	End Function

End Class
