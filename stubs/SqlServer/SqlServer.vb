' Stand-in for Microsoft SQL Server: a small TDS 7.4 server on 127.0.0.1, enough for Mono's System.Data.SqlClient.
' At its start it loads the database script into SQLite (Mono.Data.Sqlite, in memory); then it runs the text of
' each SQL batch that a client sends on SQLite and answers with the result sets that SQLite gives.
' Usage: mono SqlServer.exe <port> <database script>
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Module SqlServer
    ' Packet types, token types and DONE status bits of TDS.
    Private Const SqlBatch = 1, Attention = 6, Login7 = &H10, PreLogin = &H12, TabularResult = 4
    Private Const ColMetadata = &H81, RowToken = &HD1, DoneToken = &HFD, ErrorToken = &HAA, EnvChange = &HE3, LoginAck = &HAD
    Private Const DoneMore = 1, DoneError = 2, DoneCount = &H10, DoneAttention = &H20
    ' Latin1_General, case-insensitive: the collation of the text columns and of the server.
    Private ReadOnly Collation As Byte() = {9, 4, &HD0, 0, &H34}
    Private Database As SqliteConnection

    Sub Main(ByVal args() As String)
        Database = New SqliteConnection("Data Source=:memory:")
        Database.Open()
        Using script As New SqliteCommand(File.ReadAllText(args(1)), Database)
            script.ExecuteNonQuery()
        End Using
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & args(0))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            worker.Start()
        Loop
    End Sub

    ' Answers each message of one connection until the client closes it.
    Private Sub Serve(ByVal client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Do
                Dim type As Byte
                Dim message = ReadMessage(stream, type)
                If message Is Nothing Then Exit Do
                Select Case type
                    Case PreLogin : Send(stream, PreLoginAnswer())
                    Case Login7 : Send(stream, LoginAnswer(message))
                    Case SqlBatch : Send(stream, RunBatch(message))
                    Case Attention : Send(stream, Token(Sub(w) WriteDone(w, DoneAttention, 0)))
                End Select
            Loop
        End Using
    End Sub

    ' Reads the packets of one message; Nothing when the connection is closed.
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim payload As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadAll(stream, header) Then Return Nothing
            type = header(0)
            Dim body(header(2) * 256 + header(3) - 9) As Byte
            If Not ReadAll(stream, body) Then Return Nothing
            payload.Write(body, 0, body.Length)
        Loop Until (header(1) And 1) = 1
        Return payload.ToArray()
    End Function

    Private Function ReadAll(ByVal stream As Stream, ByVal buffer As Byte()) As Boolean
        Dim count = 0
        While count < buffer.Length
            Dim read = stream.Read(buffer, count, buffer.Length - count)
            If read = 0 Then Return False
            count += read
        End While
        Return True
    End Function

    ' Sends a tabular result in packets of at most 4096 bytes, the last one marked end of message.
    Private Sub Send(ByVal stream As Stream, ByVal payload As Byte())
        Dim offset = 0, packet = 1
        Do
            Dim size = Math.Min(4088, payload.Length - offset)
            Dim last = offset + size = payload.Length
            Dim header As Byte() = {TabularResult, If(last, 1, 0), (size + 8) >> 8, (size + 8) And 255, 0, 0, packet And 255, 0}
            stream.Write(header, 0, 8)
            stream.Write(payload, offset, size)
            offset += size
            packet += 1
        Loop Until offset = payload.Length
    End Sub

    Private Function Token(ByVal write As Action(Of BinaryWriter)) As Byte()
        Dim buffer As New MemoryStream
        write(New BinaryWriter(buffer, Encoding.Unicode))
        Return buffer.ToArray()
    End Function

    ' A token whose body follows a two-byte length.
    Private Sub WriteWithLength(ByVal w As BinaryWriter, ByVal type As Byte, ByVal body As Action(Of BinaryWriter))
        Dim bytes = Token(body)
        w.Write(type)
        w.Write(CUShort(bytes.Length))
        w.Write(bytes)
    End Sub

    Private Sub WriteBVarChar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    Private Sub WriteDone(ByVal w As BinaryWriter, ByVal status As Integer, ByVal rows As Long)
        w.Write(CByte(DoneToken))
        w.Write(CUShort(status))
        w.Write(CUShort(&HC1))
        w.Write(rows)
    End Sub

    ' PRELOGIN: version 15.0, encryption not supported, no instance name check, no MARS.
    Private Function PreLoginAnswer() As Byte()
        Return New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF,
                           15, 0, 7, &HD0, 0, 0, 2, 0, 0}
    End Function

    ' LOGIN7: any SQL login is accepted; the database is the one that the client asked for.
    Private Function LoginAnswer(ByVal login As Byte()) As Byte()
        Dim name = Encoding.Unicode.GetString(login, BitConverter.ToUInt16(login, 68), BitConverter.ToUInt16(login, 70) * 2)
        Return Token(Sub(w)
                         WriteWithLength(w, EnvChange, Sub(b)
                                                           b.Write(CByte(1))
                                                           WriteBVarChar(b, If(name = "", "master", name))
                                                           WriteBVarChar(b, "master")
                                                       End Sub)
                         WriteWithLength(w, EnvChange, Sub(b)
                                                           b.Write(New Byte() {7, 5})
                                                           b.Write(Collation)
                                                           b.Write(CByte(0))
                                                       End Sub)
                         WriteWithLength(w, EnvChange, Sub(b)
                                                           b.Write(CByte(4))
                                                           WriteBVarChar(b, "4096")
                                                           WriteBVarChar(b, "4096")
                                                       End Sub)
                         WriteWithLength(w, LoginAck, Sub(b)
                                                          b.Write(New Byte() {1, &H74, 0, 0, 4})
                                                          WriteBVarChar(b, "SqlServer stand-in")
                                                          b.Write(New Byte() {15, 0, 7, &HD0})
                                                      End Sub)
                         WriteDone(w, 0, 0)
                     End Sub)
    End Function

    ' SQL batch: the UCS-2 text after ALL_HEADERS, run on SQLite. A result set becomes COLMETADATA, a ROW per
    ' row and DONE with the row count; a statement without one, DONE with the rows it changed; a SQLite
    ' error, an ERROR token and DONE with the error bit.
    Private Function RunBatch(ByVal batch As Byte()) As Byte()
        Dim headers = BitConverter.ToInt32(batch, 0)
        Dim text = Encoding.Unicode.GetString(batch, headers, batch.Length - headers)
        Return Token(Sub(w)
                         SyncLock Database
                             Try
                                 Using command As New SqliteCommand(text, Database), reader = command.ExecuteReader()
                                     Dim more = True
                                     While more
                                         Dim count = If(reader.FieldCount = 0, reader.RecordsAffected, WriteResult(w, reader))
                                         more = reader.NextResult()
                                         WriteDone(w, DoneCount Or If(more, DoneMore, 0), count)
                                     End While
                                 End Using
                             Catch ex As SqliteException
                                 WriteWithLength(w, ErrorToken, Sub(b)
                                                                    b.Write(50000)
                                                                    b.Write(New Byte() {1, 16})
                                                                    b.Write(CUShort(ex.Message.Length))
                                                                    b.Write(Encoding.Unicode.GetBytes(ex.Message))
                                                                    WriteBVarChar(b, "SqlServer stand-in")
                                                                    WriteBVarChar(b, "")
                                                                    b.Write(1)
                                                                End Sub)
                                 WriteDone(w, DoneError, 0)
                             End Try
                         End SyncLock
                     End Sub)
    End Function

    ' Integer columns go as INTN 4, real ones as FLTN 8, all others as NVARCHAR; NULL as NULL.
    Private Function WriteResult(ByVal w As BinaryWriter, ByVal reader As SqliteDataReader) As Integer
        Dim kinds(reader.FieldCount - 1) As Char
        w.Write(CByte(ColMetadata))
        w.Write(CUShort(reader.FieldCount))
        For i = 0 To reader.FieldCount - 1
            Select Case Type.GetTypeCode(reader.GetFieldType(i))
                Case TypeCode.Boolean, TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64
                    kinds(i) = "I"c
                    w.Write(New Byte() {0, 0, 0, 0, 1, 0, &H26, 4})
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    kinds(i) = "F"c
                    w.Write(New Byte() {0, 0, 0, 0, 1, 0, &H6D, 8})
                Case Else
                    kinds(i) = "S"c
                    w.Write(New Byte() {0, 0, 0, 0, 1, 0, &HE7, &H40, &H1F})
                    w.Write(Collation)
            End Select
            WriteBVarChar(w, reader.GetName(i))
        Next
        Dim rows = 0
        While reader.Read()
            w.Write(CByte(RowToken))
            For i = 0 To reader.FieldCount - 1
                Dim value = reader.GetValue(i)
                If IsDBNull(value) Then
                    If kinds(i) = "S"c Then w.Write(&HFFFFUS) Else w.Write(CByte(0))
                ElseIf kinds(i) = "I"c Then
                    w.Write(CByte(4))
                    w.Write(Convert.ToInt32(value))
                ElseIf kinds(i) = "F"c Then
                    w.Write(CByte(8))
                    w.Write(Convert.ToDouble(value))
                Else
                    Dim bytes = Encoding.Unicode.GetBytes(Convert.ToString(value))
                    w.Write(CUShort(bytes.Length))
                    w.Write(bytes)
                End If
            Next
            rows += 1
        End While
        Return rows
    End Function
End Module
