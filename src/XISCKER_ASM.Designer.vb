Partial Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XISCKER_ASM))
        Me.TextBox_MIF = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Summary = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.ErrorTab = New System.Windows.Forms.TabPage()
        Me.TextBox_Error = New System.Windows.Forms.TextBox()
        Me.SumaryTab = New System.Windows.Forms.TabPage()
        Me.TabPage_System = New System.Windows.Forms.TabPage()
        Me.TextBox_System = New System.Windows.Forms.TextBox()
        Me.TextBox_Assembler = New System.Windows.Forms.RichTextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolButton_OpenNewFile = New System.Windows.Forms.ToolStripSplitButton()
        Me.NewRISCKERASMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewCISCKERASMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewBlankFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolButton_SaveFile = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolMenuItem_AssemblyFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolMenuItem_MemoryIni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton_RISCKER = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton_CISCKER = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton_Run = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton_Observer = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton_Programmer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton_WorkSpace = New System.Windows.Forms.ToolStripButton()
        Me.ToolTextBox_WorkSpace = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolButton_Help = New System.Windows.Forms.ToolStripSplitButton()
        Me.UserGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WikiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolButton_ISE = New System.Windows.Forms.ToolStripButton()
        Me.ToolButton_Quartus = New System.Windows.Forms.ToolStripButton()
        Me.TextBox_MemoryPath = New System.Windows.Forms.TextBox()
        Me.FolderBrowserDialog_WorkSpace = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1.SuspendLayout()
        Me.ErrorTab.SuspendLayout()
        Me.SumaryTab.SuspendLayout()
        Me.TabPage_System.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox_MIF
        '
        Me.TextBox_MIF.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_MIF.Location = New System.Drawing.Point(475, 67)
        Me.TextBox_MIF.Multiline = True
        Me.TextBox_MIF.Name = "TextBox_MIF"
        Me.TextBox_MIF.ReadOnly = True
        Me.TextBox_MIF.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_MIF.Size = New System.Drawing.Size(388, 343)
        Me.TextBox_MIF.TabIndex = 30
        Me.TextBox_MIF.WordWrap = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(144, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(165, 24)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Assembler Code"
        '
        'TextBox_Summary
        '
        Me.TextBox_Summary.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Summary.Location = New System.Drawing.Point(-4, 0)
        Me.TextBox_Summary.Multiline = True
        Me.TextBox_Summary.Name = "TextBox_Summary"
        Me.TextBox_Summary.ReadOnly = True
        Me.TextBox_Summary.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Summary.Size = New System.Drawing.Size(847, 182)
        Me.TextBox_Summary.TabIndex = 21
        Me.TextBox_Summary.WordWrap = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(590, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 24)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Machine Code"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.ErrorTab)
        Me.TabControl1.Controls.Add(Me.SumaryTab)
        Me.TabControl1.Controls.Add(Me.TabPage_System)
        Me.TabControl1.Location = New System.Drawing.Point(16, 434)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(847, 204)
        Me.TabControl1.TabIndex = 2
        '
        'ErrorTab
        '
        Me.ErrorTab.Controls.Add(Me.TextBox_Error)
        Me.ErrorTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ErrorTab.Location = New System.Drawing.Point(4, 22)
        Me.ErrorTab.Name = "ErrorTab"
        Me.ErrorTab.Padding = New System.Windows.Forms.Padding(3)
        Me.ErrorTab.Size = New System.Drawing.Size(839, 178)
        Me.ErrorTab.TabIndex = 1
        Me.ErrorTab.Text = "Error"
        Me.ErrorTab.UseVisualStyleBackColor = True
        '
        'TextBox_Error
        '
        Me.TextBox_Error.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Error.Location = New System.Drawing.Point(-4, 0)
        Me.TextBox_Error.Multiline = True
        Me.TextBox_Error.Name = "TextBox_Error"
        Me.TextBox_Error.ReadOnly = True
        Me.TextBox_Error.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Error.Size = New System.Drawing.Size(847, 182)
        Me.TextBox_Error.TabIndex = 22
        Me.TextBox_Error.WordWrap = False
        '
        'SumaryTab
        '
        Me.SumaryTab.AccessibleName = ""
        Me.SumaryTab.Controls.Add(Me.TextBox_Summary)
        Me.SumaryTab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SumaryTab.Location = New System.Drawing.Point(4, 22)
        Me.SumaryTab.Name = "SumaryTab"
        Me.SumaryTab.Padding = New System.Windows.Forms.Padding(3)
        Me.SumaryTab.Size = New System.Drawing.Size(839, 178)
        Me.SumaryTab.TabIndex = 0
        Me.SumaryTab.Text = "Summary"
        Me.SumaryTab.UseVisualStyleBackColor = True
        '
        'TabPage_System
        '
        Me.TabPage_System.Controls.Add(Me.TextBox_System)
        Me.TabPage_System.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_System.Name = "TabPage_System"
        Me.TabPage_System.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_System.Size = New System.Drawing.Size(839, 178)
        Me.TabPage_System.TabIndex = 2
        Me.TabPage_System.Text = "System"
        Me.TabPage_System.UseVisualStyleBackColor = True
        '
        'TextBox_System
        '
        Me.TextBox_System.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_System.Location = New System.Drawing.Point(-4, -2)
        Me.TextBox_System.Multiline = True
        Me.TextBox_System.Name = "TextBox_System"
        Me.TextBox_System.ReadOnly = True
        Me.TextBox_System.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_System.Size = New System.Drawing.Size(847, 182)
        Me.TextBox_System.TabIndex = 22
        Me.TextBox_System.WordWrap = False
        '
        'TextBox_Assembler
        '
        Me.TextBox_Assembler.AcceptsTab = True
        Me.TextBox_Assembler.Location = New System.Drawing.Point(16, 67)
        Me.TextBox_Assembler.Name = "TextBox_Assembler"
        Me.TextBox_Assembler.Size = New System.Drawing.Size(453, 361)
        Me.TextBox_Assembler.TabIndex = 0
        Me.TextBox_Assembler.Text = ""
        Me.TextBox_Assembler.WordWrap = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolButton_OpenNewFile, Me.ToolButton_SaveFile, Me.ToolStripSeparator1, Me.ToolButton_RISCKER, Me.ToolButton_CISCKER, Me.ToolStripSeparator3, Me.ToolButton_Run, Me.ToolStripSeparator2, Me.ToolButton_Observer, Me.ToolButton_Programmer, Me.ToolStripSeparator4, Me.ToolButton_WorkSpace, Me.ToolTextBox_WorkSpace, Me.ToolButton_Help, Me.ToolStripSeparator5, Me.ToolButton_ISE, Me.ToolButton_Quartus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(874, 31)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolButton_OpenNewFile
        '
        Me.ToolButton_OpenNewFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_OpenNewFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewRISCKERASMToolStripMenuItem, Me.NewCISCKERASMToolStripMenuItem, Me.NewBlankFileToolStripMenuItem})
        Me.ToolButton_OpenNewFile.Image = CType(resources.GetObject("ToolButton_OpenNewFile.Image"), System.Drawing.Image)
        Me.ToolButton_OpenNewFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_OpenNewFile.Margin = New System.Windows.Forms.Padding(16, 1, 0, 2)
        Me.ToolButton_OpenNewFile.Name = "ToolButton_OpenNewFile"
        Me.ToolButton_OpenNewFile.Size = New System.Drawing.Size(40, 28)
        Me.ToolButton_OpenNewFile.Text = "Open File (Ctrl+O)"
        '
        'NewRISCKERASMToolStripMenuItem
        '
        Me.NewRISCKERASMToolStripMenuItem.Name = "NewRISCKERASMToolStripMenuItem"
        Me.NewRISCKERASMToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewRISCKERASMToolStripMenuItem.Text = "RISCKER ASM"
        Me.NewRISCKERASMToolStripMenuItem.ToolTipText = "Open Riscker ASM File"
        '
        'NewCISCKERASMToolStripMenuItem
        '
        Me.NewCISCKERASMToolStripMenuItem.Name = "NewCISCKERASMToolStripMenuItem"
        Me.NewCISCKERASMToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewCISCKERASMToolStripMenuItem.Text = "CISCKER ASM"
        Me.NewCISCKERASMToolStripMenuItem.ToolTipText = "Open Ciscker ASM File"
        '
        'NewBlankFileToolStripMenuItem
        '
        Me.NewBlankFileToolStripMenuItem.Name = "NewBlankFileToolStripMenuItem"
        Me.NewBlankFileToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewBlankFileToolStripMenuItem.Text = "New Blank File"
        Me.NewBlankFileToolStripMenuItem.ToolTipText = "Open Blank File (Ctrl+N)"
        '
        'ToolButton_SaveFile
        '
        Me.ToolButton_SaveFile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_SaveFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolMenuItem_AssemblyFile, Me.ToolMenuItem_MemoryIni})
        Me.ToolButton_SaveFile.Image = CType(resources.GetObject("ToolButton_SaveFile.Image"), System.Drawing.Image)
        Me.ToolButton_SaveFile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_SaveFile.Name = "ToolButton_SaveFile"
        Me.ToolButton_SaveFile.Size = New System.Drawing.Size(40, 28)
        Me.ToolButton_SaveFile.Text = "Save File (Ctrl+S)"
        Me.ToolButton_SaveFile.ToolTipText = "Save All"
        '
        'ToolMenuItem_AssemblyFile
        '
        Me.ToolMenuItem_AssemblyFile.Name = "ToolMenuItem_AssemblyFile"
        Me.ToolMenuItem_AssemblyFile.Size = New System.Drawing.Size(146, 22)
        Me.ToolMenuItem_AssemblyFile.Text = "Assembly File"
        Me.ToolMenuItem_AssemblyFile.ToolTipText = "Save Assembly File"
        '
        'ToolMenuItem_MemoryIni
        '
        Me.ToolMenuItem_MemoryIni.Name = "ToolMenuItem_MemoryIni"
        Me.ToolMenuItem_MemoryIni.Size = New System.Drawing.Size(146, 22)
        Me.ToolMenuItem_MemoryIni.Text = "Memory File"
        Me.ToolMenuItem_MemoryIni.ToolTipText = "Save Memory Initialization File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolButton_RISCKER
        '
        Me.ToolButton_RISCKER.CheckOnClick = True
        Me.ToolButton_RISCKER.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_RISCKER.Image = CType(resources.GetObject("ToolButton_RISCKER.Image"), System.Drawing.Image)
        Me.ToolButton_RISCKER.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_RISCKER.Name = "ToolButton_RISCKER"
        Me.ToolButton_RISCKER.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton_RISCKER.Text = "RISCKER (F2)"
        Me.ToolButton_RISCKER.ToolTipText = "RISCKER (F3)"
        '
        'ToolButton_CISCKER
        '
        Me.ToolButton_CISCKER.Checked = True
        Me.ToolButton_CISCKER.CheckOnClick = True
        Me.ToolButton_CISCKER.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolButton_CISCKER.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_CISCKER.Image = CType(resources.GetObject("ToolButton_CISCKER.Image"), System.Drawing.Image)
        Me.ToolButton_CISCKER.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_CISCKER.Name = "ToolButton_CISCKER"
        Me.ToolButton_CISCKER.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton_CISCKER.Text = "CISCKER (F3)"
        Me.ToolButton_CISCKER.ToolTipText = "CISCKER (F4)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'ToolButton_Run
        '
        Me.ToolButton_Run.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_Run.Image = CType(resources.GetObject("ToolButton_Run.Image"), System.Drawing.Image)
        Me.ToolButton_Run.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_Run.Name = "ToolButton_Run"
        Me.ToolButton_Run.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton_Run.Text = "ToolStripButton2"
        Me.ToolButton_Run.ToolTipText = "Run Assembly Process (F5)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolButton_Observer
        '
        Me.ToolButton_Observer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_Observer.Image = CType(resources.GetObject("ToolButton_Observer.Image"), System.Drawing.Image)
        Me.ToolButton_Observer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_Observer.Name = "ToolButton_Observer"
        Me.ToolButton_Observer.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton_Observer.Text = "ToolStripButton1"
        Me.ToolButton_Observer.ToolTipText = "Observer (F6)"
        '
        'ToolButton_Programmer
        '
        Me.ToolButton_Programmer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_Programmer.Image = CType(resources.GetObject("ToolButton_Programer.Image"), System.Drawing.Image)
        Me.ToolButton_Programmer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_Programmer.Name = "ToolButton_Programer"
        Me.ToolButton_Programmer.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton_Programmer.Text = "ToolStripButton2"
        Me.ToolButton_Programmer.ToolTipText = "Programmer (F7)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 31)
        '
        'ToolButton_WorkSpace
        '
        Me.ToolButton_WorkSpace.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolButton_WorkSpace.Image = CType(resources.GetObject("ToolButton_WorkSpace.Image"), System.Drawing.Image)
        Me.ToolButton_WorkSpace.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_WorkSpace.Name = "ToolButton_WorkSpace"
        Me.ToolButton_WorkSpace.Size = New System.Drawing.Size(76, 28)
        Me.ToolButton_WorkSpace.Text = "Work Space:"
        Me.ToolButton_WorkSpace.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolTextBox_WorkSpace
        '
        Me.ToolTextBox_WorkSpace.Name = "ToolTextBox_WorkSpace"
        Me.ToolTextBox_WorkSpace.ReadOnly = True
        Me.ToolTextBox_WorkSpace.Size = New System.Drawing.Size(360, 31)
        Me.ToolTextBox_WorkSpace.ToolTipText = "Chanche Work Space"
        '
        'ToolButton_Help
        '
        Me.ToolButton_Help.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolButton_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserGuideToolStripMenuItem, Me.WikiToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.ToolButton_Help.Image = My.Resources.Resources.About
        Me.ToolButton_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_Help.Name = "ToolButton_Help"
        Me.ToolButton_Help.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolButton_Help.Size = New System.Drawing.Size(40, 28)
        Me.ToolButton_Help.Text = "About"
        '
        'UserGuideToolStripMenuItem
        '
        Me.UserGuideToolStripMenuItem.Name = "UserGuideToolStripMenuItem"
        Me.UserGuideToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.UserGuideToolStripMenuItem.Text = "User Guide"
        '
        'WikiToolStripMenuItem
        '
        Me.WikiToolStripMenuItem.Name = "WikiToolStripMenuItem"
        Me.WikiToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.WikiToolStripMenuItem.Text = "Wiki"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'ToolButton_ISE
        '
        Me.ToolButton_ISE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_ISE.Image = My.Resources.Resources.Xilinx
        Me.ToolButton_ISE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_ISE.Name = "ToolButton_ISE"
        Me.ToolButton_ISE.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton_ISE.Text = "ToolStripButton1"
        Me.ToolButton_ISE.ToolTipText = "ISE Format"
        '
        'ToolButton_Quartus
        '
        Me.ToolButton_Quartus.Checked = True
        Me.ToolButton_Quartus.CheckOnClick = True
        Me.ToolButton_Quartus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolButton_Quartus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolButton_Quartus.Image = My.Resources.Resources.Altera
        Me.ToolButton_Quartus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolButton_Quartus.Name = "ToolButton_Quartus"
        Me.ToolButton_Quartus.Size = New System.Drawing.Size(28, 28)
        Me.ToolButton_Quartus.Text = "ToolStripButton2"
        Me.ToolButton_Quartus.ToolTipText = "Quartus Format"
        '
        'TextBox_MemoryPath
        '
        Me.TextBox_MemoryPath.Location = New System.Drawing.Point(475, 411)
        Me.TextBox_MemoryPath.Name = "TextBox_MemoryPath"
        Me.TextBox_MemoryPath.ReadOnly = True
        Me.TextBox_MemoryPath.ShortcutsEnabled = False
        Me.TextBox_MemoryPath.Size = New System.Drawing.Size(388, 20)
        Me.TextBox_MemoryPath.TabIndex = 31
        Me.TextBox_MemoryPath.WordWrap = False
        '
        'XISCKER_ASM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(874, 650)
        Me.Controls.Add(Me.TextBox_MemoryPath)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TextBox_Assembler)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_MIF)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "XISCKER_IDE"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "X-ISCKER ASM"
        Me.TabControl1.ResumeLayout(False)
        Me.ErrorTab.ResumeLayout(False)
        Me.ErrorTab.PerformLayout()
        Me.SumaryTab.ResumeLayout(False)
        Me.SumaryTab.PerformLayout()
        Me.TabPage_System.ResumeLayout(False)
        Me.TabPage_System.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_MIF As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Summary As System.Windows.Forms.TextBox
End Class
