' A form for FPGA toolchain settings: vendor (Altera or Xilinx), tool bin folder, device family,
' cable and project. It fills a script template from the resources with these values, runs it
' hidden, and sorts the output into the error and system boxes on XISCKER_ASM. The settings
' persist across runs as seven CRLF lines in LastPrgmSession.bak, read on Load and written after a
' run and on close. Changing the vendor reloads the combo lists from .item files, which are
' recreated with default entries when reading them throws. On load, the session fields are read
' first, then the radio click rebuilds the lists, then the saved family and cable are selected
' again.
Imports System.ComponentModel

Public Class XISCKER_Programmer

    ''' <summary>
    ''' These four fields are copied into the session file and replace the placeholders in
    ''' XProgrammer; projectname is the full path of the chosen file without its extension.
    ''' </summary>
    Dim projectname As String = ""
    Dim FamilyName As String = ""
    Dim BinFolder As String = ""
    Dim hwcable As String = ""

    Dim compile_cmd As String = ""


    'SaveLastSession
    Private Sub XisckerProgrammer_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.FormClosing
        SavePrgmSession()
    End Sub

    Private Sub XisckerProgrammer_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadLastPrgmSession()
    End Sub

    ''' <summary>
    ''' Overwrites each chosen list file with one default line. An empty or unmatched argument
    ''' rewrites all three files.
    ''' </summary>
    Private Sub CreateItemsFiles(Optional ByVal WhatFile As String = "")
        Select Case WhatFile
            Case "AlteraFamily"
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraFamilyItems.item", "CycloneIVE")
            Case "AlteraCable"
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraCableItems.item", "USB-Blaster")
            Case "XilinxFamily"
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\XilinxFamilyItems.item", "xc3s700a-fg484-4")
            Case Else
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraFamilyItems.item", "CycloneIVE")
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraCableItems.item", "USB-Blaster")
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\XilinxFamilyItems.item", "xc3s700a-fg484-4")
        End Select
    End Sub

    ''' <summary>
    ''' Runs on every session save. It appends the current combo text to the list file of the
    ''' selected vendor when the list does not hold it yet.
    ''' </summary>
    Private Sub UpdateItems()
        Dim src As String
        Dim tmp() As String

        ' The Altera family list is read before the vendor check, but in the Xilinx branch src and
        ' tmp are replaced before they are used.
        src = XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraFamilyItems.item")
        tmp = Split(src, vbCrLf)

        If RadioButton_Altera.Checked Then
            ' Array Contains does an exact, case-sensitive match. With a list "CycloneIVE", the
            ' text "cycloneive" is appended as a new line. An empty combo text against "A" writes
            ' "A" plus CRLF; that splits to {"A",""}, so it is not appended again.
            If Not tmp.Contains(ComboBox_Family.Text) Then
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraFamilyItems.item", src & vbCrLf & ComboBox_Family.Text)
            End If

            src = XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraCableItems.item")
            tmp = Split(src, vbCrLf)
            If Not tmp.Contains(ComboBox_Cable.Text) Then
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraCableItems.item", src & vbCrLf & ComboBox_Cable.Text)
            End If

        Else
            src = XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\XilinxFamilyItems.item")
            tmp = Split(src, vbCrLf)
            If Not tmp.Contains(ComboBox_Family.Text) Then
                XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\XilinxFamilyItems.item", src & vbCrLf & ComboBox_Family.Text)
            End If
        End If


    End Sub

    Private Sub SavePrgmSession()

        ' Line order: 0 Altera checked, 1 bin folder, 2 family, 3 cable, 4 project, 5 update
        ' memory, 6 compile; Booleans join as "True"/"False". FamilyName and hwcable change only
        ' in XProgrammer, so a combo choice made without a run is saved to the lists but not to
        ' this file.
        Dim src As String = RadioButton_Altera.Checked & vbCrLf & BinFolder & vbCrLf & FamilyName & vbCrLf & hwcable & vbCrLf & projectname & vbCrLf & CheckBox_UpdateMemory.Checked & vbCrLf & CheckBox_CompileProject.Checked

        XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\LastPrgmSession.bak", src)

        UpdateItems()
    End Sub

    Private Sub LoadLastPrgmSession()
        Try

            ' A file with fewer than seven lines throws at tmp(6), and the catch writes the
            ' current state back. Fields assigned before the failure keep their new values.
            Dim tmp() As Object = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\LastPrgmSession.bak"), vbCrLf)

            BinFolder = tmp(1)
            TextBox_ProductFolder.Text = BinFolder

            FamilyName = tmp(2)
            hwcable = tmp(3)
            projectname = tmp(4)
            TextBox_ProjectName.Text = projectname

            ' The click raises RadioButton_Altera_CheckedChanged when the Altera state changes;
            ' that handler fills the lists and selects their first entries.
            If tmp(0) = "True" Then
                RadioButton_Altera.PerformClick()
            Else
                RadioButton_Xilinx.PerformClick()
            End If
            ' The lists were loaded with their first entries selected: the saved family and cable
            ' are selected again when the lists hold them.
            If ComboBox_Family.Items.Contains(FamilyName) Then ComboBox_Family.Text = FamilyName
            If ComboBox_Cable.Items.Contains(hwcable) Then ComboBox_Cable.Text = hwcable

            CheckBox_UpdateMemory.Checked = True
            If tmp(6) = "True" Then
                CheckBox_CompileProject.Checked = True

            Else
                CheckBox_CompileProject.Checked = False

            End If

            If tmp(5) = "False" Then
                CheckBox_UpdateMemory.Checked = False
            End If

        Catch ex As Exception
            SavePrgmSession()
        End Try
    End Sub

    Private Sub CheckBox_CompileProject_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox_CompileProject.CheckedChanged

        ' Compiling implies a memory update, so that box is forced on and locked while compile is
        ' checked.
        If CheckBox_CompileProject.Checked Then
            CheckBox_UpdateMemory.Checked = True
            CheckBox_UpdateMemory.Enabled = False
        Else
            CheckBox_UpdateMemory.Enabled = True
        End If

    End Sub

    Private Sub Button_BrowseProjectName_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_BrowseProjectName.Click
        If RadioButton_Altera.Checked Then
            OpenFileDialog_Prg.Filter = "Altera Project Files (*.qpf)|*.qpf"
            OpenFileDialog_Prg.DefaultExt = ".qpf"
            OpenFileDialog_Prg.Title = "Altera Project"
            OpenFileDialog_Prg.FileName = ".qpf"
        Else
            OpenFileDialog_Prg.Filter = "Verilog Files (*.v)|*.v"
            OpenFileDialog_Prg.DefaultExt = ".v"
            OpenFileDialog_Prg.Title = "Xilinx Project"
            OpenFileDialog_Prg.FileName = ".v"
        End If

        OpenFileDialog_Prg.ShowDialog()

    End Sub

    ''' <summary>
    ''' Replace removes every occurrence of the extension, not just the ending. For example,
    ''' "C:\a.vx\top.v" becomes "C:\ax\top".
    ''' </summary>
    Private Sub OpenFileDialog_Prg_FileOk(ByVal sender As Object, ByVal e As CancelEventArgs) Handles OpenFileDialog_Prg.FileOk
        If RadioButton_Altera.Checked Then
            projectname = Replace(OpenFileDialog_Prg.FileName, ".qpf", "")
        Else
            projectname = Replace(OpenFileDialog_Prg.FileName, ".v", "")
        End If

        TextBox_ProjectName.Text = projectname
    End Sub

    Private Sub Button_ProductFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_ProductFolder.Click

        If RadioButton_Altera.Checked Then
            FolderBrowserDialog_Prg.Description = "Select the Alera bin folder" & vbNewLine & "Example: c:\Altera\11.1\quartus\bin"
        Else
            FolderBrowserDialog_Prg.Description = "Select the Xilinx nt folder" & vbNewLine & "Example: C:\Xilinx\12.4\ISE_DS\ISE\bin\nt"
        End If

        FolderBrowserDialog_Prg.ShowDialog()

        ' After a cancel with no earlier pick the path is empty, and BinFolder keeps its value.
        If FolderBrowserDialog_Prg.SelectedPath <> "" Then
            BinFolder = FolderBrowserDialog_Prg.SelectedPath
        End If

        TextBox_ProductFolder.Text = BinFolder

    End Sub


    Private Sub RadioButton_Altera_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton_Altera.CheckedChanged
        Dim tmp_cable() As String
        Dim tmp_family() As String


        ' These restore the texts from the fields, but the combo texts are replaced by the first
        ' list entry below.
        TextBox_ProjectName.Text = projectname
        ComboBox_Family.Text = FamilyName
        TextBox_ProductFolder.Text = BinFolder
        ComboBox_Cable.Text = hwcable

        If RadioButton_Altera.Checked Then


            Label_ProductFolder.Text = "altera\...\quartus\bin"

            Label_Family.Text = "Family:"

            Label_ProjectName.Text = "Project Name:"

            Try
                ' If reading the cable list throws, the call with no argument rewrites all three
                ' list files with their defaults.
                tmp_cable = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraCableItems.item"), vbCrLf)
            Catch ex As Exception
                CreateItemsFiles()
                tmp_cable = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraCableItems.item"), vbCrLf)
            End Try

            ComboBox_Cable.Items.Clear()
            ComboBox_Cable.Items.AddRange(tmp_cable)

            ' Split always returns at least one element, even for empty text, so index 0 exists.
            ComboBox_Cable.Text = ComboBox_Cable.Items.Item(0)
            ComboBox_Cable.Enabled = True

            Try
                tmp_family = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraFamilyItems.item"), vbCrLf)
            Catch ex As Exception
                CreateItemsFiles("AlteraFamily")
                tmp_family = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraFamilyItems.item"), vbCrLf)
                CreateItemsFiles("AlteraCable")
                tmp_cable = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\AlteraCableItems.item"), vbCrLf)
            End Try
            ComboBox_Family.Items.Clear()
            ComboBox_Family.Items.AddRange(tmp_family)

            ComboBox_Family.Text = ComboBox_Family.Items.Item(0)

        Else

            Label_ProductFolder.Text = "Xilinx\...\ISE\bin\nt"

            Label_Family.Text = "Device:"

            Label_ProjectName.Text = "Top Module:"

            ' The Xilinx path has no cable choice; XProgrammer copies "Auto" into hwcable and into
            ' the script.
            ComboBox_Cable.Text = "Auto"
            ComboBox_Cable.Enabled = False

            Try
                tmp_family = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\XilinxFamilyItems.item"), vbCrLf)
            Catch ex As Exception
                CreateItemsFiles("XilinxFamily")
                tmp_family = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\XilinxFamilyItems.item"), vbCrLf)
            End Try

            ComboBox_Family.Items.Clear()
            ComboBox_Family.Items.AddRange(tmp_family)
            ComboBox_Family.Text = ComboBox_Family.Items.Item(0)

        End If


    End Sub

    ''' <summary>
    ''' Chooses the template: for Altera, a full compile or a memory update; for Xilinx, always the
    ''' compile template, whatever the checkboxes say. It then copies the combo texts into the
    ''' fields and replaces every placeholder with Replace, which is case-sensitive. The result is
    ''' written to Command.bat, which Button_Program_Click runs.
    ''' </summary>
    Private Sub XProgrammer()

        If RadioButton_Altera.Checked Then
            If CheckBox_CompileProject.Checked Then
                compile_cmd = My.Resources.AlteraCompile
            Else
                compile_cmd = My.Resources.AlteraUpDateMif

            End If

        Else
            compile_cmd = My.Resources.XilinxCompile

        End If

        FamilyName = ComboBox_Family.Text
        hwcable = ComboBox_Cable.Text


        compile_cmd = Replace(compile_cmd, "binpath", BinFolder)
        compile_cmd = Replace(compile_cmd, "projectname", projectname)
        compile_cmd = Replace(compile_cmd, "familyname", FamilyName)
        compile_cmd = Replace(compile_cmd, "hwcable", hwcable)
        ' The placeholder becomes the sys path without an extension, and Button_Program_Click
        ' writes Xilinxprgm.cmd there before running the batch.
        compile_cmd = Replace(compile_cmd, "Xilinxprgm", XISCKER_ASM.WorkSpaceFolder & "\sys\Xilinxprgm")


        XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\Command.bat", compile_cmd)



    End Sub
    Private Sub Button_Program_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Program.Click

        ' The button is disabled while the blocking Shell runs and is enabled again afterwards.
        Button_Program.Text = "Compiling"
        Button_Program.Enabled = False

        If RadioButton_Altera.Checked Then
            XProgrammer()
        Else
            XProgrammer()
            'Write program cmd

            XISCKER_ASM.WriteFile(XISCKER_ASM.WorkSpaceFolder & "\sys\Xilinxprgm.cmd", Replace(My.Resources.Xilinxprgm, "projectname", projectname))
        End If

        ' Wait is True with timeout -1, so the form blocks until the batch ends, with no time
        ' limit. ResultCmd.txt must be complete before GetErrorFromResultCmd reads it below.
        ' The paths are quoted, so a workspace path with spaces stays one word each.
        Shell("""" & XISCKER_ASM.WorkSpaceFolder & "\sys\Command.bat"" > """ & XISCKER_ASM.WorkSpaceFolder & "\sys\ResultCmd.txt""", AppWinStyle.Hide, True, -1)

        ' XProgrammer has already copied the combo texts into the fields, so the session saves
        ' what was just run.
        SavePrgmSession()

        GetErrorFromResultCmd()

        Button_Program.Text = "Program"
        Button_Program.Enabled = True

        ' Closing raises FormClosing, which saves the session a second time with the same values
        ' before the message shows.
        Me.Close()
        System.Media.SystemSounds.Exclamation.Play()
        MessageBox.Show("Compiling and Programing is done" & vbCrLf & "Check the 'Error' tab to be sure no errors occurred", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub

    ''' <summary>
    ''' Reads the captured output line by line. Lines holding the workspace path, which are echoed
    ''' commands, and lines with "ECHO" are blanked. Lines starting with "*", or containing "error"
    ''' in any case, are added to the error box. Each line, blank or not, is added to the system
    ''' box. For example, "Error (12007): ..." lands in both boxes.
    ''' </summary>
    Private Sub GetErrorFromResultCmd()
        Dim errorMsg() As String = Split(XISCKER_ASM.ReadFile(XISCKER_ASM.WorkSpaceFolder & "\sys\ResultCmd.txt"), vbCrLf)

        ' The tab title gets the marker after each run, whether or not any error line is found.
        XISCKER_ASM.ErrorTab.Text = "Error (*)"

        For k As Integer = 0 To errorMsg.Length - 1

            If errorMsg(k).Contains(XISCKER_ASM.WorkSpaceFolder) Then
                errorMsg(k) = ""
            End If

            If errorMsg(k).Contains("ECHO") Then
                errorMsg(k) = ""
            End If

            ' The empty check must come first, because First throws on an empty string.
            If errorMsg(k) = "" Then

            ElseIf errorMsg(k).First = "*" Then
                XISCKER_ASM.TextBox_Error.Text &= vbCrLf & errorMsg(k)
            ElseIf LCase(errorMsg(k)).Contains("error") Then

                XISCKER_ASM.TextBox_Error.Text &= vbCrLf & errorMsg(k)
            End If


            XISCKER_ASM.TextBox_System.Text &= vbCrLf & errorMsg(k)

        Next
    End Sub


End Class
