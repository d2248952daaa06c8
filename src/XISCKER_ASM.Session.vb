' Keeps the assembler window's session between runs. The workspace path is stored in a fixed file
' under C:\XISCKER, and the assembler file, memory file, CISCKER button state and workspace are
' stored one per line in sys\LastAsmSession.bak inside that workspace. On load, the workspace is
' read back, or chosen through a folder dialog when it or its sys folder is missing, and only then
' is the session restored, because the session file lives in the workspace. Closing the form saves
' the session again, and key shortcuts reach the toolbar buttons through KeyPreview.
Partial Public Class XISCKER_ASM
    Inherits System.Windows.Forms.Form

    Public Shared WorkSpaceFolder = ""
    Public Shared IsCISCKER As Boolean = True

    Private Sub SaveAsmSession()
        ' The fields are joined with CRLF in the order LoadAsmSession reads them back; the Boolean
        ' becomes the text "True" or "False".
        Dim Session As String = FileNameAssembler & vbCrLf & FileNameMemory & vbCrLf & ToolButton_CISCKER.Checked & vbCrLf & WorkSpaceFolder
        WriteFile(WorkSpaceFolder & "\sys\LastAsmSession.bak", Session)
        WriteFile("C:\XISCKER\LastWorkSpaceFolder.txt", WorkSpaceFolder)
    End Sub
    Private Sub LoadWorkSpace()
        FolderBrowserDialog_WorkSpace.Description = " Select your Work Space Folder "
        ' Cancel keeps the workspace in use. While there is none, the folder is asked for again.
        Do
            If FolderBrowserDialog_WorkSpace.ShowDialog() = DialogResult.OK Then WorkSpaceFolder = FolderBrowserDialog_WorkSpace.SelectedPath
        Loop Until IO.Directory.Exists(WorkSpaceFolder)
        ToolTextBox_WorkSpace.Text = WorkSpaceFolder
        ' SaveAsmSession writes into sys, so the folder must exist before any session is saved.
        If Not IO.Directory.Exists(WorkSpaceFolder & "\sys") Then
            My.Computer.FileSystem.CreateDirectory(WorkSpaceFolder & "\sys")
        End If
    End Sub
    Private Sub LoadAsmSession()
        Dim Sessions() As String
        Try
            ' A missing session file, fewer than four lines or an unreadable assembler or memory
            ' file lands in the catch, which overwrites the session with the current state; fields
            ' set before the failure remain applied.
            Sessions = Split(ReadFile(WorkSpaceFolder & "\sys\LastAsmSession.bak"), vbCrLf)
            FileNameAssembler = Sessions(0)
            Me.Text = "X-ISCKER ASM - " & FileNameAssembler
            TextBox_Assembler.Text = ReadFile(FileNameAssembler)
            FileNameMemory = Sessions(1)
            TextBox_MemoryPath.Text = FileNameMemory
            TextBox_MIF.Text = ReadFile(FileNameMemory)
            ' Any value other than "True" selects RISCKER.
            If Sessions(2) = "True" Then
                ToolButton_CISCKER.PerformClick()
            Else
                ToolButton_RISCKER.PerformClick()
            End If
            WorkSpaceFolder = Sessions(3)
        Catch ex As Exception
            SaveAsmSession()
        End Try
    End Sub
    Private Sub XISCKER_ASM_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        Dim Result As Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show("Do you want to save your changes?", "Save Changes", System.Windows.Forms.MessageBoxButtons.YesNoCancel)
        If (Result = Windows.Forms.DialogResult.Yes) Then
            SaveFileSubroutine(FileNameMemory, FileNameAssembler)
            ' Even after a Yes, the close is cancelled while either file name is still empty.
            If FileNameMemory = "" Or FileNameAssembler = "" Then e.Cancel = True
        ElseIf (Result = Windows.Forms.DialogResult.Cancel) Then
            e.Cancel = True
        End If
        ' This runs on every answer, Cancel included, so the session is written even when the form
        ' stays open.
        SaveAsmSession()
    End Sub

    ''' <summary>
    ''' The form receives these keys only because Load sets KeyPreview to True.
    ''' </summary>
    Private Sub XISCKER_ASM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            ToolButton_Run.PerformClick()
        ElseIf e.KeyCode = Keys.S AndAlso e.Control Then
            SaveFileSubroutine(FileNameMemory, FileNameAssembler)
        ElseIf e.KeyCode = Keys.O AndAlso e.Control Then
            ToolButton_OpenNewFile.PerformButtonClick()
        ElseIf (e.KeyCode = Keys.P AndAlso e.Control) Or (e.KeyCode = Keys.F7) Then
            ToolButton_Programmer.PerformClick()
        ElseIf e.KeyCode = Keys.F8 Then
            ' F8 clicks a button on XISCKER_Programmer, not on this form.
            XISCKER_Programmer.Button_Program.PerformClick()
        ElseIf (e.KeyCode = Keys.D0 AndAlso e.Control) Or (e.KeyCode = Keys.F6) Then
            ToolButton_Observer.PerformClick()
        ElseIf (e.KeyCode = Keys.N AndAlso e.Control) Then
            NewBlankFileToolStripMenuItem.PerformClick()
        ElseIf (e.KeyCode = Keys.F3) Then
            ToolButton_RISCKER.PerformClick()
        ElseIf (e.KeyCode = Keys.F4) Then
            ToolButton_CISCKER.PerformClick()
        End If
    End Sub

    Private Sub XISCKER_ASM_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' ReadFile throws when the file does not exist, which sends the first run into the
            ' catch. A workspace whose sys folder is gone, deleted or moved, is chosen there too.
            WorkSpaceFolder = ReadFile("C:\XISCKER\LastWorkSpaceFolder.txt")
            ToolTextBox_WorkSpace.Text = WorkSpaceFolder
            If Not IO.Directory.Exists(WorkSpaceFolder & "\sys") Then Throw New IO.DirectoryNotFoundException(WorkSpaceFolder & "\sys")
        Catch ex As Exception
            If Not IO.Directory.Exists("C:\XISCKER") Then
                My.Computer.FileSystem.CreateDirectory("C:\XISCKER")
            End If
            LoadWorkSpace()
            WriteFile("C:\XISCKER\LastWorkSpaceFolder.txt", WorkSpaceFolder)
        End Try
        ' This runs after a workspace with a sys folder is certain, since the session is read from
        ' and may be written there.
        LoadAsmSession()
        Me.KeyPreview = True
    End Sub

    Public Sub WriteFile(ByRef FileName As String, ByRef StringToWrite As String)
        ' The file is created, or overwritten if it already exists.
        Dim writer As IO.StreamWriter = New IO.StreamWriter(FileName)
        writer.Write(StringToWrite)
        writer.Close()
    End Sub

    Public Function ReadFile(ByRef FileName As String) As String
        ' The constructor throws when the file is missing; Load and LoadAsmSession rely on this to
        ' reach their catch blocks.
        Dim reader As IO.StreamReader = New IO.StreamReader(FileName)
        ReadFile = reader.ReadToEnd
        reader.Close()
    End Function

    Private Sub ToolMenuItem_MemoryIni_Click(sender As Object, e As EventArgs) Handles ToolMenuItem_MemoryIni.Click
        MemorySaveFileClick()
    End Sub
End Class
