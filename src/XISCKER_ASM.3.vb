Partial Public Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

#Region "Class Variables"

#End Region

#Region "Setup File Dialog"

    Sub MemorySaveFileClick()
        ' Quartus selects a .mif file and ISE selects a .mem file.
        SaveMemoryFile = True
        If ToolButton_Quartus.Checked = True Then
            SaveFileDialog1.Filter = "MIF Files (*.mif)|*.mif"
            SaveFileDialog1.DefaultExt = ".mif"
            SaveFileDialog1.Title = "Save a MIF File for Instruction's ROM - X-ISCKER"
            SaveFileDialog1.ShowDialog()
        Else
            SaveFileDialog1.Filter = "MEM Files (*.mem)|*.mem"
            SaveFileDialog1.DefaultExt = ".mem"
            SaveFileDialog1.Title = "Save a MEM File for Instruction's ROM - X-ISCKER"
            SaveFileDialog1.ShowDialog()
        End If

    End Sub

    Private Sub ToolMenuItem_AssemblyFile_Click(sender As System.Object, e As System.EventArgs) Handles ToolMenuItem_AssemblyFile.Click
        AssemblySaveFileClick()
    End Sub

    Sub AssemblySaveFileClick()
        SaveMemoryFile = False
        SaveFileDialog1.InitialDirectory = WorkSpaceFolder
        ' The processor button decides between the .ckr and .rkr extensions.
        If ToolButton_CISCKER.Checked = True Then
            SaveFileDialog1.Filter = "ckr Files (*.ckr)|*.ckr"
            SaveFileDialog1.DefaultExt = ".ckr"
            SaveFileDialog1.Title = "Save Assembler File for Instruction's ROM - CISCKER"
            SaveFileDialog1.ShowDialog()
        Else
            SaveFileDialog1.Filter = "rkr Files (*.rkr)|*.rkr"
            SaveFileDialog1.DefaultExt = ".rkr"
            SaveFileDialog1.Title = "Save Assembler File for Instruction's ROM - RISCKER"
            SaveFileDialog1.ShowDialog()
        End If
    End Sub


    Private Sub ToolButton_SaveFile_ButtonClick(sender As System.Object, e As System.EventArgs) Handles ToolButton_SaveFile.ButtonClick
        SaveFileSubroutine(FileNameMemory, FileNameAssembler)
    End Sub

    Sub SaveFileSubroutine(ByRef FileNameMemory As String, ByRef FileNameAssembler As String)
        ' The fields are passed ByRef, so a name chosen in a dialog through FileOk is visible here
        ' at once. FileOk also writes the file, so a chosen file is written both there and here.
        If FileNameAssembler = "" Then AssemblySaveFileClick()
        If FileNameMemory = "" Then MemorySaveFileClick()
        ' If either dialog is cancelled, nothing more is written here. A file already chosen in
        ' the other dialog has still been written by FileOk.
        If FileNameMemory = "" Or FileNameAssembler = "" Then Exit Sub
        WriteFile(FileNameAssembler, TextBox_Assembler.Text)
        WriteFile(FileNameMemory, TextBox_MIF.Text)
    End Sub


    ''' <summary>
    ''' SaveMemoryFile tells this handler which file the dialog was for. It must be set before
    ''' ShowDialog, as both SaveFileClick routines do.
    ''' </summary>
    Private Sub SaveFileDialog1_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
        If SaveMemoryFile Then
            FileNameMemory = SaveFileDialog1.FileName
            WriteFile(FileNameMemory, TextBox_MIF.Text)
            TextBox_MemoryPath.Text = FileNameMemory
        Else 'save assembly file
            FileNameAssembler = SaveFileDialog1.FileName
            WriteFile(SaveFileDialog1.FileName, TextBox_Assembler.Text)
            Me.Text = "X-ISCKER - " & FileNameAssembler
        End If
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        FileNameAssembler = OpenFileDialog1.FileName
        TextBox_Assembler.Text = ReadFile(FileNameAssembler)
        Me.Text = "X-ISCKER ASM - " & FileNameAssembler
    End Sub

    ''' <summary>
    ''' Sets the processor buttons before the dialog opens, so a later save uses the .ckr extension.
    ''' </summary>
    Private Sub NewCISCKERASMToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewCISCKERASMToolStripMenuItem.Click
        OpenFileDialog1.InitialDirectory = WorkSpaceFolder
        ToolButton_RISCKER.Checked = False
        ToolButton_CISCKER.Checked = True
        OpenFileDialog1.Filter = "ckr Files (*.ckr)|*.ckr"
        OpenFileDialog1.DefaultExt = ".ckr"
        OpenFileDialog1.Title = "Open Assembler File for Instruction's ROM - CISCKER"
        OpenFileDialog1.FileName = "OpenAssemblerFile"
        OpenFileDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets the processor buttons before the dialog opens, so a later save uses the .rkr extension.
    ''' </summary>
    Private Sub NewRISCKERASMToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewRISCKERASMToolStripMenuItem.Click
        OpenFileDialog1.InitialDirectory = WorkSpaceFolder
        ToolButton_RISCKER.Checked = True
        ToolButton_CISCKER.Checked = False
        OpenFileDialog1.Filter = "rkr Files (*.rkr)|*.rkr"
        OpenFileDialog1.DefaultExt = ".rkr"
        OpenFileDialog1.Title = "Open Assembler File for Instruction's ROM - RISCKER"
        OpenFileDialog1.FileName = "OpenAssemblerFile"
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub ToolButton_OpenNewFile_ButtonClick(sender As System.Object, e As System.EventArgs) Handles ToolButton_OpenNewFile.ButtonClick
        OpenFileDialog1.InitialDirectory = WorkSpaceFolder
        OpenFileDialog1.Filter = "All files (*.*)|*.*|CISCKER Files (*.ckr)|*.ckr|RISCKER Files (*.rkr)|*.rkr|Text files (*.txt)|*.txt"
        OpenFileDialog1.DefaultExt = "*.*"
        OpenFileDialog1.Title = "Open Assembler File for Instruction's ROM - X-ISCKER"
        OpenFileDialog1.FileName = "OpenAssemblerFile"
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub NewBlankFileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewBlankFileToolStripMenuItem.Click
        Dim ans As DialogResult = MessageBox.Show("Do you want to save your changes?", "Save Changes", MessageBoxButtons.YesNoCancel)
        ' Yes saves and then clears, No clears without saving, and Cancel leaves everything
        ' unchanged.
        If ans = Windows.Forms.DialogResult.Yes Then
            SaveFileSubroutine(FileNameMemory, FileNameAssembler)
        ElseIf ans = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ClearAllTexBoxAndVars()
        TextBox_Assembler.Clear()
        FileNameAssembler = ""
        Me.Text = "X-ISCKER ASM - " & FileNameAssembler
        FileNameMemory = ""
        TextBox_MemoryPath.Text = FileNameMemory
    End Sub
