' Stand-in for SQL Server, which can't be had here: a console program, run under Mono, that
' listens on 127.0.0.1 and speaks as much TDS 7.4 as Mono's System.Data.SqlClient uses, handing
' every statement unchanged to a SQLite database (Mono.Data.Sqlite), which does the real work.
' Usage: mono SqlServer.exe PORT DATABASE SCHEMA; DATABASE is created from the SCHEMA script
' where it does not exist yet.
Module SqlServer
    ' Message types.
    Private Const SqlBatch As Byte = 1
    Private Const Rpc As Byte = 3
    Private Const TabularResult As Byte = 4
    Private Const Login7 As Byte = &H10
    Private Const PreLogin As Byte = &H12
    ' DONE status bits.
    Private Const DoneMore As Short = 1
    Private Const DoneError As Short = 2
    Private Const DoneCount As Short = &H10
    ' SQL_Latin1_General_CP1_CI_AS, sent with every string.
    Private ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    ''' <summary>
    ''' Every client shares this one SQLite connection, and Execute runs one statement at a time
    ''' under a lock on it. So a transaction that one client begins also takes in the other clients'
    ''' statements, unlike SQL Server, where each session has its own transactions and sessions run
    ''' at the same time.
    ''' </summary>
    Private database As SqliteConnection

    Sub Main(args As String())
        Dim create = Not File.Exists(args(1))
        database = New SqliteConnection("Data Source=" & args(1))
        database.Open()
        If create Then
            Using command As New SqliteCommand(File.ReadAllText(args(2)), database)
                command.ExecuteNonQuery()
            End Using
        End If
        Dim listener As New TcpListener(IPAddress.Loopback, Integer.Parse(args(0)))
        listener.Start()
        Do
            Dim client = listener.AcceptTcpClient()
            Dim connection As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            connection.Start()
        Loop
    End Sub

    ' Answers one client's messages until it closes the connection.
    Private Sub Serve(client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Try
                Do
                    Dim type As Byte
                    Dim message = ReadMessage(stream, type)
                    If message Is Nothing Then Return
                    Dim reply As New BinaryWriter(New MemoryStream())
                    Select Case type
                        Case PreLogin
                            WritePreLogin(reply)
                        Case Login7
                            WriteLoginAck(reply)
                        Case SqlBatch
                            Dim headers = BitConverter.ToInt32(message, 0)
                            Execute(reply, Encoding.Unicode.GetString(message, headers, message.Length - headers), New Dictionary(Of String, Object))
                        Case Rpc
                            ExecuteSql(reply, New BinaryReader(New MemoryStream(message)))
                        Case Else
                            ' Other message types get an ERROR here, whereas SQL Server acts on
                            ' them. One of these is the attention message, which SqlClient sends
                            ' to cancel a running command.
                            WriteError(reply, "TDS message type " & type & " is not served.")
                    End Select
                    WriteMessage(stream, DirectCast(reply.BaseStream, MemoryStream).ToArray())
                Loop
            Catch ex As Exception
                ' The connection ends; the server goes on.
            End Try
        End Using
    End Sub

    ' A message's payload, joined from its packets; Nothing when the client has closed.
    Private Function ReadMessage(stream As Stream, ByRef type As Byte) As Byte()
        Dim payload As New MemoryStream()
        Dim header(7) As Byte
        Do
            If Not ReadFully(stream, header) Then Return Nothing
            type = header(0)
            Dim data((header(2) * 256 + header(3)) - 9) As Byte
            If Not ReadFully(stream, data) Then Return Nothing
            payload.Write(data, 0, data.Length)
        Loop Until (header(1) And 1) = 1
        Return payload.ToArray()
    End Function

    Private Function ReadFully(stream As Stream, buffer As Byte()) As Boolean
        Dim read = 0
        While read < buffer.Length
            Dim count = stream.Read(buffer, read, buffer.Length - read)
            If count = 0 Then Return False
            read += count
        End While
        Return True
    End Function

    ' Sends a tabular result in packets of at most 4096 bytes, the last one marked end of message.
    Private Sub WriteMessage(stream As Stream, payload As Byte())
        Const Size = 4096 - 8
        Dim offset = 0
        Dim packet As Byte = 1
        Do
            Dim count = Math.Min(Size, payload.Length - offset)
            Dim last = offset + count = payload.Length
            Dim length = count + 8
            stream.Write({TabularResult, CByte(If(last, 1, 0)), CByte(length >> 8), CByte(length And &HFF), 0, 0, packet, 0}, 0, 8)
            stream.Write(payload, offset, count)
            offset += count
            packet = CByte((packet + 1) And &HFF)
            If last Then Exit Do
        Loop
    End Sub

    ' PRELOGIN: version 11.0 and ENCRYPT_NOT_SUP, so that no TLS follows.
    Private Sub WritePreLogin(reply As BinaryWriter)
        reply.Write(New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 11, 0, 0, 0, 0, 0, 2})
    End Sub

    ' LOGIN7 is accepted whoever logs in: the collation, LOGINACK for TDS 7.4 and DONE.
    Private Sub WriteLoginAck(reply As BinaryWriter)
        reply.Write(CByte(&HE3))
        reply.Write(CShort(3 + Collation.Length))
        reply.Write(CByte(7))
        reply.Write(CByte(Collation.Length))
        reply.Write(Collation)
        reply.Write(CByte(0))
        Const Name = "SqlServer stand-in"
        reply.Write(CByte(&HAD))
        reply.Write(CShort(10 + Name.Length * 2))
        reply.Write(New Byte() {1, &H74, 0, 0, 4})
        WriteName(reply, Name)
        reply.Write(New Byte() {11, 0, 0, 0})
        WriteDone(reply, 0, 0)
    End Sub

    ' An RPC of sp_executesql: the statement, the declaration of its parameters, then their values.
    Private Sub ExecuteSql(reply As BinaryWriter, request As BinaryReader)
        request.BaseStream.Position = request.ReadInt32()
        ' ProcIDSwitch &HFFFF followed by ProcID 10 is how TDS names sp_executesql by number. A
        ' procedure sent by name or by any other number is refused here, while SQL Server runs it.
        If request.ReadUInt16() <> &HFFFF OrElse request.ReadUInt16() <> 10 Then
            WriteError(reply, "Only sp_executesql is served.")
            Return
        End If
        request.ReadUInt16()
        Dim statement As String = Nothing
        Dim values As New Dictionary(Of String, Object)
        Dim index = 0
        Try
            While request.BaseStream.Position < request.BaseStream.Length
                Dim name = Encoding.Unicode.GetString(request.ReadBytes(request.ReadByte() * 2))
                request.ReadByte()
                Dim value = ReadValue(request)
                If index = 0 Then statement = CStr(value)
                If index > 1 Then values(name) = value
                index += 1
            End While
        Catch ex As NotSupportedException
            WriteError(reply, ex.Message)
            Return
        End Try
        Execute(reply, statement, values)
    End Sub

    ' A parameter's TYPE_INFO and value: INTN, BITN or NVARCHAR.
    Private Function ReadValue(request As BinaryReader) As Object
        Dim type = request.ReadByte()
        Select Case type
            Case &H26, &H68
                request.ReadByte()
                Dim length = request.ReadByte()
                If length = 0 Then Return DBNull.Value
                Dim bytes = request.ReadBytes(length)
                If type = &H68 Then Return bytes(0) <> 0
                Dim value = 0L
                For index = length - 1 To 0 Step -1
                    value = (value << 8) Or bytes(index)
                Next
                Return If(length = 8, value, CObj(CInt(value)))
            Case &HE7
                Dim maximum = request.ReadUInt16()
                request.ReadBytes(Collation.Length)
                ' A maximum of &HFFFF marks a PLP value, as sent for nvarchar(max). It falls
                ' through to the NotSupportedException here, while SQL Server accepts it.
                If maximum = &HFFFF Then Exit Select
                Dim length = request.ReadUInt16()
                If length = &HFFFF Then Return DBNull.Value
                Return Encoding.Unicode.GetString(request.ReadBytes(length))
        End Select
        Throw New NotSupportedException("TDS type " & type & " is not served.")
    End Function

    ' Runs a statement in SQLite and writes its result sets, or SQLite's refusal as an ERROR.
    Private Sub Execute(reply As BinaryWriter, statement As String, values As Dictionary(Of String, Object))
        Dim result As New BinaryWriter(New MemoryStream())
        Try
            SyncLock database
                Using command As New SqliteCommand(statement, database)
                    For Each value In values
                        command.Parameters.AddWithValue(value.Key, value.Value)
                    Next
                    Using reader = command.ExecuteReader()
                        Do
                            If reader.FieldCount > 0 Then WriteResultSet(result, reader)
                        Loop While reader.NextResult()
                        WriteDone(result, If(reader.RecordsAffected < 0, 0S, DoneCount), Math.Max(reader.RecordsAffected, 0))
                    End Using
                End Using
            End SyncLock
            reply.Write(DirectCast(result.BaseStream, MemoryStream).ToArray())
        Catch ex As Exception
            WriteError(reply, ex.Message)
        End Try
    End Sub

    ' COLMETADATA, a ROW for each row and DONE; each column is sent as the type that SQLite reads.
    Private Sub WriteResultSet(result As BinaryWriter, reader As SqliteDataReader)
        Dim types(reader.FieldCount - 1) As Type
        result.Write(CByte(&H81))
        result.Write(CShort(reader.FieldCount))
        For column = 0 To reader.FieldCount - 1
            types(column) = reader.GetFieldType(column)
            result.Write(0)
            result.Write(CShort(1))
            Select Case Type.GetTypeCode(types(column))
                Case TypeCode.Boolean
                    result.Write(New Byte() {&H68, 1})
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32
                    result.Write(New Byte() {&H26, 4})
                Case TypeCode.Int64
                    result.Write(New Byte() {&H26, 8})
                Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                    ' Decimal columns go out as 8-byte FLTN floats, so they can lose digits beyond
                    ' double precision; SQL Server sends them as DECIMALN.
                    result.Write(New Byte() {&H6D, 8})
                Case Else
                    ' Any other field type, such as DateTime or Byte(), goes out as NVARCHAR text
                    ' from Convert.ToString, where SQL Server would send its own TDS type.
                    types(column) = GetType(String)
                    result.Write(CByte(&HE7))
                    result.Write(CShort(8000))
                    result.Write(Collation)
            End Select
            WriteName(result, reader.GetName(column))
        Next
        Dim rows = 0
        While reader.Read()
            rows += 1
            result.Write(CByte(&HD1))
            For column = 0 To reader.FieldCount - 1
                Dim value = reader.GetValue(column)
                If IsDBNull(value) Then
                    result.Write(If(types(column) Is GetType(String), New Byte() {&HFF, &HFF}, New Byte() {0}))
                    Continue For
                End If
                Select Case Type.GetTypeCode(types(column))
                    Case TypeCode.Boolean
                        result.Write(CByte(1))
                        result.Write(Convert.ToBoolean(value))
                    Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32
                        result.Write(CByte(4))
                        result.Write(Convert.ToInt32(value))
                    Case TypeCode.Int64
                        result.Write(CByte(8))
                        result.Write(Convert.ToInt64(value))
                    Case TypeCode.Single, TypeCode.Double, TypeCode.Decimal
                        result.Write(CByte(8))
                        result.Write(Convert.ToDouble(value))
                    Case Else
                        Dim text = Encoding.Unicode.GetBytes(Convert.ToString(value))
                        result.Write(CShort(text.Length))
                        result.Write(text)
                End Select
            Next
        End While
        WriteDone(result, DoneCount Or DoneMore, rows, &HC1)
    End Sub

    ' ERROR of severity 16, which SqlClient throws as a SqlException, and DONE.
    Private Sub WriteError(reply As BinaryWriter, message As String)
        Dim text = Encoding.Unicode.GetBytes(message)
        Dim server = Encoding.Unicode.GetBytes("SqlServer")
        reply.Write(CByte(&HAA))
        reply.Write(CShort(4 + 1 + 1 + 2 + text.Length + 1 + server.Length + 1 + 4))
        reply.Write(50000)
        reply.Write(CByte(1))
        reply.Write(CByte(16))
        reply.Write(CShort(message.Length))
        reply.Write(text)
        reply.Write(CByte(server.Length \ 2))
        reply.Write(server)
        reply.Write(CByte(0))
        reply.Write(1)
        WriteDone(reply, DoneError, 0)
    End Sub

    Private Sub WriteDone(reply As BinaryWriter, status As Short, count As Long, Optional command As Short = 0)
        reply.Write(CByte(&HFD))
        reply.Write(status)
        reply.Write(command)
        reply.Write(count)
    End Sub

    ' B_VARCHAR: a length in characters and UTF-16 text.
    Private Sub WriteName(writer As BinaryWriter, name As String)
        writer.Write(CByte(name.Length))
        writer.Write(Encoding.Unicode.GetBytes(name))
    End Sub
End Module
