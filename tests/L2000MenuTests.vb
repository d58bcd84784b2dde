' Tests of the 004_L2000Menu menu, started as a program by MenuRun. Run with `xvfb-run -a dotnet test`.
<TestFixture>
Public Class L2000MenuTests
    Private run As MenuRun

    <SetUp>
    Public Sub NewFolder()
        run = New MenuRun("L2000Menu.exe")
    End Sub

    <TearDown>
    Public Sub CleanUp()
        run.Dispose()
    End Sub

    Private Function MainWindow() As String
        Return run.Window("^Laseernet - Menu Principal$")
    End Function

    <Test>
    Public Sub WithoutArgumentALetterStartsItsModuleWithTheDataFolderOfPCFDIR()
        run.AddModule("PCF01")
        run.Start()
        MainWindow()
        run.Keys("c")
        MenuRun.WaitFor(Function() run.Started.Length > 0)
        Assert.That(run.Started, [Is].EqualTo({"PCF01|" & MenuRun.AsPassed("C:\PCFFILES\DATA") & "|" & run.Folder}))
    End Sub

    <Test>
    Public Sub AModuleButtonAndTheSaftAndGuiasButtonsHandOnTheDataFolder()
        run.AddModule("PCF02")
        run.AddTool("PCF0N")
        run.AddTool("PCF0J")
        run.Start("D:\DADOS")
        MainWindow()
        run.Click("Fornecedores")
        run.Click("SAF-T/PT")
        run.Click("Guias AT")
        MenuRun.WaitFor(Function() run.Started.Length >= 3)
        Dim data As String = MenuRun.AsPassed("D:\DADOS")
        Assert.That(run.Started.OrderBy(Function(s) s, StringComparer.Ordinal),
                    [Is].EqualTo({"PCF02|" & data & "|" & run.Folder, "PCF0J|" & data & "|/Beldavel/Caldatix", "PCF0N|" & data & "|/Beldavel/Caldatix"}))
    End Sub

    <Test>
    Public Sub AnArgumentWithoutADriveEndsWithItsMessage()
        Dim menu As Process = run.Start("PCFFILES\DATA")
        run.Window("^Lasernet$")
        run.Keys("Return")
        Assert.IsTrue(menu.WaitForExit(10000), "the menu ends")
        Assert.That(run.Messages, [Is].EqualTo({"Lasernet: Localização dos ficheiros deve ser entrado no formato C:\PCFFILES\DATA"}))
    End Sub

    ' One menu run a case: under Xvfb without a window manager, keys no longer reach the menu once a
    ' message box has closed.
    <TestCase("PCF01", "c", "Facturação de Cliente já existe em memória")>
    <TestCase("PCF06", "s", "O programa de Manutenção do Sistema já existe em memória")>
    Public Sub AModuleIsNotStartedWhileAProcessWithItsNameRuns(ByVal name As String, ByVal key As String, ByVal message As String)
        run.AddModule(name)
        run.StartNamed(name.ToLowerInvariant())
        run.Start()
        MainWindow()
        run.Keys(key)
        run.Window("^Lasernet$")
        run.Keys("Return")
        Assert.That(run.Messages, [Is].EqualTo({"Lasernet: " & message}))
        Assert.That(run.Started, [Is].Empty)
    End Sub

    ' A Mono process sees other Mono processes under the name of their executable, so both copies
    ' run under a copy of Mono named L2000Menu, as on Windows. The second copy gets an argument that
    ' the argument check would refuse: the running copy must be found first.
    <Test>
    Public Sub ASecondCopyRefusesToStart()
        Dim mono As String = run.MonoNamed("L2000Menu")
        Dim first As Process = run.Start(Nothing, mono)
        MainWindow()
        Dim second As Process = run.Start("PCFFILES", mono)
        run.Window("^Lasernet$")
        run.Keys("Return")
        Assert.IsTrue(second.WaitForExit(10000), "the second copy ends")
        Assert.IsFalse(first.HasExited, "the first copy runs on")
        Assert.That(run.Messages, [Is].EqualTo({"Lasernet: O Menu Principal Lasernet 2000 já existe em memória"}))
    End Sub
End Class
