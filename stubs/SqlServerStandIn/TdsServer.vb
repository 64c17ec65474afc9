' Stand-in for SQL Server: a TDS 7.4 listener on 127.0.0.1 that System.Data.SqlClient reaches with a
' plain connection string (Encrypt=False). It answers pre-login without encryption, accepts any
' login, and hands SQL batches and sp_executesql calls on to SQLite (SqliteBackend). It answers the
' Transaction Manager's begin, commit and rollback as SQL Server does, but the statements between them
' still run at once on SQLite: nothing is held back or undone.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Each accepted connection gets its own TdsSession on a background thread. All sessions share the
''' one SqliteBackend, whose lock runs their statements one at a time, and a shared counter that
''' numbers transaction descriptors. A session reads one whole message at a time, answers it with a
''' token stream, and cuts that stream into packets of the size the client asked for at login. Stop
''' ends the accept loop by closing the listener, but open sessions go on until their clients
''' disconnect.
''' </summary>
Public Class TdsServer

    Private ReadOnly listener As TcpListener
    Private ReadOnly database As SqliteBackend

    ''' <summary>Port 0 takes a free port; Port tells which.</summary>
    Public Sub New(port As Integer, database As SqliteBackend)
        listener = New TcpListener(IPAddress.Loopback, port)
        Me.database = database
    End Sub

    Public ReadOnly Property Port As Integer
        Get
            Return CType(listener.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Start()
        listener.Start()
        Dim acceptor As New Thread(AddressOf AcceptClients) With {.IsBackground = True}
        acceptor.Start()
    End Sub

    Public Sub [Stop]()
        listener.Stop()
    End Sub

    Private Sub AcceptClients()
        Try
            Do
                Dim session As New TdsSession(listener.AcceptTcpClient(), database)
                Dim worker As New Thread(AddressOf session.Run) With {.IsBackground = True}
                worker.Start()
            Loop
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

End Class

''' <summary>One client connection: reads TDS messages and writes the token streams that answer them.</summary>
Friend Class TdsSession

    Private Const PreLogin As Byte = &H12, Login7 As Byte = &H10, SqlBatch As Byte = &H1, Rpc As Byte = &H3,
                  Attention As Byte = &H6, TransactionManager As Byte = &HE, TabularResult As Byte = &H4
    Private Const DoneToken As Byte = &HFD, DoneProcToken As Byte = &HFE, DoneInProcToken As Byte = &HFF
    Private Const DoneMore As UShort = &H1, DoneError As UShort = &H2, DoneCount As UShort = &H10, DoneAttention As UShort = &H20
    ' Latin1_General_CI_AS
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly database As SqliteBackend
    Private packetSize As Integer = 4096
    Private packetId As Byte
    Private transactionDescriptor As Long
    Private Shared lastTransaction As Long

    Public Sub New(client As TcpClient, database As SqliteBackend)
        Me.client = client
        Me.stream = client.GetStream()
        Me.database = database
    End Sub

    Public Sub Run()
        Try
            Using client
                Do
                    Dim type As Byte
                    Dim resetConnection As Boolean
                    Dim message = ReadMessage(type, resetConnection)
                    If message Is Nothing Then Exit Do
                    Dim reply As Byte()
                    Select Case type
                        Case PreLogin
                            reply = PreLoginResponse()
                        Case Login7
                            Dim requested = BitConverter.ToInt32(message, 8)
                            Send(LoginResponse(requested))
                            packetSize = requested
                            Continue Do
                        Case SqlBatch
                            Dim headers = BitConverter.ToInt32(message, 0)
                            Dim sql = Encoding.Unicode.GetString(message, headers, message.Length - headers)
                            reply = Answer(database.Execute(sql, New Dictionary(Of String, Object)), sql, False)
                        Case Rpc
                            reply = RpcResponse(message)
                        Case Attention
                            reply = Done(DoneToken, DoneAttention, 0, 0)
                        Case TransactionManager
                            reply = TransactionResponse(message)
                        Case Else
                            reply = Failure("The stand-in does not take TDS messages of type 0x" & type.ToString("X2"), DoneToken)
                    End Select
                    ' A pooled connection taken up again asks for a reset: acknowledge it first.
                    If resetConnection Then reply = {CByte(&HE3), CByte(3), CByte(0), CByte(18), CByte(0), CByte(0)}.Concat(reply).ToArray()
                    Send(reply)
                Loop
            End Using
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

