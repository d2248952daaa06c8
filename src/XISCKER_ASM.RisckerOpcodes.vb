' Assembles instructions into binary text for a 32-bit instruction format. NameRegisterToBin turns
' a register name into a 6-bit field. OpcodeRisc joins those fields with a 4-bit major opcode and
' an immediate that Str2Bin writes as fixed-width bits. OpcodeRisc and Str2Bin both return "%" on
' failure. Str2Bin also appends a numbered line to TextBox_Error and increments the form-wide
' ErrorCounter.
Partial Public Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Register names are matched case-insensitively. The codes run from "000000" for r0 up to
    ''' "111111" for ipc. Any other text comes back lowercased but otherwise unchanged, so callers
    ''' see no error marker for an unknown name.
    ''' </summary>
    Function NameRegisterToBin(ByVal Rx)
        Rx = LCase(Rx)
        Select Case Rx
            Case "r0" : Return "000000"
            Case "rv0" : Return "000001"
            Case "rv1" : Return "000010"
            Case "rv2" : Return "000011"
            Case "rv3" : Return "000100"
            Case "rv4" : Return "000101"
            Case "rv5" : Return "000110"
            Case "rv6" : Return "000111"
            Case "rv7" : Return "001000"
            Case "rp0" : Return "001001"
            Case "rp1" : Return "001010"
            Case "rp2" : Return "001011"
            Case "rp3" : Return "001100"
            Case "rp4" : Return "001101"
            Case "rp5" : Return "001110"
            Case "rp6" : Return "001111"
            Case "rp7" : Return "010000"
            Case "rt0" : Return "010001"
            Case "rt1" : Return "010010"
            Case "rt2" : Return "010011"
            Case "rt3" : Return "010100"
            Case "rt4" : Return "010101"
            Case "rt5" : Return "010110"
            Case "rt6" : Return "010111"
            Case "rt7" : Return "011000"
            Case "rg0" : Return "011001"
            Case "rg1" : Return "011010"
            Case "rg2" : Return "011011"
            Case "rg3" : Return "011100"
            Case "rg4" : Return "011101"
            Case "rg5" : Return "011110"
            Case "rg6" : Return "011111"
            Case "rg7" : Return "100000"
            Case "rg8" : Return "100001"
            Case "rg9" : Return "100010"
            Case "rg10" : Return "100011"
            Case "rg11" : Return "100100"
            Case "rg12" : Return "100101"
            Case "rg13" : Return "100110"
            Case "rg14" : Return "100111"
            Case "rg15" : Return "101000"
            Case "rg16" : Return "101001"
            Case "rg17" : Return "101010"
            Case "rg18" : Return "101011"
            Case "rg19" : Return "101100"
            Case "rg20" : Return "101101"
            Case "rg21" : Return "101110"
            Case "ra0" : Return "101111"
            Case "ra1" : Return "110000"
            Case "ra2" : Return "110001"
            Case "ra3" : Return "110010"
            Case "sp" : Return "110011"
            Case "pr1" : Return "110100"
            Case "pr2" : Return "110101"
            Case "ti1" : Return "110110"
            Case "ti2" : Return "110111"
            Case "eir1" : Return "111000"
            Case "eir2" : Return "111001"
            Case "op" : Return "111010"
            Case "rc" : Return "111011"
            Case "tmr1" : Return "111100"
            Case "tmr2" : Return "111101"
            Case "ip" : Return "111110"
            Case "ipc" : Return "111111"
            Case Else : Return Rx
        End Select
    End Function
    ''' <summary>
    ''' rd, rs and rt must already be 6-bit strings. With 6-character registers and a full-width
    ''' immediate, each listed form totals 32 characters. For example, addi is 4 + 6 + 6 + 16 and
    ''' jal is 4 + 6 + 22.
    ''' </summary>
    Function OpcodeRisc(ByVal opr As String, ByVal rd As String, ByVal rs As String, ByVal rt As String, ByVal imm As String) As String
        imm = NumericalBase(imm, False)
        opr = LCase(opr)
        Select Case opr
            ' Register-to-register operations share major opcode 0000 and are told apart by the
            ' trailing 10-bit function field.
            Case "add" : OpcodeRisc = "0000" & rd & rs & rt & "0000000000"
            Case "and" : OpcodeRisc = "0000" & rd & rs & rt & "0000000001"
            Case "or" : OpcodeRisc = "0000" & rd & rs & rt & "0000000010"
            Case "xor" : OpcodeRisc = "0000" & rd & rs & rt & "0000000011"
            Case "nand" : OpcodeRisc = "0000" & rd & rs & rt & "0000000100"
            Case "nor" : OpcodeRisc = "0000" & rd & rs & rt & "0000000101"
            Case "sub" : OpcodeRisc = "0000" & rd & rs & rt & "0000000110"
            ' neg and inc take only two registers, so the remaining 16 bits form the function
            ' field.
            Case "neg" : OpcodeRisc = "0000" & rs & rt & "0000000000000110"
            Case "inc" : OpcodeRisc = "0000" & rs & rt & "0000000000000111"
            Case "mult" : OpcodeRisc = "0000" & rd & rs & rt & "0010001000"
            Case "div" : OpcodeRisc = "0000" & rd & rs & rt & "0011001001"
            ' The shift amount fills the low 4 bits, so it must lie between 0 and 15. Larger
            ' values make Str2Bin return "max" instead of bits.
            Case "rot" : OpcodeRisc = "0000" & rs & "000000" & rt & "000000" & Str2Bin(imm, 4)
            Case "sll" : OpcodeRisc = "0000" & rs & "000000" & rt & "000000" & Str2Bin(imm, 4)
            Case "srl" : OpcodeRisc = "0000" & rs & "000000" & rt & "000000" & Str2Bin(imm, 4)
            Case "sra" : OpcodeRisc = "0000" & rs & "000000" & rt & "000000" & Str2Bin(imm, 4)
            ' Only addi encodes its immediate as signed, which gives a range of -32768 to 32767.
            ' The other immediate forms take 0 to 65535.
            Case "addi" : OpcodeRisc = "1000" & rs & rt & Str2Bin(imm, 16, True)
            Case "andi" : OpcodeRisc = "1001" & rs & rt & Str2Bin(imm, 16)
            Case "ori" : OpcodeRisc = "1010" & rs & rt & Str2Bin(imm, 16)
            Case "xori" : OpcodeRisc = "1011" & rs & rt & Str2Bin(imm, 16)
            Case "nandi" : OpcodeRisc = "1100" & rs & rt & Str2Bin(imm, 16)
            Case "nori" : OpcodeRisc = "1101" & rs & rt & Str2Bin(imm, 16)
            Case "multi" : OpcodeRisc = "1110" & rs & rt & Str2Bin(imm, 16)
            Case "divi" : OpcodeRisc = "1111" & rs & rt & Str2Bin(imm, 16)
            Case "j" : OpcodeRisc = "0001" & Str2Bin(imm, 28)
            Case "sw" : OpcodeRisc = "0010" & rs & rt & Str2Bin(imm, 16)
            Case "lw" : OpcodeRisc = "0011" & rs & rt & Str2Bin(imm, 16)
            ' Branches place rt before rs in the word, which is the reverse of the other
            ' two-register forms.
            Case "blt" : OpcodeRisc = "0100" & rt & rs & Str2Bin(imm, 16)
            Case "beq" : OpcodeRisc = "0101" & rt & rs & Str2Bin(imm, 16)
            Case "jrlw" : OpcodeRisc = "0110" & rs & rt & Str2Bin(imm, 16)
            Case "jal" : OpcodeRisc = "0111" & rd & Str2Bin(imm, 22)
            ' "%" marks an unrecognised mnemonic, using the same marker Str2Bin returns for a bad
            ' operand.
            Case Else : OpcodeRisc = "%"
        End Select
    End Function
    ''' <summary>
    ''' Returns exactly NumOfBits characters of binary. It can also return "%" after logging an
    ''' unparsable operand, or "min" or "max" for an out-of-range value; those two cases are not
    ''' logged.
    ''' </summary>
    Function Str2Bin(ByVal strOP As String, Optional ByVal NumOfBits As Byte = 16, Optional ByVal Signed As Boolean = False) As String
        Dim num As Integer
        Dim C As Double
        Dim nBits As Byte
        Dim BINSum As String
        ' In signed mode one bit is kept back for the sign, so the magnitude check below uses
        ' NumOfBits - 1 bits.
        If Signed = True Then
            Try
                num = CInt(strOP)
                nBits = NumOfBits - 1
            Catch ex As Exception
                Str2Bin = "%"
                TextBox_Error.Text = TextBox_Error.Text & ErrorCounter & vbTab & strOP & " isn't a valid operand " & vbNewLine
                ErrorCounter += 1
                Exit Function
            End Try
        Else
            Try
                num = Convert.ToUInt32(strOP)
                nBits = NumOfBits
            Catch ex2 As Exception
                Str2Bin = "%"
                TextBox_Error.Text = TextBox_Error.Text & ErrorCounter & vbTab & strOP & " isn't a valid operand " & vbNewLine
                ErrorCounter += 1
                Exit Function
            End Try
        End If
        BINSum = ""
        ' With 16 signed bits, nBits is 15 and the accepted range is -32768 to 32767. With 16
        ' unsigned bits, the range is 0 to 65535.
        If num < -2 ^ nBits Then
            BINSum = "min"
        ElseIf num > 2 ^ nBits - 1 Then
            BINSum = "max"
        Else
            ' A negative value is written in two's complement: a leading "1", then num + 2^nBits
            ' in the lower nBits bits. For example, -1 with 16 bits becomes 32767, giving "1"
            ' followed by fifteen 1s.
            If Signed And num < 0 Then
                BINSum = "1"
                num = num + 2 ^ nBits
                C = 2 ^ (nBits - 1)
            Else
                ' Non-negative values start at the top bit, so the loop emits NumOfBits digits.
                ' For example, 5 with 4 bits yields "0101".
                C = 2 ^ (NumOfBits - 1)
            End If
            ' Each pass emits one digit, 0 or 1, for place value C, removes that amount from num,
            ' then halves C down to 1.
            While C >= 1
                BINSum = BINSum & Fix(num / C)
                num = num - C * Fix(num / C)
                C = C / 2
            End While
            If BINSum.Length < NumOfBits Then
                BINSum = "0" & BINSum
            End If
        End If

        Return BINSum
    End Function
End Class
