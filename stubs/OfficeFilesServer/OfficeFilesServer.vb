' Stand-in for the vendor's SQL Server that holds the OfficeFiles database. It listens on TCP and speaks
' the part of TDS (MS-TDS) that System.Data.SqlClient uses here: PRELOGIN without encryption, LOGIN7 and
' SQL batches. Each batch runs on a SQLite database file; its rows go back as TDS rows, and SQLite's
' error as an ERROR token.  Usage: mono OfficeFilesServer.exe PORT DATABASE-FILE
Imports System
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Microsoft.Data.Sqlite

''' <summary>
''' Each accepted connection runs on its own background thread, which reads one whole TDS message at
''' a time and answers it. Every batch opens a new SQLite connection, so no transaction or temporary
''' table lasts from one batch to the next, unlike SQL Server.
''' </summary>
Public Module OfficeFilesServer

    Private DatabaseFile As String

    Public Sub Main(ByVal args As String())
        DatabaseFile = args(1)
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Dim type As Byte, message As Byte() = ReadMessage(stream, type)
            While message IsNot Nothing
                ' Other message types, such as RPC requests or attention, get no reply here,
                ' whereas SQL Server answers them.
                Select Case type
                    Case &H12 ' PRELOGIN: VERSION, then ENCRYPTION = 2 (not supported)
                        Send(stream, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 16, 0, 0, 0, 0, 0, 2})
                    ' The login is acknowledged without checking the user, password or database it
                    ' carries, which SQL Server does check.
                    Case &H10 ' LOGIN7: LOGINACK (TDS 7.4), DONE
                        Dim reply As New BinaryWriter(New MemoryStream()), name As Byte() = Encoding.Unicode.GetBytes("OfficeFiles")
                        reply.Write(CByte(&HAD)) : reply.Write(CShort(10 + name.Length)) : reply.Write(CByte(1))
                        reply.Write(New Byte() {&H74, 0, 0, 4}) : reply.Write(CByte(name.Length \ 2)) : reply.Write(name)
                        reply.Write(New Byte() {1, 0, 0, 0})
                        WriteDone(reply, 0, 0)
                        Send(stream, CType(reply.BaseStream, MemoryStream).ToArray())
                    Case &H1 ' SQL batch: ALL_HEADERS, then the text in UCS-2
                        Dim headersLength As Integer = BitConverter.ToInt32(message, 0)
                        Send(stream, RunBatch(Encoding.Unicode.GetString(message, headersLength, message.Length - headersLength)))
                End Select
                message = ReadMessage(stream, type)
            End While
        End Using
    End Sub

    ' One message, put together from its packets; Nothing once the client has closed the connection.
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream, header(7) As Byte
        Do
            If Not ReadExactly(stream, header) Then Return Nothing
            Dim data((header(2) * 256 + header(3)) - 9) As Byte
            If Not ReadExactly(stream, data) Then Return Nothing
            type = header(0)
            message.Write(data, 0, data.Length)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Private Function ReadExactly(ByVal stream As Stream, ByVal buffer As Byte()) As Boolean
        Dim done As Integer
        While done < buffer.Length
            Dim count As Integer = stream.Read(buffer, done, buffer.Length - done)
            If count = 0 Then Return False
            done += count
        End While
        Return True
    End Function

    ' A tabular result, in packets of at most 4096 bytes.
    Private Sub Send(ByVal stream As Stream, ByVal data As Byte())
        Dim offset As Integer, packetId As Byte = 1
        Do
            Dim size As Integer = Math.Min(4088, data.Length - offset)
            Dim last As Boolean = offset + size = data.Length
            stream.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And &HFF), 0, 0, packetId, 0}, 0, 8)
            stream.Write(data, offset, size)
            offset += size
            packetId = CByte((packetId + 1) And &HFF)
            If last Then Exit Do
        Loop
    End Sub

    ' Columns whose SQLite type names INT go as INTN(8); the others as NVARCHAR(MAX), or VARBINARY(MAX)
    ' for BLOB, both sent as PLP.
    Private Function RunBatch(ByVal sql As String) As Byte()
        Dim reply As New BinaryWriter(New MemoryStream())
        Try
            Using connection As New SqliteConnection("Data Source=" & DatabaseFile), command As SqliteCommand = connection.CreateCommand()
                connection.Open()
                command.CommandText = sql
                Using reader As SqliteDataReader = command.ExecuteReader()
                    ' Only the batch's first result set is sent, whereas SQL Server sends one for
                    ' each statement that returns rows.
                    Dim types(reader.FieldCount - 1) As String, rows As Long
                    reply.Write(CByte(&H81)) : reply.Write(CShort(reader.FieldCount))
                    For i As Integer = 0 To reader.FieldCount - 1
                        types(i) = reader.GetDataTypeName(i).ToUpperInvariant()
                        reply.Write(0) : reply.Write(CShort(1))
                        If types(i).Contains("INT") Then
                            reply.Write(New Byte() {&H26, 8})
                        ElseIf types(i).Contains("BLOB") Then
                            reply.Write(New Byte() {&HA5, &HFF, &HFF})
                        Else
                            reply.Write(New Byte() {&HE7, &HFF, &HFF, 9, 4, &HD0, 0, &H34})
                        End If
                        reply.Write(CByte(reader.GetName(i).Length)) : reply.Write(Encoding.Unicode.GetBytes(reader.GetName(i)))
                    Next
                    While reader.Read()
                        reply.Write(CByte(&HD1))
                        For i As Integer = 0 To reader.FieldCount - 1
                            If types(i).Contains("INT") Then
                                If reader.IsDBNull(i) Then
                                    reply.Write(CByte(0))
                                Else
                                    reply.Write(CByte(8)) : reply.Write(reader.GetInt64(i))
                                End If
                            ElseIf reader.IsDBNull(i) Then
                                reply.Write(-1L)
                            Else
                                Dim value As Byte() = If(types(i).Contains("BLOB"), reader.GetFieldValue(Of Byte())(i), Encoding.Unicode.GetBytes(reader.GetString(i)))
                                reply.Write(CLng(value.Length))
                                If value.Length > 0 Then reply.Write(value.Length) : reply.Write(value)
                                reply.Write(0)
                            End If
                        Next
                        rows += 1
                    End While
                    WriteDone(reply, &H10, rows)
                End Using
            End Using
        Catch ex As SqliteException
            Dim text As Byte() = Encoding.Unicode.GetBytes(ex.Message)
            reply = New BinaryWriter(New MemoryStream())
            ' The error number is SQLite's error code, and state 1 and class 16 are fixed, rather
            ' than SQL Server's own values.
            reply.Write(CByte(&HAA)) : reply.Write(CShort(14 + text.Length)) : reply.Write(ex.SqliteErrorCode)
            reply.Write(CByte(1)) : reply.Write(CByte(16)) : reply.Write(CShort(ex.Message.Length)) : reply.Write(text)
            reply.Write(CShort(0)) : reply.Write(0)
            WriteDone(reply, 2, 0)
        End Try
        Return CType(reply.BaseStream, MemoryStream).ToArray()
    End Function

    Private Sub WriteDone(ByVal reply As BinaryWriter, ByVal status As Short, ByVal rows As Long)
        reply.Write(CByte(&HFD)) : reply.Write(status) : reply.Write(CShort(0)) : reply.Write(rows)
    End Sub
End Module
