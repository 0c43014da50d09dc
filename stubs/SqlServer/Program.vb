' Stand-in for SQL Server, for running LIS where no SQL Server can be had. It listens on 127.0.0.1
' (port 1433, or the one given with --port) and speaks the part of TDS 7.4 that System.Data.SqlClient
' uses for LIS: PRELOGIN without encryption, LOGIN7 for any SQL login (sign-in is not rebuilt), SQL
' batches, and sp_executesql RPCs with int, bigint, nvarchar, varchar, date and datetime parameters.
' The SQL runs in SQLite on the data file named first on the command line, with the dbo schema
' prefix dropped so that [dbo].[BOOKINFO], dbo.BOOKINFO and BOOKINFO name the same table, and the
' N of N'...' literals dropped.
' SQL files named after the data file run at start.
'
' Usage: SqlServer <data file> [<sql file> ...] [--port <port>]

Module Program
    Sub Main(args As String())
        Dim port = 1433
        Dim files As New List(Of String)
        Dim i = 0
        While i < args.Length
            If args(i) = "--port" Then
                i += 1
                port = CInt(args(i))
            Else
                files.Add(args(i))
            End If
            i += 1
        End While
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Dim database As New Database(files(0))
        For Each file In files.Skip(1)
            Dim failure = database.Execute(IO.File.ReadAllText(file), New Dictionary(Of String, Object), New TokenWriter(), False)
            If failure IsNot Nothing Then
                Console.Error.WriteLine(file & ": " & failure)
                Environment.Exit(1)
            End If
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port)
        Do
            Dim session As New Session(listener.AcceptTcpClient(), database)
            Dim thread As New Thread(AddressOf session.Run) With {.IsBackground = True}
            thread.Start()
        Loop
    End Sub
End Module

' The SQL collation sent to the client: SQL_Latin1_General_CP1_CI_AS, whose varchar code page is 1252.
Module Collation
    Public ReadOnly Bytes As Byte() = {&H9, &H4, &HD0, &H0, &H34}
    Public ReadOnly Property CodePage As Encoding
        Get
            Return Encoding.GetEncoding(1252)
        End Get
    End Property
End Module

' Writes TDS tokens, little-endian, into memory.
Class TokenWriter
    Inherits BinaryWriter

    Sub New()
        MyBase.New(New MemoryStream(), Encoding.Unicode)
    End Sub

    Function ToArray() As Byte()
        Return CType(BaseStream, MemoryStream).ToArray()
    End Function

    Sub WriteBVarchar(text As String)
        Write(CByte(text.Length))
        Write(Encoding.Unicode.GetBytes(text))
    End Sub

    ' A token whose body follows its USHORT length.
    Sub WriteToken(token As Byte, body As Action(Of TokenWriter))
        Dim content As New TokenWriter()
        body(content)
        Dim bytes = content.ToArray()
        Write(token)
        Write(CUShort(bytes.Length))
        Write(bytes)
    End Sub

    Sub WriteEnvChange(type As Byte, newValue As String, oldValue As String)
        WriteToken(&HE3, Sub(t)
                             t.Write(type)
                             t.WriteBVarchar(newValue)
                             t.WriteBVarchar(oldValue)
                         End Sub)
    End Sub

    Sub WriteDone(token As Byte, status As UShort, command As UShort, count As Long)
        Write(token)
        Write(status)
        Write(command)
        Write(count)
    End Sub

    Sub WriteError(number As Integer, message As String)
        WriteToken(&HAA, Sub(t)
                             t.Write(number)
                             t.Write(CByte(1))
                             t.Write(CByte(16))
                             t.Write(CUShort(message.Length))
                             t.Write(Encoding.Unicode.GetBytes(message))
                             t.WriteBVarchar("SqlServer")
                             t.WriteBVarchar("")
                             t.Write(1)
                         End Sub)
    End Sub
End Class

