' Stand-in for the paid Apollo dBASE table engine (namespace Apollo, class ApolloAPI), used by
' 003_PCF00 and 004_L2000Menu to read PCFDIR.DBF. Only the members that their Form1.vb calls are
' here. It reads the dBASE III layout for real: header, field descriptors, fixed-width records.

Namespace Apollo

    ''' <summary>One open table at a time, as the menus use it: open, go to the top, read a field, close.</summary>
    Public Class ApolloAPI
        Private Shared mTable As FileStream
        Private Shared mHeaderLength As Integer
        Private Shared mRecordLength As Integer
        Private Shared mRecordCount As Integer
        Private Shared mFields As Dictionary(Of String, Integer())
        Private Shared mRecord As Byte()

        ''' <summary>
        ''' Opens a .DBF table, adding the extension .DBF to a name that has none. The open mode
        ''' and driver type are accepted as the callers pass them; the table is only read.
        ''' </summary>
        Public Shared Sub sx_Use(ByVal fileName As String, ByVal aliasName As String, ByVal openMode As Integer, ByVal rdeType As Integer)
            If Path.GetExtension(fileName.Replace("\"c, "/"c)) = "" Then fileName &= ".DBF"
            sx_Close()
            mTable = New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)

            ' Header: record count at 4, header length at 8, record length at 10 (little-endian).
            Dim header(31) As Byte
            mTable.Read(header, 0, 32)
            mRecordCount = BitConverter.ToInt32(header, 4)
            mHeaderLength = BitConverter.ToUInt16(header, 8)
            mRecordLength = BitConverter.ToUInt16(header, 10)

            ' Field descriptors of 32 bytes follow until the terminator 0x0D: name at 0 (11 bytes,
            ' zero padded), length at 16. Field data starts after the record's deletion flag.
            mFields = New Dictionary(Of String, Integer())(StringComparer.OrdinalIgnoreCase)
            Dim descriptor(31) As Byte
            Dim offset As Integer = 1
            While mTable.Read(descriptor, 0, 1) = 1 AndAlso descriptor(0) <> &HD
                mTable.Read(descriptor, 1, 31)
                Dim name As String = Encoding.ASCII.GetString(descriptor, 0, 11).TrimEnd(ChrW(0))
                mFields(name) = New Integer() {offset, descriptor(16)}
                offset += descriptor(16)
            End While
            mRecord = Nothing
        End Sub

        ''' <summary>Moves to the first record; with no records, to a blank record as at end of file.</summary>
        Public Shared Sub sx_GoTop()
            mRecord = New Byte(mRecordLength - 1) {}
            If mRecordCount > 0 Then
                mTable.Seek(mHeaderLength, SeekOrigin.Begin)
                mTable.Read(mRecord, 0, mRecordLength)
            Else
                For i As Integer = 0 To mRecordLength - 1
                    mRecord(i) = 32
                Next
            End If
        End Sub

        ''' <summary>The field's text in the current record as stored, padding included.</summary>
        Public Shared Function sx_GetString(ByVal fieldName As String) As String
            Dim field As Integer() = mFields(fieldName)
            ' dBASE files written on Windows hold text in the ANSI code page.
            Return Encoding.GetEncoding(1252).GetString(mRecord, field(0), field(1))
        End Function

        Public Shared Sub sx_Close()
            If mTable IsNot Nothing Then mTable.Dispose()
            mTable = Nothing
        End Sub
    End Class

End Namespace
