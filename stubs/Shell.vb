' Stand-in for Visual Basic's Shell, compiled into the program only where the build is not on
' Windows: there Shell runs no batch file and redirects nothing. It does with the one command line
' that XISCKER_Programmer hands it what the command interpreter does: the batch file, the first
' word, has its lines run in order through /bin/sh, with / for \ in them, and their standard output,
' with Windows line ends, goes to the file that the first word after ">" names. A word in quotes may
' hold spaces; any other ends at a space. It waits when Wait is True and then returns 0; otherwise
' it returns the process ID at once, as Shell does.
Module ShellStandIn

    Function Shell(ByVal PathName As String, Optional ByVal Style As AppWinStyle = AppWinStyle.MinimizedFocus, Optional ByVal Wait As Boolean = False, Optional ByVal Timeout As Integer = -1) As Integer
        Dim Parts() As String = Split(Replace(PathName, "\", "/"), ">", 2)
        For k As Integer = 0 To Parts.Length - 1
            Parts(k) = System.Text.RegularExpressions.Regex.Match(Parts(k), "[^""\s]+|""[^""]*""").Value.Trim(""""c)
        Next
        Dim Start As New System.Diagnostics.ProcessStartInfo("/bin/sh")
        Start.UseShellExecute = False
        Start.RedirectStandardInput = True
        Start.RedirectStandardOutput = True
        Dim Batch As System.Diagnostics.Process = System.Diagnostics.Process.Start(Start)
        Batch.StandardInput.Write(Replace(Replace(System.IO.File.ReadAllText(Parts(0)), vbCr, ""), "\", "/"))
        Batch.StandardInput.Close()
        Dim CopyOutput As System.Action = Sub()
                                              Dim Output As String = Batch.StandardOutput.ReadToEnd()
                                              Batch.WaitForExit()
                                              If Parts.Length > 1 Then System.IO.File.WriteAllText(Parts(1), Replace(Output, vbLf, vbCrLf))
                                          End Sub
        If Not Wait Then
            System.Threading.Tasks.Task.Run(CopyOutput)
            Return Batch.Id
        End If
        CopyOutput()
        Return 0
    End Function
End Module
