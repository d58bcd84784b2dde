' Main menu window that starts a family of separate executables. On load it picks the programs
' folder, checks the optional first command-line argument, and reads the first record of a
' directory table through ApolloAPI to show a database path in the status strip. Each menu button,
' clicked or chosen with Enter, checks that its executable exists in the programs folder and
' starts it with that same argument and folder, so every child program is given the same table
' name. Focus and hover handlers rewrite the description label and panel header. One button
' instead shows a password box whose button starts a program from Program Files, and the help menu
' items open fixed web documents in the browser.
Imports System.IO
Imports PureComponents.EntrySet.Controls
Imports Apollo


Public Class Form1
    ''' <summary>
    ''' Folder of the menu and its child executables, always ending in a backslash, so names such as
    ''' "PCF01.EXE" can be appended directly to form a full path.
    ''' </summary>
    Dim mPathPcf As String = ""
    ''' <summary>
    ''' First command-line argument, or empty when none is given. It is passed unchanged as the
    ''' argument of every child program, so an empty value starts the children with no argument.
    ''' </summary>
    Dim mDirFile As String = ""
    ''' <summary>
    ''' 32-bit Program Files folder, with no trailing backslash, which is why the paths built from
    ''' it begin with "\".
    ''' </summary>
    Dim mPathProgramFiles As String = ""


    ''' <summary>
    ''' Settles mPathPcf and mDirFile before any button can be used; every launcher depends on them.
    ''' Stops the whole process on a bad argument, and fills the status strip.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Element 0 is the running program's own path, so a user argument starts at index 1 and
        ' only that first one is used.
        Dim appArgs As String() = Environment.GetCommandLineArgs

        ' The programs folder depends only on whether a marker file exists at a fixed path: if it
        ' does, a fixed drive folder is used; if not, the process's current directory is used,
        ' which can differ from the executable's folder when the menu is started from elsewhere.
        If System.IO.File.Exists("C:\DevelopmentSystem.txt") = True Then
            mPathPcf = "E:\XPCF\"
        Else
            mPathPcf = System.Environment.CurrentDirectory & "\"
        End If

        ' With an argument, it must be a bare name that is resolved inside mPathPcf; without one,
        ' the default directory table is read further down.
        If appArgs.Length > 1 Then
            mDirFile = appArgs(1)

            ' Rejects rooted paths: "\DATA" fails on the first character and "C:\DATA" fails on
            ' the colon in position 2. Mid returns an empty string past the end, so a
            ' one-character argument passes this test.
            If Mid(mDirFile, 1, 1) = "\" Or Mid(mDirFile, 2, 1) = ":" Then
                ' End ends the process at once, without the form closing normally, so the menu
                ' never appears.
                MsgBox("Deve ser indicado o ficheiro DBF com a localização da base de dados", MsgBoxStyle.Critical, "Dranovik")
                End
            End If

            ' For example, an argument "EMPRESA2" gives "EMPRESA2.DBF". It is looked for in
            ' mPathPcf, where it is opened below.
            Dim wUsedBase As Object = Trim(mDirFile) + ".DBF"

            ' For "EMPRESA2", this tests mPathPcf & "EMPRESA2.DBF" and stops the process with a
            ' message if that file is missing.
            If File.Exists(mPathPcf & wUsedBase) = False Then
                MsgBox("Ficheiro " & wUsedBase & " não existe!", MsgBoxStyle.Critical, "Dranovik")
                End
            End If
        Else
            ' Keeps the value explicitly empty, so the Len(Trim()) test below chooses the default
            ' table and the launchers pass an empty argument.
            mDirFile = ""
        End If

        ' The password box and its button stay hidden until btnSAFT finds its program.
        ' btnPass_Click hides them again after a wrong entry.
        sPassword.Visible = False
        btnPass.Visible = False

        ' Used only by the SAF-T button and btnPass_Click to locate their program.
        mPathProgramFiles = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)
        Dim wPathProgramFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

        ' Holds the trimmed D_PATH1 text from the table's first record. It is used only for the
        ' status strip label.
        Dim mNomeBase As Object

        ' Both branches read the same field from the first record under the alias "pcfdir". They
        ' differ only in the table: the default PCFDIR.DBF when no argument was given, or the
        ' argument's own table otherwise.
        If Len(Trim(mDirFile)) = 0 Then
            ' The table is closed right after one field is read, so the menu holds no open table
            ' while child programs run.
            ApolloAPI.sx_Use(mPathPcf & "PCFDIR.DBF", "pcfdir", 0, 2)
            ApolloAPI.sx_GoTop()
            mNomeBase = Trim(ApolloAPI.sx_GetString("D_PATH1"))
            ApolloAPI.sx_Close()
        Else
            ' Here the path is built from mDirFile as given, for example mPathPcf & "EMPRESA2".
            ApolloAPI.sx_Use(mPathPcf & mDirFile, "pcfdir", 0, 2)
            ApolloAPI.sx_GoTop()
            mNomeBase = Trim(ApolloAPI.sx_GetString("D_PATH1"))
            ApolloAPI.sx_Close()
        End If

        ' Labels are found by their item names. Space(10) pads each text so the three status items
        ' stand apart.
        ToolStrip1.Items("ToolStripLabel1").Text = "Dranovik ver 7.3" & Space(10)
        ToolStrip1.Items("ToolStripLabel2").Text = "Programas: " & mPathPcf & Space(10)
        ToolStrip1.Items("ToolStripLabel3").Text = "Base de Dados: " & mNomeBase & Space(10)

    End Sub

    ''' <summary>
    ''' Runs every time the window becomes active, including when the user returns from a child
    ''' program. Focus goes to the group box and then to btnPCF01, so Enter always starts from the
    ''' first program, and the description label is reset to match it.
    ''' </summary>
    Private Sub Form1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        GroupBox1.Focus()
        btnPCF01.Focus()
        Label1.Text = "PCF01 - Facturação de Clientes: Emissão de Facturas, Guias de Remessa, Notas de Crédito, Notas de Débito, etc. Conversão de Encomendas e/ou Guias em Facturas. Transferência de encomendas pendentes para GR ou Facturas"

    End Sub

    ''' <summary>
    ''' Turns Enter (character code 13) into a click on whichever listed button has focus. Any other
    ''' key, or Enter on a control not listed, only reaches the final Select.
    ''' </summary>
    Private Sub Form1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' Matching is by control name as text, so renaming a button in the designer silently
            ' drops it from the Enter handling.
            Select Case Me.ActiveControl.Name
                Case "btnPCF01"
                    ' The light blue colour marks a button run from the keyboard. This class never
                    ' sets the colour back.
                    btnPCF01.BackColor = Color.LightBlue
                    btnPCF01.PerformClick()
                Case "btnPCF02"
                    btnPCF02.BackColor = Color.LightBlue
                    btnPCF02.PerformClick()
                Case "btnPCF05"
                    btnPCF05.BackColor = Color.LightBlue
                    btnPCF05.PerformClick()
                Case "btnPCF07"
                    btnPCF07.BackColor = Color.LightBlue
                    btnPCF07.PerformClick()
                Case "btnPCF0L"
                    btnPCF0L.BackColor = Color.LightBlue
                    btnPCF0L.PerformClick()
                Case "btnPCF0F"
                    btnPCF0F.BackColor = Color.LightBlue
                    btnPCF0F.PerformClick()
                Case "btnPCF0K"
                    btnPCF0K.BackColor = Color.LightBlue
                    btnPCF0K.PerformClick()
                Case "btnPCF0I"
                    btnPCF0I.BackColor = Color.LightBlue
                    btnPCF0I.PerformClick()
                Case "btnPCF0Q"
                    btnPCF0Q.BackColor = Color.LightBlue
                    btnPCF0Q.PerformClick()
                Case "btnPCF0M"
                    btnPCF0M.BackColor = Color.LightBlue
                    btnPCF0M.PerformClick()
                Case "btnPCF0O"
                    btnPCF0O.BackColor = Color.LightBlue
                    btnPCF0O.PerformClick()
                Case "btnPCF04"
                    btnPCF04.BackColor = Color.LightBlue
                    btnPCF04.PerformClick()
                Case "btnPCF0N"
                    btnPCF0N.BackColor = Color.LightBlue
                    btnPCF0N.PerformClick()
                Case "btnPCF0R"
                    btnPCF0R.BackColor = Color.LightBlue
                    btnPCF0R.PerformClick()
                Case "btnPCF06"
                    btnPCF06.BackColor = Color.LightBlue
                    btnPCF06.PerformClick()
                Case "btnPCF0B"
                    btnPCF0B.BackColor = Color.LightBlue
                    btnPCF0B.PerformClick()
                Case "btnPCF0X"
                    btnPCF0X.BackColor = Color.LightBlue
                    btnPCF0X.PerformClick()
                ' PerformClick raises Click, so both Click handlers of btnSAFT run: the one that
                ' shows the password box and the one that sets the description.
                Case "btnSAFT"
                    btnSAFT.BackColor = Color.LightBlue
                    btnSAFT.PerformClick()
                Case "btnExit"
                    btnExit.BackColor = Color.LightBlue
                    btnExit.PerformClick()
            End Select
            ' Runs after every Enter, whether or not a button matched, so focus always ends on
            ' btnPCF01 whatever the clicked handler did with it.
            btnPCF01.Select()
        End If

    End Sub

    ''' <summary>
    ''' Pattern shared by every launcher below. It checks that the executable exists, then starts it
    ''' without waiting, so the menu stays usable and several children can run together. For
    ''' example, with mPathPcf "E:\XPCF\" and argument "EMPRESA2", it runs E:\XPCF\PCF01.EXE
    ''' EMPRESA2 in E:\XPCF\.
    ''' </summary>
    Private Sub btnPcf01_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF01.DoubleClick, btnPCF01.Click
        If System.IO.File.Exists(mPathPcf & "PCF01.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo

            proc.FileName = mPathPcf & "PCF01.EXE"
            ' mDirFile is passed on as the whole argument string, so a child reads the same table
            ' that the status strip describes.
            proc.Arguments = mDirFile
            ' The working directory is the programs folder rather than the menu's current
            ' directory, so children find relative files beside themselves.
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Facturação de Clientes " & mPathPcf & " PCF01.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Same launch pattern as btnPCF01, for PCF02.EXE. Only the file name and the message differ.
    ''' </summary>
    Private Sub btnPcf02_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF02.DoubleClick, btnPCF02.Click
        If System.IO.File.Exists(mPathPcf & "PCF02.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF02.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal

            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Facturação de Fornecedores " & mPathPcf & " PCF02.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Starts PCF05.EXE from mPathPcf with mDirFile, or reports that it is missing.
    ''' </summary>
    Private Sub btnPcf05_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF05.DoubleClick, btnPCF05.Click
        If System.IO.File.Exists(mPathPcf & "PCF05.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF05.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Contas a Receber " & mPathPcf & " PCF05.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Starts PCF07.EXE with the same argument and working folder as the other launchers.
    ''' </summary>
    Private Sub btnPcf07_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF07.Click, btnPCF07.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF07.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF07.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Contas a Pagar " & mPathPcf & " PCF07.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0L.EXE. Letters and digits in these names are used as they stand.
    ''' </summary>
    Private Sub btnPcf0L_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0L.Click, btnPCF0L.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0L.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0L.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Encomendas de Clientes " & mPathPcf & " PCF0L.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0F.EXE. A missing file only produces a message and nothing else changes.
    ''' </summary>
    Private Sub btnPcf0F_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0F.Click, btnPCF0F.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0F.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0F.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Encomendas a Fornecedores " & mPathPcf & " PCF0F.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0K.EXE with the shared argument.
    ''' </summary>
    Private Sub btnPcf0K_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0K.Click, btnPCF0K.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0K.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0K.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Orçamentos " & mPathPcf & " PCF0K.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0I.EXE.
    ''' </summary>
    Private Sub btnPcf0I_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0I.Click, btnPCF0I.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0I.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0I.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Impressão de Mapas 1 " & mPathPcf & " PCF0I.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0Q.EXE.
    ''' </summary>
    Private Sub btnPcf0Q_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0Q.Click, btnPCF0Q.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0Q.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0Q.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Impressão de Mapas 2 " & mPathPcf & " PCF0Q.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0M.EXE.
    ''' </summary>
    Private Sub btnPcf0M_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0M.Click, btnPCF0M.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0M.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0M.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa Utilitários 1 " & mPathPcf & " PCF0M.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub


    ''' <summary>
    ''' Launcher for PCF0O.EXE.
    ''' </summary>
    Private Sub btnPcf0O_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0O.Click, btnPCF0O.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0O.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0O.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa Utilitários 2 " & mPathPcf & " PCF0O.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF04.EXE.
    ''' </summary>
    Private Sub btnPcf04_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF04.Click, btnPCF04.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF04.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF04.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Gestão de Armazéns " & mPathPcf & " PCF04.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub


    ''' <summary>
    ''' Starts the PCF0N.EXE found in mPathPcf. This is a different file from the PCF0N.EXE that
    ''' btnSAFT checks in Program Files.
    ''' </summary>
    Private Sub btnPcf0N_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0N.Click, btnPCF0N.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0N.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0N.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa Gestão de Fabríco" & mPathPcf & " PCF0N.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0R.EXE.
    ''' </summary>
    Private Sub btnPcf0R_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0R.Click, btnPCF0R.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0R.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0R.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa Gestão de Obras " & mPathPcf & " PCF0R.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub


    ''' <summary>
    ''' Launcher for PCF06.EXE.
    ''' </summary>
    Private Sub btnPcf06_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF06.Click, btnPCF06.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF06.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF06.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            MsgBox("O programa de Manutenção do Sistema " & mPathPcf & " PCF06.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub


    ''' <summary>
    ''' Launcher for PCF0B.EXE.
    ''' </summary>
    Private Sub btnPcf0B_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0B.Click, btnPCF0B.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0B.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0B.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)

        Else
            MsgBox("O programa Ficheiros Base e Tabelas " & mPathPcf & " PCF0B.EXE não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Launcher for PCF0X.EXE.
    ''' </summary>
    Private Sub btnPcf0X_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPCF0X.Click, btnPCF0X.DoubleClick
        If System.IO.File.Exists(mPathPcf & "PCF0X.EXE") = True Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            proc.FileName = mPathPcf & "PCF0X.EXE"
            proc.Arguments = mDirFile
            proc.WorkingDirectory = mPathPcf
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)

        Else
            MsgBox("O programa de Indexação da Base de Dados " & mPathPcf & " PCF0X.EXE não foi encontrado", MsgBoxStyle.Critical, "JalvoTro")
        End If
    End Sub

    ''' <summary>
    ''' Does not start anything itself. It only checks a fixed subfolder of the 32-bit Program Files
    ''' folder and, if the executable is there, shows the password box and its button and focuses
    ''' the box. The launch happens in btnPass_Click.
    ''' </summary>
    Private Sub btnSAFT_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSAFT.DoubleClick, btnSAFT.Click

        If System.IO.File.Exists(mPathProgramFiles & "\Beldavel\Caldatix\PCF0N.EXE") = True Then
            sPassword.Visible = True
            btnPass.Visible = True

            sPassword.Focus()

        Else
            MsgBox("O programa de extração do SAF-T PCF0N.EXE em " & mPathProgramFiles & "\Beldavel\Caldatix não foi encontrado", MsgBoxStyle.Critical, "Dranovik")
        End If
    End Sub

    ''' <summary>
    ''' Disposes the form and then asks the application to end its message loop. The Exit menu item
    ''' below does the same.
    ''' </summary>
    Private Sub btnEXIT_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click, btnExit.DoubleClick
        Me.Dispose()
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub ManualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualToolStripMenuItem.Click
        ' Starts the browser executable by name, passing it a fixed document address. This needs
        ' no file from mPathPcf.
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example/d/intro2.pdf")
    End Sub

    Private Sub AlteraçõesRecentesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlteraçõesRecentesToolStripMenuItem.Click
        ' Opens another fixed document the same way.
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example/d/Alteracoes.pdf")
    End Sub

    Private Sub ExtensoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtensoesToolStripMenuItem.Click
        ' Same browser launch, with another fixed document.
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example/d/Extensoes.pdf")
    End Sub

    Private Sub ReadMeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadMeToolStripMenuItem.Click
        ' Same browser launch. The menu item's name and the document it opens need not match.
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example/d/Contrato.pdf")
    End Sub

    Private Sub SaídaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaídaToolStripMenuItem1.Click
        ' Same shutdown sequence as the Exit button.
        Me.Dispose()
        System.Windows.Forms.Application.Exit()
    End Sub

    Private Sub Versão73ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Versão73ToolStripMenuItem.Click
        ' Passes the browser the address of an update installer, so any download goes through the
        ' browser.
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example/d/Dranovik_Update.exe")
    End Sub


    Private Sub CaldaTixToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CaldaTixToolStripMenuItem.Click
        ' Same as the update item above, for a second installer address.
        System.Diagnostics.Process.Start("IExplore.exe", "http://www.vendor.example/d/CaldaTix_Update.exe")
    End Sub

    ''' <summary>
    ''' Each of these handlers runs both on keyboard focus and on mouse hover, so the label and
    ''' panel header follow either the mouse or the Tab and arrow keys. The text set here has no
    ''' program prefix, unlike the text Form1_Activated sets.
    ''' </summary>
    Private Sub btnPCF01_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF01.GotFocus, btnPCF01.MouseHover
        Label1.Text = "Emissão de Facturas, Guias de Remessa, Notas de Crédito, Notas de Débito, etc. Conversão de Encomendas e/ou Guias em Facturas. Transferência de encomendas pendentes para GR ou Facturas"
        NicePanel02.HeaderText = "PCF01 Facturação de Clientes"
    End Sub

    ''' <summary>
    ''' Description and header for PCF02.
    ''' </summary>
    Private Sub btnPCF02_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF02.GotFocus, btnPCF02.MouseHover
        Label1.Text = "Introdução de Facturas de Fornecedor, Guias de Remessa, Notas de Crédito, etc. Transformação (assemblagem) de Produtos e definição de modelos de Assemblagem, Transferências entre Armazéns, etc."
        NicePanel02.HeaderText = "PCF02 Facturação de Fornecedores"
    End Sub

    ''' <summary>
    ''' Description and header for PCF05.
    ''' </summary>
    Private Sub btnPCF05_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF05.GotFocus, btnPCF05.MouseHover
        Label1.Text = "Registo de Pagamentos efectuados pelos Clientes. Controlo de Contas Correntes. Listagens de Contas a Receber e emissão de cartas com pedidos de pagamento. Emissão de Recibos."
        NicePanel02.HeaderText = "PCF05 Contas a Receber"
    End Sub

    ''' <summary>
    ''' Description and header for PCF07.
    ''' </summary>
    Private Sub btnPCF07_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF07.GotFocus, btnPCF07.MouseHover
        Label1.Text = "Registo de pagamentos efectuados a Fornecedores. Controlo de Contas a Pagar. Impressão de mapas e listagens sobre o Contas a Pagar."
        NicePanel02.HeaderText = "PCF07 Contas a Pagar"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0L.
    ''' </summary>
    Private Sub btnPCF0L_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0L.GotFocus, btnPCF0L.MouseHover
        Label1.Text = "Introdução de Encomendas de Clientes. Conversão de Orçamentos em Encomendas. Mapas e listagens sobre encomendas de Clientes."
        NicePanel02.HeaderText = "PCF0L Encomendas de Clientes"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0F.
    ''' </summary>
    Private Sub btnPCF0F_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0F.GotFocus, btnPCF0F.MouseHover
        Label1.Text = "Introdução de Encomendas a Fornecedores. Gestão de Encomendas pendentes. Impressão de Mapas sobre Encomendas a Fornecedores."
        NicePanel02.HeaderText = "PCF0F Encomendas a Fornecedores"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0K.
    ''' </summary>
    Private Sub btnPCF0K_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0K.GotFocus, btnPCF0K.MouseHover
        Label1.Text = "Preparação de Orçamentos para Clientes. Controlo da situação de Orçamentos. Impressão de mapas de Orçamentos."
        NicePanel02.HeaderText = "PCF0K Orçamentos"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0I.
    ''' </summary>
    Private Sub btnPCF0I_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0I.GotFocus, btnPCF0I.MouseHover
        Label1.Text = "Mapas de Vendas, Compras, Rentabilidades, Estatíscas de Vendas, etc. Alguns mapas podem ser criados pelo utilizador através de um Gerador de Relatórios básico."
        NicePanel02.HeaderText = "PCF0I Mapas 1"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0Q.
    ''' </summary>
    Private Sub btnPCF0Q_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0Q.GotFocus, btnPCF0Q.MouseHover
        Label1.Text = "Mapas adicionais que não constam da opção Mapas 1"
        NicePanel02.HeaderText = "PCF0Q Mapas 2"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0O.
    ''' </summary>
    Private Sub btnPCF0O_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0O.GotFocus, btnPCF0O.MouseHover
        Label1.Text = "Recálculo de Valores, Actividades de Marketing, EDI, Crédito e Caução"
        NicePanel02.HeaderText = "PCF0O Utilitários 1"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0M.
    ''' </summary>
    Private Sub btnPCF0M_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0M.GotFocus, btnPCF0M.MouseHover
        Label1.Text = "Manutenção de Preços, Inventários de fim do ano, Limpeza de ficheiro base, Transferência para programas de Contabilidade, Facturação Automatica, Fecho do Ano"
        NicePanel02.HeaderText = "PCF0M Utilitários 2"
    End Sub

    ''' <summary>
    ''' Description and header for PCF04.
    ''' </summary>
    Private Sub btnPCF04_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF04.GotFocus, btnPCF04.MouseHover
        Label1.Text = "PCF04 - Gestão de Armazéns - Gestão de Embalagens (Bobines, Paletes, etc.), Movimento de Embalagens no Armazém, Controlo de envio e recepção de Embalagens, Captura de Inventário, etc."
        NicePanel02.HeaderText = "PCF04 Gestão de Armazéns"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0N in mPathPcf.
    ''' </summary>
    Private Sub btnPCF0N_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0N.GotFocus, btnPCF0N.MouseHover
        Label1.Text = "Transformação de Produtos, Estrutura de Produtos Compostos, Ordens de Fabríco, Previsão de Necessidades, Consumos, Registo de Entregas, etc."
        NicePanel02.HeaderText = "PCF0N Gestão de Fabrico"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0R.
    ''' </summary>
    Private Sub btnPCF0R_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0R.GotFocus, btnPCF0R.MouseHover
        Label1.Text = "Gestão básica do Ficheiro de Obras (a Gestão de Obras é feita quase na totalidade pelo programa de Windows CaldaTix)"
        NicePanel02.HeaderText = "PCF0R Gestão de Obras"
    End Sub

    ''' <summary>
    ''' Description and header for PCF06.
    ''' </summary>
    Private Sub btnPCF06_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF06.GotFocus, btnPCF06.MouseHover
        Label1.Text = "Configuração do Sistema, Perfil de Operadores, Terminais, Lista de Actividades, Verificação de assinaturas digitais, etc."
        NicePanel02.HeaderText = "PCF06 Manutenção do Sistema"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0B.
    ''' </summary>
    Private Sub btnPCF0B_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0B.GotFocus, btnPCF0B.MouseHover
        Label1.Text = "Operações básicas sobre os ficheiros de Clientes, Fornecedores e Produtos. Manutenção de Tabelas Auxiliares."
        NicePanel02.HeaderText = "PCF0B Ficheiros base e Tabelas"
    End Sub

    ''' <summary>
    ''' Description and header for PCF0X.
    ''' </summary>
    Private Sub btnPCF0X_GotFocus(sender As Object, e As System.EventArgs) Handles btnPCF0X.GotFocus, btnPCF0X.MouseHover
        Label1.Text = "Reindexação (cria os índices da base de dados) e Ajustamento de Estruturas (altera a estrutura da base de dados quando há uma actualização)."
        NicePanel02.HeaderText = "PCF0X Base de Dados"
    End Sub

    ''' <summary>
    ''' Unlike the other description handlers, this one is bound to Click only, so focus or hover
    ''' alone leaves the previous text in place. It runs together with btnSAFT_DoubleClick on each
    ''' click.
    ''' </summary>
    Private Sub btnSAFT_Click(sender As Object, e As System.EventArgs) Handles btnSAFT.Click
        Label1.Text = "Acesso ao programa de extração e envio do SAF-T versão 4.01."
        NicePanel02.HeaderText = "PCF0N SAF-T"
    End Sub

    ''' <summary>
    ''' Description and header for the exit button.
    ''' </summary>
    Private Sub btnExit_GotFocus(sender As Object, e As System.EventArgs) Handles btnExit.GotFocus, btnExit.MouseHover
        Label1.Text = "Saída deste Menu do Dranovik"
        NicePanel02.HeaderText = "Saída"
    End Sub

    ''' <summary>
    ''' Runs only after btnSAFT has made this button visible. The typed text must equal a fixed
    ''' literal exactly, including case.
    ''' </summary>
    Private Sub btnPass_Click(sender As System.Object, e As System.EventArgs) Handles btnPass.Click


        If sPassword.Text = "<password>" Then
            Dim proc As New System.Diagnostics.ProcessStartInfo
            ' The program is taken from Program Files, not from mPathPcf. It receives no argument,
            ' so mDirFile is not passed on, and it runs in a fixed folder on drive C.
            proc.FileName = mPathProgramFiles & "\Beldavel\Caldatix\PCF0N.EXE"
            proc.Arguments = ""
            proc.WorkingDirectory = "C:\L2000Temp"
            proc.WindowStyle = ProcessWindowStyle.Normal
            System.Diagnostics.Process.Start(proc)
        Else
            ' A wrong entry hides the box and button again, so the user must click SAF-T again to
            ' retry. The typed text is left in the box. After a correct entry both stay visible.
            MsgBox("Password Inválida")
            sPassword.Visible = False
            btnPass.Visible = False
        End If

    End Sub
End Class
