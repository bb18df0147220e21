' Stand-in for SQL Server, which cannot run here: a small TDS server that hands each SQL batch to SQLite
' (Microsoft.Data.Sqlite) and answers with the real rows. It listens on this machine's loopback, port
' 1433 unless an argument names another, and fills one in-memory database at start from the .sql files
' named on the command line:  dotnet run --project stubs/SqlServer -- [port] schema.sql data.sql
Module TdsServer

    Private ReadOnly Database As New SqliteConnection("Data Source=:memory:")

    Sub Main(ByVal args As String())
        Dim port As Integer = 1433
        Database.Open()
        For Each arg As String In args
            If IsNumeric(arg) Then
                port = CInt(arg)
            Else
                Using command As New SqliteCommand(DayMonthYear(File.ReadAllText(arg)), Database)
                    command.ExecuteNonQuery()
                End Using
            End If
        Next
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Listening on port " & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim serving As New Threading.Thread(Sub() Serve(client)) With {.IsBackground = True}
            serving.Start()
        Loop
    End Sub

    ''' <summary>Answers one client: PRELOGIN without encryption, LOGIN7 (any login is taken), then SQL batches.</summary>
    Private Sub Serve(ByVal client As TcpClient)
        Dim packetSize As Integer = 4096
        Using client
            Dim stream As NetworkStream = client.GetStream()
            Try
                Do
                    Dim type As Byte
                    Dim message As Byte() = ReadMessage(stream, type)
                    ' Only PRELOGIN, LOGIN7 and SQL batch messages get an answer. Any other type,
                    ' such as the RPC request that SqlClient sends for a command with parameters,
                    ' is read and dropped without a reply, whereas SQL Server answers it.
                    Select Case type
                        Case &H12
                            Send(stream, New Byte() {0, 0, 26, 0, 6, 1, 0, 32, 0, 1, 2, 0, 33, 0, 1, 3, 0, 34, 0, 0, 4, 0, 34, 0, 1, &HFF, 15, 0, 0, 0, 0, 0, 2, 0, 0}, packetSize)
                        Case &H10
                            ' The database named in the login is ignored, and every connection
                            ' reaches the one SQLite database, where SQL Server would switch to
                            ' the named database or refuse the login.
                            packetSize = BitConverter.ToInt32(message, 8)
                            Send(stream, LoginAnswer(packetSize), packetSize)
                        Case &H1
                            Dim headers As Integer = BitConverter.ToInt32(message, 0)
                            Send(stream, Answer(Encoding.Unicode.GetString(message, headers, message.Length - headers)), packetSize)
                    End Select
                Loop
            Catch ex As IOException
            End Try
        End Using
    End Sub

    ''' <summary>Reads one message, which may span several packets; the last has status bit 1.</summary>
    Private Function ReadMessage(ByVal stream As Stream, ByRef type As Byte) As Byte()
        Dim message As New MemoryStream
        Dim header(7) As Byte
        Do
            stream.ReadExactly(header)
            type = header(0)
            Dim body(header(2) * 256 + header(3) - 9) As Byte
            stream.ReadExactly(body)
            message.Write(body)
        Loop Until (header(1) And 1) = 1
        Return message.ToArray()
    End Function

    Private Sub Send(ByVal stream As Stream, ByVal payload As Byte(), ByVal packetSize As Integer)
        Dim offset As Integer = 0
        Dim packetId As Byte = 1
        Do
            Dim count As Integer = Math.Min(packetSize - 8, payload.Length - offset)
            Dim last As Boolean = offset + count = payload.Length
            stream.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((count + 8) >> 8), CByte((count + 8) And 255), 0, 0, packetId, 0}, 0, 8)
            stream.Write(payload, offset, count)
            offset += count
            packetId = CByte((packetId + 1) Mod 256)
        Loop Until offset = payload.Length
    End Sub

    Private Function LoginAnswer(ByVal packetSize As Integer) As Byte()
        Dim name As String = "SQL Server stand-in"
        Dim size As String = packetSize.ToString()
        Dim w As New BinaryWriter(New MemoryStream)
        w.Write(CByte(&HAD))
        w.Write(CUShort(1 + 4 + 1 + name.Length * 2 + 4))
        w.Write(New Byte() {1, &H74, 0, 0, 4})
        VarChar(w, name)
        w.Write(New Byte() {15, 0, 0, 0})
        w.Write(CByte(&HE3))
        w.Write(CUShort(1 + 1 + size.Length * 2 + 1 + 8))
        w.Write(CByte(4))
        VarChar(w, size)
        VarChar(w, "4096")
        Done(w, 0, 0)
        Return CType(w.BaseStream, MemoryStream).ToArray()
    End Function

    ''' <summary>Runs a batch in SQLite: each result set as COLMETADATA, ROWs and DONE; an ERROR token where it fails.</summary>
    Private Function Answer(ByVal sql As String) As Byte()
        Dim w As New BinaryWriter(New MemoryStream)
        SyncLock Database
            Try
                Using command As New SqliteCommand(DayMonthYear(sql), Database), reader As SqliteDataReader = command.ExecuteReader()
                    Dim pending As Long = -1
                    Do
                        If reader.FieldCount > 0 Then
                            If pending >= 0 Then Done(w, &H11, pending)
                            pending = ResultSet(w, reader)
                        End If
                    Loop While reader.NextResult()
                    Done(w, &H10, If(pending >= 0, pending, reader.RecordsAffected))
                End Using
            Catch ex As Exception
                Dim text As Byte() = Encoding.Unicode.GetBytes(ex.Message)
                ' A failure anywhere in the batch throws away the result sets already written and
                ' sends only this error, always as number 50000 with severity 16. SQL Server keeps
                ' the earlier results and reports each error under its own number.
                w = New BinaryWriter(New MemoryStream)
                w.Write(CByte(&HAA))
                w.Write(CUShort(4 + 1 + 1 + 2 + text.Length + 1 + 4 + 1 + 4))
                w.Write(50000)
                w.Write(New Byte() {1, 16})
                w.Write(CUShort(text.Length \ 2))
                w.Write(text)
                VarChar(w, "DB")
                w.Write(CByte(0))
                w.Write(1)
                Done(w, 2, 0)
            End Try
        End SyncLock
        Return CType(w.BaseStream, MemoryStream).ToArray()
    End Function

    ''' <summary>Writes one result set, its column types after the declared types, and returns its row count.</summary>
    Private Function ResultSet(ByVal w As BinaryWriter, ByVal reader As SqliteDataReader) As Long
        Dim kinds(reader.FieldCount - 1) As String
        w.Write(CByte(&H81))
        w.Write(CUShort(reader.FieldCount))
        For i As Integer = 0 To reader.FieldCount - 1
            kinds(i) = Kind(reader.GetDataTypeName(i))
            w.Write(0)
            w.Write(CUShort(1))
            Select Case kinds(i)
                Case "bit" : w.Write(New Byte() {&H68, 1})
                Case "int" : w.Write(New Byte() {&H26, 4})
                Case "bigint" : w.Write(New Byte() {&H26, 8})
                Case "float" : w.Write(New Byte() {&H6D, 8})
                Case "datetime" : w.Write(New Byte() {&H6F, 8})
                ' Any other declared type, such as decimal or money, goes out as nvarchar text,
                ' where SQL Server sends the column in its own type.
                Case Else : w.Write(New Byte() {&HE7, &H40, &H1F, 9, 4, &HD0, 0, &H34})
            End Select
            VarChar(w, reader.GetName(i))
        Next
        Dim count As Long = 0
        While reader.Read()
            w.Write(CByte(&HD1))
            For i As Integer = 0 To reader.FieldCount - 1
                Dim value As Object = reader.GetValue(i)
                If IsDBNull(value) Then
                    If kinds(i) = "nvarchar" Then w.Write(UShort.MaxValue) Else w.Write(CByte(0))
                    Continue For
                End If
                Select Case kinds(i)
                    Case "bit" : w.Write(New Byte() {1, CByte(If(Convert.ToInt64(value) <> 0, 1, 0))})
                    Case "int" : w.Write(CByte(4)) : w.Write(Convert.ToInt32(value))
                    Case "bigint" : w.Write(CByte(8)) : w.Write(Convert.ToInt64(value))
                    Case "float" : w.Write(CByte(8)) : w.Write(Convert.ToDouble(value))
                    Case "datetime"
                        Dim moment As Date = Date.Parse(CStr(value), Globalization.CultureInfo.InvariantCulture)
                        w.Write(CByte(8))
                        w.Write((moment.Date - New Date(1900, 1, 1)).Days)
                        w.Write(CInt(Math.Round(moment.TimeOfDay.TotalMilliseconds * 0.3)))
                    Case Else
                        Dim text As Byte() = Encoding.Unicode.GetBytes(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture))
                        w.Write(CUShort(text.Length))
                        w.Write(text)
                End Select
            Next
            count += 1
        End While
        Return count
    End Function

    ''' <summary>The column's declared type; a column with none goes by what its first row holds.</summary>
    Private Function Kind(ByVal declared As String) As String
        declared = declared.ToLowerInvariant()
        If declared = "bit" OrElse declared = "int" Then Return declared
        If declared.Contains("int") Then Return "bigint"
        If declared.Contains("date") Then Return "datetime"
        If declared = "float" OrElse declared = "real" Then Return "float"
        Return "nvarchar"
    End Function

    Private Sub Done(ByVal w As BinaryWriter, ByVal status As UShort, ByVal count As Long)
        w.Write(CByte(&HFD))
        w.Write(status)
        w.Write(CUShort(0))
        w.Write(count)
    End Sub

    Private Sub VarChar(ByVal w As BinaryWriter, ByVal text As String)
        w.Write(CByte(text.Length))
        w.Write(Encoding.Unicode.GetBytes(text))
    End Sub

    ''' <summary>A string literal written dd/MM/yyyy stands for that date, as with SQL Server's day-month-year format.</summary>
    Private Function DayMonthYear(ByVal sql As String) As String
        Return Regex.Replace(sql, "'(\d{1,2})/(\d{1,2})/(\d{4})'", Function(m) "'" & m.Groups(3).Value & "-" & m.Groups(2).Value.PadLeft(2, "0"c) & "-" & m.Groups(1).Value.PadLeft(2, "0"c) & "'")
    End Function

End Module
