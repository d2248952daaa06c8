Imports System.Media

Partial Public Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Splits at the first CharToCompare only. Text before it goes to InstructionRigth and text
    ''' after it to InstructionLeft, both trimmed. With no separator the whole text stays right and
    ''' the left gets WhatReturnWhenError, "%" by default, which callers treat as "field absent".
    ''' </summary>
    Function SplitInstructionField(ByRef InstructionRigth As String, ByRef InstructionLeft As String, ByVal CharToCompare As String, Optional ByRef ReturnRigthField As Boolean = True, Optional WhatReturnWhenError As String = "%")

        Dim Fields(1) As String
        If InstructionRigth.Contains(CharToCompare) Then
            Fields = Split(InstructionRigth, CharToCompare, 2)
            Fields(0) = Trim(Fields(0))
            Fields(1) = Trim(Fields(1))
        Else
            Fields(0) = Trim(InstructionRigth)
            Fields(1) = Trim(WhatReturnWhenError)
        End If
        InstructionRigth = Fields(0)
        InstructionLeft = Fields(1)

        If ReturnRigthField Then
            Return InstructionRigth
        Else
            Return InstructionLeft
        End If
    End Function

    Function FindEquLabels(ByVal label As String) As String

        Dim OriLabel As String 'Backup of the original label 
        Dim counter As Integer 'counter to run over te array 
        Dim Substitute As String 'What simbol is being used to compare to the array 
        OriLabel = label
        ' A leading # or $ is removed for the lookup and put back on the value, so "#SIZE" with
        ' SIZE = 10 gives "#10". Trim also removes the same symbol at the end.
        If label.First = ("#") Then
            label = label.Trim("#")
            Substitute = "#"
        ElseIf label.First = ("$") Then
            label = label.Trim("$")
            Substitute = "$"
        Else
            ' In CISCKER mode a bare constant name comes back as "$" plus its value, so it is
            ' assembled as a memory address.
            If ToolButton_CISCKER.Checked Then
                Substitute = "$"
            Else
                Substitute = ""
            End If
        End If

        For counter = 0 To EQUcounter - 1
            If EQUarray(counter, 0) = label Then
                Return (Substitute & EQUarray(counter, 1))
            End If
        Next counter

        ' Unknown names come back unchanged with their prefix. Jump labels pass through here and
        ' are resolved later.
        Return OriLabel

    End Function

    ''' <summary>
    ''' The last character picks the input base (h, b, o in either case, otherwise decimal). The
    ''' result is lowercase hex when Ciscker is set and decimal otherwise, so "1010b" gives "a" or
    ''' "10". Text that does not convert, such as a label, is returned unchanged instead of raising.
    ''' </summary>
    Function NumericalBase(ByVal Number As String, ByVal Ciscker As Boolean)

        Dim Suffix As Char
        Suffix = LCase(Number.Last)
        Dim ResultBase As Byte = 10
        If Ciscker Then
            ResultBase = 16
        Else
            ResultBase = 10
        End If
        Try
            If Suffix = "h" Then
                Return Convert.ToString(Convert.ToUInt16(Number.Remove(Number.Length - 1), 16), ResultBase)
            ElseIf Suffix = "b" Then
                Return Convert.ToString(Convert.ToUInt16(Number.Remove(Number.Length - 1), 2), ResultBase)
            ElseIf Suffix = "o" Then
                Return Convert.ToString(Convert.ToUInt16(Number.Remove(Number.Length - 1), 8), ResultBase)
            Else
                Return Convert.ToString(Convert.ToUInt16(Number, 10), ResultBase)
            End If
        Catch ex As Exception
            Return Number
        End Try

    End Function

    Sub CiscAssemblyProcess()

        Dim AddressingModeName As String = "%"

        For InstructionCounter As Integer = 0 To InstructionsVector.Length - 1
            InstructionRigth = InstructionsVector(InstructionCounter)
            ' Drops the ; comment and keeps the code before it.
            SplitInstructionField(InstructionRigth, InstructionLeft, ";")
            ' Text after a comma names the addressing mode explicitly. It is "%" when there is
            ' none, which lets the mode be inferred below.
            AddressingModeName = SplitInstructionField(InstructionRigth, InstructionLeft, ",", False)
            ' Without a colon InstructionLeft is "%" and the whole line stays as the instruction.
            ' With a colon, the text after it becomes the instruction.
            LabelField = SplitInstructionField(InstructionRigth, InstructionLeft, ":")

            If InstructionLeft = "%" Then
                LabelField = "%"
            Else
                InstructionRigth = InstructionLeft
            End If
            ' The mnemonic runs up to the first space. Everything after it is the operand, or "%"
            ' when there is none.
            OperationField = SplitInstructionField(InstructionRigth, InstructionLeft, " ")
            OperandField = InstructionLeft 'whats left is the operand
            If OperandField = "%" Then 'if no Operand--> Inherent mode
                AddressingModeName = "INH"
            End If

            OperandField = FindEquLabels(OperandField)


            ' Modes are inferred only when none was named after a comma.
            If AddressingModeName = "%" Then
                'Lets check the Memory addressing mode 
                If OperandField.First = "$" Then 'lets check if it is extended
                    OperandField = Trim(Replace(OperandField, "$", " ")) ' clean the op from the ext symbol
                    Try
                        OperandInByte = HexToTwoBytes(OperandField)
                        Convert.ToInt16(OperandInByte(0), 16)
                        Convert.ToInt16(OperandInByte(1), 16)
                        'If we get there it was a valid hex format 
                        If Convert.ToInt16(OperandInByte(1), 16) > 0 Then 'lets detect if we have values beyond 256
                            AddressingModeName = "EXT" 'extended mode, two bytes operand 
                        Else
                            AddressingModeName = "DIR" 'direct mode, one bytes operand 
                        End If
                        ' The digits after $ are hex, and the suffix tells NumericalBase so below.
                        OperandField &= "h"
                    Catch ex As Exception 'if the hex splitter screwpd it, it is an invalid operand 
                        ' A bad address operand is counted, but assembly goes on with the mode
                        ' still "%".
                        TextBox_Error.Text &= "" & vbNewLine & "Operand " & OperandField & " at line " & InstructionCounter & " wasn't recognized."
                        ErrorCounter += 1
                    End Try
                ElseIf OperandField.First = "#" Then 'lets check if it is immediate mode 
                    OperandField = Trim(Replace(OperandField, "#", " "))
                    AddressingModeName = "IMM"
                End If

                'Lets check if we have a jump 
                If CheckAddressingMode(OperationField) = "R" Then
                    OperandField = OperandField 'Offset
                    ' Branch and jump mnemonics override whatever the operand prefix implied.
                    AddressingModeName = "REL"
                ElseIf CheckAddressingMode(OperationField) = "J" Then
                    OperandField = OperandField 'Jump use extended
                    AddressingModeName = "EXT"
                End If
            End If

            'Lets check if the opcode itself is invalid 

            If OpcodeToHEX(OperationField, AddressingModeName) = ("%") Then
                ' An unknown mnemonic stops the whole run here, before label resolution and
                ' output, so later lines are not checked.
                TextBox_Error.Text &= "" & vbNewLine & "Operation " & OperationField & " at line " & InstructionCounter & " wasn't recognized."
                ErrorCounter += 1
                SystemSounds.Hand.Play()
                ErrorTab.Text = "Error (" & ErrorCounter & ")"
                MessageBox.Show("Epic Fail", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ErrorTab.Focus()
                Exit Sub
            Else
                OperandInByte = HexToTwoBytes(OpcodeToHEX(OperationField, AddressingModeName))
            End If

            'OK! So what do I have on my hands... 
            'Lets start generating 
            'OK so here we start placing the stuff into memory 
            'We always start with the opcode... so we can pick whichever byte of the Inbyte array 
            MachineCode(MemoryAddressCounter) = OperandInByte(0)
            ' The label is recorded at the opcode's address, so a label resolves to the first byte
            ' of its instruction.
            LabelArray(MemoryAddressCounter, 0) = LabelField
            LabelArray(MemoryAddressCounter, 1) = OperationField
            MemoryAddressCounter += 1
            'And move on the the operand... 

            Try
                ' Numeric operands become hex text here. Label names fail conversion and end up in
                ' the catch.
                OperandField = NumericalBase(OperandField, True)
                OperandInByte = HexToTwoBytes(OperandField)

                Convert.ToInt16(OperandInByte(0), 16)
                Convert.ToInt16(OperandInByte(1), 16)
                'If it is a valid operand we don't need to do anything here 
            Catch ex As Exception
                If AddressingModeName = "INH" Then  'Here we detect if we have an inherent mode with NO operand
                    OperandInByte(1) = OperandField
                    OperandInByte(0) = "00"
                ElseIf AddressingModeName = "REL" Or CheckAddressingMode(OperationField) = "J" Then      'If we have something other than a number but it is relative or EXTENDED JUMP
                    ' The label name fills both bytes as a placeholder that the second pass
                    ' matches against LabelArray.
                    OperandInByte(1) = OperandField
                    OperandInByte(0) = OperandField
                Else
                    ' Other non-numeric operands are counted as errors and assembled as zero.
                    TextBox_Error.Text &= "" & vbNewLine & "Operand " & OperandField & " at line " & InstructionCounter & " is not a proper hex value"
                    ErrorCounter += 1
                    OperandInByte(0) = "00"
                    OperandInByte(1) = "00"
                End If
            End Try

            'JMP uses two byte operands, so lets take the second byte of the operand and move on. 
            If CheckAddressingMode(OperationField) = "J" Or AddressingModeName = "EXT" Then
                ' Element 1, the one tested above as the high byte, is stored first.
                MachineCode(MemoryAddressCounter) = OperandInByte(1)
                MemoryAddressCounter += 1
                MachineCode(MemoryAddressCounter) = OperandInByte(0)
                MemoryAddressCounter += 1
            ElseIf AddressingModeName = "IMM" Then
                ' The immediate size depends on the value: #255 takes one byte and #256 takes two.
                If Convert.ToInt16(OperandInByte(1), 16) > 0 Then
                    MachineCode(MemoryAddressCounter) = OperandInByte(1)
                    MemoryAddressCounter += 1
                    MachineCode(MemoryAddressCounter) = OperandInByte(0)
                    MemoryAddressCounter += 1
                Else
                    MachineCode(MemoryAddressCounter) = OperandInByte(0)
                    MemoryAddressCounter += 1
                End If
            ElseIf AddressingModeName = "INH" Then
                ' Inherent instructions are the opcode alone.
                MemoryAddressCounter += 0
            Else
                ' DIR, REL and any explicitly named mode get one operand byte.
                MachineCode(MemoryAddressCounter) = OperandInByte(0)
                MemoryAddressCounter += 1
            End If

            TextBox_Summary.Text &= "" & InstructionCounter & vbTab & LabelField & vbTab & OperationField & vbTab & OpcodeToHEX(OperationField, AddressingModeName) & vbTab & OperandField & vbTab & AddressingModeName & vbNewLine
        Next InstructionCounter

        TextBox_Summary.Text &= vbNewLine & vbNewLine & " Pseudo Machine Code " & vbNewLine
        For counter = 0 To MemoryAddressCounter - 1
            TextBox_Summary.Text &= vbNewLine & counter & vbTab & LabelArray(counter, 0) & vbTab & LabelArray(counter, 1) & vbTab & CheckAddressingMode(LabelArray(counter, 1)) & vbTab & MachineCode(counter)
        Next counter


        ' Every label address is known by now, so any byte whose text equals a label name is
        ' replaced. Forward and backward references both work.
        For FirstCounter As Integer = 0 To MemoryAddressCounter - 1
            For SecondCounter As Integer = 0 To MemoryAddressCounter - 1
                If MachineCode(FirstCounter) = LabelArray(SecondCounter, 0) Then
                    ' The byte before the placeholder is the opcode. The offset counts from the
                    ' end of the two-byte branch: with the opcode at 3 and the label at 10, 10 - 3
                    ' - 2 = 5.
                    If CheckAddressingMode(LabelArray(FirstCounter - 1, 1)) = "R" Then
                        OperandInByte = HexToTwoBytes(Hex(SecondCounter - (FirstCounter - 1) - 2))
                        MachineCode(FirstCounter) = OperandInByte(0)
                    Else
                        ' Writing both bytes removes the second placeholder before the outer loop
                        ' reaches it. A label at 5 with OffsetAddress 256 gives 105h.
                        OperandInByte = HexToTwoBytes(Hex(SecondCounter + OffsetAddress))
                        MachineCode(FirstCounter) = OperandInByte(1)
                        MachineCode(FirstCounter + 1) = OperandInByte(0)
                    End If
                End If
            Next SecondCounter
        Next FirstCounter

        ' Output is written even when operand errors were counted. Only an unknown mnemonic skips
        ' it.
        MachineCodeGeneration(ToolButton_CISCKER.Checked, ToolButton_Quartus.Checked)

        ErrorTab.Text = "Error (" & ErrorCounter & ")"
        ' ErrorCounter includes errors added while writing the file.
        If ErrorCounter = 0 Then
            TextBox_Error.Text = "Congratulations ¡No Errors! "
            TextBox_Summary.Text &= vbNewLine & "Build Success"
            SystemSounds.Exclamation.Play()
        End If
    End Sub

    Private Sub MachineCodeGeneration(ByVal CisckerFormat As Boolean, Optional ByVal QuartusFormat As Boolean = True)

        If QuartusFormat = True Then ' Here I begin to generate the Quartus format 
            If CisckerFormat = True Then
                ' 8-bit words, 32768 deep, hex radices. Addresses below OffsetAddress and from the
                ' program end to 7FFF, the last of 32768, are zero-filled.
                TextBox_MIF.Text = "WIDTH=8;" & vbNewLine & "DEPTH=32768;" & vbNewLine & "ADDRESS_RADIX=HEX;" & vbNewLine & "DATA_RADIX=HEX;" & vbNewLine & "CONTENT BEGIN" & vbNewLine
                If OffsetAddress > 0 Then TextBox_MIF.Text &= "[" & Hex(0) & ".." & Hex(OffsetAddress - 1) & "]  :  00;" & vbNewLine
                For counter = 0 To MemoryAddressCounter - 1
                    Try
                        ' A non-hex entry, such as an unresolved label, stops the listing and
                        ' marks "Build Fail". The closing range and END are still appended.
                        Convert.ToInt16(MachineCode(counter), 16)
                    Catch ex As Exception
                        TextBox_Error.Text &= vbNewLine & "Operand " & MachineCode(counter) & " at address " & Hex(counter + OffsetAddress) & " is not a proper hex value"
                        TextBox_MIF.Text &= vbNewLine & vbNewLine & "Build Fail" & vbNewLine & vbNewLine
                        ErrorCounter += 1
                        Exit For
                    End Try
                    TextBox_MIF.Text &= Hex(counter + OffsetAddress) & " : " & MachineCode(counter) & ";" & vbNewLine
                Next counter
                TextBox_MIF.Text &= "[" & Hex(MemoryAddressCounter + OffsetAddress) & "..7FFF]  :  00;" & vbNewLine & "END;"
            Else
                ' 32-bit words, 16384 deep, decimal addresses, binary data, one entry a line as
                ' RiscAssemblyProcess stored it, with its address. The fill range starts at the
                ' source instruction count.
                TextBox_MIF.Text = "WIDTH=32;" & vbNewLine & "DEPTH=16384;" & vbNewLine & "ADDRESS_RADIX=DEC;" & vbNewLine & "DATA_RADIX=BIN;" & vbNewLine & "CONTENT BEGIN" & vbNewLine
                For counter = 0 To MemoryAddressCounter - 1
                    TextBox_MIF.Text &= MachineCode(counter) & vbNewLine
                Next counter
                TextBox_MIF.Text &= "[" & InstructionsVector.Length & ".." & 16383 & "]  :  00;" & vbNewLine & "END;"
            End If
        Else                                              ' Here I begin to generate the DHL format
            ' OffsetAddress zero bytes, then the program, then zeros from index OffsetAddress +
            ' MemoryAddressCounter - 1 through 1000.
            For counter = 0 To OffsetAddress - 1
                TextBox_MIF.Text &= "00" & vbNewLine
            Next counter
            For counter_b = 0 To MemoryAddressCounter - 1
                TextBox_MIF.Text &= MachineCode(counter_b) & vbNewLine
            Next counter_b
            For counter_c = OffsetAddress + MemoryAddressCounter - 1 To 1000
                TextBox_MIF.Text &= "00" & vbNewLine
            Next counter_c
        End If
    End Sub
End Class
