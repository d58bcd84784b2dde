' Tests of 002_WinFormClientVB against a chrony NTP server on loopback (.ci/chrony.conf),
' started here and stopped at the end. Run with `xvfb-run -a dotnet test` as root.
Imports WinFormClient_VB

''' <summary>
''' STA because the tests create and show Windows Forms on the test thread.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class WinFormClientTests
    ''' <summary>
    ''' The loopback server is probed at setup, typed into the form and passed on the command line.
    ''' </summary>
    Private Const Server As String = "127.0.0.1"
    ''' <summary>
    ''' This title is matched both among the in-process open forms and by xdotool in the separate
    ''' program.
    ''' </summary>
    Private Const Title As String = "Acerto da Data/Hora"
    Private chrony As Process

    <OneTimeSetUp>
    Public Sub StartNtpServer()
        ' Walks up from the test output folder to the folder holding Enterprise.sln, to find
        ' .ci/chrony.conf.
        Dim repo As New DirectoryInfo(TestContext.CurrentContext.TestDirectory)
        Do Until File.Exists(Path.Combine(repo.FullName, "Enterprise.sln"))
            repo = repo.Parent
        Loop
        ' Creates /tmp/chrony-ntp owned by the _chrony user before chronyd starts, which needs
        ' root.
        Process.Start("install", "-d -o _chrony /tmp/chrony-ntp").WaitForExit()
        ' -x keeps chronyd from setting the system clock, -d keeps it in the foreground, and no
        ' shell execute makes it a child process that teardown can kill.
        chrony = Process.Start(New ProcessStartInfo("chronyd", "-x -d -f " & Path.Combine(repo.FullName, ".ci", "chrony.conf")) With {.UseShellExecute = False})
        ' Polls up to 50 times with 100 ms pauses, about 5 seconds, until one query succeeds.
        For attempt As Integer = 1 To 50
            Try
                Dim answer = New Rebex.Net.Ntp(Server).GetTime()
                Return
            Catch ex As Exception
                Threading.Thread.Sleep(100)
            End Try
        Next
        Assert.Fail("chronyd does not answer on " & Server)
    End Sub

    <OneTimeTearDown>
    Public Sub StopNtpServer()
        If chrony IsNot Nothing AndAlso Not chrony.HasExited Then chrony.Kill()
        ' The null check skips waiting when setup never started chronyd.
        chrony?.WaitForExit()
    End Sub

    ' Shows the form with the server typed in and clicks the button on its tab, as a user does.
    Private Shared Sub Click(ByVal form As MainForm, ByVal tab As String, ByVal button As String)
        ' Showing the form first matters: PerformClick does nothing on a button that cannot be
        ' selected.
        form.Show()
        form.Controls.Find("cbServers", True)(0).Text = Server
        ' Selecting the tab makes its button visible, and so clickable.
        DirectCast(form.Controls.Find("TabControl1", True)(0), TabControl).SelectedTab = DirectCast(form.Controls.Find(tab, True)(0), TabPage)
        DirectCast(form.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    <Test>
    Public Sub ObterInformacaoAgoraShowsStratumVersionAndServerTime()
        Using form As New MainForm()
            Click(form, "tabServerInfo", "btnStratum")
            Assert.AreEqual("3", form.Controls.Find("tbStratum", True)(0).Text)
            Assert.AreEqual("4", form.Controls.Find("tbVersion", True)(0).Text)
            Dim shown As DateTime = DateTime.ParseExact(form.Controls.Find("tbServerTime", True)(0).Text,
                "yyyy-MM-dd HH:mm:ss.fff", Globalization.CultureInfo.InvariantCulture)
            ' The server runs on the same machine, so its time should be within 5 seconds of the
            ' local clock.
            Assert.Less(Math.Abs((shown - DateTime.Now).TotalSeconds), 5)
        End Using
    End Sub

    <Test>
    Public Sub SincronizarAgoraSetsTheClockAndSaysSo()
        Dim titles As New List(Of String)
        Dim output As New StringWriter()
        Dim stdout As TextWriter = Console.Out
        ' While the form's modal message box runs its own loop, this timer still ticks every 200
        ' ms, records each message box title and closes the box so the click can return.
        Using form As New MainForm(), closer As New Timer() With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                            If box.GetType().Name = "MessageBoxForm" Then titles.Add(box.Text) : box.Close()
                                        Next
                                    End Sub
            closer.Start()
            Console.SetOut(output)
            ' Finally restores the console even if the click throws.
            Try
                Click(form, "tabSynchronize", "btnSynchronize")
            Finally
                Console.SetOut(stdout)
            End Try
        End Using
        CollectionAssert.AreEqual({Title}, titles)
        StringAssert.StartsWith("System clock stand-in: would set ", output.ToString())
    End Sub

    <Test>
    Public Sub StartedWithSyncSynchronizesAtOnce()
        Dim start As New ProcessStartInfo("mono", "WinFormClientVB.exe -sync " & Server) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = TestContext.CurrentContext.TestDirectory}
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim window As String
        Using program As Process = Process.Start(start)
            Try
                ' xdotool --sync waits until a window with the title exists, and timeout ends the
                ' wait after 30 seconds with empty output.
                Using search As Process = Process.Start(New ProcessStartInfo("timeout", "30 xdotool search --sync --name """ & Title & """") With {
                        .UseShellExecute = False, .RedirectStandardOutput = True})
                    window = search.StandardOutput.ReadToEnd().Trim()
                End Using
            Finally
                ' The program is killed while it still runs, since its message box stays open.
                If Not program.HasExited Then program.Kill()
                program.WaitForExit()
            End Try
            Assert.IsNotEmpty(window, "no message box titled " & Title)
            StringAssert.StartsWith("System clock stand-in: would set ", program.StandardOutput.ReadToEnd())
        End Using
    End Sub
End Class