' One client connection: reads TDS messages and answers each one.
Class Session
    Private ReadOnly client As TcpClient
    Private ReadOnly stream As NetworkStream
    Private ReadOnly database As Database
    Private packetSize As Integer = 4096

    Sub New(client As TcpClient, database As Database)
        Me.client = client
        Me.stream = client.GetStream()
        Me.database = database
    End Sub

    Sub Run()
        Using client
            Try
                Do
                    Dim type As Byte
                    Dim message = Receive(type)
                    If message Is Nothing Then Exit Do
                    Select Case type
                        Case &H12
                            Send(PreLogin())
                        Case &H10
                            Send(Login(message))
                        Case &H1
                            Dim headers = BitConverter.ToInt32(message, 0)
                            Dim w As New TokenWriter()
                            database.Execute(Encoding.Unicode.GetString(message, headers, message.Length - headers), New Dictionary(Of String, Object), w, False)
                            Send(w.ToArray())
                        Case &H3
                            Send(Rpc(message))
                        ' Other request types, such as an attention that cancels a running request
                        ' or a transaction manager request, get an error here. SQL Server acts on
                        ' them.
                        Case Else
                            Dim w As New TokenWriter()
                            w.WriteError(50000, "TDS request type 0x" & type.ToString("X2") & " is not supported.")
                            w.WriteDone(&HFD, 2, 0, 0)
                            Send(w.ToArray())
                    End Select
                Loop
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is EndOfStreamException
            End Try
        End Using
    End Sub

    ' Reads the packets of one message up to the one marked end of message.
    Private Function Receive(ByRef type As Byte) As Byte()
        Dim message As New MemoryStream()
        Dim header(7) As Byte
        Do
            If stream.ReadAtLeast(header, 8, False) < 8 Then Return Nothing
            type = header(0)
            Dim body((header(2) * 256 + header(3)) - 9) As Byte
            stream.ReadExactly(body)
            message.Write(body)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Private Sub Send(payload As Byte())
        Dim offset = 0
        Dim packet As Byte = 1
        Do
            Dim length = Math.Min(packetSize - 8, payload.Length - offset)
            Dim last = offset + length = payload.Length
            ' The SPID bytes of every header are left 0, where SQL Server puts the session's id.
            Dim header As Byte() = {4, If(last, CByte(1), CByte(0)), CByte((length + 8) >> 8), CByte((length + 8) And &HFF), 0, 0, packet, 0}
            stream.Write(header)
            stream.Write(payload, offset, length)
            offset += length
            packet = CByte((packet + 1) Mod 256)
            If last Then Exit Do
        Loop
    End Sub

    Private Function PreLogin() As Byte()
        ' VERSION 13.0, ENCRYPTION not supported, INSTOPT matched, MARS off.
        Dim options = {(Token:=0, Data:=New Byte() {13, 0, 0, 0, 0, 0}), (Token:=1, Data:=New Byte() {2}),
                       (Token:=2, Data:=New Byte() {0}), (Token:=4, Data:=New Byte() {0})}
        Dim w As New TokenWriter()
        Dim offset = options.Length * 5 + 1
        For Each [option] In options
            w.Write(New Byte() {CByte([option].Token), CByte(offset >> 8), CByte(offset And &HFF), 0, CByte([option].Data.Length)})
            offset += [option].Data.Length
        Next
        w.Write(CByte(&HFF))
        For Each [option] In options
            w.Write([option].Data)
        Next
        Return w.ToArray()
    End Function

    Private Function Login(message As Byte()) As Byte()
        Dim requested = BitConverter.ToInt32(message, 8)
        If requested >= 512 AndAlso requested <= 32767 Then packetSize = requested
        Dim name = Encoding.Unicode.GetString(message, BitConverter.ToUInt16(message, 68), BitConverter.ToUInt16(message, 70) * 2)
        Dim w As New TokenWriter()
        ' Any database name the client asks for is accepted and announced as the current one. SQL
        ' Server refuses a login to a database that does not exist.
        w.WriteEnvChange(1, If(name = "", "master", name), "master")
        w.WriteToken(&HE3, Sub(t)
                               t.Write(CByte(7))
                               t.Write(CByte(Collation.Bytes.Length))
                               t.Write(Collation.Bytes)
                               t.Write(CByte(0))
                           End Sub)
        w.WriteEnvChange(4, packetSize.ToString(), "4096")
        w.WriteToken(&HAD, Sub(t)
                               t.Write(CByte(1))
                               t.Write(New Byte() {&H74, 0, 0, 4})
                               t.WriteBVarchar("SQL Server stand-in")
                               t.Write(New Byte() {13, 0, 0, 0})
                           End Sub)
        w.WriteDone(&HFD, 0, 0, 0)
        Return w.ToArray()
    End Function

    ' An RPC request: sp_executesql with the statement, the parameter declarations, then the values.
    Private Function Rpc(message As Byte()) As Byte()
        Dim w As New TokenWriter()
        Try
            Dim r As New BinaryReader(New MemoryStream(message), Encoding.Unicode)
            r.BaseStream.Position = r.ReadInt32()
            Dim nameLength = r.ReadUInt16()
            Dim procedure = If(nameLength = &HFFFF, If(r.ReadUInt16() = 10, "sp_executesql", "?"), Encoding.Unicode.GetString(r.ReadBytes(nameLength * 2)))
            r.ReadUInt16()
            Dim values As New List(Of KeyValuePair(Of String, Object))
            While r.BaseStream.Position < r.BaseStream.Length
                Dim name = Encoding.Unicode.GetString(r.ReadBytes(r.ReadByte() * 2))
                r.ReadByte()
                values.Add(New KeyValuePair(Of String, Object)(name, ReadValue(r)))
            End While
            If Not procedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("Only sp_executesql can be called, not " & procedure & ".")
            End If
            Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For Each value In values.Skip(2)
                parameters(value.Key) = value.Value
            Next
            database.Execute(CStr(values(0).Value), parameters, w, True)
        Catch ex As Exception When TypeOf ex Is NotSupportedException OrElse TypeOf ex Is EndOfStreamException
            w.WriteError(50000, ex.Message)
            w.WriteDone(&HFE, 2, 0, 0)
        End Try
        Return w.ToArray()
    End Function

    ' A parameter value; dates come back in the text form that they are stored in.
    Private Shared Function ReadValue(r As BinaryReader) As Object
        Dim type = r.ReadByte()
        Select Case type
            Case &H26
                r.ReadByte()
                Select Case r.ReadByte()
                    Case 0 : Return Nothing
                    Case 1 : Return r.ReadByte()
                    Case 2 : Return r.ReadInt16()
                    Case 4 : Return r.ReadInt32()
                    Case Else : Return r.ReadInt64()
                End Select
            Case &HE7, &HEF, &HA7, &HAF
                Dim maxLength = r.ReadUInt16()
                r.ReadBytes(5)
                Dim bytes As Byte()
                If maxLength = &HFFFF Then
                    bytes = ReadPartlyLengthPrefixed(r)
                Else
                    Dim length = r.ReadUInt16()
                    bytes = If(length = &HFFFF, Nothing, r.ReadBytes(length))
                End If
                If bytes Is Nothing Then Return Nothing
                Return If(type = &HE7 OrElse type = &HEF, Encoding.Unicode, Collation.CodePage).GetString(bytes)
            Case &H28
                If r.ReadByte() = 0 Then Return Nothing
                Dim b = r.ReadBytes(3)
                Return Date.MinValue.AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)).ToString("yyyy-MM-dd")
            Case &H6F
                r.ReadByte()
                If r.ReadByte() = 0 Then Return Nothing
                Dim days = r.ReadInt32()
                Return New Date(1900, 1, 1).AddDays(days).AddMilliseconds(r.ReadUInt32() * 10.0 / 3).ToString("yyyy-MM-dd HH:mm:ss.fff")
            Case Else
                Throw New NotSupportedException("TDS parameter type 0x" & type.ToString("X2") & " is not supported.")
        End Select
    End Function

    ' A (max) value: its total length, then chunks up to one of length 0.
    Private Shared Function ReadPartlyLengthPrefixed(r As BinaryReader) As Byte()
        If r.ReadUInt64() = &HFFFFFFFFFFFFFFFFUL Then Return Nothing
        Dim value As New MemoryStream()
        Do
            Dim length = r.ReadInt32()
            If length = 0 Then Return value.ToArray()
            value.Write(r.ReadBytes(length))
        Loop
    End Function
