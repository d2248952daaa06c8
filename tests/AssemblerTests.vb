' The main window's jobs, through XISCKER_ASM as the program builds it.
Public Class AssemblerTests

    Private Function Assemble(ByVal Form As XISCKER_ASM, ByVal Source As String) As List(Of String)
        Form.TextBox_Assembler.Text = Source
        Return AnswerDialogs(Sub() Form.ToolButton_Run.PerformClick())
    End Function

    <Fact>
    Public Sub ProgramStartsWithTheMainFormAndItsResources()
        NewWorkSpace()
        CallPrivate(XISCKER_IDE.My.MyProject.Application, "OnCreateMainForm")
        Dim Main As XISCKER_ASM = GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(XISCKER_IDE.My.MyProject.Application)
        Assert.Same(XISCKER_IDE.My.MyProject.Forms.XISCKER_ASM, Main)
        Assert.NotNull(Main.Icon)
        Assert.NotNull(Main.ToolButton_Run.Image)
        Assert.NotNull(Main.ToolButton_Programmer.Image)
        Assert.NotNull(Main.ToolButton_Help.Image)
        Assert.Equal(New Size(701, 548), XISCKER_IDE.My.Resources.CISCKER_Observer.Size)
        Assert.Contains("quartus_map", XISCKER_IDE.My.Resources.AlteraCompile)
    End Sub

    <Fact>
    Public Sub RisckerRunGivesThe32BitMif()
        Dim Form As New XISCKER_ASM()
        Form.ToolButton_RISCKER.PerformClick()
        Assemble(Form, "loop: add rg1, rg2, rg3" & vbLf & "neg rg4, rg5" & vbLf & "addi rg1, rg2 #5" & vbLf & "j #loop")
        Assert.Equal({"WIDTH=32;", "DEPTH=16384;", "ADDRESS_RADIX=DEC;", "DATA_RADIX=BIN;", "CONTENT BEGIN",
                      "0:00000110100110110111000000000000;",
                      "1:00000111010111100000000000000110;",
                      "2:10000110100110110000000000000101;",
                      "3:00010000000000000000000000000000;",
                      "[4..16383]  :  00;", "END;"}, Lines(Form.TextBox_MIF.Text))
        Assert.EndsWith("Build Success", Form.TextBox_Summary.Text)
    End Sub

    <Fact>
    Public Sub RisckerRunReportsABadRegisterOrImmediate()
        Dim Form As New XISCKER_ASM()
        Form.ToolButton_RISCKER.PerformClick()
        Dim Titles As List(Of String) = Assemble(Form, "add rg1, rx9, rg3" & vbLf & "andi rg1, rg2 #-1")
        Assert.Equal({"Error"}, Titles)
        Assert.Equal("Error (3)", Form.ErrorTab.Text)
        Assert.Contains("The Instruction add at line 0 wasn't recognized.", Form.TextBox_Error.Text)
        Assert.Contains("-1 isn't a valid operand", Form.TextBox_Error.Text)
        Assert.DoesNotContain("Build Success", Form.TextBox_Summary.Text)
    End Sub

    <Fact>
    Public Sub SessionIsSavedAndRestoredWhenTheWindowOpens()
        Dim WorkSpace As String = NewWorkSpace()
        Dim AsmFile As String = Path.Combine(WorkSpace, "prog.rkr")
        Dim MemFile As String = Path.Combine(WorkSpace, "prog.mif")
        File.WriteAllText(AsmFile, "add rg1, rg2, rg3")
        File.WriteAllText(MemFile, "WIDTH=32;")
        Dim First As New XISCKER_ASM()
        First.ToolButton_RISCKER.PerformClick()
        SetPrivate(First, "FileNameAssembler", AsmFile)
        SetPrivate(First, "FileNameMemory", MemFile)
        CallPrivate(First, "SaveAsmSession")
        Assert.Equal({AsmFile, MemFile, "False", WorkSpace}, Lines(File.ReadAllText(Path.Combine(WorkSpace, "sys", "LastAsmSession.bak"))))
        Assert.Equal(WorkSpace, File.ReadAllText(Path.Combine("C:", "XISCKER", "LastWorkSpaceFolder.txt")))

        XISCKER_ASM.WorkSpaceFolder = ""
        Dim Second As New XISCKER_ASM()
        Second.Show()
        Assert.Equal(WorkSpace, XISCKER_ASM.WorkSpaceFolder)
        Assert.Equal("add rg1, rg2, rg3", Second.TextBox_Assembler.Text)
        Assert.Equal("WIDTH=32;", Second.TextBox_MIF.Text)
        Assert.Equal(MemFile, Second.TextBox_MemoryPath.Text)
        Assert.True(Second.ToolButton_RISCKER.Checked)
        Assert.False(Second.ToolButton_CISCKER.Checked)
        Second.Dispose()
    End Sub

    <Fact>
    Public Sub StartAsksForTheWorkSpaceUntilOneIsChosen()
        Dim WorkSpace As String = NewWorkSpace()
        File.WriteAllText(Path.Combine("C:", "XISCKER", "LastWorkSpaceFolder.txt"), Path.Combine(WorkSpace, "moved"))
        Dim Form As New XISCKER_ASM()
        Form.FolderBrowserDialog_WorkSpace.SelectedPath = WorkSpace
        ' The stored workspace is gone: the folder is asked for, Cancel asks again, OK takes it.
        Assert.Equal(2, AnswerDialogs(Sub() Form.Show(), DialogResult.Cancel, DialogResult.OK).Count)
        Assert.Equal(WorkSpace, XISCKER_ASM.WorkSpaceFolder)
        Assert.Equal(WorkSpace, File.ReadAllText(Path.Combine("C:", "XISCKER", "LastWorkSpaceFolder.txt")))
        Assert.True(File.Exists(Path.Combine(WorkSpace, "sys", "LastAsmSession.bak")))
        Form.Dispose()
    End Sub

    <Fact>
    Public Sub SavingAndOpeningWriteAndReadTheNamedFiles()
        Dim WorkSpace As String = NewWorkSpace()
        Dim Form As New XISCKER_ASM()
        Form.TextBox_Assembler.Text = "NOP"
        Form.TextBox_MIF.Text = "WIDTH=8;"
        Form.SaveFileDialog1.FileName = Path.Combine(WorkSpace, "saved.ckr")
        SetPrivate(Form, "SaveMemoryFile", False)
        CallPrivate(Form, "SaveFileDialog1_FileOk", Form.SaveFileDialog1, New ComponentModel.CancelEventArgs())
        Form.SaveFileDialog1.FileName = Path.Combine(WorkSpace, "saved.mif")
        SetPrivate(Form, "SaveMemoryFile", True)
        CallPrivate(Form, "SaveFileDialog1_FileOk", Form.SaveFileDialog1, New ComponentModel.CancelEventArgs())
        Assert.Equal("NOP", File.ReadAllText(Path.Combine(WorkSpace, "saved.ckr")))
        Assert.Equal("WIDTH=8;", File.ReadAllText(Path.Combine(WorkSpace, "saved.mif")))
        Assert.Equal(Path.Combine(WorkSpace, "saved.mif"), Form.TextBox_MemoryPath.Text)

        File.WriteAllText(Path.Combine(WorkSpace, "other.ckr"), "INCA")
        Form.OpenFileDialog1.FileName = Path.Combine(WorkSpace, "other.ckr")
        CallPrivate(Form, "OpenFileDialog1_FileOk", Form.OpenFileDialog1, New ComponentModel.CancelEventArgs())
        Assert.Equal("INCA", Form.TextBox_Assembler.Text)
        Assert.Equal("X-ISCKER ASM - " & Path.Combine(WorkSpace, "other.ckr"), Form.Text)
    End Sub

    <Fact>
    Public Sub NewBlankFileClearsTheEditorOutputsAndNames()
        Dim WorkSpace As String = NewWorkSpace()
        Dim Form As New XISCKER_ASM()
        Assemble(Form, "NOP")
        ' Yes, and then both save dialogs cancelled: nothing was saved, so nothing is cleared.
        Assert.Equal(3, AnswerDialogs(Sub() Form.NewBlankFileToolStripMenuItem.PerformClick(), DialogResult.Yes, DialogResult.Cancel).Count)
        Assert.Equal("NOP", Form.TextBox_Assembler.Text)
        SetPrivate(Form, "FileNameAssembler", Path.Combine(WorkSpace, "a.ckr"))
        SetPrivate(Form, "FileNameMemory", Path.Combine(WorkSpace, "a.mif"))
        Form.TextBox_MemoryPath.Text = Path.Combine(WorkSpace, "a.mif")
        Dim Titles As List(Of String) = AnswerDialogs(Sub() Form.NewBlankFileToolStripMenuItem.PerformClick(), DialogResult.No)
        Assert.Equal({"Save Changes"}, Titles)
        Assert.Equal("", Form.TextBox_Assembler.Text)
        Assert.Equal("", Form.TextBox_MIF.Text)
        Assert.Equal("", Form.TextBox_Summary.Text)
        Assert.Equal("", Form.TextBox_MemoryPath.Text)
        Assert.Equal("X-ISCKER ASM - ", Form.Text)
        Assert.False(File.Exists(Path.Combine(WorkSpace, "a.ckr")))
    End Sub

    <Fact>
    Public Sub CisckerRunGivesTheMif()
        Dim Form As New XISCKER_ASM()
        Assemble(Form, String.Join(vbLf, {
            "; a CISCKER program",
            ".EQU COUNT 05",
            ".ORG 200h",
            "START: LDAA #COUNT",
            "STAA $80",
            "LDAB $0100",
            "LDAA 5,X",
            "LOOP: DECA",
            "BNE LOOP",
            "BEQ DONE",
            "JMP START",
            "DONE: NOP"}))
        Assert.Equal({"WIDTH=8;", "DEPTH=32768;", "ADDRESS_RADIX=HEX;", "DATA_RADIX=HEX;", "CONTENT BEGIN",
                      "[0..1FF]  :  00;",
                      "200 : 86;", "201 : 05;",
                      "202 : 97;", "203 : 80;",
                      "204 : F6;", "205 : 01;", "206 : 00;",
                      "207 : A6;", "208 : 05;",
                      "209 : 4A;",
                      "20A : 26;", "20B : FD;",
                      "20C : 27;", "20D : 03;",
                      "20E : 7E;", "20F : 02;", "210 : 00;",
                      "211 : 01;",
                      "[212..7FFF]  :  00;", "END;"}, Lines(Form.TextBox_MIF.Text))
        Assert.EndsWith("Build Success", Form.TextBox_Summary.Text)
        Assert.Equal("Error (0)", Form.ErrorTab.Text)
    End Sub

    <Fact>
    Public Sub CisckerOperandsKeepTheirBaseFromAddressZero()
        Dim Form As New XISCKER_ASM()
        Assert.Empty(Assemble(Form, ".ORG 0" & vbLf & "LDAA #0AH" & vbLf & "BRA fetch" & vbLf & "fetch: NOP"))
        Assert.Equal({"CONTENT BEGIN", "0 : 86;", "1 : 0a;", "2 : 20;", "3 : 00;", "4 : 01;", "[5..7FFF]  :  00;", "END;"},
                     Lines(Form.TextBox_MIF.Text).Skip(4))
    End Sub

    <Fact>
    Public Sub CisckerRunStopsAtAnUnknownMnemonic()
        Dim Form As New XISCKER_ASM()
        Dim Titles As List(Of String) = Assemble(Form, "LDAA #05" & vbLf & "ldab 5,x" & vbLf & "FOO $80" & vbLf & "NOP")
        Assert.Equal({"Error"}, Titles)
        Assert.Contains("Operation FOO at line 2 wasn't recognized.", Form.TextBox_Error.Text)
        Assert.Equal("Error (1)", Form.ErrorTab.Text)
        Assert.Equal("", Form.TextBox_MIF.Text)
    End Sub

    <Fact>
    Public Sub CisckerRunRefusesAModeTheMnemonicLacks()
        Dim Form As New XISCKER_ASM()
        Assert.Equal({"Error"}, Assemble(Form, "STAA #05"))
        Assert.Contains("Operation STAA at line 0 wasn't recognized.", Form.TextBox_Error.Text)
        Assert.Equal({"Error"}, Assemble(Form, "LDAA 5"))
        Assert.Contains("Operation LDAA at line 0 wasn't recognized.", Form.TextBox_Error.Text)
    End Sub

    <Fact>
    Public Sub IseOutputPadsUpToTheOrgAddress()
        Dim Form As New XISCKER_ASM()
        Form.ToolButton_ISE.PerformClick()
        Assemble(Form, ".ORG 4" & vbLf & "LDAA #05" & vbLf & "NOP")
        Dim Memory() As String = Lines(Form.TextBox_MIF.Text)
        Assert.Equal({"00", "00", "00", "00", "86", "05", "01", "00"}, Memory.Take(8))
    End Sub

    <Fact>
    Public Sub IncludeReadsLibAndAsmFilesFromTheWorkSpace()
        Dim WorkSpace As String = NewWorkSpace()
        File.WriteAllText(Path.Combine(WorkSpace, "consts.lib"), "COUNT 07" & vbCrLf & vbCrLf & "PORT 80" & vbCrLf & vbCrLf)
        File.WriteAllText(Path.Combine(WorkSpace, "part.asm"), "; the part" & vbCrLf & vbTab & "NOP" & vbCrLf & vbCrLf & "INCA" & vbCrLf)
        Dim Form As New XISCKER_ASM()
        Assert.Empty(Assemble(Form, ".INCLUDE lib consts.lib" & vbLf & "LDAA #COUNT" & vbLf & ".INCLUDE asm part.asm" & vbLf & "STAA PORT"))
        Dim Memory() As String = Lines(Form.TextBox_MIF.Text)
        Assert.Equal({"86", "07", "01", "4C", "97", "80"}, Memory.Where(Function(Line) Line Like "### : *;").Select(Function(Line) Line.Substring(6, 2)))
        Assert.EndsWith("Build Success", Form.TextBox_Summary.Text)
    End Sub
End Class
