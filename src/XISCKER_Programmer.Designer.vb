<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XISCKER_Programmer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XISCKER_Programmer))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButton_Altera = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Xilinx = New System.Windows.Forms.RadioButton()
        Me.Label_ProjectName = New System.Windows.Forms.Label()
        Me.TextBox_ProjectName = New System.Windows.Forms.TextBox()
        Me.Button_BrowseProjectName = New System.Windows.Forms.Button()
        Me.Label_Family = New System.Windows.Forms.Label()
        Me.ComboBox_Family = New System.Windows.Forms.ComboBox()
        Me.Label_cable = New System.Windows.Forms.Label()
        Me.ComboBox_Cable = New System.Windows.Forms.ComboBox()
        Me.Button_Program = New System.Windows.Forms.Button()
        Me.OpenFileDialog_Prg = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox_ProductFolder = New System.Windows.Forms.TextBox()
        Me.Label_ProductFolder = New System.Windows.Forms.Label()
        Me.Button_ProductFolder = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog_Prg = New System.Windows.Forms.FolderBrowserDialog()
        Me.CheckBox_UpdateMemory = New System.Windows.Forms.CheckBox()
        Me.CheckBox_CompileProject = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company:"
        '
        'RadioButton_Altera
        '
        Me.RadioButton_Altera.AutoSize = True
        Me.RadioButton_Altera.Checked = True
        Me.RadioButton_Altera.Location = New System.Drawing.Point(90, 28)
        Me.RadioButton_Altera.Name = "RadioButton_Altera"
        Me.RadioButton_Altera.Size = New System.Drawing.Size(52, 17)
        Me.RadioButton_Altera.TabIndex = 20
        Me.RadioButton_Altera.TabStop = True
        Me.RadioButton_Altera.Text = "Altera"
        Me.RadioButton_Altera.UseVisualStyleBackColor = True
        '
        'RadioButton_Xilinx
        '
        Me.RadioButton_Xilinx.AutoSize = True
        Me.RadioButton_Xilinx.Location = New System.Drawing.Point(226, 28)
        Me.RadioButton_Xilinx.Name = "RadioButton_Xilinx"
        Me.RadioButton_Xilinx.Size = New System.Drawing.Size(49, 17)
        Me.RadioButton_Xilinx.TabIndex = 21
        Me.RadioButton_Xilinx.Text = "Xilinx"
        Me.RadioButton_Xilinx.UseVisualStyleBackColor = True
        '
        'Label_ProjectName
        '
        Me.Label_ProjectName.AutoSize = True
        Me.Label_ProjectName.Location = New System.Drawing.Point(52, 142)
        Me.Label_ProjectName.Name = "Label_ProjectName"
        Me.Label_ProjectName.Size = New System.Drawing.Size(74, 13)
        Me.Label_ProjectName.TabIndex = 6
        Me.Label_ProjectName.Text = "Project Name:"
        '
        'TextBox_ProjectName
        '
        Me.TextBox_ProjectName.Location = New System.Drawing.Point(134, 139)
        Me.TextBox_ProjectName.Name = "TextBox_ProjectName"
        Me.TextBox_ProjectName.ReadOnly = True
        Me.TextBox_ProjectName.Size = New System.Drawing.Size(143, 20)
        Me.TextBox_ProjectName.TabIndex = 30
        Me.TextBox_ProjectName.WordWrap = False
        '
        'Button_BrowseProjectName
        '
        Me.Button_BrowseProjectName.Location = New System.Drawing.Point(279, 140)
        Me.Button_BrowseProjectName.Name = "Button_BrowseProjectName"
        Me.Button_BrowseProjectName.Size = New System.Drawing.Size(24, 19)
        Me.Button_BrowseProjectName.TabIndex = 25
        Me.Button_BrowseProjectName.Text = "..."
        Me.Button_BrowseProjectName.UseVisualStyleBackColor = True
        '
        'Label_Family
        '
        Me.Label_Family.AutoSize = True
        Me.Label_Family.Location = New System.Drawing.Point(87, 76)
        Me.Label_Family.Name = "Label_Family"
        Me.Label_Family.Size = New System.Drawing.Size(39, 13)
        Me.Label_Family.TabIndex = 9
        Me.Label_Family.Text = "Family:"
        '
        'ComboBox_Family
        '
        Me.ComboBox_Family.FormattingEnabled = True
        Me.ComboBox_Family.Items.AddRange(New Object() {"CycloneIVE"})
        Me.ComboBox_Family.Location = New System.Drawing.Point(134, 73)
        Me.ComboBox_Family.Name = "ComboBox_Family"
        Me.ComboBox_Family.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox_Family.TabIndex = 23
        '
        'Label_cable
        '
        Me.Label_cable.AutoSize = True
        Me.Label_cable.Location = New System.Drawing.Point(40, 112)
        Me.Label_cable.Name = "Label_cable"
        Me.Label_cable.Size = New System.Drawing.Size(86, 13)
        Me.Label_cable.TabIndex = 11
        Me.Label_cable.Text = "Hardware Cable:"
        '
        'ComboBox_Cable
        '
        Me.ComboBox_Cable.FormattingEnabled = True
        Me.ComboBox_Cable.Items.AddRange(New Object() {"USB-Blaster"})
        Me.ComboBox_Cable.Location = New System.Drawing.Point(134, 109)
        Me.ComboBox_Cable.Name = "ComboBox_Cable"
        Me.ComboBox_Cable.Size = New System.Drawing.Size(141, 21)
        Me.ComboBox_Cable.TabIndex = 24
        '
        'Button_Program
        '
        Me.Button_Program.Location = New System.Drawing.Point(120, 230)
        Me.Button_Program.Name = "Button_Program"
        Me.Button_Program.Size = New System.Drawing.Size(73, 33)
        Me.Button_Program.TabIndex = 1
        Me.Button_Program.Text = "Program"
        Me.Button_Program.UseVisualStyleBackColor = True
        '
        'OpenFileDialog_Prg
        '
        Me.OpenFileDialog_Prg.FileName = "OpenFileDialog1"
        '
        'TextBox_ProductFolder
        '
        Me.TextBox_ProductFolder.Location = New System.Drawing.Point(134, 47)
        Me.TextBox_ProductFolder.Name = "TextBox_ProductFolder"
        Me.TextBox_ProductFolder.ReadOnly = True
        Me.TextBox_ProductFolder.Size = New System.Drawing.Size(141, 20)
        Me.TextBox_ProductFolder.TabIndex = 30
        '
        'Label_ProductFolder
        '
        Me.Label_ProductFolder.AutoSize = True
        Me.Label_ProductFolder.Location = New System.Drawing.Point(12, 50)
        Me.Label_ProductFolder.Name = "Label_ProductFolder"
        Me.Label_ProductFolder.Size = New System.Drawing.Size(106, 13)
        Me.Label_ProductFolder.TabIndex = 14
        Me.Label_ProductFolder.Text = "altera\...\quartus\bin"
        '
        'Button_ProductFolder
        '
        Me.Button_ProductFolder.Location = New System.Drawing.Point(279, 48)
        Me.Button_ProductFolder.Name = "Button_ProductFolder"
        Me.Button_ProductFolder.Size = New System.Drawing.Size(24, 19)
        Me.Button_ProductFolder.TabIndex = 21
        Me.Button_ProductFolder.Text = "..."
        Me.Button_ProductFolder.UseVisualStyleBackColor = True
        '
        'CheckBox_UpdateMemory
        '
        Me.CheckBox_UpdateMemory.AutoSize = True
        Me.CheckBox_UpdateMemory.Checked = True
        Me.CheckBox_UpdateMemory.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_UpdateMemory.Location = New System.Drawing.Point(109, 184)
        Me.CheckBox_UpdateMemory.Name = "CheckBox_UpdateMemory"
        Me.CheckBox_UpdateMemory.Size = New System.Drawing.Size(101, 17)
        Me.CheckBox_UpdateMemory.TabIndex = 26
        Me.CheckBox_UpdateMemory.Text = "Update Memory"
        Me.CheckBox_UpdateMemory.UseVisualStyleBackColor = True
        '
        'CheckBox_CompileProject
        '
        Me.CheckBox_CompileProject.AutoSize = True
        Me.CheckBox_CompileProject.Location = New System.Drawing.Point(109, 207)
        Me.CheckBox_CompileProject.Name = "CheckBox_CompileProject"
        Me.CheckBox_CompileProject.Size = New System.Drawing.Size(99, 17)
        Me.CheckBox_CompileProject.TabIndex = 27
        Me.CheckBox_CompileProject.Text = "Compile Project"
        Me.CheckBox_CompileProject.UseVisualStyleBackColor = True
        '
        'XISCKER_Programmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(334, 275)
        Me.Controls.Add(Me.CheckBox_CompileProject)
        Me.Controls.Add(Me.CheckBox_UpdateMemory)
        Me.Controls.Add(Me.Button_ProductFolder)
        Me.Controls.Add(Me.TextBox_ProductFolder)
        Me.Controls.Add(Me.Label_ProductFolder)
        Me.Controls.Add(Me.Button_Program)
        Me.Controls.Add(Me.ComboBox_Cable)
        Me.Controls.Add(Me.Label_cable)
        Me.Controls.Add(Me.ComboBox_Family)
        Me.Controls.Add(Me.Label_Family)
        Me.Controls.Add(Me.Button_BrowseProjectName)
        Me.Controls.Add(Me.TextBox_ProjectName)
        Me.Controls.Add(Me.Label_ProjectName)
        Me.Controls.Add(Me.RadioButton_Xilinx)
        Me.Controls.Add(Me.RadioButton_Altera)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "XISCKER_Programmer"
        Me.Text = "X-ISCKER Programmer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButton_Altera As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Xilinx As System.Windows.Forms.RadioButton
    Friend WithEvents Label_ProjectName As System.Windows.Forms.Label
    Friend WithEvents TextBox_ProjectName As System.Windows.Forms.TextBox
    Friend WithEvents Button_BrowseProjectName As System.Windows.Forms.Button
    Friend WithEvents Label_Family As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Family As System.Windows.Forms.ComboBox
    Friend WithEvents Label_cable As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Cable As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Program As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog_Prg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox_ProductFolder As System.Windows.Forms.TextBox
    Friend WithEvents Label_ProductFolder As System.Windows.Forms.Label
    Friend WithEvents Button_ProductFolder As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog_Prg As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents CheckBox_UpdateMemory As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_CompileProject As System.Windows.Forms.CheckBox
End Class
