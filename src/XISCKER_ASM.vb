<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects must not be touched, and components may be Nothing when the form has no
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form is still disposed even if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents SumaryTab As System.Windows.Forms.TabPage
    Friend WithEvents ErrorTab As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_Error As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Assembler As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolButton_OpenNewFile As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents NewRISCKERASMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCISCKERASMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolButton_SaveFile As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolMenuItem_AssemblyFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolMenuItem_MemoryIni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolButton_RISCKER As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton_CISCKER As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton_Run As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewBlankFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolButton_Help As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents UserGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WikiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton_Programmer As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabPage_System As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_System As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_MemoryPath As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog_WorkSpace As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolButton_WorkSpace As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTextBox_WorkSpace As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolButton_ISE As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolButton_Quartus As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolButton_Observer As System.Windows.Forms.ToolStripButton

#Region "Assembly variables"

    ''' <summary>
    ''' Bounds are inclusive, so there are 1001 rows; column 0 holds the name and column 1 the
    ''' value. A 1002nd constant would raise IndexOutOfRangeException.
    ''' </summary>
    Dim EQUarray(1000, 1) As String 'Arrays containing the constants' name and value on [nx2] matrix 
    Dim OffsetAddress As Int16 = 256 'Variable to define the constant's start address, by default it is 256
    Dim EQUcounter As Int16 = 0 'Counter that will show the amount of constants that will be used 

    Dim ErrorCounter As Int16 = 0 'Errors counter ,it will show if there is an error on the assembler's file

    ''' <summary>
    ''' Int16 reaches 32767, enough to index every MachineCode entry up to 16383.
    ''' </summary>
    Dim MemoryAddressCounter As Int16 = 0 'Counter wich represents all the 14 bits of the memory file

    'Variables for constant's values
    Dim LabelField As String = "%"
    ''' <summary>
    ''' Same shape as EQUarray: 1001 rows by 2 columns, indices 0 to 1000 and 0 to 1.
    ''' </summary>
    Dim LabelArray(1000, 1) As String 'Array to define all the lines  where you find a label 
    'Variables for operation's type
    Dim OperationField As String = "%"
    Dim OperandField As String = "%"
    Dim InstructionRigth As String = "%"
    Dim InstructionLeft As String = "%"
    ''' <summary>
    ''' No size is given, so this stays Nothing until an array is assigned, and indexing it earlier
    ''' throws.
    ''' </summary>
    Dim InstructionsVector() As String
    ''' <summary>
    ''' Two slots, indices 0 and 1.
    ''' </summary>
    Dim OperandInByte(1) As Object
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 16384 entries, indices 0 to 16383, which is
    ''' exactly 2^14 addresses.
    ''' </summary>
    Dim MachineCode(16383) As String 'This array is to store the machine code (14 bits)

    Dim FileNameAssembler As String = "" 'Name of the Assembler file
    Dim FileNameMemory As String = "" 'Name of the Memory file
    ''' <summary>
    ''' Starts True so a fresh form has no unsaved memory file.
    ''' </summary>
    Dim SaveMemoryFile As Boolean = True 'True if the file is saved, False if it is not saved

#End Region

End Class
