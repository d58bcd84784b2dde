' Tests of the 003_PCF00 menu, started as a program by MenuRun. Run with `xvfb-run -a dotnet test`.
<TestFixture>
Public Class PCF00Tests
    Private run As MenuRun

    <SetUp>
    Public Sub NewFolder()
        run = New MenuRun("PCF00.exe")
    End Sub

    <TearDown>
    Public Sub CleanUp()
        run.Dispose()
    End Sub

    Private Function MainWindow() As String
        Return run.Window("^Dranovik ver 7.3 - Menu Principal$")
    End Function

    <Test>
    Public Sub WithoutArgumentTheStatusShowsTheBaseOfPCFDIR()
        run.Start()
        MainWindow()
        Assert.That(run.Calls("ToolStripItem:set_Text").Select(Function(a) a(0)), Has.Member("Base de Dados: C:\PCFFILES\DATA" & Space(10)))
    End Sub

    <TestCase("C:\DADOS\EMPRESA2", "Deve ser indicado o ficheiro DBF com a localização da base de dados")>
    <TestCase("EMPRESA3", "Ficheiro EMPRESA3.DBF não existe!")>
    Public Sub AWrongDbfNameEndsWithItsMessage(ByVal name As String, ByVal message As String)
        Dim menu As Process = run.Start(name)
        run.Window("^Dranovik$")
        run.Keys("Return")
        Assert.IsTrue(menu.WaitForExit(10000), "the menu ends")
        Assert.That(run.Messages, [Is].EqualTo({"Dranovik: " & message}))
    End Sub

    <Test>
    Public Sub AModuleButtonStartsItsModuleWithTheDbfNameOrSaysItIsMissing()
        File.Copy(Path.Combine(run.Folder, "PCFDIR.DBF"), Path.Combine(run.Folder, "EMPRESA2.DBF"))
        run.AddModule("PCF07")
        run.Start("EMPRESA2")
        MainWindow()
        run.Click("Contas a Pagar")
        MenuRun.WaitFor(Function() run.Started.Length > 0)
        Assert.That(run.Started, [Is].EqualTo({"PCF07|EMPRESA2|" & run.Folder}))

        run.Click("Contas a Receber")
        run.Window("^Dranovik$")
        run.Keys("Return")
        Assert.That(run.Messages, [Is].EqualTo({"Dranovik: O programa de Contas a Receber " & run.Folder & "\ PCF05.EXE não foi encontrado"}))
    End Sub

    ' Without a window manager Form1_Activated never runs, so the focus starts on btnExit; Tab goes
    ' to btnPCF01, and from there Shift+Tab to btnExit, btnSAFT, btnPCF0X, btnPCF0B. Ctrl+M types
    ' the carriage return that Form1_KeyPress handles for the focused button, which then puts the
    ' focus back on btnPCF01; Enter itself clicks the focused button (under Mono without a KeyPress).
    <Test>
    Public Sub EnterOnAFocusedButtonStartsItsModule()
        For Each name As String In {"PCF01", "PCF0B", "PCF0X"}
            run.AddModule(name)
        Next
        run.Start()
        MainWindow()
        run.Keys("Tab", "shift+Tab", "shift+Tab", "shift+Tab", "shift+Tab", "ctrl+m")
        run.Keys("shift+Tab", "shift+Tab", "shift+Tab", "ctrl+m")
        run.Keys("Return")
        MenuRun.WaitFor(Function() run.Started.Length >= 3)
        Threading.Thread.Sleep(500)
        Assert.That(run.Started.OrderBy(Function(s) s, StringComparer.Ordinal),
                    [Is].EqualTo({"PCF01||" & run.Folder, "PCF0B||" & run.Folder, "PCF0X||" & run.Folder}))
    End Sub

    <Test>
    Public Sub SaftAsksForThePasswordAndStartsTheToolOnTheRightOne()
        run.AddTool("PCF0N")
        ' Its working directory C:\L2000Temp is the folder C:/L2000Temp of the program folder under Mono.
        Directory.CreateDirectory(Path.Combine(run.Folder, "C:", "L2000Temp"))
        run.Start()
        MainWindow()
        Assert.IsNull(run.Control("OK"), "the password box and its OK button are hidden")

        run.Click("SAF-T")
        run.Type("wrong")
        run.Click("OK")
        run.Window("^PCF00$")
        run.Keys("Return")
        Assert.That(run.Messages, [Is].EqualTo({"PCF00: Password Inválida"}))
        MenuRun.WaitFor(Function() run.Control("OK") Is Nothing)
        Assert.IsNull(run.Control("OK"), "a wrong password hides the box")

        run.Click("SAF-T")
        run.Keys("ctrl+a") ' the box still holds the wrong text; typing replaces the selection
        run.Type("<password>")
        run.Click("OK")
        MenuRun.WaitFor(Function() run.Started.Length > 0 OrElse run.Messages.Length > 1)
        Assert.That(run.Messages.Length, [Is].EqualTo(1), "the right password is taken, not refused again")
        Assert.That(run.Started, [Is].EqualTo({"PCF0N||" & Path.Combine(run.Folder, "C:", "L2000Temp")}))
    End Sub

    <Test>
    Public Sub AnInformacaoItemOpensItsAddressThroughIExplore()
        run.Start()
        MainWindow()
        run.Click("MenuStrip1", 30, 12)
        run.Keys("Down", "Return")
        MenuRun.WaitFor(Function() run.Output.Contains("http://www.vendor.example/d/intro2.pdf"))
        StringAssert.Contains("http://www.vendor.example/d/intro2.pdf" & Environment.NewLine, run.Output)
    End Sub
End Class
