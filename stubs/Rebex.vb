' Stand-in for the paid Rebex Time component (namespaces Rebex.Net and Rebex.Time), the NTP
' client used by 002_WinFormClientVB. Only the members that MainForm.vb calls are here. GetTime
' does a real NTP exchange over UDP port 123. Setting the system clock is the one plain stand-in:
' SynchronizeSystemClock writes the time it would set, and the offset, to standard output.

Namespace Rebex.Net

    ''' <summary>NTP client for one server, given by host name or address.</summary>
    Public Class Ntp
        Private Const NtpPort As Integer = 123
        Private Const TimeoutMilliseconds As Integer = 5000

        Private ReadOnly mServerName As String

        ''' <summary>Protocol version written into the request; the server answers with the same.</summary>
        Public Property VersionNumber As Byte = 4

        Public Sub New(ByVal serverName As String)
            mServerName = serverName
        End Sub

        ''' <summary>
        ''' Sends one client request and reads the reply. Throws SocketException when the name
        ''' does not resolve, the server refuses or no reply comes within the timeout.
        ''' </summary>
        Public Function GetTime() As NtpResponse
            Dim addresses As IPAddress() = Dns.GetHostAddresses(mServerName)
            Dim address As IPAddress = If(addresses.FirstOrDefault(Function(a) a.AddressFamily = AddressFamily.InterNetwork), addresses(0))

            Using client As New UdpClient(address.AddressFamily)
                client.Client.ReceiveTimeout = TimeoutMilliseconds
                client.Connect(address, NtpPort)

                ' Mode 3 (client) with the version in bits 3 to 5; the transmit timestamp is T1.
                Dim request(47) As Byte
                request(0) = CByte((VersionNumber << 3) Or 3)
                Dim t1 As DateTime = DateTime.UtcNow
                WriteTimestamp(request, 40, t1)
                client.Send(request, request.Length)

                Dim remote As New IPEndPoint(address, NtpPort)
                Dim reply As Byte() = client.Receive(remote)
                Dim t4 As DateTime = DateTime.UtcNow

                ' The server copies the request's transmit timestamp into the originate field.
                If reply.Length < 48 OrElse ReadTimestamp(reply, 24) <> ReadTimestamp(request, 40) Then
                    Throw New ProtocolViolationException("The NTP reply from " & mServerName & " does not answer the request.")
                End If

                Dim t2 As DateTime = ReadTimestamp(reply, 32)
                Dim t3 As DateTime = ReadTimestamp(reply, 40)
                Dim offsetTicks As Long = ((t2 - t1).Ticks + (t3 - t4).Ticks) \ 2
                Return New NtpResponse(New NtpPacket(reply), New Rebex.Time.TimeOffset(TimeSpan.FromTicks(offsetTicks)))
            End Using
        End Function

        ''' <summary>
        ''' Asks the server for the time and sets the system clock to local time plus the offset.
        ''' The clock itself is not changed here: the time and offset are written to standard output.
        ''' </summary>
        Public Shared Sub SynchronizeSystemClock(ByVal serverName As String)
            Dim offset As TimeSpan = New Ntp(serverName).GetTime().TimeOffset.ToTimeSpan()
            Dim corrected As DateTime = DateTime.Now + offset
            Console.WriteLine("System clock stand-in: would set {0:yyyy-MM-dd HH:mm:ss.fff} (offset {1:0.000} s)",
                corrected, offset.TotalSeconds)
        End Sub

        ' NTP timestamps are big-endian seconds since 1900-01-01 UTC (32 bits) and a 32-bit
        ' fraction. Seconds with the top bit clear belong to the era that starts in 2036.
        Private Shared ReadOnly Epoch As New DateTime(1900, 1, 1, 0, 0, 0, DateTimeKind.Utc)
        Private Const EraSeconds As Long = 4294967296L

        Private Shared Sub WriteTimestamp(ByVal data As Byte(), ByVal index As Integer, ByVal time As DateTime)
            Dim ticks As Long = (time - Epoch).Ticks
            Dim seconds As Long = (ticks \ TimeSpan.TicksPerSecond) Mod EraSeconds
            Dim fraction As Long = (ticks Mod TimeSpan.TicksPerSecond) * EraSeconds \ TimeSpan.TicksPerSecond
            For i As Integer = 0 To 3
                data(index + 3 - i) = CByte((seconds >> (8 * i)) And &HFF)
                data(index + 7 - i) = CByte((fraction >> (8 * i)) And &HFF)
            Next
        End Sub

        Private Shared Function ReadTimestamp(ByVal data As Byte(), ByVal index As Integer) As DateTime
            Dim seconds As Long = 0
            Dim fraction As Long = 0
            For i As Integer = 0 To 3
                seconds = (seconds << 8) Or data(index + i)
                fraction = (fraction << 8) Or data(index + 4 + i)
            Next
            If (seconds And &H80000000L) = 0 Then seconds += EraSeconds
            Return Epoch.AddTicks(seconds * TimeSpan.TicksPerSecond + fraction * TimeSpan.TicksPerSecond \ EraSeconds)
        End Function
    End Class

    ''' <summary>The server's reply and the clock offset measured from it.</summary>
    Public Class NtpResponse
        Public ReadOnly Property Packet As NtpPacket
        Public ReadOnly Property TimeOffset As Rebex.Time.TimeOffset

        Friend Sub New(ByVal packet As NtpPacket, ByVal offset As Rebex.Time.TimeOffset)
            Me.Packet = packet
            Me.TimeOffset = offset
        End Sub
    End Class

    ''' <summary>Header fields of an NTP packet as received.</summary>
    Public Class NtpPacket
        Private ReadOnly mData As Byte()

        Friend Sub New(ByVal data As Byte())
            mData = data
        End Sub

        Public ReadOnly Property VersionNumber As Byte
            Get
                Return CByte((mData(0) >> 3) And 7)
            End Get
        End Property

        Public ReadOnly Property Stratum As Byte
            Get
                Return mData(1)
            End Get
        End Property
    End Class

End Namespace

Namespace Rebex.Time

    ''' <summary>Offset of the server's clock from the local one, ((T2 - T1) + (T3 - T4)) / 2.</summary>
    Public Class TimeOffset
        Private ReadOnly mOffset As TimeSpan

        Friend Sub New(ByVal offset As TimeSpan)
            mOffset = offset
        End Sub

        Public Function ToTimeSpan() As TimeSpan
            Return mOffset
        End Function
    End Class

End Namespace