#End Region

#Region "Toolbar Items "
    ''' <summary>
    ''' The CISCKER and RISCKER buttons act as a pair, and exactly one of them stays checked.
    ''' </summary>
    Private Sub ToolButton_CISCKER_Click(sender As System.Object, e As System.EventArgs) Handles ToolButton_CISCKER.Click
        ToolButton_CISCKER.Checked = True
        ToolButton_RISCKER.Checked = False
    End Sub

    Private Sub ToolButton_RISCKER_Click(sender As System.Object, e As System.EventArgs) Handles ToolButton_RISCKER.Click
        ToolButton_RISCKER.Checked = True
        ToolButton_CISCKER.Checked = False
    End Sub

    Private Sub WikiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles WikiToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://wiki.example/")
    End Sub

    ''' <summary>
    ''' The Quartus and ISE buttons act as a pair, and exactly one of them stays checked.
    ''' </summary>
    Private Sub ToolButton_Quartus_Click(sender As System.Object, e As System.EventArgs) Handles ToolButton_Quartus.Click
        ToolButton_Quartus.Checked = True
        ToolButton_ISE.Checked = False
    End Sub

    Private Sub ToolButton_ISE_Click(sender As System.Object, e As System.EventArgs) Handles ToolButton_ISE.Click
        ToolButton_Quartus.Checked = False
        ToolButton_ISE.Checked = True
    End Sub
#End Region

