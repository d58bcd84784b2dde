' Runs a built menu (PCF00.exe, L2000Menu.exe) as a started program, since its Form1_Load reads the
' command line and may End the process: a copy in a temporary program folder, started by Mono with
' MONO_IOMAP=all, stubs/ first on PATH, and --trace of the members whose strings the tests read.
' It watches what the menu does: the modules it starts (stand-in scripts that record their name,
' arguments and working directory), its windows (xdotool), its output and its exit. Dispose kills
' what it started and deletes what it wrote.
Public NotInheritable Class MenuRun
    Implements IDisposable

    Public Shared ReadOnly Repo As String = Path.GetFullPath(Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))
    ''' <summary>The menu's program folder and working directory.</summary>
    Public ReadOnly Folder As String
    Private ReadOnly mRoot As String
    Private ReadOnly mExe As String
    Private ReadOnly mOutput As New Text.StringBuilder()
    Private ReadOnly mProcesses As New List(Of Process)
    Private ReadOnly mMade As New List(Of String)

    Public Sub New(ByVal exe As String)
        mExe = exe
        mRoot = Path.Combine(Path.GetTempPath(), "menurun-" & Guid.NewGuid().ToString("N"))
        mMade.Add(mRoot)
        Folder = Path.Combine(mRoot, "prog")
        Directory.CreateDirectory(Folder)
        Dim built As String = TestContext.CurrentContext.TestDirectory
        For Each name As String In Directory.GetFiles(built, "System.*.dll").Concat({exe, "Stubs.dll", "PCFDIR.DBF"})
            File.Copy(Path.Combine(built, Path.GetFileName(name)), Path.Combine(Folder, Path.GetFileName(name)))
        Next
        ' Mono hands a working directory ending in "\" (the menus' "<program folder>\") to chdir
        ' with that "\" kept; this link gives the folder that name too.
        Link(Folder)
    End Sub

    ''' <summary>Mono splits ProcessStartInfo.Arguments as a POSIX shell does, so a module receives them without backslashes.</summary>
    Public Shared Function AsPassed(ByVal arguments As String) As String
        Return arguments.Replace("\", "")
    End Function

    ''' <summary>Writes a stand-in module that records "name|arguments|working directory" and ends.</summary>
    Public Sub AddModule(ByVal file As String)
        If Not Path.IsPathRooted(file) Then file = Path.Combine(Folder, file & ".EXE")
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & "printf '%s|%s|%s\n' " & Path.GetFileNameWithoutExtension(file) &
                             " ""$*"" ""$(pwd -P)"" >> " & Path.Combine(mRoot, "started.txt") & vbLf)
        Run("chmod", "+x " & Quote(file))
    End Sub

    ''' <summary>
    ''' A stand-in tool in "\Beldavel\Caldatix\" (Program Files is empty under Mono), with the link
    ''' that its working directory "\Beldavel\Caldatix\" needs.
    ''' </summary>
    Public Sub AddTool(ByVal name As String)
        Const Dir As String = "/Beldavel/Caldatix"
        If Not Directory.Exists("/Beldavel") Then mMade.Add("/Beldavel")
        Directory.CreateDirectory(Dir)
        mMade.Add(Path.Combine(Dir, name & ".EXE"))
        mMade.Add(Dir & "\")
        AddModule(Path.Combine(Dir, name & ".EXE"))
        If Not Directory.Exists(Dir & "\") Then Link(Dir)
    End Sub

    ''' <summary>Starts a process that stays running under the given name (a copy of sleep).</summary>
    Public Sub StartNamed(ByVal name As String)
        Dim copy As String = Path.Combine(mRoot, name)
        File.Copy("/bin/sleep", copy)
        Run("chmod", "+x " & Quote(copy))
        mProcesses.Add(Process.Start(New ProcessStartInfo(copy, "60") With {.UseShellExecute = False}))
    End Sub

    ''' <summary>A copy of the Mono runtime under another name, so that its processes carry that name.</summary>
    Public Function MonoNamed(ByVal name As String) As String
        Dim copy As String = Path.Combine(mRoot, name)
        File.Copy(Process.GetCurrentProcess().MainModule.FileName, copy)
        Run("chmod", "+x " & Quote(copy))
        Return copy
    End Function

    ''' <summary>Starts the menu with an optional argument; its output and trace go to Output.</summary>
    Public Function Start(Optional ByVal argument As String = Nothing, Optional ByVal mono As String = "mono") As Process
        Dim info As New ProcessStartInfo(mono, "--trace=M:System.Windows.Forms.MessageBox:Show,M:System.Windows.Forms.ToolStripItem:set_Text " &
                                         mExe & If(argument Is Nothing, "", " " & Quote(argument))) With {
            .UseShellExecute = False, .WorkingDirectory = Folder,
            .RedirectStandardOutput = True, .RedirectStandardError = True,
            .StandardOutputEncoding = Text.Encoding.UTF8, .StandardErrorEncoding = Text.Encoding.UTF8}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("PATH") = Path.Combine(Repo, "stubs") & ":" & Environment.GetEnvironmentVariable("PATH")
        Dim menu As New Process With {.StartInfo = info}
        AddHandler menu.OutputDataReceived, AddressOf Collect
        AddHandler menu.ErrorDataReceived, AddressOf Collect
        menu.Start()
        mProcesses.Add(menu)
        menu.BeginOutputReadLine()
        menu.BeginErrorReadLine()
        Return menu
    End Function

    Private Sub Collect(ByVal sender As Object, ByVal e As DataReceivedEventArgs)
        SyncLock mOutput
            mOutput.AppendLine(e.Data)
        End SyncLock
    End Sub

    Public ReadOnly Property Output As String
        Get
            SyncLock mOutput
                Return mOutput.ToString()
            End SyncLock
        End Get
    End Property

    ''' <summary>The string arguments of each traced call of a member, e.g. "ToolStripItem:set_Text".</summary>
    Public Function Calls(ByVal member As String) As List(Of String())
        Return (From line In Output.Split(ChrW(10)) Where line.Contains("ENTER: System.Windows.Forms." & member & " (")
                Select (From part In line.Split({"[STRING:"}, StringSplitOptions.None).Skip(1)
                        Let text = part.Substring(part.IndexOf(":"c) + 1) Select text.Substring(0, text.IndexOf("]"c))).ToArray()).ToList()
    End Function

    ''' <summary>The message boxes shown so far, as "title: text".</summary>
    Public ReadOnly Property Messages As String()
        Get
            Return Calls("MessageBox:Show").Select(Function(a) a(1) & ": " & a(0)).ToArray()
        End Get
    End Property

    ''' <summary>What the stand-ins recorded, in the order they ran.</summary>
    Public ReadOnly Property Started As String()
        Get
            Dim record As String = Path.Combine(mRoot, "started.txt")
            Return If(File.Exists(record), File.ReadAllLines(record), New String() {})
        End Get
    End Property

    ''' <summary>Waits for a visible top-level window whose title matches the pattern, gives it the focus and returns it.</summary>
    Public Function Window(ByVal pattern As String) As String
        Dim id As String = Nothing
        WaitFor(Function()
                    id = Run("xdotool", "search --onlyvisible --maxdepth 1 --name " & Quote(pattern)).Split(ChrW(10))(0)
                    Return id <> ""
                End Function)
        If id = "" Then Assert.Fail("No window " & pattern & vbLf & Output)
        Run("xdotool", "windowfocus --sync " & id)
        Return id
    End Function

    ''' <summary>The visible control window that shows this text (the menus' buttons), or Nothing.</summary>
    Public Function Control(ByVal text As String) As String
        Dim id As String = Run("xdotool", "search --onlyvisible --name " & Quote("^" & text & "$")).Split(ChrW(10))(0)
        Return If(id = "", Nothing, id)
    End Function

    ''' <summary>Clicks a control, found by its text, at a point of it.</summary>
    Public Sub Click(ByVal text As String, Optional ByVal x As Integer = 5, Optional ByVal y As Integer = 5)
        WaitFor(Function() Control(text) IsNot Nothing)
        Run("xdotool", "mousemove --window " & Control(text) & " " & x & " " & y & " click 1")
    End Sub

    Public Sub Keys(ByVal ParamArray keys As String())
        Run("xdotool", "key --delay 50 " & String.Join(" ", keys))
    End Sub

    Public Sub Type(ByVal text As String)
        Run("xdotool", "type --delay 50 " & Quote(text))
    End Sub

    Public Shared Sub WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 10000)
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition() OrElse watch.ElapsedMilliseconds > milliseconds
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Runs a command to its end (killed after 10 s) and returns its output.</summary>
    Private Shared Function Run(ByVal command As String, ByVal arguments As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim text As Threading.Tasks.Task(Of String) = p.StandardOutput.ReadToEndAsync()
            If Not p.WaitForExit(10000) Then p.Kill()
            p.WaitForExit()
            Return text.Result.Trim()
        End Using
    End Function

    ''' <summary>Mono parses arguments as a POSIX shell does: single quotes keep backslashes.</summary>
    Private Shared Function Quote(ByVal text As String) As String
        Return "'" & text & "'"
    End Function

    ''' <summary>Links "&lt;folder&gt;\" to the folder.</summary>
    Private Shared Sub Link(ByVal folder As String)
        Run("ln", "-s " & Quote(Path.GetFileName(folder)) & " " & Quote(folder & "\"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p As Process In mProcesses
            If Not p.HasExited Then p.Kill()
            p.WaitForExit(5000)
            p.Dispose()
        Next
        For Each made As String In mMade.AsEnumerable().Reverse()
            Run("rm", "-rf " & Quote(made))
        Next
    End Sub
End Class
