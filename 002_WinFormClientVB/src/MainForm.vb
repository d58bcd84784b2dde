' Sets the system clock from an NTP server typed or picked in cbServers, or reports that server's
' stratum, version and estimated time. Setting the clock needs Administrator rights. Without them,
' ElevateIfNeeded relaunches this executable with the runas verb and arguments "-sync <server>",
' then exits. The elevated copy's Load handler reads those arguments and synchronizes at once.
Imports System.Security.Principal
Imports System.ComponentModel


Imports Rebex.Net
Imports Rebex.Time

Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region " Public methods and fields "
	Public Sub New()
		MyBase.New
		Me.InitializeComponent
		' When set to True, touching a control from a thread other than the one that created it
		' throws instead of silently misbehaving.
		System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = True
		Application.EnableVisualStyles()
	End Sub

#Region " Windows Forms Designer generated code "
	<STAThread()> _
	Public Shared Sub Main()
		Application.Run(My.Forms.MainForm)
	End Sub
#End Region

#End Region

	Private Sub Synchronize()
		Rebex.Net.Ntp.SynchronizeSystemClock(cbServers.Text)
		MessageBox.Show(String.Format("Data/hora acertados. A data e horas correctas são agora {0}.", DateTime.Now), "Acerto da Data/Hora" _
			, MessageBoxButtons.OK, MessageBoxIcon.Information)
	End Sub

	' The elevated copy started by ElevateIfNeeded gets "-sync" and the chosen server, and
	' synchronizes as soon as it has loaded.
	Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
		Dim args As String() = Environment.GetCommandLineArgs
		' Index 0 of GetCommandLineArgs is the executable path, so the flag is at index 1 and the
		' server at index 2.
		If args.Length > 1 AndAlso args(1) = "-sync" Then
			If args.Length > 2 Then cbServers.Text = args(2)
			Me.Synchronize
		End If
	End Sub

	''' Handles btnSynchronize control.
	Private Sub btnSynchronize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSynchronize.Click
		If ElevateIfNeeded() Then
			Me.Synchronize
		End If
	End Sub

	''' Handles btnStratum control.
	Private Sub btnStratum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStratum.Click
		Dim ntp As Rebex.Net.Ntp = New Rebex.Net.Ntp(cbServers.Text)
		ntp.VersionNumber = 4

		Dim response As NtpResponse = ntp.GetTime
		Dim packet As NtpPacket = response.Packet
		Dim timeOffset As TimeSpan = response.TimeOffset.ToTimeSpan
		Me.tbStratum.Text = packet.Stratum.ToString
		Me.tbVersion.Text = packet.VersionNumber.ToString
		' The server time is estimated as the local clock plus the measured offset, e.g. local
		' 10:00:00.000 with an offset of +1.5 s shows 10:00:01.500.
		Me.tbServerTime.Text = (DateTime.Now + timeOffset).ToString("yyyy-MM-dd HH:mm:ss.fff")
	End Sub

	''' <summary>
	''' Returns True only when already elevated, so the caller synchronizes only in that case.
	''' </summary>
	Private Function ElevateIfNeeded() As Boolean
		Dim winPrincipal As New WindowsPrincipal(WindowsIdentity.GetCurrent)
		If winPrincipal.IsInRole(WindowsBuiltInRole.Administrator) Then
			Return True  ' Process is already elevated.
		Else
			MessageBox.Show("Para que a data/hora do sistema seja acertada este programa necessita ser executado com previlégios de Administrador.", "Sincronizar")
			Dim procInfo As New ProcessStartInfo()
			procInfo.Verb = "runas"
			procInfo.FileName = Process.GetCurrentProcess.MainModule.FileName
			procInfo.Arguments = "-sync " & cbServers.Text

			Try
				Process.Start(procInfo)
				Application.Exit()  ' Quit itself

			Catch ex As Win32Exception
				MessageBox.Show("A configuração do seu PC não permite elevar os previlégios para o nível de Administrador. Fale com o seu Administrador do Sistema.", "Sincronizar")
			End Try

			Return False
		End If
	End Function

End Class
