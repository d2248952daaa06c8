' Assembles the RISC program typed in the editor into numbered machine-code lines and wires up the
' toolbar buttons that run, document and hand off that code. The Run button clears the output
' boxes and counters, splits the source into InstructionsVector, saves the source if it has a file
' name, and then runs either the CISC or the RISC assembly pass, depending on the CISCKER toggle.
' The RISC pass walks the vector twice: first to strip and record labels, then to split each line
' into mnemonic, registers and operand, resolve label and EQU names, encode the line through
' OpcodeRisc and store it in MachineCode. ErrorCounter collects failures and decides the final
' report.
Partial Public Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

    Public Sub RiscAssemblyProcess()
        Dim FirstRegister1 As String = "%"
        Dim SecondRegister2 As String = "%"
        Dim ThirdRegister3 As String = "%"
        Dim MachineInstruction As String = "%"
        TextBox_Summary.Text = "PC" & vbTab & "Operation" & vbTab & vbTab & "Rd" & vbTab & "Rs" & vbTab & "Rt" & vbTab & "Imm/Target/shamt" & vbCrLf
        '<<<<<<<<AQUI GENERA EL LABEL E INICIO LA MEMORIA>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
        For j = 0 To (InstructionsVector.Length - 1)
            InstructionRigth = InstructionsVector(j)
            Me.LabelField = Me.SplitInstructionField(InstructionRigth, InstructionLeft, ":", True, InstructionRigth)
            InstructionsVector(j) = InstructionLeft
            Me.LabelArray(j, 0) = Me.LabelField
        Next j
        'aqui se genera el OperationField
        For j = 0 To (InstructionsVector.Length - 1)
            TextBox_Summary.Text &= j 'program counter
            InstructionRigth = InstructionsVector(j)
            Me.SplitInstructionField(InstructionRigth, InstructionLeft, ";", True, "%")
            Me.OperandField = Me.SplitInstructionField(InstructionRigth, InstructionLeft, "#", False, "%")   'este es el OperandField
            ' Operand label lookup scans every stored label without stopping, so if a label
            ' appears twice the last matching index wins; the operand becomes that index, which is
            ' the program counter of the labelled line.
            For i = 0 To (InstructionsVector.Length - 1)
                If (Me.OperandField = Me.LabelArray(i, 0)) Then
                    Me.OperandField = i     'este es el OperandField
                End If
            Next i

            Me.OperationField = Me.SplitInstructionField(InstructionRigth, InstructionLeft, " ", True, "%") 'esta instruccion generar el OperationField

            InstructionRigth = InstructionLeft
            ' Commas become spaces so that "r1,r2,r3" can be split on spaces into three register
            ' names.
            InstructionRigth = Trim(Replace(InstructionRigth, ",", " "))
            FirstRegister1 = Me.SplitInstructionField(InstructionRigth, InstructionLeft, " ", True, InstructionRigth)
            InstructionRigth = InstructionLeft
            SecondRegister2 = Me.SplitInstructionField(InstructionRigth, InstructionLeft, " ", True, "%") 'esta instruccion generar el Registro 2
            InstructionRigth = InstructionLeft
            ThirdRegister3 = Me.SplitInstructionField(InstructionRigth, InstructionLeft, " ", True, "%") 'esta instruccion generar el Registro 3
            InstructionRigth = InstructionLeft

            ' With only two operands, the fields shift right so the first operand fills both Rd
            ' and Rs; for example, "a, b" leaves Rd=a, Rs=a, Rt=b.
            If ThirdRegister3 = "%" Then    'si no hay 3 registros
                ThirdRegister3 = SecondRegister2
                SecondRegister2 = FirstRegister1
            End If

            TextBox_Summary.Text &= vbTab & OperationField & vbTab
            TextBox_Summary.Text &= vbTab & FirstRegister1
            TextBox_Summary.Text &= vbTab & SecondRegister2
            TextBox_Summary.Text &= vbTab & ThirdRegister3
            TextBox_Summary.Text &= vbTab & OperandField & vbCrLf

            ' EQU names and registers are resolved only after the summary row is printed, so the
            ' summary shows the names as written in the source.
            FirstRegister1 = FindEquLabels(FirstRegister1)
            SecondRegister2 = FindEquLabels(SecondRegister2)
            ThirdRegister3 = FindEquLabels(ThirdRegister3)
            Me.OperandField = FindEquLabels(Me.OperandField)

            FirstRegister1 = NameRegisterToBin(FirstRegister1)
            SecondRegister2 = NameRegisterToBin(SecondRegister2)
            ThirdRegister3 = NameRegisterToBin(ThirdRegister3)

            MachineInstruction = Me.OpcodeRisc(OperationField, FirstRegister1, SecondRegister2, ThirdRegister3, Me.OperandField)
            Try
                ' The converted value is discarded; the conversion only checks that the encoding
                ' is a binary string that fits in 32 bits, because any other text throws and is
                ' reported as an error.
                Convert.ToInt32(MachineInstruction, 2)
            Catch ex As Exception
                Me.TextBox_Error.Text = Me.TextBox_Error.Text & Me.ErrorCounter & " The Instruction " & Me.OperationField & " at line " & j & " wasn't recognized." & "Verify the name of the registers or immediate's value" & vbCrLf
                Me.TextBox_Error.Text &= vbTab & MachineInstruction & vbCrLf
                Me.ErrorCounter += 1
            End Try

            ' The line is stored even when it failed the check, in the form "index:bits;", for
            ' example "3:0101...;".
            MachineCode(j) = j & ":" & MachineInstruction & ";"
            Me.MemoryAddressCounter += 1
        Next j

        MachineCodeGeneration(ToolButton_CISCKER.Checked, ToolButton_Quartus.Checked)
        Me.ErrorTab.Text = "Error (" & Me.ErrorCounter & ")"

        ' ErrorCounter is reset by ClearAllTexBoxAndVars before each run, so this reports only the
        ' errors from the current build.
        If ErrorCounter = 0 Then    'SI EL ARCHIVO FUE EXITOSO
            Me.TextBox_Error.Text = "Congratulations ¡No Errors! "
            TextBox_Summary.Text &= vbCrLf & "Build Success"
            System.Media.SystemSounds.Exclamation.Play()
        Else
            System.Media.SystemSounds.Hand.Play()
            MessageBox.Show("Epic Fail", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Sub ClearAllTexBoxAndVars()
        Me.TextBox_Summary.Clear()
        Me.TextBox_MIF.Clear()
        Me.TextBox_Error.Clear()
        Me.TextBox_System.Clear()
        Me.EQUcounter = 0
        Me.MemoryAddressCounter = 0
        Me.ErrorCounter = 0
        Array.Clear(Me.EQUarray, 0, Me.EQUcounter)
        Array.Clear(Me.LabelArray, 0, Me.LabelArray.Length)
    End Sub

    Private Sub ToolButton_Run_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolButton_Run.Click
        ' Counters and output boxes are reset first, so that results and error counts do not carry
        ' over from an earlier run.
        Me.ClearAllTexBoxAndVars()
        Try
            ' Each LF-separated line of the editor becomes one entry of InstructionsVector; a
            ' failure here is reported as an empty file and stops the run.
            Me.InstructionsVector = CType(Me.TrimLinesWhithoutOperations(Split(TextBox_Assembler.Text, vbLf)), String())    'corta cada renglon como posicion del vector
        Catch ex As Exception
            Me.TextBox_Error.Text &= vbCrLf & "No code in File"
            Me.ErrorCounter += 1
            Me.ErrorTab.Text = "Error (" & Me.ErrorCounter & ")"
            Me.ErrorTab.Focus()
            System.Media.SystemSounds.Hand.Play()
            MessageBox.Show("Epic Fail", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Me.TextBox_Summary.Text &= vbCrLf & "PC" & vbTab & "Label" & vbTab & "Opcode" & vbTab & vbTab & "Operand" & vbTab & "Address Mode" & vbTab & "Comments" & vbCrLf
        ' Replaces whatever the error box held with a fresh header before the assembly pass
        ' appends to it.
        Me.TextBox_Error.Text = "ERROR" & vbCrLf
        If FileNameAssembler = "" Then
            'si el archivo no fue guardado
        Else
            WriteFile(FileNameAssembler, Me.TextBox_Assembler.Text)
        End If
        ' The CISCKER toggle picks the assembly pass.
        If Me.ToolButton_CISCKER.Checked = True Then
            CiscAssemblyProcess()
        Else
            RiscAssemblyProcess()
        End If
    End Sub
    '--------------------------------Inicio declaracion de vensana about-----------------
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Call XISCKER_AboutBox.Show()
    End Sub

    Private Sub ToolButton_Help_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton_Help.ButtonClick
        Call XISCKER_AboutBox.Show()
    End Sub

    Private Sub ToolButton_Programmer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton_Programmer.Click
        ' The save button's click is run before the programmer window opens.
        Me.ToolButton_SaveFile.PerformButtonClick()
        Call XISCKER_Programmer.Show()
    End Sub

    Private Sub ToolButton_WorkSpace_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton_WorkSpace.Click
        LoadWorkSpace()
        LoadAsmSession()
    End Sub

    Private Sub ToolButton_Observer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton_Observer.Click
        If Me.ToolButton_CISCKER.Checked = True Then
            ' The shared IsCISCKER flag is set to match the CISCKER toggle before the observer
            ' window is shown.
            XISCKER_ASM.IsCISCKER = True
            XISCKER_Observer.Show()
        Else
            XISCKER_ASM.IsCISCKER = False
            XISCKER_Observer.Show()
        End If
    End Sub
End Class