#Region "Microprocessor Programming"

    ''' <summary>
    ''' Returns "R" for relative, "K" for immediate, "J" for direct, indirect or register, and "%"
    ''' when the mnemonic is not listed.
    ''' </summary>
    Function CheckAddressingMode(ByVal opr As String) As Object
        ' check in which addressing mode is the instruction.
        '------------------------------------------------ADDRESSING MODE-------------------------------------------------------------
        'Use it function as CheckAddressingMode(opr)
        'Add new OPRcode here.
        CheckAddressingMode = "%"
        ' Upper-casing makes mnemonic matching case-insensitive.
        opr = UCase(opr)
        Select Case opr
            'OPRcode for relative
            Case "DABNZ", "DBBNZ", "BRN", "BRA", "BIL", "BIH", _
                    "BHCC", "BHCS", "BHI", "BLS", "BCC", _
                    "BCS", "BNE", "BEQ", "BVC", "BVS", _
                    "BPL", "BMI", "BGE", "BLT", "BGT", "BLE"
                CheckAddressingMode = "R"

                'OPRcode for Immediate
            Case "AIS", "SUBD", "ADDD", "LDS", _
                    "AIX", "CPX", "LDX", "CPD", "LDD"
                CheckAddressingMode = "K"

                'OPRcode used for direct, indirect and register addressing modes
            Case "NEG", "CLR", "INC", "DEC", _
                    "LSR", "ROR", "ASR", "LSL", "ROL", "TST", _
                    "BCLR", "BSET", "MOV", "JMP"
                CheckAddressingMode = "J"
        End Select
        Exit Function
    End Function

    ''' <summary>
    ''' Returns the code lines as a String array, or the String "%" when there are none, so callers
    ''' must check which one came back. Tabs become spaces and each line is trimmed before it is
    ''' classified.
    ''' </summary>
    Function TrimLinesWhithoutOperations(ByVal text() As String)
        'Eliminar espacios en blanco antes y despues del comando colocado.
        'Eliminar tabs
        'count the numbers blank lines and comment lines
        Dim cont As Short
        Dim txt() As String
        Dim directivestext As String = ""
        Dim pos As Short = 0
        Dim phyCode() As String
        'first, trims all lines text and count white spaces and comments
        For i As Integer = 0 To text.Length - 1
            'Eliminar espacios en blanco antes y despues del comando colocado.
            'Eliminar tabs
            text(i) = Trim(Replace(text(i), Chr(9), Chr(32)))
            'count the numbers blank lines and comment lines
            If text(i) = "" Then 'it has white spaces
                ' Blank lines are tested first because First on an empty String throws. The tests
                ' must stay in this order.
                cont += 1
            ElseIf text(i).First = ";" Then 'it has comment
                cont += 1
            ElseIf text(i).First = "." Then 'directives
                cont += 1
            End If
        Next

        'range asm without comments lines and blank lines
        ReDim phyCode((text.Length - 1) - cont)
        For i As Integer = 0 To text.Length - 1

            'evaluate blanks lines
            If text(i) = "" Then
                'evaluate comment lines, do nothing
            ElseIf text(i).First = ";" Then
            ElseIf text(i).First = "." Then 'directive line
                'first, call directives function
                directivestext = directives(text(i))
                If directivestext <> "" Then
                    txt = Split(directivestext, vbNewLine)
                    ' The directive line was already left out of the first count, so growing by
                    ' exactly txt.Length keeps pos equal to phyCode.Length at the end. Included
                    ' lines are copied as they are, without trimming or filtering.
                    ReDim Preserve phyCode(UBound(phyCode) + txt.Length)
                    For k As Integer = 0 To txt.Length - 1
                        phyCode(pos) = txt(k)
                        pos += 1
                    Next
                End If
            Else
                'store the asm program for second pass
                phyCode(pos) = text(i)
                pos += 1
            End If

        Next
        ' pos stays 0 only when there are no code lines and no included text.
        If pos = 0 Then
            'throw error and give some help
            TextBox_Error.Text += vbNewLine & "No code in file, please check if your source file is empty"
            ErrorCounter += 1
            Return "%"
        End If
        Return phyCode
    End Function

    ''' <summary>
    ''' A duplicate label is reported and the first definition is kept. The Exit Sub skips the
    ''' store.
    ''' </summary>
    Private Sub updateEQUarray(ByRef Command As String, ByRef operand As String)
        Dim ii As Integer
        If (EQUcounter > 0) Then '     labeles detection or duplicated
            For ii = 0 To EQUcounter - 1

                If Command = EQUarray(ii, 0) Then
                    TextBox_Error.Text += vbNewLine & "EQU Label " & Command & " is duplicate"
                    ErrorCounter += 1
                    ErrorTab.Text = "Error (" & ErrorCounter & ")"

                    System.Media.SystemSounds.Hand.Play()
                    System.Windows.Forms.MessageBox.Show("Epic Fail", "Error",
                                System.Windows.Forms.MessageBoxButtons.OK,
                                System.Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
        End If
        ' EQUarray must already have a row at index EQUcounter. Column 0 holds the label and
        ' column 1 holds the value.
        EQUarray(EQUcounter, 0) = Command
        EQUarray(EQUcounter, 1) = operand
        EQUcounter += 1
    End Sub

    ''' <summary>
    ''' Returns "" for .EQU, .ORG and lib includes. For an asm include it returns the whole included
    ''' file, which the caller splits on vbNewLine and inserts in place of the directive line.
    ''' </summary>
    Function directives(ByVal line As String) As String
        ' find assembler directives
        Dim Command As String = "%"
        Dim text As String = "%"
        Dim operand As String = "%"
        directives = "" ' If any directive is found and its read data must be updated, it should be updated here
        SplitInstructionField(line, text, ";", True, "%")
        Command = UCase(SplitInstructionField(line, text, " ", True, "%"))
        text = SplitInstructionField(text, operand, " ", True, operand)

        Select Case Command
            Case ".EQU" 'assign value data to memory or address
                updateEQUarray(text, operand)
            Case ".ORG" ' indicates where initializes data or code
                Try
                    ' If the conversion fails, OffsetAddress keeps its previous value, and that
                    ' old value is the one shown in the error text.
                    OffsetAddress = NumericalBase(text, True)
                Catch ex As Exception
                    TextBox_Error.Text += vbNewLine & "Operand " & OffsetAddress & " is not a proper value"
                    ErrorCounter += 1
                End Try
            Case ".INCLUDE" ' includes files for asm complements
                ' Each line of the lib file is split the same way as an .EQU operand into a label
                ' and a value, and is added through updateEQUarray. Duplicates are rejected the
                ' same way.
                If LCase(text) = "lib" Then 'equ array conf
                    ' Include paths are always relative to WorkSpaceFolder.
                    Dim stfile As String = WorkSpaceFolder & "\" & operand
                    Dim Lines() As Object = Split(ReadFile(stfile), vbNewLine)
                    For k As Integer = 0 To Lines.Length - 1
                        'Reading lib file data
                        text = SplitInstructionField(Lines(k), operand, " ", True, operand)
                        updateEQUarray(text, operand)
                    Next
                ElseIf LCase(text) = "asm" Then
                    directives = ReadFile(WorkSpaceFolder & "\" & operand)
                End If
            Case Else
                TextBox_Error.Text += vbNewLine & "Expecting an available directive"
                ErrorCounter += 1
        End Select
        Return directives
    End Function

    ''' <summary>
    ''' Splits a hex string into the low byte (index 0) and the high byte (index 1), each two
    ''' characters and zero-padded. "A" gives {"0A","00"}, "1F3" gives {"F3","01"", and "12345"
    ''' gives {"45","23"}. Only the last four digits are used.
    ''' </summary>
    Function HexToTwoBytes(ByVal opr As String)
        Dim operand(1)
        ' Empty input gives two empty strings, not "00".
        If opr = "" Then
            operand(0) = ""
            operand(1) = ""
            Return operand
        End If
        ' Case 0 means a single digit.
        Select Case opr.Length - 1 'it stars from length() -1
            Case 0
                operand(0) = "0" & opr.Last
                operand(1) = "00"
            Case 1
                operand(0) = opr(opr.Length - 2) & opr.Last
                operand(1) = "00"
            Case 2
                operand(0) = opr(opr.Length - 2) & opr.Last
                operand(1) = "0" & opr(opr.Length - 3)
            Case Else
                operand(0) = opr(opr.Length - 2) & opr.Last
                operand(1) = opr(opr.Length - 4) & opr(opr.Length - 3)
        End Select
        Return operand
    End Function

#End Region

End Class
