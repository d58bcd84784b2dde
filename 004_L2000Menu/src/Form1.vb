' Main menu window that starts a set of separate executables, passing each one the data folder as
' its argument. Form1_Load runs first and fills the shared fields. It exits if an earlier copy of
' this menu is running. It takes the data folder from the first command-line argument, or else
' from the first record of PCFDIR.DBF in the program folder. It also chooses the program folders
' according to whether a marker file exists on drive C. Each button handler checks that its
' executable exists, and most of them also refuse to start while a process of that name is
' running. Letter keys pressed on the form reach the same handlers by clicking the matching
' button.
Imports System.Diagnostics
Imports System.IO
Imports Apollo

Public Class Form1
    ''' <summary>
    ''' Per-group program folders, set in Form1_Load by the development/production switch;
    ''' bSaft_Click reads mLaserSAFT_ProgramFolder and bGuias_Click reads mLaserGTs_ProgramFolder.
    ''' </summary>
    Public mPCF01_ProgramFolder As String = ""
    Public mPCF06_ProgramFolder As String = ""
    Public mPCF02_ProgramFolder As String = ""
    Public mPCF07_ProgramFolder As String = ""
    Public mLaserSAFT_ProgramFolder As String = ""
    Public mLaserGTs_ProgramFolder As String = ""
    ''' <summary>
    ''' Folder holding the launched executables and PCFDIR.DBF. Both Form1_Load branches end it with
    ''' a backslash, which is required because every path here is built by plain concatenation, e.g.
    ''' mPathPCF &amp; "PCF01.EXE".
    ''' </summary>
    Public mPathPCF As String = ""
    ''' <summary>
    ''' Data folder passed as the argument string to every launcher except bProd_Click, which passes
    ''' a fixed folder. It is empty until Form1_Load fills it from the command line or from
    ''' PCFDIR.DBF.
    ''' </summary>
    Public mPathData As String = ""
    ''' <summary>
    ''' Program Files folder of the running system, used as the base of the production program
    ''' folders.
    ''' </summary>
    Public mPrgFolder As String = ""

    ''' <summary>
    ''' Single-letter shortcuts. UCase makes lower- and upper-case letters act alike, and
    ''' PerformClick runs the same Click handler a mouse click would, so a shortcut goes through the
    ''' same existence and running checks. Keys not listed do nothing, and bGuias has no letter.
    ''' </summary>
    Private Sub Form1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case UCase(e.KeyChar)
            Case "C" : bFact.PerformClick()
            Case "F" : bForn.PerformClick()
            Case "R" : bCRec.PerformClick()
            Case "P" : bCPag.PerformClick()
            Case "O" : bOrc.PerformClick()
            Case "N" : bCliEnc.PerformClick()
            Case "E" : bForEnc.PerformClick()
            Case "I" : bMapas1.PerformClick()
            Case "M" : bMapas2.PerformClick()
            Case "U" : bUtil1.PerformClick()
            Case "V" : bUtil2.PerformClick()
            Case "A" : bArm.PerformClick()
            Case "G" : bFab.PerformClick()
            Case "T" : bObras.PerformClick()
            Case "S" : bConfig.PerformClick()
            Case "B" : bManutDB.PerformClick()
            Case "X" : bIndex.PerformClick()
            Case "H" : bSaft.PerformClick()
            Case "D" : bExit.PerformClick()

        End Select


    End Sub
    ''' <summary>
    ''' Startup order matters: the duplicate-menu check first, then the data path from the command
    ''' line, then the program folders, and last the database fallback, which needs mPathPCF already
    ''' set.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before anything else, so a second menu ends before reading arguments or opening the
        ' table. End stops the process at once, without further form events.
        If AlreadyRunning() Then
            MsgBox("O Menu Principal Lasernet 2000 já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
            End
        End If
        ' Element 0 is this executable's own path, so a data folder given on the command line is
        ' element 1. Any further arguments are ignored.
        Dim CmdLineArgs As String() = Environment.GetCommandLineArgs()

        If CmdLineArgs.Length > 1 Then
            mPathData = CmdLineArgs(1)
            ' Checks only that the second character is a colon, i.e. that the path starts with a
            ' drive letter. C:\PCFFILES\DATA passes, while a path starting with two backslashes
            ' has a backslash there and ends the program.
            If Mid(mPathData, 2, 1) <> ":" Then
                MsgBox("Localização dos ficheiros deve ser entrado no formato C:\PCFFILES\DATA", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
                End
            End If
        Else
            ' An empty path here is what makes the later block read the data folder from
            ' PCFDIR.DBF.
            mPathData = ""
        End If

        mPrgFolder = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        Dim Versao As Object
        Dim pDirectory As Object

        ' The presence of this file alone selects the development folders; when it is absent, the
        ' production folders are used.
        If File.Exists("C:\DevelopmentSystem.txt") Then
            Versao = "Desenvolvimento"
            mPCF01_ProgramFolder = "E:\AA2000\PCF01\bin\x86\Release\"
            mPCF06_ProgramFolder = "E:\AA2000\PCF06\bin\x86\Release\"
            mPCF02_ProgramFolder = "E:\AA2000\PCF02\PCF02\bin\x86\Release\"
            mPCF07_ProgramFolder = "E:\AA2000\PCF07\bin\x86\Release\"
            mLaserSAFT_ProgramFolder = "E:\AA2000_SAFT4\PCF0N\bin\Release\"
            mLaserGTs_ProgramFolder = "E:\AA2000\PCF0J\PCF0J\bin\x86\Release\"
            pDirectory = "C:\L2000Temp\"
            ' In development, the executables and PCFDIR.DBF are looked for in a fixed folder
            ' rather than beside the menu.
            mPathPCF = "E:\XPCF\"
        Else
            Versao = "Produção"
            ' All six production program folders point to the same subfolder of Program Files.
            mPCF01_ProgramFolder = mPrgFolder & "\Beldavel\Caldatix\"
            mPCF06_ProgramFolder = mPrgFolder & "\Beldavel\Caldatix\"
            mPCF02_ProgramFolder = mPrgFolder & "\Beldavel\Caldatix\"
            mPCF07_ProgramFolder = mPrgFolder & "\Beldavel\Caldatix\"
            mLaserSAFT_ProgramFolder = mPrgFolder & "\Beldavel\Caldatix\"
            mLaserGTs_ProgramFolder = mPrgFolder & "\Beldavel\Caldatix\"
            pDirectory = "C:\L2000Temp"
            ' Production takes the current working directory, so starting the menu from a
            ' different working folder changes where the executables and PCFDIR.DBF are looked
            ' for. The appended backslash keeps the concatenation rule of mPathPCF.
            mPathPCF = Environment.CurrentDirectory & "\"
        End If
        ' Only when no command-line path was given. This block must stay after the branch above
        ' because the table is opened from mPathPCF.
        If Len(Trim(mPathData)) = 0 Then

            ' Opens the directory table, moves to its first record and takes the trimmed D_PATH1
            ' field as the data folder. It then closes the table, so it is not held open for the
            ' rest of the session.
            Apollo.ApolloAPI.sx_Use(mPathPCF & "PCFDIR.DBF", "pcfdir", 0, 2)
            Apollo.ApolloAPI.sx_GoTop()
            mPathData = Trim(Apollo.ApolloAPI.sx_GetString("D_PATH1"))
            Apollo.ApolloAPI.sx_Close()
        End If

        ' The status strip shows the fixed version label and the two folders actually chosen,
        ' making visible which branch and which data source were used.
        ToolStrip1.Items(0).Text = "Lasernet 2000 ver 7.3"
        ToolStrip1.Items(1).Text = "Programas: " & mPathPCF
        ToolStrip1.Items(2).Text = "Base de Dados: " & mPathData

    End Sub

    ''' <summary>
    ''' Starts PCF01.EXE from mPathPCF with mPathData as its argument. The file check comes first,
    ''' so a missing program gives a message instead of an exception from Process.Start. The
    ''' process-name check then refuses a start while any process called pcf01 is running; for
    ''' example, pressing C while the program is open only shows the message. The launchers below
    ''' repeat this pattern with their own executable and process name.
    ''' </summary>
    Private Sub btnCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFact.Click, bFact.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF01.EXE") Then

            ' Process names have no .exe extension, so the bare program name is looked up. A match
            ' on any running process of that name blocks the start, not only one started from this
            ' menu.
            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf01")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF01.EXE"
                ' The whole data folder becomes the child's argument string, the same way this
                ' menu received it as its own first argument.
                info.Arguments = mPathData
                ' The working directory is set to the program folder, so the child resolves
                ' relative files from there whatever the menu's own current directory is.
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("Facturação de Cliente já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
                MsgBox("O programa de Facturação de Clientes " & mPathPCF & " PCF01.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF02.EXE and process pcf02, reached by the F key.
    ''' </summary>
    Private Sub bFor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bForn.Click, bForn.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF02.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf02")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF02.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("Fornecedores / Stocks  já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Fornecedores / Stocks " & mPathPCF & " PCF02.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF04.EXE and process pcf04, reached by A.
    ''' </summary>
    Private Sub bArm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bArm.Click, bArm.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF04.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf04")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF04.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Gestão de Armazéns já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Gestão de Armazéns " & mPathPCF & " PCF04.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF05.EXE and process pcf05, reached by R.
    ''' </summary>
    Private Sub bCRec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCRec.Click, bCRec.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF05.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf05")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF05.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Contas a Receber já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Contas a Receber " & mPathPCF & " PCF05.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF06.EXE and process pcf06, reached by S. The executable is still looked
    ''' for under mPathPCF.
    ''' </summary>
    Private Sub bManSys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bConfig.Click, bConfig.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF06.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf06")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF06.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Manutenção do Sistema já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Manutenção do Sistema " & mPathPCF & " PCF06.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for PCF07.EXE and process pcf07, reached by P.
    ''' </summary>
    Private Sub bCPag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCPag.Click, bCPag.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF07.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf07")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF07.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Contas a Pagar já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Contas a Pagar " & mPathPCF & " PCF07.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0B.EXE and process pcf0b, reached by B.
    ''' </summary>
    Private Sub bManBD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bManutDB.Click, bManutDB.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0B.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0b")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0B.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Manutenção da Base de Dados já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Manutenção da Base de Dados " & mPathPCF & " PCF0B.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0F.EXE and process pcf0f, reached by E.
    ''' </summary>
    Private Sub bEncFor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bForEnc.Click, bForEnc.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0F.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0f")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0F.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Encomendas a Fornecedor já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Encomendas de Fornecedor " & mPathPCF & " PCF0F.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0I.EXE and process pcf0i, reached by I.
    ''' </summary>
    Private Sub bMap1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bMapas1.Click, bMapas1.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0I.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0i")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0I.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Impressão de Mapas 1 já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Impressão de Mapas 1 " & mPathPCF & " PCF0I.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0K.EXE and process pcf0k, reached by O.
    ''' </summary>
    Private Sub bOrc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bOrc.Click, bOrc.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0K.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0k")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0K.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Orçamentos já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Orçamentos " & mPathPCF & " PCF0K.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0L.EXE and process pcf0l, reached by N.
    ''' </summary>
    Private Sub bEncCli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bCliEnc.Click, bCliEnc.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0L.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0l")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0L.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Encomendas de Clientes já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Encomendas de Cliente " & mPathPCF & " PCF0L.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0M.EXE and process pcf0m, reached by V.
    ''' </summary>
    Private Sub bUt2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUtil2.Click, bUtil2.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0M.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0m")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0M.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Utilitários 2 já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Utilitários 2 " & mPathPCF & " PCF0M.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If


    End Sub

    ''' <summary>
    ''' Same pattern for PCF0N.EXE under mPathPCF, reached by G. Unlike the others, it passes a
    ''' fixed folder as the argument, so the data folder chosen in Form1_Load does not reach this
    ''' program.
    ''' </summary>
    Private Sub bProd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bFab.Click, bFab.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process


        If File.Exists(mPathPCF & "PCF0N.EXE") Then

            ' This name check also matches the PCF0N.EXE started by bSaft_Click, since both
            ' executables share one process name.
            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0n")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0N.EXE"
                info.Arguments = "C:\Pcffiles\Robot"
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Gestão de Produção já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Gestão de Produção " & mPathPCF & " PCF0N.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub
    ''' <summary>
    ''' Same pattern for PCF0O.EXE and process pcf0o, reached by U.
    ''' </summary>
    Private Sub bUt1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bUtil1.Click, bUtil1.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process


        If File.Exists(mPathPCF & "PCF0O.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0o")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0O.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Utilitários 1 já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Utilitários 1 " & mPathPCF & " PCF0O.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0Q.EXE and process pcf0q, reached by M.
    ''' </summary>
    Private Sub bMap2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bMapas2.Click, bMapas2.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0Q.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0q")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0Q.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Impressão de Mapas 2 já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Impressão de Mapas 2 " & mPathPCF & " PCF0Q.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for PCF0R.EXE and process pcf0r, reached by T.
    ''' </summary>
    Private Sub bObras_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bObras.Click, bObras.MouseDoubleClick

        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0R.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0r")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0R.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Gestão de Obras já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Gestão de Obras " & mPathPCF & " PCF0R.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If


    End Sub

    ''' <summary>
    ''' Same pattern for PCF0X.EXE and process pcf0x, reached by X.
    ''' </summary>
    Private Sub bIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bIndex.Click, bIndex.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mPathPCF & "PCF0X.EXE") Then

            Dim OtherProcesses As Process() = Process.GetProcessesByName("pcf0x")
            If OtherProcesses.Length = 0 Then
                info = New ProcessStartInfo
                info.FileName = mPathPCF & "PCF0X.EXE"
                info.Arguments = mPathData
                info.WorkingDirectory = mPathPCF
                info.WindowStyle = ProcessWindowStyle.Normal
                proc = Process.Start(info)
            Else
                MsgBox("O programa de Indexação já existe em memória", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")

            End If
        Else
            MsgBox("O programa de Indexação " & mPathPCF & " PCF0X.EXE não foi encontrado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Reached by D or a click. Application.Exit closes this menu only; programs it started are
    ''' separate processes and keep running.
    ''' </summary>
    Private Sub bExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bExit.Click
        Application.Exit()


    End Sub

    ''' <summary>
    ''' Starts PCF0N.EXE from mLaserSAFT_ProgramFolder with mPathData, reached by H. In production
    ''' that folder is under Program Files, while bProd_Click uses mPathPCF. There is no
    ''' running-process check here, so an open copy does not block a new start.
    ''' </summary>
    Private Sub bSaft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bSaft.Click, bSaft.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process

        If File.Exists(mLaserSAFT_ProgramFolder & "PCF0N.EXE") Then
            info = New ProcessStartInfo
            info.FileName = mLaserSAFT_ProgramFolder & "PCF0N.EXE"
            info.Arguments = mPathData
            ' The working directory follows the program's own folder, not mPathPCF.
            info.WorkingDirectory = mLaserSAFT_ProgramFolder
            info.WindowStyle = ProcessWindowStyle.Normal
            proc = Process.Start(info)

        Else
            ' The message shows the folder and file name concatenated exactly as they were
            ' checked.
            MsgBox("O Programa " & mLaserSAFT_ProgramFolder & "PCF0N.EXE - SAFT-PT não está disponível neste computador", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Opens a help document by starting the browser executable named in the call with a web
    ''' address. It uses no state from Form1_Load.
    ''' </summary>
    Private Sub ManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualToolStripMenuItem.Click
        Process.Start("IExplore.exe", "http://www.software-vendor.example/d/intro2.pdf")
    End Sub

    ''' <summary>
    ''' Opens an update download the same way. This menu neither waits for nor checks the result.
    ''' </summary>
    Private Sub ActualizaçõesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaçõesToolStripMenuItem.Click
        Process.Start("IExplore.exe", "http://www.software-vendor.example/d/CaldaTix_Update.exe")
    End Sub

    ''' <summary>
    ''' Has the same effect as bExit_Click.
    ''' </summary>
    Private Sub SaídaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaídaToolStripMenuItem.Click
        Application.Exit()
    End Sub
    ''' <summary>
    ''' Returns True only when another process with this executable's name started strictly earlier
    ''' than this one. Form1_Load then ends this copy, leaving the earliest menu running.
    ''' </summary>
    Private Function AlreadyRunning() As Boolean
        Dim currentProcess As Process = Process.GetCurrentProcess
        Dim currentName As String = currentProcess.ProcessName
        ' The returned list includes this process itself.
        Dim OtherProcesses As Process() = Process.GetProcessesByName(currentName)
        ' A length of 1 means the list holds only this process, so no other copy exists.
        If OtherProcesses.Length = 1 Then Return False
        Dim Index As Integer
        For Index = 0 To OtherProcesses.Length - 1
            ' The current process never matches because its start time is not less than its own.
            ' With copy A started before copy B, B finds A and returns True, while A, checking
            ' itself, finds nothing earlier.
            If OtherProcesses(Index).StartTime < currentProcess.StartTime Then
                Return True
            End If
        Next Index
        ' Reached when every other same-named process started at the same time or later.
        Return False
    End Function

    ''' <summary>
    ''' Starts PCF0J.EXE from mLaserGTs_ProgramFolder with mPathData. Like bSaft_Click, it has no
    ''' running-process check, and it has no key shortcut.
    ''' </summary>
    Private Sub bGuias_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bGuias.Click, bGuias.MouseDoubleClick
        Dim info As ProcessStartInfo
        Dim proc As Process


        If File.Exists(mLaserGTs_ProgramFolder & "PCF0J.EXE") Then
            info = New ProcessStartInfo
            info.FileName = mLaserGTs_ProgramFolder & "PCF0J.EXE"
                info.Arguments = mPathData
            ' The working directory is the program's own folder, so its relative files resolve
            ' there rather than under mPathPCF.
            info.WorkingDirectory = mLaserGTs_ProgramFolder
            info.WindowStyle = ProcessWindowStyle.Normal
            proc = Process.Start(info)
        Else
            MsgBox("O Programa " & mLaserGTs_ProgramFolder & "PCF0J.EXE - Guias não está disponível neste computador", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Lasernet")
        End If

    End Sub

    ''' <summary>
    ''' Opens the change-notes document in the browser, like the other help menu items.
    ''' </summary>
    Private Sub AlteraçõesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlteraçõesToolStripMenuItem1.Click
        Process.Start("IExplore.exe", "http://www.software-vendor.example/d/Alteracoes.pdf")

    End Sub

End Class
