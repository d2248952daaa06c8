' Provides the file handling, toolbar choices and first assembly steps of the assembler editor
' form. Saving goes through one shared SaveFileDialog1, and the SaveMemoryFile flag set just
' before the dialog opens tells its FileOk handler which text box to write and which file name
' field to fill. Opening sets up OpenFileDialog1, whose FileOk handler loads the chosen file into
' TextBox_Assembler. For assembly, TrimLinesWhithoutOperations drops blank and comment lines and
' hands each directive line to directives. That routine fills EQUarray through updateEQUarray,
' sets OffsetAddress, or returns included source, which is processed again the same way.
' CheckAddressingMode, OpcodeToHEX and HexToTwoBytes turn mnemonics and operands into hex text,
' and problems are added to TextBox_Error and counted in ErrorCounter.
Partial Public Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

#Region "Class Variables"

#End Region

#Region "Setup File Dialog"

    ''' <summary>
    ''' SaveMemoryFile must be set before the dialog opens, because SaveFileDialog1_FileOk reads it
    ''' to choose between the memory text and the assembler text. A checked ToolButton_Quartus gives
    ''' the .mif form and any other state the .mem form. The result of ShowDialog is not read, so a
    ''' cancelled dialog leaves FileNameMemory as it was.
    ''' </summary>
    Sub MemorySaveFileClick()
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

    ''' <summary>
    ''' Always asks for a new name, even when FileNameAssembler is already set.
    ''' </summary>
    Private Sub ToolMenuItem_AssemblyFile_Click(sender As System.Object, e As System.EventArgs) Handles ToolMenuItem_AssemblyFile.Click
        AssemblySaveFileClick()
    End Sub

    ''' <summary>
    ''' Setting SaveMemoryFile to False sends FileOk to TextBox_Assembler and FileNameAssembler. A
    ''' checked ToolButton_CISCKER gives .ckr, and otherwise .rkr is offered. The dialog opens in
    ''' WorkSpaceFolder.
    ''' </summary>
    Sub AssemblySaveFileClick()
        SaveMemoryFile = False
        SaveFileDialog1.InitialDirectory = WorkSpaceFolder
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
        ' Passes the form's own name fields ByRef, so names assigned by the dialogs reach
        ' SaveFileSubroutine's checks.
        SaveFileSubroutine(FileNameMemory, FileNameAssembler)
    End Sub

    ''' <summary>
    ''' The parameters refer to the fields FileNameMemory and FileNameAssembler, so when a dialog's
    ''' FileOk assigns a field, the parameter shows the new name at once. Only a missing name opens
    ''' a dialog, the assembler name first. Both files are then written. A file named just now was
    ''' already written in FileOk and is written again here with the same text.
    ''' </summary>
    Sub SaveFileSubroutine(ByRef FileNameMemory As String, ByRef FileNameAssembler As String)
        If FileNameAssembler = "" Then AssemblySaveFileClick()
        If FileNameMemory = "" Then MemorySaveFileClick()
        ' A cancelled dialog leaves its name empty, and then neither file is written here.
        If FileNameMemory = "" Or FileNameAssembler = "" Then Exit Sub
        WriteFile(FileNameAssembler, TextBox_Assembler.Text)
        WriteFile(FileNameMemory, TextBox_MIF.Text)
    End Sub


    ''' <summary>
    ''' Writes the file as soon as a name is accepted. The memory path shows the name in
    ''' TextBox_MemoryPath, and the assembler path shows it in the window title.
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

    ''' <summary>
    ''' The opened file replaces the editor text, and FileNameAssembler becomes the target of later
    ''' saves.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        FileNameAssembler = OpenFileDialog1.FileName
        TextBox_Assembler.Text = ReadFile(FileNameAssembler)
        Me.Text = "X-ISCKER ASM - " & FileNameAssembler
    End Sub

    ''' <summary>
    ''' Also sets the CISCKER choice, so a later save under a new name offers .ckr. The RISCKER item
    ''' below mirrors this for .rkr.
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

    ''' <summary>
    ''' Leaves the CISCKER/RISCKER choice as it is. The filter string holds four description and
    ''' pattern pairs, and the first one, all files, is selected by default.
    ''' </summary>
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
        ' unchanged. So does Yes when a save dialog is cancelled and a file still has no name.
        If ans = Windows.Forms.DialogResult.Yes Then
            ' SaveFileSubroutine may open save dialogs. The check after it tells whether both
            ' files really got names.
            SaveFileSubroutine(FileNameMemory, FileNameAssembler)
            If FileNameMemory = "" Or FileNameAssembler = "" Then Exit Sub
        ElseIf ans = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        ' Reached after No, or after Yes with both files saved. Clearing the name fields makes the
        ' next save ask for new names.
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
    ''' Each handler checks its own button and unchecks the other one in its pair.
    ''' MemorySaveFileClick reads only ToolButton_Quartus, and AssemblySaveFileClick reads only
    ''' ToolButton_CISCKER, so the unchecked state stands for the other choice.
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
        ' Process.Start opens the web address with the system's default handler.
        System.Diagnostics.Process.Start("https://wiki.example/")
    End Sub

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
    ''' Sorts a mnemonic into one of three groups and returns a one-letter code: "R" for the
    ''' relative branches, "K" for the immediate group, and "J" for the group used in direct,
    ''' indirect and register forms. Any other mnemonic gives "%". The return type is Object, but
    ''' every path sets a String. Example: "bne" becomes "BNE" and gives "R".
    ''' </summary>
    Function CheckAddressingMode(ByVal opr As String) As Object
        ' check in which addressing mode is the instruction.
        '------------------------------------------------ADDRESSING MODE-------------------------------------------------------------
        'Use it function as CheckAddressingMode(opr)
        'Add new OPRcode here.
        CheckAddressingMode = "%"
        ' Upper-casing first lets the Case lists match input in any case.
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
    ''' Returns the opcode of a mnemonic in an addressing mode as one byte of hex text, or "%" when
    ''' the pair is not in the table. The modes are the names CiscAssemblyProcess gives: INH, IMM,
    ''' DIR, EXT, REL, or X for the indexed form. Mnemonic and mode match whatever their case.
    ''' </summary>
    Function OpcodeToHEX(ByVal opr As String, ByVal AddressingMode As String) As String
        'Use it function as OpcodeToHEX(opr, AddressingMode)
        'Add new OPRcode here, with its codes in the modes IMM, DIR, X and EXT ("-" where the mode does not exist).
        Dim Codes As String = "- - - -"
        ' "%" stays as the result whenever no case below matches.
        OpcodeToHEX = "%"
        opr = UCase(opr)
        ' The INH and REL lists end with Exit Function, so a mnemonic missing from them returns
        ' "%" instead of reaching the four-column table.
        Select Case UCase(AddressingMode)
            Case "INH"
                Select Case opr
                    Case "NOP" : OpcodeToHEX = "01"
                    Case "LSRD" : OpcodeToHEX = "04"
                    Case "ASLD" : OpcodeToHEX = "05"
                    Case "TAP" : OpcodeToHEX = "06"
                    Case "TPA" : OpcodeToHEX = "07"
                    Case "INX" : OpcodeToHEX = "08"
                    Case "DEX" : OpcodeToHEX = "09"
                    Case "CLV" : OpcodeToHEX = "0A"
                    Case "SEV" : OpcodeToHEX = "0B"
                    Case "CLC" : OpcodeToHEX = "0C"
                    Case "SEC" : OpcodeToHEX = "0D"
                    Case "CLI" : OpcodeToHEX = "0E"
                    Case "SEI" : OpcodeToHEX = "0F"
                    Case "SBA" : OpcodeToHEX = "10"
                    Case "CBA" : OpcodeToHEX = "11"
                    Case "TAB" : OpcodeToHEX = "16"
                    Case "TBA" : OpcodeToHEX = "17"
                    Case "DAA" : OpcodeToHEX = "19"
                    Case "ABA" : OpcodeToHEX = "1B"
                    Case "TSX" : OpcodeToHEX = "30"
                    Case "INS" : OpcodeToHEX = "31"
                    Case "PULA" : OpcodeToHEX = "32"
                    Case "PULB" : OpcodeToHEX = "33"
                    Case "DES" : OpcodeToHEX = "34"
                    Case "TXS" : OpcodeToHEX = "35"
                    Case "PSHA" : OpcodeToHEX = "36"
                    Case "PSHB" : OpcodeToHEX = "37"
                    Case "PULX" : OpcodeToHEX = "38"
                    Case "RTS" : OpcodeToHEX = "39"
                    Case "ABX" : OpcodeToHEX = "3A"
                    Case "RTI" : OpcodeToHEX = "3B"
                    Case "PSHX" : OpcodeToHEX = "3C"
                    Case "MUL" : OpcodeToHEX = "3D"
                    Case "WAI" : OpcodeToHEX = "3E"
                    Case "SWI" : OpcodeToHEX = "3F"
                    Case "NEGA" : OpcodeToHEX = "40"
                    Case "COMA" : OpcodeToHEX = "43"
                    Case "LSRA" : OpcodeToHEX = "44"
                    Case "RORA" : OpcodeToHEX = "46"
                    Case "ASRA" : OpcodeToHEX = "47"
                    Case "ASLA" : OpcodeToHEX = "48"
                    Case "ROLA" : OpcodeToHEX = "49"
                    Case "DECA" : OpcodeToHEX = "4A"
                    Case "INCA" : OpcodeToHEX = "4C"
                    Case "TSTA" : OpcodeToHEX = "4D"
                    Case "CLRA" : OpcodeToHEX = "4F"
                    Case "NEGB" : OpcodeToHEX = "50"
                    Case "COMB" : OpcodeToHEX = "53"
                    Case "LSRB" : OpcodeToHEX = "54"
                    Case "RORB" : OpcodeToHEX = "56"
                    Case "ASRB" : OpcodeToHEX = "57"
                    Case "ASLB" : OpcodeToHEX = "58"
                    Case "ROLB" : OpcodeToHEX = "59"
                    Case "DECB" : OpcodeToHEX = "5A"
                    Case "INCB" : OpcodeToHEX = "5C"
                    Case "TSTB" : OpcodeToHEX = "5D"
                    Case "CLRB" : OpcodeToHEX = "5F"
                End Select
                Exit Function
            Case "REL"
                Select Case opr
                    Case "BRA" : OpcodeToHEX = "20"
                    Case "BRN" : OpcodeToHEX = "21"
                    Case "BHI" : OpcodeToHEX = "22"
                    Case "BLS" : OpcodeToHEX = "23"
                    Case "BCC" : OpcodeToHEX = "24"
                    Case "BCS" : OpcodeToHEX = "25"
                    Case "BNE" : OpcodeToHEX = "26"
                    Case "BEQ" : OpcodeToHEX = "27"
                    Case "BVC" : OpcodeToHEX = "28"
                    Case "BVS" : OpcodeToHEX = "29"
                    Case "BPL" : OpcodeToHEX = "2A"
                    Case "BMI" : OpcodeToHEX = "2B"
                    Case "BGE" : OpcodeToHEX = "2C"
                    Case "BLT" : OpcodeToHEX = "2D"
                    Case "BGT" : OpcodeToHEX = "2E"
                    Case "BLE" : OpcodeToHEX = "2F"
                    Case "BSR" : OpcodeToHEX = "8D"
                    Case "DABNZ" : OpcodeToHEX = "12"
                    Case "DBBNZ" : OpcodeToHEX = "13"
                    Case "BIL" : OpcodeToHEX = "14"
                    Case "BIH" : OpcodeToHEX = "15"
                    Case "BHCC" : OpcodeToHEX = "18"
                    Case "BHCS" : OpcodeToHEX = "1A"
                End Select
                Exit Function
        End Select
        ' Codes holds four space-separated entries in the order IMM, DIR, X, EXT, with "-" where a
        ' mode is absent. Example: LDAA in "DIR" picks column 1, giving "96". STAA in "IMM" picks
        ' "-", giving "%". An unknown mnemonic keeps "- - - -", so every mode gives "%".
        Select Case opr
            Case "SUBA" : Codes = "80 90 A0 B0"
            Case "CMPA" : Codes = "81 91 A1 B1"
            Case "SBCA" : Codes = "82 92 A2 B2"
            Case "SUBD" : Codes = "83 93 A3 B3"
            Case "ANDA" : Codes = "84 94 A4 B4"
            Case "BITA" : Codes = "85 95 A5 B5"
            Case "LDAA" : Codes = "86 96 A6 B6"
            Case "STAA" : Codes = "- 97 A7 B7"
            Case "EORA" : Codes = "88 98 A8 B8"
            Case "ADCA" : Codes = "89 99 A9 B9"
            Case "ORAA" : Codes = "8A 9A AA BA"
            Case "ADDA" : Codes = "8B 9B AB BB"
            Case "CPX" : Codes = "8C 9C AC BC"
            Case "JSR" : Codes = "- 9D AD BD"
            Case "LDS" : Codes = "8E 9E AE BE"
            Case "STS" : Codes = "- 9F AF BF"
            Case "SUBB" : Codes = "C0 D0 E0 F0"
            Case "CMPB" : Codes = "C1 D1 E1 F1"
            Case "SBCB" : Codes = "C2 D2 E2 F2"
            Case "ADDD" : Codes = "C3 D3 E3 F3"
            Case "ANDB" : Codes = "C4 D4 E4 F4"
            Case "BITB" : Codes = "C5 D5 E5 F5"
            Case "LDAB" : Codes = "C6 D6 E6 F6"
            Case "STAB" : Codes = "- D7 E7 F7"
            Case "EORB" : Codes = "C8 D8 E8 F8"
            Case "ADCB" : Codes = "C9 D9 E9 F9"
            Case "ORAB" : Codes = "CA DA EA FA"
            Case "ADDB" : Codes = "CB DB EB FB"
            Case "LDD" : Codes = "CC DC EC FC"
            Case "STD" : Codes = "- DD ED FD"
            Case "LDX" : Codes = "CE DE EE FE"
            Case "STX" : Codes = "- DF EF FF"
            Case "NEG" : Codes = "- - 60 70"
            Case "COM" : Codes = "- - 63 73"
            Case "LSR" : Codes = "- - 64 74"
            Case "ROR" : Codes = "- - 66 76"
            Case "ASR" : Codes = "- - 67 77"
            Case "ASL" : Codes = "- - 68 78"
            ' LSL and ASL share the same codes, so either spelling assembles alike.
            Case "LSL" : Codes = "- - 68 78"
            Case "ROL" : Codes = "- - 69 79"
            Case "DEC" : Codes = "- - 6A 7A"
            Case "INC" : Codes = "- - 6C 7C"
            Case "TST" : Codes = "- - 6D 7D"
            Case "JMP" : Codes = "- - 6E 7E"
            Case "CLR" : Codes = "- - 6F 7F"
            Case "BCLR" : Codes = "- - 61 71"
            Case "BSET" : Codes = "- - 62 72"
            Case "MOV" : Codes = "- - 65 75"
            Case "AIS" : Codes = "1C - - -"
            Case "AIX" : Codes = "1D - - -"
            Case "CPD" : Codes = "1E - - -"
        End Select
        ' The column of the mode; an unknown mode, such as "%", gives -1 and so "%".
        Dim Column As Integer = Array.IndexOf({"IMM", "DIR", "X", "EXT"}, UCase(AddressingMode))
        ' Turning "-" into "%" makes a missing mode look the same to the caller as an unknown
        ' mnemonic.
        If Column >= 0 Then OpcodeToHEX = Replace(Split(Codes, " ")(Column), "-", "%")
    End Function

    ''' <summary>
    ''' The return value is untyped. It is either a String array of code lines or the String "%"
    ''' when no code is left, so callers must tell the two apart. The first loop trims and counts
    ''' the lines to skip, and the second copies the rest. Trimmed lines are also written back into
    ''' the caller's array, since an array is passed as a reference. Example: six lines with one
    ''' blank, one comment and one .EQU give cont = 3 and a phyCode of three elements.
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
            text(i) = Trim(Replace(text(i), vbTab, " "))
            'count the numbers blank lines and comment lines
            If text(i) = "" Then 'it has white spaces
                ' cont is a Short, which limits how many lines can be skipped.
                cont += 1
            ElseIf text(i).First = ";" Then 'it has comment
                cont += 1
            ElseIf text(i).First = "." Then 'directives
                cont += 1
            End If
        Next

        'range asm without comments lines and blank lines
        ReDim phyCode((text.Length - 1) - cont)
        ' pos is the next free slot in phyCode and moves only when a line is stored.
        For i As Integer = 0 To text.Length - 1

            'evaluate blanks lines
            If text(i) = "" Then
                'evaluate comment lines, do nothing
            ElseIf text(i).First = ";" Then
            ElseIf text(i).First = "." Then 'directive line
                'first, call directives function
                directivestext = directives(text(i))
                ' An empty result means the directive added no source, as with .EQU, .ORG or a lib
                ' include, so nothing is inserted.
                If directivestext <> "" Then
                    ' Included lines are trimmed and filtered, and their directives run, as here.
                    txt = TrimLinesWhithoutOperations(Split(directivestext, vbNewLine))
                    ' The directive line was already left out of the first count, so growing by
                    ' exactly txt.Length keeps pos equal to phyCode.Length at the end.
                    ReDim Preserve phyCode(UBound(phyCode) + txt.Length)
                    For k As Integer = 0 To txt.Length - 1
                        ' Included lines take the place of the directive line, in file order.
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
        ' pos is still 0 only when every line was blank, a comment or a directive, and no included
        ' file added code.
        If pos = 0 Then
            'throw error and give some help
            TextBox_Error.Text += vbNewLine & "No code in file, please check if your source file is empty"
            ErrorCounter += 1
            Return "%"
        End If
        Return phyCode
    End Function

    ''' <summary>
    ''' Adds a name and value at row EQUcounter of EQUarray. If the name equals an entry already in
    ''' column 0, it is reported and not stored, so the first definition stays. The ByRef parameters
    ''' are not changed.
    ''' </summary>
    Private Sub updateEQUarray(ByRef Command As String, ByRef operand As String)
        Dim ii As Integer
        If (EQUcounter > 0) Then '     labeles detection or duplicated
            For ii = 0 To EQUcounter - 1

                If Command = EQUarray(ii, 0) Then
                    TextBox_Error.Text += vbNewLine & "EQU Label " & Command & " is duplicate"
                    ErrorCounter += 1
                    ErrorTab.Text = "Error (" & ErrorCounter & ")"

                    ' A duplicate also plays the system Hand sound and shows a modal box, besides
                    ' the error text.
                    System.Media.SystemSounds.Hand.Play()
                    System.Windows.Forms.MessageBox.Show("Epic Fail", "Error",
                                System.Windows.Forms.MessageBoxButtons.OK,
                                System.Windows.Forms.MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
        End If
        ' EQUcounter counts the stored rows and is the index of the next free row.
        EQUarray(EQUcounter, 0) = Command
        EQUarray(EQUcounter, 1) = operand
        EQUcounter += 1
    End Sub

    ''' <summary>
    ''' Returns "" for every directive except ".INCLUDE asm", which returns the whole text of the
    ''' included file. Unknown directives add an error line.
    ''' </summary>
    Function directives(ByVal line As String) As String
        ' find assembler directives
        Dim Command As String = "%"
        Dim text As String = "%"
        Dim operand As String = "%"
        directives = "" ' If any directive is found and its read data must be updated, it should be updated here
        ' The return value of this first call is not used.
        SplitInstructionField(line, text, ";", True, "%")
        ' Upper-casing lets ".equ" and ".EQU" match alike. text and operand hold the later fields
        ' used below.
        Command = UCase(SplitInstructionField(line, text, " ", True, "%"))
        text = SplitInstructionField(text, operand, " ", True, operand)

        Select Case Command
            Case ".EQU" 'assign value data to memory or address
                ' For .EQU, text is the label and operand its value.
                updateEQUarray(text, operand)
            Case ".ORG" ' indicates where initializes data or code
                ' The text from NumericalBase is parsed as base-16 into a 16-bit signed value.
                Try
                    ' If the conversion fails, OffsetAddress keeps its previous value, and the
                    ' error text shows the operand.
                    OffsetAddress = Convert.ToInt16(NumericalBase(text, True), 16)
                Catch ex As Exception
                    TextBox_Error.Text += vbNewLine & "Operand " & text & " is not a proper value"
                    ErrorCounter += 1
                End Try
            Case ".INCLUDE" ' includes files for asm complements
                ' For .INCLUDE, text picks the kind, "lib" or "asm" in any case, and operand names
                ' a file in WorkSpaceFolder. Any other kind does nothing and adds no error.
                If LCase(text) = "lib" Then 'equ array conf
                    ' Each line of a lib file is read as a label followed by a value, the same as
                    ' the operand of .EQU.
                    Dim Lines() As Object = Split(ReadFile(WorkSpaceFolder & "\" & operand), vbNewLine)
                    For k As Integer = 0 To Lines.Length - 1
                        'Reading lib file data
                        text = SplitInstructionField(Lines(k), operand, " ", True, operand)
                        ' Blank lines define nothing.
                        If text <> "" Then updateEQUarray(text, operand)
                    Next
                ElseIf LCase(text) = "asm" Then
                    ' The caller splits this text into lines and runs it through
                    ' TrimLinesWhithoutOperations.
                    directives = ReadFile(WorkSpaceFolder & "\" & operand)
                End If
            Case Else
                ' Also reached for a line that holds only "." or an unknown word after the dot.
                TextBox_Error.Text += vbNewLine & "Expecting an available directive"
                ErrorCounter += 1
        End Select
        Return directives
    End Function

    ''' <summary>
    ''' Splits a hex string into the low byte (index 0) and the high byte (index 1), each two
    ''' characters and zero-padded. "A" gives {"0A","00"}, "1F3" gives {"F3","01"}, and "12345"
    ''' gives {"45","23"}. Only the last four digits are used.
    ''' </summary>
    Function HexToTwoBytes(ByVal opr As String)
        ' A two-element Object array, returned as is.
        Dim operand(1)
        ' Empty input gives two empty strings, not "00".
        If opr = "" Then
            operand(0) = ""
            operand(1) = ""
            Return operand
        End If
        ' The case is the length minus one: 0 for one character, 1 for two, 2 for three, and Else
        ' for four or more. Example: "BEEF" goes to Else, giving low "EF" and high "BE".
        Select Case opr.Length - 1 'it stars from length() -1
            Case 0
                operand(0) = "0" & opr.Last
                operand(1) = "00"
            Case 1
                operand(0) = opr(opr.Length - 2) & opr.Last
                operand(1) = "00"
            Case 2
                operand(0) = opr(opr.Length - 2) & opr.Last
                ' With three digits the high byte has one digit, so it is padded: "1F3" gives
                ' "01".
                operand(1) = "0" & opr(opr.Length - 3)
            Case Else
                operand(0) = opr(opr.Length - 2) & opr.Last
                operand(1) = opr(opr.Length - 4) & opr(opr.Length - 3)
        End Select
        Return operand
    End Function

#End Region

End Class
