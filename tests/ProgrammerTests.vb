' The Programmer, opened from the main window's default instance, running Command.bat through
' stubs/Shell.vb and the FPGA-tool stand-ins in stubs/fpga.
Public Class ProgrammerTests

    ' A space in the workspace's path, as in many users' folders.
    Private ReadOnly WorkSpace As String = NewWorkSpace("xiscker ")
    Private ReadOnly Bin As String = Path.Combine(RepoFolder(), "stubs", "fpga")
    Private ReadOnly Main As XISCKER_ASM = XISCKER_IDE.My.MyProject.Forms.XISCKER_ASM

    ' Writes the Programmer's last session, then opens the window from the main window (F7) with
    ' the editor's files already named, so that saving them asks nothing.
    Private Function OpenProgrammer(ByVal Altera As Boolean, ByVal Project As String) As XISCKER_Programmer
        File.WriteAllText(Path.Combine(WorkSpace, "sys", "LastPrgmSession.bak"), String.Join(vbCrLf, {Altera, Bin, "", "", Project, True, True}))
        SetPrivate(Main, "FileNameAssembler", Path.Combine(WorkSpace, "prog.ckr"))
        SetPrivate(Main, "FileNameMemory", Path.Combine(WorkSpace, "prog.mif"))
        Main.TextBox_Error.Clear()
        Main.TextBox_System.Clear()
        CallPrivate(Main, "XISCKER_ASM_KeyDown", Main, New KeyEventArgs(Keys.F7))
        Return XISCKER_IDE.My.MyProject.Forms.XISCKER_Programmer
    End Function

    Private Function Program(ByVal Programmer As XISCKER_Programmer) As List(Of String)
        Return AnswerDialogs(Sub() Programmer.Button_Program.PerformClick())
    End Function

    <Fact>
    Public Sub AlteraCompileRunsTheToolsAndShowsTheirOutput()
        Dim Project As String = Path.Combine(WorkSpace, "fpga", "top")
        Directory.CreateDirectory(Path.GetDirectoryName(Project))
        File.WriteAllText(Project & ".qpf", "")
        Dim Programmer As XISCKER_Programmer = OpenProgrammer(True, Project)
        Assert.Single(Program(Programmer))
        Assert.Equal(XISCKER_IDE.My.Resources.AlteraCompile.Replace("binpath", Bin).Replace("projectname", Project).Replace("familyname", "CycloneIVE").Replace("hwcable", "USB-Blaster"),
                     File.ReadAllText(Path.Combine(WorkSpace, "sys", "Command.bat")))
        For Each Tool As String In {"quartus_map", "quartus_fit", "quartus_asm", "quartus_pgm"}
            Assert.Contains("Info: " & Tool & " was successful", Main.TextBox_System.Text)
        Next
        Assert.DoesNotContain("Error", Main.TextBox_Error.Text)
        Assert.Equal("Error (*)", Main.ErrorTab.Text)
        Assert.True(Programmer.IsDisposed)
    End Sub

    <Fact>
    Public Sub ToolErrorsReachTheErrorTab()
        Dim Programmer As XISCKER_Programmer = OpenProgrammer(True, Path.Combine(WorkSpace, "missing"))
        Program(Programmer)
        Assert.Contains("Error: quartus_map: project missing.qpf does not exist", Main.TextBox_Error.Text)
        Assert.Contains("Error: quartus_pgm: programming file missing.sof does not exist", Main.TextBox_Error.Text)
        Assert.DoesNotContain("was successful", Main.TextBox_Error.Text)

        File.WriteAllText(Path.Combine(WorkSpace, "top.qpf"), "")
        Programmer = OpenProgrammer(True, Path.Combine(WorkSpace, "top"))
        Programmer.ComboBox_Cable.Text = "ByteBlaster"
        Program(Programmer)
        Assert.Equal({"", "Error: quartus_pgm: cable ByteBlaster is not available"}, Lines(Main.TextBox_Error.Text))
        Assert.Contains("Info: quartus_asm was successful", Main.TextBox_System.Text)
    End Sub

    <Fact>
    Public Sub XilinxWritesTheImpactCommandsAndRunsXflowAndImpact()
        Dim Project As String = Path.Combine(WorkSpace, "top")
        File.WriteAllText(Project & ".v", "module top; endmodule")
        Dim Programmer As XISCKER_Programmer = OpenProgrammer(False, Project)
        Assert.Equal("Top Module:", Programmer.Label_ProjectName.Text)
        Assert.Equal("xc3s700a-fg484-4", Programmer.ComboBox_Family.Text)
        Program(Programmer)
        Assert.Contains("assignFile -p 1 -file """ & Project & ".bit""", File.ReadAllText(Path.Combine(WorkSpace, "sys", "Xilinxprgm.cmd")))
        Assert.Contains("-batch """ & WorkSpace & "\sys\Xilinxprgm.cmd""", File.ReadAllText(Path.Combine(WorkSpace, "sys", "Command.bat")))
        Assert.Contains("Info: xflow was successful", Main.TextBox_System.Text)
        Assert.Contains("Info: impact was successful", Main.TextBox_System.Text)
        Assert.DoesNotContain("Error", Main.TextBox_Error.Text)
    End Sub

    <Fact>
    Public Sub SessionAndItemsAreReadBackWhenTheWindowOpensAgain()
        Dim Project As String = Path.Combine(WorkSpace, "top")
        Dim Programmer As XISCKER_Programmer = OpenProgrammer(True, Project)
        Programmer.ComboBox_Family.Text = "MAX10"
        Programmer.ComboBox_Cable.Text = "ByteBlaster"
        Programmer.CheckBox_CompileProject.Checked = False
        Program(Programmer)
        Assert.Equal({"True", Bin, "MAX10", "ByteBlaster", Project, "True", "False"}, Lines(File.ReadAllText(Path.Combine(WorkSpace, "sys", "LastPrgmSession.bak"))))
        Assert.Equal({"CycloneIVE", "MAX10"}, Lines(File.ReadAllText(Path.Combine(WorkSpace, "sys", "AlteraFamilyItems.item"))))
        Assert.Contains("quartus_cdb", File.ReadAllText(Path.Combine(WorkSpace, "sys", "Command.bat")))

        Main.ToolButton_Programmer.PerformClick()
        Programmer = XISCKER_IDE.My.MyProject.Forms.XISCKER_Programmer
        Assert.Equal(Project, Programmer.TextBox_ProjectName.Text)
        Assert.Equal(Bin, Programmer.TextBox_ProductFolder.Text)
        Assert.Equal("MAX10", Programmer.ComboBox_Family.Text)
        Assert.Equal("ByteBlaster", Programmer.ComboBox_Cable.Text)
        Assert.False(Programmer.CheckBox_CompileProject.Checked)
        Assert.True(Programmer.CheckBox_UpdateMemory.Checked)
        Programmer.Close()
    End Sub
End Class