End Class

' The SQLite database behind every connection, one statement at a time.
Class Database
    Private ReadOnly connection As SqliteConnection

    Sub New(file As String)
        connection = New SqliteConnection("Data Source=" & file)
        connection.Open()
        Using command = connection.CreateCommand()
            command.CommandText = "PRAGMA foreign_keys = ON"
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' Runs each statement of the batch in turn and writes its rows and DONE; stops at the first
    ' failing one with an ERROR. Returns that error's message, or Nothing.
    Function Execute(sql As String, parameters As Dictionary(Of String, Object), w As TokenWriter, inProcedure As Boolean) As String
        Dim db = connection.Handle
        Dim rest = Regex.Replace(sql, "(?:\bN)?('[^']*')|(\[dbo\]|\bdbo)\.", Function(m) m.Groups(1).Value, RegexOptions.IgnoreCase)
        Dim ran = False
        ' All sessions share the one SQLite connection and run one batch at a time under this
        ' lock. So sessions are not kept apart from each other as SQL Server sessions are.
        SyncLock connection
            Do
                Dim statement As sqlite3_stmt = Nothing
                Dim failure As String = Nothing
                If raw.sqlite3_prepare_v2(db, rest, statement, rest) <> raw.SQLITE_OK Then
                    failure = raw.sqlite3_errmsg(db).utf8_to_string()
                ElseIf statement Is Nothing OrElse statement.IsInvalid Then
                    Exit Do
                Else
                    Try
                        failure = Run(db, statement, parameters, w, inProcedure)
                        ran = True
                    Finally
                        statement.Dispose()
                    End Try
                End If
                If failure IsNot Nothing Then
                    ' The error number is SQLite's extended result code, not a SQL Server number
                    ' such as 2627 for a duplicate primary key or 547 for a foreign key conflict.
                    ' So SqlException.Number shows SQLite's codes.
                    w.WriteError(raw.sqlite3_extended_errcode(db), failure)
                    w.WriteDone(If(inProcedure, CByte(&HFE), CByte(&HFD)), 2, 0, 0)
                    Return failure
                End If
            Loop While rest <> ""
        End SyncLock
        If inProcedure Then
            w.Write(CByte(&H79))
            w.Write(0)
            w.WriteDone(&HFE, 0, 0, 0)
        ElseIf ran Then
            ' The last statement's DONE ends the answer: clear DONE_MORE in its status, 12 bytes from the end.
            Dim buffer = CType(w.BaseStream, MemoryStream).GetBuffer()
            Dim status = CInt(w.BaseStream.Length) - 12
            buffer(status) = CByte(buffer(status) And Not 1)
        Else
            w.WriteDone(&HFD, 0, 0, 0)
        End If
        Return Nothing
    End Function

    Private Shared Function Run(db As sqlite3, statement As sqlite3_stmt, parameters As Dictionary(Of String, Object), w As TokenWriter, inProcedure As Boolean) As String
        For i = 1 To raw.sqlite3_bind_parameter_count(statement)
            Dim name = raw.sqlite3_bind_parameter_name(statement, i).utf8_to_string()
            Dim value As Object = Nothing
            If name Is Nothing OrElse Not parameters.TryGetValue(name, value) Then Return "Must declare the scalar variable """ & name & """."
            If value Is Nothing Then
                raw.sqlite3_bind_null(statement, i)
            ElseIf TypeOf value Is String Then
                raw.sqlite3_bind_text(statement, i, CStr(value))
            Else
                raw.sqlite3_bind_int64(statement, i, CLng(value))
            End If
        Next
        Dim rc = raw.sqlite3_step(statement)
        Dim columns = raw.sqlite3_column_count(statement)
        Dim kinds(columns - 1) As String
        If columns > 0 Then
            w.Write(CByte(&H81))
            w.Write(CUShort(columns))
            For i = 0 To columns - 1
                Dim declared = raw.sqlite3_column_decltype(statement, i).utf8_to_string()
                Dim size As Integer = 0
                kinds(i) = KindOf(declared, If(rc = raw.SQLITE_ROW, raw.sqlite3_column_type(statement, i), raw.SQLITE_NULL), size)
                ' Each column is described with user type 0 and flags 1, nullable with no identity
                ' or other flags, whatever the table declares. SQL Server sends each column's real
                ' nullability.
                w.Write(0)
                w.Write(CUShort(1))
                Select Case kinds(i)
                    Case "int" : w.Write(New Byte() {&H26, 4})
                    Case "bigint" : w.Write(New Byte() {&H26, 8})
                    Case "float" : w.Write(New Byte() {&H6D, 8})
                    Case "date" : w.Write(CByte(&H28))
                    Case "datetime" : w.Write(New Byte() {&H6F, 8})
                    Case Else
                        w.Write(If(kinds(i) = "varchar", CByte(&HA7), CByte(&HE7)))
                        w.Write(CUShort(size))
                        w.Write(Collation.Bytes)
                End Select
                w.WriteBVarchar(raw.sqlite3_column_name(statement, i).utf8_to_string())
            Next
        End If
        Dim rows = 0L
        While rc = raw.SQLITE_ROW
            w.Write(CByte(&HD1))
            For i = 0 To columns - 1
                WriteValue(w, statement, i, kinds(i))
            Next
            rows += 1
            rc = raw.sqlite3_step(statement)
        End While
        If rc <> raw.SQLITE_DONE Then Return raw.sqlite3_errmsg(db).utf8_to_string()
        Dim kind = Regex.Match(raw.sqlite3_sql(statement).utf8_to_string(), "^\s*(\w+)").Groups(1).Value.ToUpperInvariant()
        Dim command = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, kind)
        Dim token = If(inProcedure, CByte(&HFF), CByte(&HFD))
        ' DONE_MORE and DONE_COUNT, with the statement's command: SELECT, INSERT, DELETE or UPDATE.
        If kind = "SELECT" Then
            w.WriteDone(token, &H11, &HC1, rows)
        ElseIf command >= 0 Then
            w.WriteDone(token, &H11, CUShort(&HC3 + command), raw.sqlite3_changes(db))
        Else
            w.WriteDone(token, 1, 0, 0)
        End If
        Return Nothing
    End Function

    ' The TDS type for a column, from its declared type, or else from the type of its first value.
    Private Shared Function KindOf(declared As String, storage As Integer, ByRef size As Integer) As String
        Dim t = If(declared, "").ToUpperInvariant()
        Dim length = Regex.Match(t, "\((\d+)\)")
        size = 8000
        If t = "" Then
            Return If(storage = raw.SQLITE_INTEGER, "bigint", If(storage = raw.SQLITE_FLOAT, "float", "nvarchar"))
        ElseIf t = "INT" Then
            Return "int"
        ElseIf t.Contains("INT") Then
            Return "bigint"
        ElseIf t = "DATE" Then
            Return "date"
        ElseIf t.StartsWith("DATETIME") Then
            Return "datetime"
        ElseIf t.Contains("REAL") OrElse t.Contains("FLOA") OrElse t.Contains("DOUB") Then
            Return "float"
        ElseIf t.StartsWith("VARCHAR") OrElse t.StartsWith("CHAR") Then
            If length.Success Then size = Math.Min(8000, CInt(length.Groups(1).Value))
            Return "varchar"
        End If
        If length.Success Then size = Math.Min(8000, CInt(length.Groups(1).Value) * 2)
        Return "nvarchar"
    End Function

    Private Shared Sub WriteValue(w As TokenWriter, statement As sqlite3_stmt, i As Integer, kind As String)
        Dim isNull = raw.sqlite3_column_type(statement, i) = raw.SQLITE_NULL
        Select Case kind
            Case "int", "bigint", "float", "date", "datetime"
                If isNull Then
                    w.Write(CByte(0))
                    Return
                End If
        End Select
        Select Case kind
            Case "int"
                w.Write(CByte(4))
                w.Write(CInt(raw.sqlite3_column_int64(statement, i)))
            Case "bigint"
                w.Write(CByte(8))
                w.Write(raw.sqlite3_column_int64(statement, i))
            Case "float"
                w.Write(CByte(8))
                w.Write(raw.sqlite3_column_double(statement, i))
            Case "date"
                Dim days = (Date.Parse(raw.sqlite3_column_text(statement, i).utf8_to_string(), CultureInfo.InvariantCulture).Date - Date.MinValue).Days
                w.Write(New Byte() {3, CByte(days And &HFF), CByte((days >> 8) And &HFF), CByte(days >> 16)})
            Case "datetime"
                Dim value = Date.Parse(raw.sqlite3_column_text(statement, i).utf8_to_string(), CultureInfo.InvariantCulture)
                w.Write(CByte(8))
                w.Write((value.Date - New Date(1900, 1, 1)).Days)
                w.Write(CUInt(Math.Round(value.TimeOfDay.TotalMilliseconds * 3 / 10)))
            Case Else
                If isNull Then
                    w.Write(CUShort(&HFFFF))
                    Return
                End If
                Dim bytes = If(kind = "varchar", Collation.CodePage, Encoding.Unicode).GetBytes(raw.sqlite3_column_text(statement, i).utf8_to_string())
                w.Write(CUShort(bytes.Length))
                w.Write(bytes)
        End Select
    End Sub
End Class