#Region " Packets "

    ''' <summary>The payload of one message (its packets joined), or Nothing when the client has gone.</summary>
    Private Function ReadMessage(ByRef type As Byte, ByRef resetConnection As Boolean) As Byte()
        Dim message As New MemoryStream
        resetConnection = False
        Do
            Dim header = ReadExactly(8)
            If header Is Nothing Then Return Nothing
            type = header(0)
            If (header(1) And &H18) <> 0 Then resetConnection = True
            Dim length = (CInt(header(2)) << 8) Or header(3)
            Dim body = ReadExactly(length - 8)
            If body Is Nothing Then Return Nothing
            message.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return message.ToArray()
        Loop
    End Function

    Private Function ReadExactly(count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done = 0
        Do While done < count
            Dim n = stream.Read(buffer, done, count - done)
            If n = 0 Then Return Nothing
            done += n
        Loop
        Return buffer
    End Function

    Private Sub Send(payload As Byte())
        Dim offset = 0
        Do
            Dim size = Math.Min(packetSize - 8, payload.Length - offset)
            Dim last = offset + size >= payload.Length
            packetId = CByte((packetId + 1) Mod 256)
            Dim packet As Byte() = {TabularResult, CByte(If(last, 1, 0)), CByte((size + 8) >> 8), CByte((size + 8) And &HFF), 0, &H34, packetId, 0}
            packet = packet.Concat(payload.Skip(offset).Take(size)).ToArray()
            stream.Write(packet, 0, packet.Length)
            offset += size
            If last Then Exit Do
        Loop
    End Sub

#End Region

#Region " Pre-login and login "

    Private Shared Function PreLoginResponse() As Byte()
        ' Options VERSION, ENCRYPTION (2 = not supported), INSTOPT, MARS, then their data.
        Dim data As Byte()() = {New Byte() {12, 0, &H7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim tokens As Byte() = {0, 1, 2, 4}
        Dim packet As New MemoryStream
        Dim offset = tokens.Length * 5 + 1
        For i = 0 To tokens.Length - 1
            packet.Write(New Byte() {tokens(i), CByte(offset >> 8), CByte(offset And &HFF), 0, CByte(data(i).Length)}, 0, 5)
            offset += data(i).Length
        Next
        packet.WriteByte(&HFF)
        For Each optionData In data
            packet.Write(optionData, 0, optionData.Length)
        Next
        Return packet.ToArray()
    End Function

    Private Shared Function LoginResponse(requestedPacketSize As Integer) As Byte()
        Dim tokens As New MemoryStream
        Dim w As New BinaryWriter(tokens)
        ' The current database is always reported as GlucoGuardian, changed from master, whatever
        ' database the login named; SQL Server switches to the database the login asks for, or
        ' fails the login when it cannot.
        EnvChange(w, 1, BVarchar("GlucoGuardian"), BVarchar("master"))
        EnvChange(w, 7, {CByte(Collation.Length)}.Concat(Collation).ToArray(), {0})
        ' LOGINACK: SQL interface, TDS 7.4, program name and version
        Dim ack As New MemoryStream
        ack.WriteByte(1)
        ack.Write(New Byte() {&H74, 0, 0, &H4}, 0, 4)
        Dim name = BVarchar("SQL Server stand-in")
        ack.Write(name, 0, name.Length)
        ack.Write(New Byte() {12, 0, &H7, &HD0}, 0, 4)
        w.Write(CByte(&HAD))
        w.Write(CUShort(ack.Length))
        w.Write(ack.ToArray())
        EnvChange(w, 4, BVarchar(requestedPacketSize.ToString()), BVarchar("4096"))
        w.Write(Done(DoneToken, 0, 0, 0))
        Return tokens.ToArray()
    End Function

    Private Shared Sub EnvChange(w As BinaryWriter, type As Byte, newValue As Byte(), oldValue As Byte())
        w.Write(CByte(&HE3))
        w.Write(CUShort(1 + newValue.Length + oldValue.Length))
        w.Write(type)
        w.Write(newValue)
        w.Write(oldValue)
    End Sub

#End Region

#Region " Requests "

    ''' <summary>An RPC request: sp_executesql with its statement, its declarations and its parameters.</summary>
    Private Function RpcResponse(message As Byte()) As Byte()
        Dim pos = BitConverter.ToInt32(message, 0)
        Dim nameLength = BitConverter.ToUInt16(message, pos)
        pos += 2
        Dim procedure As String
        If nameLength = &HFFFF Then
            procedure = If(BitConverter.ToUInt16(message, pos) = 10, "sp_executesql", "#" & BitConverter.ToUInt16(message, pos))
            pos += 2
        Else
            procedure = Encoding.Unicode.GetString(message, pos, nameLength * 2)
            pos += nameLength * 2
        End If
        pos += 2 ' option flags
        Dim values As New List(Of KeyValuePair(Of String, Object))
        Try
            Do While pos < message.Length
                Dim name = Encoding.Unicode.GetString(message, pos + 1, message(pos) * 2)
                pos += 1 + message(pos) * 2 + 1 ' name, status flags
                values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(message, pos)))
            Loop
        Catch ex As NotSupportedException
            Return Failure(ex.Message, DoneProcToken)
        End Try
        ' SQL Server runs any stored procedure the request names or numbers; this stub runs only
        ' sp_executesql and answers every other procedure with an error.
        If Not procedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse values.Count = 0 Then
            Return Failure("The stand-in runs sp_executesql only, not " & procedure, DoneProcToken)
        End If
        Dim sql = CStr(values(0).Value)
        Dim parameters = values.Skip(2).ToDictionary(Function(p) p.Key, Function(p) p.Value)
        Return Answer(database.Execute(sql, parameters), sql, True)
    End Function

    ''' <summary>One parameter's TYPE_INFO and value, for the types SqlClient sends for this project.</summary>
    Private Shared Function ReadValue(m As Byte(), ByRef pos As Integer) As Object
        Dim type = m(pos)
        pos += 1
        Select Case type
            Case &H26, &H68, &H6D ' INTN, BITN, FLTN
                pos += 1
                Dim length = m(pos)
                pos += 1
                Dim value As Object = DBNull.Value
                Select Case If(length = 0, 0, type * 16 + length)
                    Case &H26 * 16 + 1 : value = CLng(m(pos))
                    Case &H26 * 16 + 2 : value = CLng(BitConverter.ToInt16(m, pos))
                    Case &H26 * 16 + 4 : value = CLng(BitConverter.ToInt32(m, pos))
                    Case &H26 * 16 + 8 : value = BitConverter.ToInt64(m, pos)
                    Case &H68 * 16 + 1 : value = m(pos) <> 0
                    Case &H6D * 16 + 4 : value = CDbl(BitConverter.ToSingle(m, pos))
                    Case &H6D * 16 + 8 : value = BitConverter.ToDouble(m, pos)
                End Select
                pos += length
                Return value
            Case &HE7, &HEF, &HA5, &HAD ' NVARCHAR, NCHAR, VARBINARY, BINARY
                Dim maxLength = BitConverter.ToUInt16(m, pos)
                pos += 2
                If type = &HE7 OrElse type = &HEF Then pos += 5 ' collation
                Dim bytes As Byte()
                If maxLength = &HFFFF Then
                    bytes = ReadPlp(m, pos)
                Else
                    Dim length = BitConverter.ToUInt16(m, pos)
                    pos += 2
                    bytes = If(length = &HFFFF, Nothing, m.Skip(pos).Take(length).ToArray())
                    If bytes IsNot Nothing Then pos += length
                End If
                If bytes Is Nothing Then Return DBNull.Value
                If type = &HE7 OrElse type = &HEF Then Return Encoding.Unicode.GetString(bytes)
                Return bytes
            Case &H22 ' IMAGE
                pos += 4
                Dim length = BitConverter.ToInt32(m, pos)
                pos += 4
                If length = -1 Then Return DBNull.Value
                Dim bytes = m.Skip(pos).Take(length).ToArray()
                pos += length
                Return bytes
        End Select
        Throw New NotSupportedException("The stand-in does not read parameters of TDS type 0x" & type.ToString("X2"))
    End Function

    ''' <summary>A partially length-prefixed value: total length, then chunks, then a zero chunk.</summary>
    Private Shared Function ReadPlp(m As Byte(), ByRef pos As Integer) As Byte()
        Dim total = BitConverter.ToUInt64(m, pos)
        pos += 8
        If total = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim value As New MemoryStream
        Do
            Dim chunk = BitConverter.ToInt32(m, pos)
            pos += 4
            If chunk = 0 Then Return value.ToArray()
            value.Write(m, pos, chunk)
            pos += chunk
        Loop
    End Function

    ''' <summary>A Transaction Manager request: begin (5), commit (7) or rollback (8), each told by ENVCHANGE 8, 9 or 10.</summary>
    Private Function TransactionResponse(message As Byte()) As Byte()
        Dim requestType = BitConverter.ToUInt16(message, BitConverter.ToInt32(message, 0))
        Dim tokens As New MemoryStream
        Dim w As New BinaryWriter(tokens)
        Select Case requestType
            Case 5
                transactionDescriptor = Interlocked.Increment(lastTransaction)
                EnvChange(w, 8, Descriptor(), {0})
            Case 7, 8
                EnvChange(w, CByte(If(requestType = 7, 9, 10)), {0}, Descriptor())
                transactionDescriptor = 0
            Case Else
                Return Failure("The stand-in does not take Transaction Manager requests of type " & requestType, DoneToken)
        End Select
        w.Write(Done(DoneToken, 0, 0, 0))
        Return tokens.ToArray()
    End Function

    Private Function Descriptor() As Byte()
        Return {CByte(8)}.Concat(BitConverter.GetBytes(transactionDescriptor)).ToArray()
    End Function

#End Region

#Region " Answers "

    ''' <summary>The token stream for a batch's outcome; an RPC closes with its status and DONEPROC.</summary>
    Private Shared Function Answer(outcome As SqlOutcome, sql As String, isRpc As Boolean) As Byte()
        If outcome.ErrorMessage IsNot Nothing Then Return Failure(outcome.ErrorMessage, If(isRpc, DoneProcToken, DoneToken))
        Dim tokens As New MemoryStream
        Dim w As New BinaryWriter(tokens)
        Dim inner = If(isRpc, DoneInProcToken, DoneToken)
        Dim lastMore = If(isRpc, DoneMore, CUShort(0))
        If outcome.ResultSets.Count = 0 Then
            w.Write(Done(inner, DoneCount Or lastMore, CommandCode(sql), outcome.RecordsAffected))
        End If
        For i = 0 To outcome.ResultSets.Count - 1
            Dim resultSet = outcome.ResultSets(i)
            WriteColumns(w, resultSet)
            For Each row In resultSet.Rows
                WriteRow(w, resultSet, row)
            Next
            Dim more = If(i < outcome.ResultSets.Count - 1, DoneMore, lastMore)
            w.Write(Done(inner, DoneCount Or more, &HC1, resultSet.Rows.Count))
        Next
        If isRpc Then
            w.Write(CByte(&H79))
            w.Write(0)
            w.Write(Done(DoneProcToken, 0, &HE0, 0))
        End If
        Return tokens.ToArray()
    End Function

    Private Shared Function CommandCode(sql As String) As UShort
        Select Case sql.TrimStart().Split(" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf)(0).ToUpperInvariant()
            Case "SELECT" : Return &HC1
            Case "INSERT" : Return &HC3
            Case "DELETE" : Return &HC4
            Case "UPDATE" : Return &HC5
        End Select
        Return 0
    End Function

    ''' <summary>An ERROR token (class 16, so the client throws SqlException) and a DONE with the error bit.</summary>
    Private Shared Function Failure(text As String, doneType As Byte) As Byte()
        Dim body As New MemoryStream
        Dim b As New BinaryWriter(body)
        b.Write(50000)
        b.Write(CByte(1))
        b.Write(CByte(16))
        b.Write(CUShort(text.Length))
        b.Write(Encoding.Unicode.GetBytes(text))
        b.Write(BVarchar("SQL Server stand-in"))
        b.Write(CByte(0))
        b.Write(1)
        Dim tokens As New MemoryStream
        Dim w As New BinaryWriter(tokens)
        w.Write(CByte(&HAA))
        w.Write(CUShort(body.Length))
        w.Write(body.ToArray())
        w.Write(Done(doneType, DoneError, 0, 0))
        Return tokens.ToArray()
    End Function

    Private Shared Function Done(token As Byte, status As UShort, command As UShort, rows As Long) As Byte()
        Dim token8 As New MemoryStream
        Dim w As New BinaryWriter(token8)
        w.Write(token)
        w.Write(status)
        w.Write(command)
        w.Write(rows)
        Return token8.ToArray()
    End Function

    ''' <summary>COLMETADATA: each column nullable, typed as SQL Server would hold it.</summary>
    Private Shared Sub WriteColumns(w As BinaryWriter, resultSet As SqlResultSet)
        w.Write(CByte(&H81))
        w.Write(CUShort(resultSet.Names.Count))
        For i = 0 To resultSet.Names.Count - 1
            w.Write(0)          ' user type
            w.Write(CUShort(1)) ' flags: nullable
            Select Case resultSet.Types(i)
                Case GetType(Integer), GetType(Short), GetType(Byte) : w.Write(New Byte() {&H26, 4})
                Case GetType(Long) : w.Write(New Byte() {&H26, 8})
                Case GetType(Boolean) : w.Write(New Byte() {&H68, 1})
                ' Decimal values are described and sent as 8-byte float, so the client gets a
                ' Double where SQL Server would describe a decimal column with its precision and
                ' scale.
                Case GetType(Double), GetType(Single), GetType(Decimal) : w.Write(New Byte() {&H6D, 8})
                Case GetType(Date) : w.Write(New Byte() {&H6F, 8})
                Case GetType(Byte()) : w.Write(New Byte() {&HA5, &HFF, &HFF})
                Case Else
                    ' Every other type, text included, is described as nvarchar(max) with the
                    ' fixed collation, where SQL Server reports each column's declared type and
                    ' length.
                    w.Write(New Byte() {&HE7, &HFF, &HFF})
                    w.Write(Collation)
            End Select
            w.Write(BVarchar(resultSet.Names(i)))
        Next
    End Sub

    Private Shared ReadOnly FixedLengthTypes As Type() = {GetType(Integer), GetType(Short), GetType(Byte), GetType(Long), GetType(Boolean),
                                                          GetType(Double), GetType(Single), GetType(Decimal), GetType(Date)}

    Private Shared Sub WriteRow(w As BinaryWriter, resultSet As SqlResultSet, row As Object())
        w.Write(CByte(&HD1))
        For i = 0 To row.Length - 1
            Dim value = row(i)
            Dim type = resultSet.Types(i)
            If Not FixedLengthTypes.Contains(type) Then
                ' PLP: nvarchar(max) or varbinary(max)
                If IsDBNull(value) Then
                    w.Write(&HFFFFFFFFFFFFFFFFUL)
                    Continue For
                End If
                Dim bytes = If(type Is GetType(Byte()), CType(value, Byte()), Encoding.Unicode.GetBytes(Convert.ToString(value)))
                w.Write(CULng(bytes.Length))
                If bytes.Length > 0 Then
                    w.Write(bytes.Length)
                    w.Write(bytes)
                End If
                w.Write(0)
            ElseIf IsDBNull(value) Then
                w.Write(CByte(0))
            ElseIf type Is GetType(Long) Then
                w.Write(CByte(8))
                w.Write(Convert.ToInt64(value))
            ElseIf type Is GetType(Boolean) Then
                w.Write(CByte(1))
                w.Write(CByte(If(Convert.ToBoolean(value), 1, 0)))
            ElseIf type Is GetType(Date) Then
                Dim moment = Convert.ToDateTime(value)
                w.Write(CByte(8))
                w.Write(CInt((moment.Date - New Date(1900, 1, 1)).TotalDays))
                w.Write(CUInt(Math.Round(moment.TimeOfDay.TotalMilliseconds * 0.3)))
            ElseIf type Is GetType(Double) OrElse type Is GetType(Single) OrElse type Is GetType(Decimal) Then
                w.Write(CByte(8))
                w.Write(Convert.ToDouble(value))
            Else
                w.Write(CByte(4))
                w.Write(Convert.ToInt32(value))
            End If
        Next
    End Sub

    Private Shared Function BVarchar(text As String) As Byte()
        Return {CByte(text.Length)}.Concat(Encoding.Unicode.GetBytes(text)).ToArray()
    End Function

#End Region

End Class
