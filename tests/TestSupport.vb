<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' What the tests share: a workspace, the dialogs they answer, the private members they reach, and
' waiting while the forms' messages run.
Module TestSupport

    ' A new workspace folder with its sys folder, made the program's workspace and the current
    ' folder, so that C:\XISCKER lies under it. Its name starts with Name.
    Function NewWorkSpace(Optional ByVal Name As String = "xiscker-") As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Name & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(Folder, "sys"))
        Directory.CreateDirectory(Path.Combine(Folder, "C:", "XISCKER"))
        Environment.CurrentDirectory = Folder
        XISCKER_IDE.XISCKER_ASM.WorkSpaceFolder = Folder
        Return Folder
    End Function

    ' The folder that holds stubs/, above the tests' output folder.
    Function RepoFolder() As String
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(Folder, "stubs"))
            Folder = Path.GetDirectoryName(Folder.TrimEnd("/"c))
        End While
        Return Folder
    End Function

    ' Runs Action while a timer answers the modal dialogs it opens with Answers in turn, the last
    ' one for the rest (OK when none is given), and returns the dialogs' titles.
    Function AnswerDialogs(ByVal Action As Action, ParamArray Answers() As DialogResult) As List(Of String)
        Dim Titles As New List(Of String)
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Dialog.Modal Then
                                            Titles.Add(Dialog.Text)
                                            Dialog.DialogResult = If(Answers.Length = 0, DialogResult.OK, Answers(Math.Min(Titles.Count, Answers.Length) - 1))
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Try
            Action()
        Finally
            Closer.Dispose()
        End Try
        Return Titles
    End Function

    Function CallPrivate(ByVal Target As Object, ByVal Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, Args)
    End Function

    Sub SetPrivate(ByVal Target As Object, ByVal Name As String, ByVal Value As Object)
        Target.GetType().GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Target, Value)
    End Sub

    ' Lets the forms' messages run until Condition holds, for ten seconds at the most.
    Function WaitFor(ByVal Condition As Func(Of Boolean)) As Boolean
        Dim Limit As Date = Now.AddSeconds(10)
        While Not Condition() AndAlso Now < Limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return Condition()
    End Function

    Function Lines(ByVal Text As String) As String()
        Return Split(Replace(Text, vbCr, ""), vbLf)
    End Function
End Module
