' A stand-in for SQL Server for this project: it speaks as much of TDS as Mono's System.Data.SqlClient
' uses and runs what it receives on a SQLite database file.
' Usage: mono SqlServer.exe <port> <database file> <schema script>
' A database file that does not exist yet is created from the schema script (T-SQL) first.

Module SqlServer

    Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    ReadOnly DbLock As New Object
    Dim Db As SqliteConnection

    Sub Main(args As String())
        Dim isNew As Boolean = Not File.Exists(args(1))
        Db = New SqliteConnection("Data Source=" & args(1))
        Db.Open()
        If isNew Then
            Try
                Using transaction = Db.BeginTransaction()
                    For Each statement In SplitStatements(File.ReadAllText(args(2)))
                        Using command As New SqliteCommand(Translate(statement), Db, transaction)
                            command.ExecuteNonQuery()
                        End Using
                    Next
                    transaction.Commit()
                End Using
            Catch
                Db.Close()
                File.Delete(args(1))
                Throw
            End Try
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" & args(0))
        Do
            Dim client = listener.AcceptTcpClient()
            Dim thread As New Thread(AddressOf Serve)
            thread.IsBackground = True
            thread.Start(client)
        Loop
    End Sub

    ' One client connection: PRELOGIN, LOGIN7, then SQL batches and RPC requests until it closes.
    Sub Serve(state As Object)
        Dim client As TcpClient = state
        Try
            Dim stream = client.GetStream()
            Do
                Dim type As Integer
                Dim message = ReadMessage(stream, type)
                If message Is Nothing Then Exit Do
                Select Case type
                    Case &H12
                        Send(stream, New Byte() {0, 0, 11, 0, 6, 1, 0, 17, 0, 1, &HFF, 15, 0, 7, &HD0, 0, 0, 2})
                    Case &H10
                        ' The login is answered as successful whatever user name and password it
                        ' carries, unlike SQL Server, which checks them and rejects a failed
                        ' login; only the packet size the client asks for is read from it.
                        Send(stream, LoginReply(BitConverter.ToInt32(message, 8)))
                    Case 1, 3
                        Send(stream, Execute(message, type = 3))
                    Case Else
                        Exit Do
                End Select
            Loop
        Catch
        End Try
        client.Close()
    End Sub

    ' Reads the packets of one request and returns their joined payload, or Nothing once the client has gone.
    Function ReadMessage(stream As Stream, ByRef type As Integer) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            If Not ReadFully(stream, header) Then Return Nothing
            type = header(0)
            Dim body(CInt(header(2)) * 256 + header(3) - 9) As Byte
            If Not ReadFully(stream, body) Then Return Nothing
            message.Write(body, 0, body.Length)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Function ReadFully(stream As Stream, buffer As Byte()) As Boolean
        Dim done = 0
        While done < buffer.Length
            Dim count = stream.Read(buffer, done, buffer.Length - done)
            If count = 0 Then Return False
            done += count
        End While
        Return True
    End Function

    ' Sends a reply as tabular result packets.
    Sub Send(stream As Stream, data As Byte())
        Dim offset = 0
        Dim id = 1
        Do
            Dim size = Math.Min(4088, data.Length - offset)
            Dim packet(size + 7) As Byte
            packet(0) = 4
            packet(1) = If(offset + size = data.Length, 1, 0)
            packet(2) = (size + 8) >> 8
            packet(3) = (size + 8) And 255
            packet(6) = id And 255
            Array.Copy(data, offset, packet, 8, size)
            stream.Write(packet, 0, packet.Length)
            offset += size
            id += 1
        Loop Until offset = data.Length
    End Sub

    Function LoginReply(packetSize As Integer) As Byte()
        Dim buffer As New MemoryStream
        Dim w As New BinaryWriter(buffer)
        EnvChange(w, 1, "master", "master")
        w.Write(New Byte() {&HE3, 8, 0, 7, 5}) : w.Write(Collation) : w.Write(CByte(0))
        Dim name = "SqlServer stand-in"
        w.Write(CByte(&HAD)) : w.Write(CShort(10 + 2 * name.Length))
        w.Write(New Byte() {1, &H74, 0, 0, 4}) : BVarChar(w, name) : w.Write(New Byte() {15, 0, 7, &HD0})
        EnvChange(w, 4, packetSize.ToString(), "4096")
        Done(w, &HFD, 0, 0, 0)
        Return buffer.ToArray()
    End Function

    ' Runs a SQL batch, or an sp_executesql RPC with its parameters, and returns the reply's tokens.
    Function Execute(message As Byte(), isRpc As Boolean) As Byte()
        Dim buffer As New MemoryStream
        Dim w As New BinaryWriter(buffer)
        Dim headersLength = BitConverter.ToInt32(message, 0)
        Dim statementDone = If(isRpc, &HFF, &HFD)
        Dim lastDone = If(isRpc, &HFE, &HFD)
        Try
            Dim sql As String
            Dim parameters As New List(Of SqliteParameter)
            If isRpc Then
                Dim r As New BinaryReader(New MemoryStream(message, headersLength, message.Length - headersLength))
                ' Only RPC calls to sp_executesql are run here, while SQL Server runs any stored
                ' procedure a client names.
                If r.ReadUInt16() <> &HFFFF OrElse r.ReadUInt16() <> 10 Then Throw New NotSupportedException("Only sp_executesql is supported.")
                r.ReadUInt16()
                sql = ReadParameter(r).Value
                While r.BaseStream.Position < r.BaseStream.Length
                    Dim parameter = ReadParameter(r)
                    If parameter.ParameterName <> "" Then parameters.Add(parameter)
                End While
            Else
                sql = Encoding.Unicode.GetString(message, headersLength, message.Length - headersLength)
            End If
            ' One batch at a time reaches the single SQLite connection, so requests from all
            ' client connections run one after another, where SQL Server runs sessions side by
            ' side.
            SyncLock DbLock
                For Each statement In SplitStatements(sql)
                    Run(w, statement, parameters, statementDone)
                Next
            End SyncLock
            Done(w, lastDone, 0, 0, 0)
        Catch ex As Exception
            ' Every failure, whatever its cause, becomes one error with number 50000, state 1 and
            ' class 16 carrying the exception's message, whereas SQL Server reports each error
            ' under its own number.
            Dim text = Encoding.Unicode.GetBytes(ex.Message)
            w.Write(CByte(&HAA)) : w.Write(CShort(14 + text.Length))
            w.Write(50000) : w.Write(CByte(1)) : w.Write(CByte(16))
            w.Write(CShort(text.Length \ 2)) : w.Write(text)
            w.Write(CByte(0)) : w.Write(CByte(0)) : w.Write(1)
            Done(w, lastDone, 2, 0, 0)
        End Try
        Return buffer.ToArray()
    End Function

    ' Reads one RPC parameter: nvarchar, int, bit or datetime.
    Function ReadParameter(r As BinaryReader) As SqliteParameter
        Dim name = Encoding.Unicode.GetString(r.ReadBytes(2 * r.ReadByte()))
        r.ReadByte()
        Dim type = r.ReadByte()
        Dim value As Object = DBNull.Value
        If type = &HE7 Then
            Dim maxLength = r.ReadUInt16()
            r.ReadBytes(5)
            Dim bytes As Byte() = Nothing
            If maxLength = &HFFFF Then
                If r.ReadUInt64() <> ULong.MaxValue Then
                    Dim chunks As New MemoryStream
                    Dim size = r.ReadInt32()
                    While size > 0
                        chunks.Write(r.ReadBytes(size), 0, size)
                        size = r.ReadInt32()
                    End While
                    bytes = chunks.ToArray()
                End If
            Else
                Dim length = r.ReadUInt16()
                If length <> &HFFFF Then bytes = r.ReadBytes(length)
            End If
            If bytes IsNot Nothing Then value = Encoding.Unicode.GetString(bytes)
        ElseIf type = &H26 OrElse type = &H68 OrElse type = &H6F Then
            r.ReadByte()
            Select Case r.ReadByte()
                Case 1
                    value = r.ReadByte()
                Case 2
                    value = r.ReadInt16()
                Case 4
                    value = r.ReadInt32()
                Case 8
                    If type = &H6F Then
                        Dim days = r.ReadInt32()
                        Dim ticks = r.ReadUInt32()
                        ' A datetime parameter becomes text in DateFormat, so SQLite stores and
                        ' compares it as a string, where SQL Server keeps a datetime. The time
                        ' part counts 1/300 seconds: 300 units give 300 * 100000 \ 3 = 10,000,000
                        ' ticks, which is one second.
                        value = New DateTime(1900, 1, 1).AddDays(days).AddTicks(ticks * 100000L \ 3).ToString(DateFormat, CultureInfo.InvariantCulture)
                    Else
                        value = r.ReadInt64()
                    End If
            End Select
        Else
            Throw New NotSupportedException("Parameter type 0x" & type.ToString("X2") & " is not supported.")
        End If
        Return New SqliteParameter(name, value)
    End Function

    ' Runs one statement and writes its result set, if any, and its DONE token.
    Sub Run(w As BinaryWriter, statement As String, parameters As List(Of SqliteParameter), doneToken As Integer)
        Using command As New SqliteCommand(Translate(statement), Db)
            For Each parameter In parameters
                command.Parameters.Add(parameter)
            Next
            Using reader = command.ExecuteReader()
                If reader.FieldCount > 0 Then
                    Done(w, doneToken, &H11, &HC1, WriteRows(w, reader))
                    Return
                End If
                reader.Close()
                Select Case Regex.Match(statement, "\w+").Value.ToUpper()
                    Case "INSERT"
                        Done(w, doneToken, &H11, &HC3, reader.RecordsAffected)
                    Case "DELETE"
                        Done(w, doneToken, &H11, &HC4, reader.RecordsAffected)
                    Case "UPDATE"
                        Done(w, doneToken, &H11, &HC5, reader.RecordsAffected)
                    Case Else
                        Done(w, doneToken, 1, 0, 0)
                End Select
            End Using
        End Using
    End Sub

    ' Writes COLMETADATA and the rows; each column's type comes from its declared type: int, bit, or
    ' else nvarchar(max). A column with no declared type takes bigint or nvarchar(max) from its values.
    Function WriteRows(w As BinaryWriter, reader As SqliteDataReader) As Integer
        Dim count = reader.FieldCount
        Dim rows As New List(Of Object())
        While reader.Read()
            Dim values(count - 1) As Object
            reader.GetValues(values)
            rows.Add(values)
        End While

        Dim kinds(count - 1) As Integer ' 0 nvarchar(max), 1 bit, 4 int, 8 bigint
        w.Write(CByte(&H81)) : w.Write(CShort(count))
        For i = 0 To count - 1
            Dim declared = reader.GetDataTypeName(i).ToLower()
            If declared.StartsWith("int") Then
                kinds(i) = 4
            ElseIf declared = "bit" Then
                kinds(i) = 1
            ElseIf declared = "" Then
                For Each values In rows
                    If Not IsDBNull(values(i)) Then
                        If TypeOf values(i) Is Long Then kinds(i) = 8
                        Exit For
                    End If
                Next
            End If
            w.Write(0) : w.Write(CShort(1))
            If kinds(i) = 0 Then
                w.Write(New Byte() {&HE7, &HFF, &HFF}) : w.Write(Collation)
            Else
                w.Write(CByte(If(kinds(i) = 1, &H68, &H26))) : w.Write(CByte(Math.Max(kinds(i), 1)))
            End If
            BVarChar(w, reader.GetName(i))
        Next

        For Each values In rows
            w.Write(CByte(&HD1))
            For i = 0 To count - 1
                Dim value = values(i)
                If IsDBNull(value) Then
                    If kinds(i) = 0 Then w.Write(ULong.MaxValue) Else w.Write(CByte(0))
                ElseIf kinds(i) = 0 Then
                    ' A DateTime value, like any column that is not int, bit or bigint, goes to
                    ' the client as nvarchar(max) text, where SQL Server would send a datetime
                    ' column.
                    If TypeOf value Is DateTime Then value = CDate(value).ToString(DateFormat, CultureInfo.InvariantCulture)
                    Dim bytes = Encoding.Unicode.GetBytes(Convert.ToString(value, CultureInfo.InvariantCulture))
                    w.Write(CLng(bytes.Length))
                    If bytes.Length > 0 Then w.Write(bytes.Length) : w.Write(bytes)
                    w.Write(0)
                ElseIf kinds(i) = 1 Then
                    w.Write(CByte(1)) : w.Write(CByte(If(Convert.ToBoolean(value), 1, 0)))
                ElseIf kinds(i) = 4 Then
                    w.Write(CByte(4)) : w.Write(Convert.ToInt32(value))
                Else
                    w.Write(CByte(8)) : w.Write(Convert.ToInt64(value))
                End If
            Next
        Next
        Return rows.Count
    End Function

    ' Rewrites what T-SQL and SQLite put differently in this project's SQL.
    Function Translate(sql As String) As String
        sql = Regex.Replace(sql, "\bint\s+IDENTITY\s*\(\s*1\s*,\s*1\s*\)", "INTEGER", RegexOptions.IgnoreCase)
        sql = Regex.Replace(sql, "\bnvarchar\s*\(\s*max\s*\)", "nvarchar", RegexOptions.IgnoreCase)
        Dim top = Regex.Match(sql, "^\s*SELECT\s+TOP(?:\s*\(\s*([\w@]+)\s*\)|\s+(\d+))", RegexOptions.IgnoreCase)
        If top.Success Then sql = "SELECT" & sql.Substring(top.Length) & " LIMIT " & top.Groups(1).Value & top.Groups(2).Value
        Return sql
    End Function

    ' Splits a script at the semicolons outside quotes and brackets, leaving out -- comments.
    Function SplitStatements(sql As String) As List(Of String)
        Dim statements As New List(Of String)
        Dim current As New StringBuilder
        Dim i = 0
        While i <= sql.Length
            If i = sql.Length OrElse sql(i) = ";"c Then
                If current.ToString().Trim() <> "" Then statements.Add(current.ToString())
                current.Clear()
            ElseIf sql(i) = "-"c AndAlso i + 1 < sql.Length AndAlso sql(i + 1) = "-"c Then
                While i + 1 < sql.Length AndAlso sql(i + 1) <> vbLf
                    i += 1
                End While
            ElseIf sql(i) = "'"c OrElse sql(i) = "["c OrElse sql(i) = """"c Then
                Dim close = sql.IndexOf(If(sql(i) = "["c, "]"c, sql(i)), i + 1)
                If close < 0 Then close = sql.Length - 1
                current.Append(sql, i, close - i + 1)
                i = close
            Else
                current.Append(sql(i))
            End If
            i += 1
        End While
        Return statements
    End Function

    Sub Done(w As BinaryWriter, token As Integer, status As Integer, command As Integer, count As Long)
        w.Write(CByte(token)) : w.Write(CShort(status)) : w.Write(CShort(command)) : w.Write(count)
    End Sub

    Sub EnvChange(w As BinaryWriter, type As Integer, newValue As String, oldValue As String)
        w.Write(CByte(&HE3)) : w.Write(CShort(3 + 2 * (newValue.Length + oldValue.Length)))
        w.Write(CByte(type)) : BVarChar(w, newValue) : BVarChar(w, oldValue)
    End Sub

    Sub BVarChar(w As BinaryWriter, text As String)
        w.Write(CByte(text.Length)) : w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

End Module
