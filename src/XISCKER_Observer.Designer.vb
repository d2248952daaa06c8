<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XISCKER_Observer
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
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
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XISCKER_Observer))
		Me.SendBtn = New System.Windows.Forms.Button()
		Me.InputPort_Txt = New System.Windows.Forms.TextBox()
		Me.ToolStrip = New System.Windows.Forms.ToolStrip()
		Me.Connect_ToolStripBtn = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.Define_LogFile = New System.Windows.Forms.ToolStripButton()
		Me.RecordPause_ToolStripBtn = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
		Me.COM_ComboBox = New System.Windows.Forms.ToolStripComboBox()
		Me.RefreshCOM_Btn = New System.Windows.Forms.ToolStripButton()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.BaudRate_ToolStripLabel = New System.Windows.Forms.ToolStripLabel()
		Me.BaudRate_ComboBox = New System.Windows.Forms.ToolStripComboBox()
		Me.SerialPort = New System.IO.Ports.SerialPort(Me.components)
		Me.RG1Label = New System.Windows.Forms.Label()
		Me.OP_R_Label = New System.Windows.Forms.Label()
		Me.RCLabel = New System.Windows.Forms.Label()
		Me.Tmr1_R_Label = New System.Windows.Forms.Label()
		Me.Tmr2_R_Label = New System.Windows.Forms.Label()
		Me.RG0Label = New System.Windows.Forms.Label()
		Me.SP_R_Label = New System.Windows.Forms.Label()
		Me.TIRST1 = New System.Windows.Forms.Label()
		Me.TIRST2 = New System.Windows.Forms.Label()
		Me.EIRST1 = New System.Windows.Forms.Label()
		Me.EIRST2 = New System.Windows.Forms.Label()
		Me.TIE1 = New System.Windows.Forms.Label()
		Me.TIE2 = New System.Windows.Forms.Label()
		Me.EIE1 = New System.Windows.Forms.Label()
		Me.EIE2 = New System.Windows.Forms.Label()
		Me.TRST2 = New System.Windows.Forms.Label()
		Me.TRST1 = New System.Windows.Forms.Label()
		Me.TMRE2 = New System.Windows.Forms.Label()
		Me.TMRE1 = New System.Windows.Forms.Label()
		Me.PR2_2 = New System.Windows.Forms.Label()
		Me.PR2_1 = New System.Windows.Forms.Label()
		Me.PR1_2 = New System.Windows.Forms.Label()
		Me.PR1_1 = New System.Windows.Forms.Label()
		Me.PC_R_Label = New System.Windows.Forms.Label()
		Me.ALU_R_Label = New System.Windows.Forms.Label()
		Me.WriteDataLabel = New System.Windows.Forms.Label()
		Me.MemDataLabel = New System.Windows.Forms.Label()
		Me.InstrLabel = New System.Windows.Forms.Label()
		Me.SaveLogDialog = New System.Windows.Forms.SaveFileDialog()
		Me.ConfByte_ComboBox = New System.Windows.Forms.ComboBox()
		Me.HLabel = New System.Windows.Forms.Label()
		Me.ILabel = New System.Windows.Forms.Label()
		Me.NLabel = New System.Windows.Forms.Label()
		Me.ZLabel = New System.Windows.Forms.Label()
		Me.VLabel = New System.Windows.Forms.Label()
		Me.CLabel = New System.Windows.Forms.Label()
		Me.ALU_C_Label = New System.Windows.Forms.Label()
		Me.PC_C_Label = New System.Windows.Forms.Label()
		Me.SP_C_Label = New System.Windows.Forms.Label()
		Me.IXLabel = New System.Windows.Forms.Label()
		Me.MMLabel = New System.Windows.Forms.Label()
		Me.ACCDLabel = New System.Windows.Forms.Label()
		Me.ACCALabel = New System.Windows.Forms.Label()
		Me.ACCBLabel = New System.Windows.Forms.Label()
		Me.Tmr1_C_Label = New System.Windows.Forms.Label()
		Me.Tmr2_C_Label = New System.Windows.Forms.Label()
		Me.Opcode_C_Label = New System.Windows.Forms.Label()
		Me.MARLabel = New System.Windows.Forms.Label()
		Me.OP_C_Label = New System.Windows.Forms.Label()
		Me.Diagram = New System.Windows.Forms.PictureBox()
		Me.ToolStrip.SuspendLayout()
		CType(Me.Diagram, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'SendBtn
		'
		Me.SendBtn.Enabled = False
		Me.SendBtn.Location = New System.Drawing.Point(7, 467)
		Me.SendBtn.Name = "SendBtn"
		Me.SendBtn.Size = New System.Drawing.Size(85, 23)
		Me.SendBtn.TabIndex = 3
		Me.SendBtn.Text = "Send"
		Me.SendBtn.UseVisualStyleBackColor = True
		'
		'InputPort_Txt
		'
		Me.InputPort_Txt.BackColor = System.Drawing.SystemColors.Control
		Me.InputPort_Txt.Enabled = False
		Me.InputPort_Txt.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.InputPort_Txt.Location = New System.Drawing.Point(7, 427)
		Me.InputPort_Txt.Name = "InputPort_Txt"
		Me.InputPort_Txt.Size = New System.Drawing.Size(85, 27)
		Me.InputPort_Txt.TabIndex = 0
		Me.InputPort_Txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'ToolStrip
		'
		Me.ToolStrip.BackColor = System.Drawing.SystemColors.Control
		Me.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
		Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
		Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Connect_ToolStripBtn, Me.ToolStripSeparator1, Me.Define_LogFile, Me.RecordPause_ToolStripBtn, Me.ToolStripSeparator2, Me.COM_ComboBox, Me.RefreshCOM_Btn, Me.ToolStripSeparator3, Me.BaudRate_ToolStripLabel, Me.BaudRate_ComboBox})
		Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip.Name = "ToolStrip"
		Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
		Me.ToolStrip.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ToolStrip.Size = New System.Drawing.Size(701, 31)
		Me.ToolStrip.TabIndex = 5
		'
		'Connect_ToolStripBtn
		'
		Me.Connect_ToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.Connect_ToolStripBtn.Image = My.Resources.Resources.Disconnect
		Me.Connect_ToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.Connect_ToolStripBtn.Name = "Connect_ToolStripBtn"
		Me.Connect_ToolStripBtn.Size = New System.Drawing.Size(28, 28)
		Me.Connect_ToolStripBtn.ToolTipText = "Connect"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
		'
		'Define_LogFile
		'
		Me.Define_LogFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.Define_LogFile.Image = My.Resources.Resources.Log
		Me.Define_LogFile.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.Define_LogFile.Margin = New System.Windows.Forms.Padding(1, 1, 0, 2)
		Me.Define_LogFile.Name = "Define_LogFile"
		Me.Define_LogFile.Size = New System.Drawing.Size(28, 28)
		Me.Define_LogFile.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
		Me.Define_LogFile.ToolTipText = "Define Log File"
		'
		'RecordPause_ToolStripBtn
		'
		Me.RecordPause_ToolStripBtn.CheckOnClick = True
		Me.RecordPause_ToolStripBtn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.RecordPause_ToolStripBtn.Image = My.Resources.Resources.Capture
		Me.RecordPause_ToolStripBtn.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.RecordPause_ToolStripBtn.Name = "RecordPause_ToolStripBtn"
		Me.RecordPause_ToolStripBtn.Size = New System.Drawing.Size(28, 28)
		Me.RecordPause_ToolStripBtn.Text = "Log Data"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
		'
		'COM_ComboBox
		'
		Me.COM_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.COM_ComboBox.Name = "COM_ComboBox"
		Me.COM_ComboBox.Size = New System.Drawing.Size(80, 31)
		Me.COM_ComboBox.ToolTipText = "Available COM Ports"
		'
		'RefreshCOM_Btn
		'
		Me.RefreshCOM_Btn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.RefreshCOM_Btn.Image = My.Resources.Resources.Refresh
		Me.RefreshCOM_Btn.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.RefreshCOM_Btn.Name = "RefreshCOM_Btn"
		Me.RefreshCOM_Btn.Size = New System.Drawing.Size(28, 28)
		Me.RefreshCOM_Btn.ToolTipText = "Refresh COM Ports list"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
		'
		'BaudRate_ToolStripLabel
		'
		Me.BaudRate_ToolStripLabel.Name = "BaudRate_ToolStripLabel"
		Me.BaudRate_ToolStripLabel.Size = New System.Drawing.Size(63, 28)
		Me.BaudRate_ToolStripLabel.Text = "Baud Rate:"
		'
		'BaudRate_ComboBox
		'
		Me.BaudRate_ComboBox.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
		Me.BaudRate_ComboBox.Name = "BaudRate_ComboBox"
		Me.BaudRate_ComboBox.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.BaudRate_ComboBox.Size = New System.Drawing.Size(75, 31)
		Me.BaudRate_ComboBox.Text = "115200"
		'
		'RG1Label
		'
		Me.RG1Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.RG1Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RG1Label.Location = New System.Drawing.Point(167, 294)
		Me.RG1Label.Name = "RG1Label"
		Me.RG1Label.Size = New System.Drawing.Size(93, 21)
		Me.RG1Label.TabIndex = 15
		Me.RG1Label.Text = "00000"
		Me.RG1Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RG1Label.Visible = False
		'
		'OP_R_Label
		'
		Me.OP_R_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.OP_R_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OP_R_Label.Location = New System.Drawing.Point(10, 339)
		Me.OP_R_Label.Name = "OP_R_Label"
		Me.OP_R_Label.Size = New System.Drawing.Size(80, 20)
		Me.OP_R_Label.TabIndex = 16
		Me.OP_R_Label.Text = "0000"
		Me.OP_R_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.OP_R_Label.Visible = False
		'
		'RCLabel
		'
		Me.RCLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.RCLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RCLabel.Location = New System.Drawing.Point(164, 362)
		Me.RCLabel.Name = "RCLabel"
		Me.RCLabel.Size = New System.Drawing.Size(96, 21)
		Me.RCLabel.TabIndex = 17
		Me.RCLabel.Text = "0000"
		Me.RCLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RCLabel.Visible = False
		'
		'Tmr1_R_Label
		'
		Me.Tmr1_R_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.Tmr1_R_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tmr1_R_Label.Location = New System.Drawing.Point(183, 385)
		Me.Tmr1_R_Label.Name = "Tmr1_R_Label"
		Me.Tmr1_R_Label.Size = New System.Drawing.Size(77, 21)
		Me.Tmr1_R_Label.TabIndex = 18
		Me.Tmr1_R_Label.Text = "00000"
		Me.Tmr1_R_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Tmr1_R_Label.Visible = False
		'
		'Tmr2_R_Label
		'
		Me.Tmr2_R_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.Tmr2_R_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tmr2_R_Label.Location = New System.Drawing.Point(186, 407)
		Me.Tmr2_R_Label.Name = "Tmr2_R_Label"
		Me.Tmr2_R_Label.Size = New System.Drawing.Size(74, 21)
		Me.Tmr2_R_Label.TabIndex = 19
		Me.Tmr2_R_Label.Text = "00000"
		Me.Tmr2_R_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Tmr2_R_Label.Visible = False
		'
		'RG0Label
		'
		Me.RG0Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.RG0Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.RG0Label.Location = New System.Drawing.Point(167, 271)
		Me.RG0Label.Name = "RG0Label"
		Me.RG0Label.Size = New System.Drawing.Size(93, 21)
		Me.RG0Label.TabIndex = 9
		Me.RG0Label.Text = "00000"
		Me.RG0Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.RG0Label.Visible = False
		'
		'SP_R_Label
		'
		Me.SP_R_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.SP_R_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SP_R_Label.Location = New System.Drawing.Point(167, 317)
		Me.SP_R_Label.Name = "SP_R_Label"
		Me.SP_R_Label.Size = New System.Drawing.Size(93, 21)
		Me.SP_R_Label.TabIndex = 21
		Me.SP_R_Label.Text = "00000"
		Me.SP_R_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.SP_R_Label.Visible = False
		'
		'TIRST1
		'
		Me.TIRST1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TIRST1.ForeColor = System.Drawing.Color.Red
		Me.TIRST1.Location = New System.Drawing.Point(7, 83)
		Me.TIRST1.Name = "TIRST1"
		Me.TIRST1.Size = New System.Drawing.Size(51, 20)
		Me.TIRST1.TabIndex = 22
		Me.TIRST1.Text = "TIRST1"
		Me.TIRST1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TIRST1.Visible = False
		'
		'TIRST2
		'
		Me.TIRST2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TIRST2.ForeColor = System.Drawing.Color.Red
		Me.TIRST2.Location = New System.Drawing.Point(7, 105)
		Me.TIRST2.Name = "TIRST2"
		Me.TIRST2.Size = New System.Drawing.Size(51, 20)
		Me.TIRST2.TabIndex = 23
		Me.TIRST2.Text = "TIRST2"
		Me.TIRST2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TIRST2.Visible = False
		'
		'EIRST1
		'
		Me.EIRST1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EIRST1.ForeColor = System.Drawing.Color.Red
		Me.EIRST1.Location = New System.Drawing.Point(7, 128)
		Me.EIRST1.Name = "EIRST1"
		Me.EIRST1.Size = New System.Drawing.Size(51, 20)
		Me.EIRST1.TabIndex = 24
		Me.EIRST1.Text = "EIRST1"
		Me.EIRST1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.EIRST1.Visible = False
		'
		'EIRST2
		'
		Me.EIRST2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EIRST2.ForeColor = System.Drawing.Color.Red
		Me.EIRST2.Location = New System.Drawing.Point(7, 150)
		Me.EIRST2.Name = "EIRST2"
		Me.EIRST2.Size = New System.Drawing.Size(51, 20)
		Me.EIRST2.TabIndex = 25
		Me.EIRST2.Text = "EIRST2"
		Me.EIRST2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.EIRST2.Visible = False
		'
		'TIE1
		'
		Me.TIE1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TIE1.ForeColor = System.Drawing.Color.Red
		Me.TIE1.Location = New System.Drawing.Point(7, 174)
		Me.TIE1.Name = "TIE1"
		Me.TIE1.Size = New System.Drawing.Size(51, 20)
		Me.TIE1.TabIndex = 26
		Me.TIE1.Text = "TIE1"
		Me.TIE1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TIE1.Visible = False
		'
		'TIE2
		'
		Me.TIE2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TIE2.ForeColor = System.Drawing.Color.Red
		Me.TIE2.Location = New System.Drawing.Point(7, 196)
		Me.TIE2.Name = "TIE2"
		Me.TIE2.Size = New System.Drawing.Size(51, 20)
		Me.TIE2.TabIndex = 27
		Me.TIE2.Text = "TIE2"
		Me.TIE2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TIE2.Visible = False
		'
		'EIE1
		'
		Me.EIE1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EIE1.ForeColor = System.Drawing.Color.Red
		Me.EIE1.Location = New System.Drawing.Point(7, 219)
		Me.EIE1.Name = "EIE1"
		Me.EIE1.Size = New System.Drawing.Size(51, 20)
		Me.EIE1.TabIndex = 28
		Me.EIE1.Text = "EIE1"
		Me.EIE1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.EIE1.Visible = False
		'
		'EIE2
		'
		Me.EIE2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EIE2.ForeColor = System.Drawing.Color.Red
		Me.EIE2.Location = New System.Drawing.Point(7, 241)
		Me.EIE2.Name = "EIE2"
		Me.EIE2.Size = New System.Drawing.Size(51, 20)
		Me.EIE2.TabIndex = 29
		Me.EIE2.Text = "EIE2"
		Me.EIE2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.EIE2.Visible = False
		'
		'TRST2
		'
		Me.TRST2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TRST2.ForeColor = System.Drawing.Color.Red
		Me.TRST2.Location = New System.Drawing.Point(59, 241)
		Me.TRST2.Name = "TRST2"
		Me.TRST2.Size = New System.Drawing.Size(51, 20)
		Me.TRST2.TabIndex = 37
		Me.TRST2.Text = "TRST2"
		Me.TRST2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TRST2.Visible = False
		'
		'TRST1
		'
		Me.TRST1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TRST1.ForeColor = System.Drawing.Color.Red
		Me.TRST1.Location = New System.Drawing.Point(60, 219)
		Me.TRST1.Name = "TRST1"
		Me.TRST1.Size = New System.Drawing.Size(51, 20)
		Me.TRST1.TabIndex = 36
		Me.TRST1.Text = "TRST1"
		Me.TRST1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TRST1.Visible = False
		'
		'TMRE2
		'
		Me.TMRE2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TMRE2.ForeColor = System.Drawing.Color.Red
		Me.TMRE2.Location = New System.Drawing.Point(60, 196)
		Me.TMRE2.Name = "TMRE2"
		Me.TMRE2.Size = New System.Drawing.Size(51, 20)
		Me.TMRE2.TabIndex = 35
		Me.TMRE2.Text = "TMRE2"
		Me.TMRE2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TMRE2.Visible = False
		'
		'TMRE1
		'
		Me.TMRE1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TMRE1.ForeColor = System.Drawing.Color.Red
		Me.TMRE1.Location = New System.Drawing.Point(60, 174)
		Me.TMRE1.Name = "TMRE1"
		Me.TMRE1.Size = New System.Drawing.Size(51, 20)
		Me.TMRE1.TabIndex = 34
		Me.TMRE1.Text = "TMRE1"
		Me.TMRE1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.TMRE1.Visible = False
		'
		'PR2_2
		'
		Me.PR2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PR2_2.ForeColor = System.Drawing.Color.Red
		Me.PR2_2.Location = New System.Drawing.Point(60, 150)
		Me.PR2_2.Name = "PR2_2"
		Me.PR2_2.Size = New System.Drawing.Size(51, 20)
		Me.PR2_2.TabIndex = 33
		Me.PR2_2.Text = "PR2_2"
		Me.PR2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.PR2_2.Visible = False
		'
		'PR2_1
		'
		Me.PR2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PR2_1.ForeColor = System.Drawing.Color.Red
		Me.PR2_1.Location = New System.Drawing.Point(60, 128)
		Me.PR2_1.Name = "PR2_1"
		Me.PR2_1.Size = New System.Drawing.Size(51, 20)
		Me.PR2_1.TabIndex = 32
		Me.PR2_1.Text = "PR2_1"
		Me.PR2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.PR2_1.Visible = False
		'
		'PR1_2
		'
		Me.PR1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PR1_2.ForeColor = System.Drawing.Color.Red
		Me.PR1_2.Location = New System.Drawing.Point(60, 105)
		Me.PR1_2.Name = "PR1_2"
		Me.PR1_2.Size = New System.Drawing.Size(51, 20)
		Me.PR1_2.TabIndex = 31
		Me.PR1_2.Text = "PR1_2"
		Me.PR1_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.PR1_2.Visible = False
		'
		'PR1_1
		'
		Me.PR1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PR1_1.ForeColor = System.Drawing.Color.Red
		Me.PR1_1.Location = New System.Drawing.Point(60, 83)
		Me.PR1_1.Name = "PR1_1"
		Me.PR1_1.Size = New System.Drawing.Size(51, 20)
		Me.PR1_1.TabIndex = 30
		Me.PR1_1.Text = "PR1_1"
		Me.PR1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.PR1_1.Visible = False
		'
		'PC_R_Label
		'
		Me.PC_R_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PC_R_Label.Location = New System.Drawing.Point(453, 227)
		Me.PC_R_Label.Name = "PC_R_Label"
		Me.PC_R_Label.Size = New System.Drawing.Size(69, 18)
		Me.PC_R_Label.TabIndex = 39
		Me.PC_R_Label.Text = "00000"
		Me.PC_R_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.PC_R_Label.Visible = False
		'
		'ALU_R_Label
		'
		Me.ALU_R_Label.BackColor = System.Drawing.SystemColors.Control
		Me.ALU_R_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ALU_R_Label.Location = New System.Drawing.Point(453, 336)
		Me.ALU_R_Label.Name = "ALU_R_Label"
		Me.ALU_R_Label.Size = New System.Drawing.Size(69, 19)
		Me.ALU_R_Label.TabIndex = 40
		Me.ALU_R_Label.Text = "00000"
		Me.ALU_R_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ALU_R_Label.Visible = False
		'
		'WriteDataLabel
		'
		Me.WriteDataLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.WriteDataLabel.Location = New System.Drawing.Point(367, 488)
		Me.WriteDataLabel.Name = "WriteDataLabel"
		Me.WriteDataLabel.Size = New System.Drawing.Size(62, 20)
		Me.WriteDataLabel.TabIndex = 41
		Me.WriteDataLabel.Text = "0000"
		Me.WriteDataLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.WriteDataLabel.Visible = False
		'
		'MemDataLabel
		'
		Me.MemDataLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MemDataLabel.Location = New System.Drawing.Point(373, 538)
		Me.MemDataLabel.Name = "MemDataLabel"
		Me.MemDataLabel.Size = New System.Drawing.Size(56, 23)
		Me.MemDataLabel.TabIndex = 42
		Me.MemDataLabel.Text = "0000"
		Me.MemDataLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.MemDataLabel.Visible = False
		'
		'InstrLabel
		'
		Me.InstrLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.InstrLabel.Location = New System.Drawing.Point(278, 36)
		Me.InstrLabel.Name = "InstrLabel"
		Me.InstrLabel.Size = New System.Drawing.Size(423, 18)
		Me.InstrLabel.TabIndex = 43
		Me.InstrLabel.Text = "0000 000000 000000 000000 0000000000"
		Me.InstrLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.InstrLabel.Visible = False
		'
		'ConfByte_ComboBox
		'
		Me.ConfByte_ComboBox.BackColor = System.Drawing.SystemColors.Control
		Me.ConfByte_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ConfByte_ComboBox.FormattingEnabled = True
		Me.ConfByte_ComboBox.Items.AddRange(New Object() {"0.5Hz", "1Hz", "2Hz", "5Hz", "10Hz", "20Hz", "100Hz", "1kHz", "STOP"})
		Me.ConfByte_ComboBox.Location = New System.Drawing.Point(332, 129)
		Me.ConfByte_ComboBox.Name = "ConfByte_ComboBox"
		Me.ConfByte_ComboBox.Size = New System.Drawing.Size(55, 21)
		Me.ConfByte_ComboBox.TabIndex = 47
		'
		'HLabel
		'
		Me.HLabel.BackColor = System.Drawing.SystemColors.Control
		Me.HLabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.HLabel.ForeColor = System.Drawing.Color.Red
		Me.HLabel.Location = New System.Drawing.Point(317, 488)
		Me.HLabel.Name = "HLabel"
		Me.HLabel.Size = New System.Drawing.Size(30, 34)
		Me.HLabel.TabIndex = 48
		Me.HLabel.Text = "H"
		Me.HLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.HLabel.Visible = False
		'
		'ILabel
		'
		Me.ILabel.BackColor = System.Drawing.SystemColors.Control
		Me.ILabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ILabel.ForeColor = System.Drawing.Color.Red
		Me.ILabel.Location = New System.Drawing.Point(357, 488)
		Me.ILabel.Name = "ILabel"
		Me.ILabel.Size = New System.Drawing.Size(30, 34)
		Me.ILabel.TabIndex = 49
		Me.ILabel.Text = "I"
		Me.ILabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ILabel.Visible = False
		'
		'NLabel
		'
		Me.NLabel.BackColor = System.Drawing.SystemColors.Control
		Me.NLabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.NLabel.ForeColor = System.Drawing.Color.Red
		Me.NLabel.Location = New System.Drawing.Point(397, 488)
		Me.NLabel.Name = "NLabel"
		Me.NLabel.Size = New System.Drawing.Size(30, 34)
		Me.NLabel.TabIndex = 50
		Me.NLabel.Text = "N"
		Me.NLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.NLabel.Visible = False
		'
		'ZLabel
		'
		Me.ZLabel.BackColor = System.Drawing.SystemColors.Control
		Me.ZLabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ZLabel.ForeColor = System.Drawing.Color.Red
		Me.ZLabel.Location = New System.Drawing.Point(435, 488)
		Me.ZLabel.Name = "ZLabel"
		Me.ZLabel.Size = New System.Drawing.Size(30, 34)
		Me.ZLabel.TabIndex = 51
		Me.ZLabel.Text = "Z"
		Me.ZLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ZLabel.Visible = False
		'
		'VLabel
		'
		Me.VLabel.BackColor = System.Drawing.SystemColors.Control
		Me.VLabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.VLabel.ForeColor = System.Drawing.Color.Red
		Me.VLabel.Location = New System.Drawing.Point(475, 488)
		Me.VLabel.Name = "VLabel"
		Me.VLabel.Size = New System.Drawing.Size(30, 34)
		Me.VLabel.TabIndex = 52
		Me.VLabel.Text = "V"
		Me.VLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.VLabel.Visible = False
		'
		'CLabel
		'
		Me.CLabel.BackColor = System.Drawing.SystemColors.Control
		Me.CLabel.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CLabel.ForeColor = System.Drawing.Color.Red
		Me.CLabel.Location = New System.Drawing.Point(514, 488)
		Me.CLabel.Name = "CLabel"
		Me.CLabel.Size = New System.Drawing.Size(30, 34)
		Me.CLabel.TabIndex = 53
		Me.CLabel.Text = "C"
		Me.CLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CLabel.Visible = False
		'
		'ALU_C_Label
		'
		Me.ALU_C_Label.BackColor = System.Drawing.SystemColors.Control
		Me.ALU_C_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ALU_C_Label.Location = New System.Drawing.Point(600, 477)
		Me.ALU_C_Label.Name = "ALU_C_Label"
		Me.ALU_C_Label.Size = New System.Drawing.Size(69, 19)
		Me.ALU_C_Label.TabIndex = 40
		Me.ALU_C_Label.Text = "00000"
		Me.ALU_C_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ALU_C_Label.Visible = False
		'
		'PC_C_Label
		'
		Me.PC_C_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.PC_C_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PC_C_Label.Location = New System.Drawing.Point(361, 334)
		Me.PC_C_Label.Name = "PC_C_Label"
		Me.PC_C_Label.Size = New System.Drawing.Size(90, 18)
		Me.PC_C_Label.TabIndex = 39
		Me.PC_C_Label.Text = "00000"
		Me.PC_C_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.PC_C_Label.Visible = False
		'
		'SP_C_Label
		'
		Me.SP_C_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.SP_C_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SP_C_Label.Location = New System.Drawing.Point(358, 375)
		Me.SP_C_Label.Name = "SP_C_Label"
		Me.SP_C_Label.Size = New System.Drawing.Size(93, 21)
		Me.SP_C_Label.TabIndex = 21
		Me.SP_C_Label.Text = "00000"
		Me.SP_C_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.SP_C_Label.Visible = False
		'
		'IXLabel
		'
		Me.IXLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.IXLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.IXLabel.Location = New System.Drawing.Point(358, 413)
		Me.IXLabel.Name = "IXLabel"
		Me.IXLabel.Size = New System.Drawing.Size(93, 21)
		Me.IXLabel.TabIndex = 54
		Me.IXLabel.Text = "00000"
		Me.IXLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.IXLabel.Visible = False
		'
		'MMLabel
		'
		Me.MMLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.MMLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MMLabel.Location = New System.Drawing.Point(358, 292)
		Me.MMLabel.Name = "MMLabel"
		Me.MMLabel.Size = New System.Drawing.Size(93, 21)
		Me.MMLabel.TabIndex = 55
		Me.MMLabel.Text = "00000"
		Me.MMLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.MMLabel.Visible = False
		'
		'ACCDLabel
		'
		Me.ACCDLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.ACCDLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ACCDLabel.Location = New System.Drawing.Point(387, 251)
		Me.ACCDLabel.Name = "ACCDLabel"
		Me.ACCDLabel.Size = New System.Drawing.Size(64, 21)
		Me.ACCDLabel.TabIndex = 56
		Me.ACCDLabel.Text = "00000"
		Me.ACCDLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ACCDLabel.Visible = False
		'
		'ACCALabel
		'
		Me.ACCALabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.ACCALabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ACCALabel.Location = New System.Drawing.Point(343, 222)
		Me.ACCALabel.Name = "ACCALabel"
		Me.ACCALabel.Size = New System.Drawing.Size(34, 18)
		Me.ACCALabel.TabIndex = 57
		Me.ACCALabel.Text = "00"
		Me.ACCALabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ACCALabel.Visible = False
		'
		'ACCBLabel
		'
		Me.ACCBLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.ACCBLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ACCBLabel.Location = New System.Drawing.Point(399, 222)
		Me.ACCBLabel.Name = "ACCBLabel"
		Me.ACCBLabel.Size = New System.Drawing.Size(34, 18)
		Me.ACCBLabel.TabIndex = 58
		Me.ACCBLabel.Text = "00"
		Me.ACCBLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.ACCBLabel.Visible = False
		'
		'Tmr1_C_Label
		'
		Me.Tmr1_C_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.Tmr1_C_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tmr1_C_Label.Location = New System.Drawing.Point(202, 488)
		Me.Tmr1_C_Label.Name = "Tmr1_C_Label"
		Me.Tmr1_C_Label.Size = New System.Drawing.Size(75, 21)
		Me.Tmr1_C_Label.TabIndex = 59
		Me.Tmr1_C_Label.Text = "00000"
		Me.Tmr1_C_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Tmr1_C_Label.Visible = False
		'
		'Tmr2_C_Label
		'
		Me.Tmr2_C_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.Tmr2_C_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Tmr2_C_Label.Location = New System.Drawing.Point(202, 513)
		Me.Tmr2_C_Label.Name = "Tmr2_C_Label"
		Me.Tmr2_C_Label.Size = New System.Drawing.Size(75, 21)
		Me.Tmr2_C_Label.TabIndex = 60
		Me.Tmr2_C_Label.Text = "00000"
		Me.Tmr2_C_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.Tmr2_C_Label.Visible = False
		'
		'Opcode_C_Label
		'
		Me.Opcode_C_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.Opcode_C_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Opcode_C_Label.Location = New System.Drawing.Point(333, 105)
		Me.Opcode_C_Label.Name = "Opcode_C_Label"
		Me.Opcode_C_Label.Size = New System.Drawing.Size(64, 21)
		Me.Opcode_C_Label.TabIndex = 61
		Me.Opcode_C_Label.Text = "00"
		Me.Opcode_C_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.Opcode_C_Label.Visible = False
		'
		'MARLabel
		'
		Me.MARLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.MARLabel.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.MARLabel.Location = New System.Drawing.Point(45, 134)
		Me.MARLabel.Name = "MARLabel"
		Me.MARLabel.Size = New System.Drawing.Size(64, 21)
		Me.MARLabel.TabIndex = 62
		Me.MARLabel.Text = "00000"
		Me.MARLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.MARLabel.Visible = False
		'
		'OP_C_Label
		'
		Me.OP_C_Label.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
		Me.OP_C_Label.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OP_C_Label.Location = New System.Drawing.Point(32, 437)
		Me.OP_C_Label.Name = "OP_C_Label"
		Me.OP_C_Label.Size = New System.Drawing.Size(80, 20)
		Me.OP_C_Label.TabIndex = 63
		Me.OP_C_Label.Text = "0000"
		Me.OP_C_Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.OP_C_Label.Visible = False
		'
		'Diagram
		'
		Me.Diagram.Location = New System.Drawing.Point(3, 30)
		Me.Diagram.Name = "Diagram"
		Me.Diagram.Size = New System.Drawing.Size(701, 548)
		Me.Diagram.TabIndex = 6
		Me.Diagram.TabStop = False
		'
		'XISCKER_Observer
		'
		Me.AcceptButton = Me.SendBtn
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(701, 579)
		Me.Controls.Add(Me.OP_C_Label)
		Me.Controls.Add(Me.MARLabel)
		Me.Controls.Add(Me.Opcode_C_Label)
		Me.Controls.Add(Me.Tmr2_C_Label)
		Me.Controls.Add(Me.Tmr1_C_Label)
		Me.Controls.Add(Me.ACCBLabel)
		Me.Controls.Add(Me.ACCALabel)
		Me.Controls.Add(Me.ACCDLabel)
		Me.Controls.Add(Me.MMLabel)
		Me.Controls.Add(Me.IXLabel)
		Me.Controls.Add(Me.ConfByte_ComboBox)
		Me.Controls.Add(Me.InstrLabel)
		Me.Controls.Add(Me.MemDataLabel)
		Me.Controls.Add(Me.CLabel)
		Me.Controls.Add(Me.SP_C_Label)
		Me.Controls.Add(Me.PC_C_Label)
		Me.Controls.Add(Me.ALU_C_Label)
		Me.Controls.Add(Me.WriteDataLabel)
		Me.Controls.Add(Me.VLabel)
		Me.Controls.Add(Me.ALU_R_Label)
		Me.Controls.Add(Me.ZLabel)
		Me.Controls.Add(Me.PC_R_Label)
		Me.Controls.Add(Me.NLabel)
		Me.Controls.Add(Me.TRST2)
		Me.Controls.Add(Me.ILabel)
		Me.Controls.Add(Me.TRST1)
		Me.Controls.Add(Me.HLabel)
		Me.Controls.Add(Me.TMRE2)
		Me.Controls.Add(Me.TMRE1)
		Me.Controls.Add(Me.PR2_2)
		Me.Controls.Add(Me.PR2_1)
		Me.Controls.Add(Me.PR1_2)
		Me.Controls.Add(Me.PR1_1)
		Me.Controls.Add(Me.EIE2)
		Me.Controls.Add(Me.EIE1)
		Me.Controls.Add(Me.TIE2)
		Me.Controls.Add(Me.TIE1)
		Me.Controls.Add(Me.EIRST2)
		Me.Controls.Add(Me.EIRST1)
		Me.Controls.Add(Me.TIRST2)
		Me.Controls.Add(Me.TIRST1)
		Me.Controls.Add(Me.SP_R_Label)
		Me.Controls.Add(Me.Tmr2_R_Label)
		Me.Controls.Add(Me.Tmr1_R_Label)
		Me.Controls.Add(Me.RCLabel)
		Me.Controls.Add(Me.OP_R_Label)
		Me.Controls.Add(Me.RG1Label)
		Me.Controls.Add(Me.RG0Label)
		Me.Controls.Add(Me.ToolStrip)
		Me.Controls.Add(Me.InputPort_Txt)
		Me.Controls.Add(Me.SendBtn)
		Me.Controls.Add(Me.Diagram)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.Name = "XISCKER_Observer"
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "RISCKER Observer"
		Me.ToolStrip.ResumeLayout(False)
		Me.ToolStrip.PerformLayout()
		CType(Me.Diagram, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents SendBtn As System.Windows.Forms.Button
	Friend WithEvents InputPort_Txt As System.Windows.Forms.TextBox
	Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
	Friend WithEvents COM_ComboBox As System.Windows.Forms.ToolStripComboBox
	Friend WithEvents RefreshCOM_Btn As System.Windows.Forms.ToolStripButton
	Friend WithEvents SerialPort As System.IO.Ports.SerialPort
	Friend WithEvents Diagram As System.Windows.Forms.PictureBox
	Friend WithEvents RG1Label As System.Windows.Forms.Label
	Friend WithEvents OP_R_Label As System.Windows.Forms.Label
	Friend WithEvents RCLabel As System.Windows.Forms.Label
	Friend WithEvents Tmr1_R_Label As System.Windows.Forms.Label
	Friend WithEvents Tmr2_R_Label As System.Windows.Forms.Label
	Friend WithEvents RG0Label As System.Windows.Forms.Label
	Friend WithEvents SP_R_Label As System.Windows.Forms.Label
	Friend WithEvents TIRST1 As System.Windows.Forms.Label
	Friend WithEvents TIRST2 As System.Windows.Forms.Label
	Friend WithEvents EIRST1 As System.Windows.Forms.Label
	Friend WithEvents EIRST2 As System.Windows.Forms.Label
	Friend WithEvents TIE1 As System.Windows.Forms.Label
	Friend WithEvents TIE2 As System.Windows.Forms.Label
	Friend WithEvents EIE1 As System.Windows.Forms.Label
	Friend WithEvents EIE2 As System.Windows.Forms.Label
	Friend WithEvents TRST2 As System.Windows.Forms.Label
	Friend WithEvents TRST1 As System.Windows.Forms.Label
	Friend WithEvents TMRE2 As System.Windows.Forms.Label
	Friend WithEvents TMRE1 As System.Windows.Forms.Label
	Friend WithEvents PR2_2 As System.Windows.Forms.Label
	Friend WithEvents PR2_1 As System.Windows.Forms.Label
	Friend WithEvents PR1_2 As System.Windows.Forms.Label
	Friend WithEvents PR1_1 As System.Windows.Forms.Label
	Friend WithEvents PC_R_Label As System.Windows.Forms.Label
	Friend WithEvents ALU_R_Label As System.Windows.Forms.Label
	Friend WithEvents WriteDataLabel As System.Windows.Forms.Label
	Friend WithEvents MemDataLabel As System.Windows.Forms.Label
	Friend WithEvents Connect_ToolStripBtn As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents BaudRate_ToolStripLabel As System.Windows.Forms.ToolStripLabel
	Friend WithEvents BaudRate_ComboBox As System.Windows.Forms.ToolStripComboBox
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents Define_LogFile As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents InstrLabel As System.Windows.Forms.Label
	Friend WithEvents SaveLogDialog As System.Windows.Forms.SaveFileDialog
	Friend WithEvents ConfByte_ComboBox As System.Windows.Forms.ComboBox
	Friend WithEvents HLabel As System.Windows.Forms.Label
	Friend WithEvents ILabel As System.Windows.Forms.Label
	Friend WithEvents NLabel As System.Windows.Forms.Label
	Friend WithEvents ZLabel As System.Windows.Forms.Label
	Friend WithEvents VLabel As System.Windows.Forms.Label
	Friend WithEvents CLabel As System.Windows.Forms.Label
	Friend WithEvents ALU_C_Label As System.Windows.Forms.Label
	Friend WithEvents PC_C_Label As System.Windows.Forms.Label
	Friend WithEvents SP_C_Label As System.Windows.Forms.Label
	Friend WithEvents IXLabel As System.Windows.Forms.Label
	Friend WithEvents MMLabel As System.Windows.Forms.Label
	Friend WithEvents ACCDLabel As System.Windows.Forms.Label
	Friend WithEvents ACCALabel As System.Windows.Forms.Label
	Friend WithEvents ACCBLabel As System.Windows.Forms.Label
	Friend WithEvents Tmr1_C_Label As System.Windows.Forms.Label
	Friend WithEvents Tmr2_C_Label As System.Windows.Forms.Label
	Friend WithEvents Opcode_C_Label As System.Windows.Forms.Label
	Friend WithEvents MARLabel As System.Windows.Forms.Label
	Friend WithEvents OP_C_Label As System.Windows.Forms.Label
	Friend WithEvents RecordPause_ToolStripBtn As System.Windows.Forms.ToolStripButton

End Class
