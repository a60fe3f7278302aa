' Stand-in for Microsoft SQL Server, for the program's SQL data service on a machine that has none.
' It listens on 127.0.0.1, speaks the part of TDS that a SqlClient uses (PRELOGIN without
' encryption, LOGIN7 with SQL authentication, SQL batches, RPC sp_executesql, result rows, errors)
' and runs exactly the statements that DataService sends, handing the storage on to SQLite: one
' database file per SQL database, in the folder given at start.
'   mono SqlStub.exe <port> <folder> <user> <password>
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Mono.Data.Sqlite

Module SqlStub
    Private Folder As String
    Private LoginUser As String
    Private LoginPassword As String
    ''' <summary>
    ''' Statements run one at a time, so SQLite never meets two writers.
    ''' </summary>
    Private ReadOnly Gate As New Object
    Private ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}

    Sub Main(ByVal Args() As String)
        Folder = Args(1)
        LoginUser = Args(2)
        LoginPassword = Args(3)
        Directory.CreateDirectory(Folder)
        Dim Listener As New TcpListener(IPAddress.Loopback, CInt(Args(0)))
        Listener.Start()
        Console.WriteLine("SqlStub listening on 127.0.0.1," & Args(0))
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim Worker As New Thread(Sub() Serve(Client))
            Worker.IsBackground = True
            Worker.Start()
        Loop
    End Sub

    ''' <summary>
    ''' One client connection: its login, then its requests until it hangs up.
    ''' </summary>
    Private Sub Serve(ByVal Client As TcpClient)
        Dim Stream As NetworkStream = Client.GetStream()
        Dim Database As String = "master"
        Dim MessageType As Byte
        Dim Message() As Byte
        Try
            Do
                Message = ReadMessage(Stream, MessageType)
                If IsNothing(Message) Then Exit Do
                Select Case MessageType
                    Case &H12
                        Send(Stream, PreLoginAnswer())
                    Case &H10
                        Dim Answer As New MemoryStream
                        If Not Login(Message, Database, Answer) Then
                            Send(Stream, Answer.ToArray())
                            Exit Do
                        End If
                        Send(Stream, Answer.ToArray())
                    Case &H1
                        Dim Skip As Integer = BitConverter.ToInt32(Message, 0)
                        Send(Stream, Run(Encoding.Unicode.GetString(Message, Skip, Message.Length - Skip), New Dictionary(Of String, Object), Database, False))
                    Case &H3
                        Send(Stream, RunProcedure(Message, Database))
                    Case &H6
                        ' An attention is acknowledged at once and nothing is cancelled here.
                        ' Requests run to the end before the next message is read, whereas SQL
                        ' Server stops the request in progress.
                        Send(Stream, Done(&HFD, &H20, 0))
                    Case Else
                        Send(Stream, Failure(102, "The stand-in server does not take messages of type " & MessageType & ".", &HFD))
                End Select
            Loop
        Catch ex As IOException
        Finally
            Client.Close()
        End Try
    End Sub

#Region "Packets"
    Private Function ReadMessage(ByVal Stream As NetworkStream, ByRef MessageType As Byte) As Byte()
        Dim Body As New MemoryStream
        Dim Header(7) As Byte
        Do
            If Not ReadExactly(Stream, Header, 8) Then Return Nothing
            MessageType = Header(0)
            Dim Length As Integer = Header(2) * 256 + Header(3) - 8
            Dim Part(Length - 1) As Byte
            If Not ReadExactly(Stream, Part, Length) Then Return Nothing
            Body.Write(Part, 0, Length)
            If (Header(1) And 1) = 1 Then Return Body.ToArray()
        Loop
    End Function

    Private Function ReadExactly(ByVal Stream As NetworkStream, ByVal Buffer() As Byte, ByVal Count As Integer) As Boolean
        Dim Got As Integer = 0
        Do While Got < Count
            Dim N As Integer = Stream.Read(Buffer, Got, Count - Got)
            If N = 0 Then Return False
            Got += N
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Sends a reply as tabular-result packets of at most 4096 bytes.
    ''' </summary>
    Private Sub Send(ByVal Stream As NetworkStream, ByVal Reply() As Byte)
        Dim Offset As Integer = 0
        Dim PacketNumber As Byte = 1
        Do
            Dim Size As Integer = Math.Min(4096 - 8, Reply.Length - Offset)
            Dim Packet(Size + 7) As Byte
            Packet(0) = &H4
            Packet(1) = If(Offset + Size >= Reply.Length, CByte(1), CByte(0))
            Packet(2) = CByte((Size + 8) \ 256)
            Packet(3) = CByte((Size + 8) Mod 256)
            Packet(6) = PacketNumber
            Array.Copy(Reply, Offset, Packet, 8, Size)
            Stream.Write(Packet, 0, Packet.Length)
            Offset += Size
            PacketNumber = CByte((PacketNumber + 1) Mod 256)
        Loop While Offset < Reply.Length
    End Sub

    Private Function PreLoginAnswer() As Byte()
        ' VERSION, ENCRYPTION (not supported), INSTOPT and MARS, then their values.
        Return New Byte() {&H0, 0, 21, 0, 6, &H1, 0, 27, 0, 1, &H2, 0, 28, 0, 1, &H4, 0, 29, 0, 1, &HFF,
                           9, 0, 0, 0, 0, 0, &H2, &H0, &H0}
    End Function
#End Region

#Region "Login"
    Private Function Login(ByVal L() As Byte, ByRef Database As String, ByVal Answer As MemoryStream) As Boolean
        Dim User As String = LoginString(L, 40)
        Dim Scrambled As Integer = BitConverter.ToUInt16(L, 44)
        Dim PasswordBytes(BitConverter.ToUInt16(L, 46) * 2 - 1) As Byte
        For i As Integer = 0 To PasswordBytes.Length - 1
            Dim B As Integer = L(Scrambled + i) Xor &HA5
            PasswordBytes(i) = CByte(((B And &HF) << 4) Or (B >> 4))
        Next
        Dim Password As String = Encoding.Unicode.GetString(PasswordBytes)
        ' A login that asks for integrated Windows authentication is always refused here with
        ' 18452, whereas SQL Server can accept such logins. Only the one user and password given
        ' at start get in.
        If (L(25) And &H80) <> 0 Then
            Dim F() As Byte = Failure(18452, "Login failed. The login is from an untrusted domain and cannot be used with Windows authentication.", &HFD)
            Answer.Write(F, 0, F.Length)
            Return False
        End If
        If User <> LoginUser Or Password <> LoginPassword Then
            Dim F() As Byte = Failure(18456, "Login failed for user '" & User & "'.", &HFD)
            Answer.Write(F, 0, F.Length)
            Return False
        End If
        Dim Wanted As String = LoginString(L, 68)
        If Wanted <> "" Then Database = Wanted
        If Not DatabaseExists(Database) Then
            Dim F() As Byte = Failure(4060, "Cannot open database """ & Database & """ requested by the login. The login failed.", &HFD)
            Answer.Write(F, 0, F.Length)
            Return False
        End If

        Dim W As New BinaryWriter(Answer)
        Dim Name() As Byte = Encoding.Unicode.GetBytes("SqlStub")
        W.Write(CByte(&HAD))
        W.Write(CUShort(1 + 4 + 1 + Name.Length + 4))
        W.Write(CByte(1))
        W.Write(New Byte() {&H74, 0, 0, &H4})
        W.Write(CByte(Name.Length \ 2))
        W.Write(Name)
        W.Write(New Byte() {9, 0, 0, 0})
        EnvChange(W, 1, Encoding.Unicode.GetBytes(Database), True)
        EnvChange(W, 7, Collation, False)
        EnvChange(W, 4, Encoding.Unicode.GetBytes("4096"), True)
        W.Write(Done(&HFD, 0, 0))
        Return True
    End Function

    Private Function LoginString(ByVal L() As Byte, ByVal At As Integer) As String
        Return Encoding.Unicode.GetString(L, BitConverter.ToUInt16(L, At), BitConverter.ToUInt16(L, At + 2) * 2)
    End Function

    Private Sub EnvChange(ByVal W As BinaryWriter, ByVal Kind As Byte, ByVal Value() As Byte, ByVal IsText As Boolean)
        W.Write(CByte(&HE3))
        W.Write(CUShort(1 + 1 + Value.Length + 1))
        W.Write(Kind)
        W.Write(CByte(If(IsText, Value.Length \ 2, Value.Length)))
        W.Write(Value)
        W.Write(CByte(0))
    End Sub
#End Region

#Region "Requests"
    ''' <summary>
    ''' An RPC request: sp_executesql with its statement, its parameter list and the values.
    ''' </summary>
    Private Function RunProcedure(ByVal M() As Byte, ByVal Database As String) As Byte()
        Dim R As New BinaryReader(New MemoryStream(M))
        R.ReadBytes(R.ReadInt32() - 4)
        Dim NameLength As UShort = R.ReadUInt16()
        Dim ProcedureId As Integer = -1
        Dim ProcedureName As String = ""
        If NameLength = &HFFFF Then
            ProcedureId = R.ReadUInt16()
        Else
            ProcedureName = Encoding.Unicode.GetString(R.ReadBytes(NameLength * 2))
        End If
        ' Only sp_executesql, given by name or by id 10, is run. Any other procedure gets 2812
        ' here, whereas SQL Server runs any stored procedure that exists.
        If ProcedureId <> 10 And ProcedureName.ToLower() <> "sp_executesql" Then
            Return Failure(2812, "Could not find stored procedure '" & ProcedureName & "'.", &HFE)
        End If
        R.ReadUInt16()
        Dim Values As New List(Of Object)
        Dim Names As New List(Of String)
        Do While R.BaseStream.Position < R.BaseStream.Length
            Names.Add(Encoding.Unicode.GetString(R.ReadBytes(R.ReadByte() * 2)))
            R.ReadByte()
            Values.Add(ReadValue(R))
        Loop
        Dim Parameters As New Dictionary(Of String, Object)
        For i As Integer = 2 To Values.Count - 1
            Parameters(Names(i)) = Values(i)
        Next
        Return Run(CStr(Values(0)), Parameters, Database, True)
    End Function

    Private Function ReadValue(ByVal R As BinaryReader) As Object
        Dim Kind As Byte = R.ReadByte()
        Select Case Kind
            Case &HE7, &HA7
                Dim MaxLength As UShort = R.ReadUInt16()
                R.ReadBytes(5)
                Dim Data() As Byte
                If MaxLength = &HFFFF Then
                    Dim Total As ULong = R.ReadUInt64()
                    If Total = ULong.MaxValue Then Return DBNull.Value
                    Dim Body As New MemoryStream
                    Do
                        Dim Chunk As Integer = R.ReadInt32()
                        If Chunk = 0 Then Exit Do
                        Body.Write(R.ReadBytes(Chunk), 0, Chunk)
                    Loop
                    Data = Body.ToArray()
                Else
                    Dim Length As UShort = R.ReadUInt16()
                    If Length = &HFFFF Then Return DBNull.Value
                    Data = R.ReadBytes(Length)
                End If
                If Kind = &HE7 Then Return Encoding.Unicode.GetString(Data)
                Return Encoding.GetEncoding(1252).GetString(Data)
            Case &H26
                R.ReadByte()
                Select Case R.ReadByte()
                    Case 0 : Return DBNull.Value
                    Case 1 : Return CLng(R.ReadByte())
                    Case 2 : Return CLng(R.ReadInt16())
                    Case 4 : Return CLng(R.ReadInt32())
                    Case Else : Return R.ReadInt64()
                End Select
            Case Else
                Throw New NotSupportedException("parameter type " & Kind)
        End Select
    End Function

    ''' <summary>
    ''' Runs one statement of those DataService sends and answers with its rows or its count.
    ''' </summary>
    Private Function Run(ByVal Statement As String, ByVal Parameters As Dictionary(Of String, Object), ByVal Database As String, ByVal InProcedure As Boolean) As Byte()
        Dim Sql As String = Statement.Trim().TrimEnd(";"c).Trim()
        Dim DoneToken As Byte = If(InProcedure, CByte(&HFF), CByte(&HFD))
        Dim M As Match
        Try
            SyncLock Gate
                M = Regex.Match(Sql, "^CREATE\s+DATABASE\s+\[(.+)\]$", RegexOptions.IgnoreCase)
                If M.Success Then
                    Dim Name As String = M.Groups(1).Value.Replace("]]", "]")
                    If DatabaseExists(Name) Then Return Finish(Failure(1801, "Database '" & Name & "' already exists. Choose a different database name.", DoneToken), InProcedure)
                    ' CREATE DATABASE only makes an empty SQLite file. The pattern needs the
                    ' bracketed name to end the statement, so options after it are not taken,
                    ' unlike SQL Server.
                    SqliteConnection.CreateFile(DatabaseFile(Name))
                    Return Finish(Done(DoneToken, 0, 0), InProcedure)
                End If

                If Regex.IsMatch(Sql, "^SELECT\s+NAME\s+FROM\s+SYSDATABASES$", RegexOptions.IgnoreCase) Then
                    Dim Rows As New List(Of Object())
                    ' The list holds master plus one name per .db file in the folder. SQL Server's
                    ' sysdatabases also lists its other system databases, such as tempdb and msdb.
                    Rows.Add(New Object() {"master"})
                    For Each FileName As String In Directory.GetFiles(Folder, "*.db")
                        If Path.GetFileNameWithoutExtension(FileName) <> "master" Then Rows.Add(New Object() {Path.GetFileNameWithoutExtension(FileName)})
                    Next
                    Return Finish(ResultSet({"name"}, Rows, DoneToken), InProcedure)
                End If

                Using Connection As New SqliteConnection("Data Source=" & DatabaseFile(Database) & ";Version=3")
                    Connection.Open()
                    If Regex.IsMatch(Sql, "^CREATE\s+TABLE\s+\[", RegexOptions.IgnoreCase) Then
                        Sql = Regex.Replace(Sql, "INT\s+PRIMARY\s+KEY\s+IDENTITY\s*\(1,1\)", "INTEGER PRIMARY KEY AUTOINCREMENT", RegexOptions.IgnoreCase)
                        Sql = Regex.Replace(Sql, "\(\s*MAX\s*\)", "", RegexOptions.IgnoreCase)
                        ' Dates come as text in the culture of the client and are kept as that text.
                        Sql = Regex.Replace(Sql, "\bDATETIME\b", "TEXT", RegexOptions.IgnoreCase)
                        Execute(Connection, Sql, Parameters)
                        Return Finish(Done(DoneToken, 0, 0), InProcedure)
                    End If

                    M = Regex.Match(Sql, "^IF\s+EXISTS\s*\(", RegexOptions.IgnoreCase)
                    If M.Success Then
                        Dim Close As Integer = Closing(Sql, M.Length)
                        Dim Test As String = Sql.Substring(M.Length, Close - M.Length)
                        Dim Rest As String = Sql.Substring(Close + 1)
                        Dim ElseAt As Integer = Outside(Rest, "ELSE")
                        ' IF EXISTS runs only with a SELECT test and an ELSE. The chosen branch
                        ' must be an UPDATE when a row is found, or an INSERT INTO when none is.
                        ' SQL Server takes any statements in either branch.
                        If Not Regex.IsMatch(Test, "^\s*SELECT\s", RegexOptions.IgnoreCase) Or ElseAt < 0 Then Return Finish(Unknown(Statement, DoneToken), InProcedure)
                        Dim Found As Boolean
                        Using Reader As SqliteDataReader = Command(Connection, Test, Parameters).ExecuteReader()
                            Found = Reader.Read()
                        End Using
                        Dim Chosen As String = If(Found, Rest.Substring(0, ElseAt), Rest.Substring(ElseAt + 4)).Trim()
                        If Not Regex.IsMatch(Chosen, If(Found, "^UPDATE\s", "^INSERT\s+INTO\s"), RegexOptions.IgnoreCase) Then Return Finish(Unknown(Statement, DoneToken), InProcedure)
                        Return Finish(Done(DoneToken, &H10, Execute(Connection, Chosen, Parameters)), InProcedure)
                    End If

                    If Regex.IsMatch(Sql, "^SELECT\s+(\*|COUNT\(ID\)\s+AS\s+RECCOUNT)\s+FROM\s+\[", RegexOptions.IgnoreCase) Then
                        ' Only the '%' + @name + '%' form of concatenation becomes SQLite's ||.
                        ' Any other + between texts reaches SQLite unchanged.
                        Sql = Regex.Replace(Sql, "'%'\s*\+\s*(@\w+)\s*\+\s*'%'", "'%' || $1 || '%'")
                        Dim Columns As New List(Of String)
                        Dim Rows As New List(Of Object())
                        Using Reader As SqliteDataReader = Command(Connection, Sql, Parameters).ExecuteReader()
                            For i As Integer = 0 To Reader.FieldCount - 1
                                Columns.Add(Reader.GetName(i))
                            Next
                            Do While Reader.Read()
                                Dim Row(Reader.FieldCount - 1) As Object
                                Reader.GetValues(Row)
                                Rows.Add(Row)
                            Loop
                        End Using
                        Return Finish(ResultSet(Columns.ToArray(), Rows, DoneToken), InProcedure)
                    End If
                End Using
            End SyncLock
            ' Statements of any other shape get error 102 here, whereas SQL Server would run them.
            Return Finish(Unknown(Statement, DoneToken), InProcedure)
        Catch ex As Exception
            ' Every failure, including those raised by SQLite, comes back as error 208 with
            ' SQLite's message, whereas SQL Server gives each error its own number.
            Return Finish(Failure(208, ex.Message, DoneToken), InProcedure)
        End Try
    End Function

    Private Function DatabaseFile(ByVal Name As String) As String
        Return Path.Combine(Folder, Name & ".db")
    End Function

    Private Function DatabaseExists(ByVal Name As String) As Boolean
        Return Name.ToLower() = "master" OrElse File.Exists(DatabaseFile(Name))
    End Function

    Private Function Command(ByVal Connection As SqliteConnection, ByVal Sql As String, ByVal Parameters As Dictionary(Of String, Object)) As SqliteCommand
        Dim C As New SqliteCommand(Sql, Connection)
        For Each P As KeyValuePair(Of String, Object) In Parameters
            C.Parameters.AddWithValue(P.Key, P.Value)
        Next
        Return C
    End Function

    Private Function Execute(ByVal Connection As SqliteConnection, ByVal Sql As String, ByVal Parameters As Dictionary(Of String, Object)) As Integer
        Return Command(Connection, Sql, Parameters).ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Where the parenthesis opened just before Start closes, passing over quoted text.
    ''' </summary>
    Private Function Closing(ByVal Sql As String, ByVal Start As Integer) As Integer
        Dim Depth As Integer = 1
        Dim Quoted As Boolean = False
        For i As Integer = Start To Sql.Length - 1
            If Sql(i) = "'"c Then Quoted = Not Quoted
            If Not Quoted Then
                If Sql(i) = "("c Then Depth += 1
                If Sql(i) = ")"c Then Depth -= 1
                If Depth = 0 Then Return i
            End If
        Next
        Return Sql.Length - 1
    End Function

    ''' <summary>
    ''' Where the keyword stands as a word outside quoted text, or -1.
    ''' </summary>
    Private Function Outside(ByVal Sql As String, ByVal Word As String) As Integer
        Dim Quoted As Boolean = False
        For i As Integer = 0 To Sql.Length - Word.Length
            If Sql(i) = "'"c Then Quoted = Not Quoted
            If Not Quoted AndAlso String.Compare(Sql, i, Word, 0, Word.Length, True) = 0 AndAlso (i = 0 OrElse Char.IsWhiteSpace(Sql(i - 1))) AndAlso (i + Word.Length = Sql.Length OrElse Char.IsWhiteSpace(Sql(i + Word.Length))) Then Return i
        Next
        Return -1
    End Function
#End Region

#Region "Tokens"
    ''' <summary>
    ''' Column metadata and rows: whole numbers as bigint, everything else as nvarchar(max).
    ''' </summary>
    Private Function ResultSet(ByVal Columns() As String, ByVal Rows As List(Of Object()), ByVal DoneToken As Byte) As Byte()
        Dim Body As New MemoryStream
        Dim W As New BinaryWriter(Body)
        Dim Whole(Columns.Length - 1) As Boolean
        For c As Integer = 0 To Columns.Length - 1
            ' Column types come from the values, not the table. A column is bigint only when there
            ' are rows and each value is null or a whole number, so an empty result reports every
            ' column as nvarchar(max). SQL Server reports the declared types.
            Whole(c) = Rows.Count > 0 AndAlso Rows.All(Function(Row) IsDBNull(Row(c)) OrElse TypeOf Row(c) Is Long OrElse TypeOf Row(c) Is Integer)
        Next
        W.Write(CByte(&H81))
        W.Write(CUShort(Columns.Length))
        For c As Integer = 0 To Columns.Length - 1
            W.Write(0)
            W.Write(CUShort(1))
            If Whole(c) Then
                W.Write(New Byte() {&H26, 8})
            Else
                W.Write(CByte(&HE7))
                W.Write(CUShort(&HFFFF))
                W.Write(Collation)
            End If
            W.Write(CByte(Columns(c).Length))
            W.Write(Encoding.Unicode.GetBytes(Columns(c)))
        Next
        For Each Row As Object() In Rows
            W.Write(CByte(&HD1))
            For c As Integer = 0 To Columns.Length - 1
                If Whole(c) Then
                    If IsDBNull(Row(c)) Then
                        W.Write(CByte(0))
                    Else
                        W.Write(CByte(8))
                        W.Write(CLng(Row(c)))
                    End If
                ElseIf IsDBNull(Row(c)) Then
                    W.Write(ULong.MaxValue)
                Else
                    Dim Text() As Byte = Encoding.Unicode.GetBytes(CStr(Row(c)))
                    W.Write(CULng(Text.Length))
                    If Text.Length > 0 Then
                        W.Write(Text.Length)
                        W.Write(Text)
                    End If
                    W.Write(0)
                End If
            Next
        Next
        W.Write(Done(DoneToken, &H10, Rows.Count))
        Return Body.ToArray()
    End Function

    Private Function Done(ByVal Token As Byte, ByVal Status As UShort, ByVal Count As Long) As Byte()
        Dim Body As New MemoryStream
        Dim W As New BinaryWriter(Body)
        W.Write(Token)
        W.Write(Status)
        W.Write(CUShort(0))
        W.Write(Count)
        Return Body.ToArray()
    End Function

    ''' <summary>
    ''' Inside sp_executesql the reply ends with its return status and DONEPROC.
    ''' </summary>
    Private Function Finish(ByVal Reply() As Byte, ByVal InProcedure As Boolean) As Byte()
        If Not InProcedure Then Return Reply
        Dim Body As New MemoryStream
        Body.Write(Reply, 0, Reply.Length)
        Body.Write(New Byte() {&H79, 0, 0, 0, 0}, 0, 5)
        Dim Last() As Byte = Done(&HFE, 0, 0)
        Body.Write(Last, 0, Last.Length)
        Return Body.ToArray()
    End Function

    Private Function Unknown(ByVal Statement As String, ByVal DoneToken As Byte) As Byte()
        Return Failure(102, "The stand-in server does not run this statement: " & Left(Statement, 200), DoneToken)
    End Function

    Private Function Failure(ByVal Number As Integer, ByVal Text As String, ByVal DoneToken As Byte) As Byte()
        Dim Body As New MemoryStream
        Dim W As New BinaryWriter(Body)
        Dim Message() As Byte = Encoding.Unicode.GetBytes(Text)
        Dim Server() As Byte = Encoding.Unicode.GetBytes("SqlStub")
        W.Write(CByte(&HAA))
        W.Write(CUShort(4 + 1 + 1 + 2 + Message.Length + 1 + Server.Length + 1 + 4))
        W.Write(Number)
        W.Write(CByte(1))
        W.Write(CByte(16))
        W.Write(CUShort(Text.Length))
        W.Write(Message)
        W.Write(CByte(Server.Length \ 2))
        W.Write(Server)
        W.Write(CByte(0))
        W.Write(1)
        W.Write(Done(DoneToken, &H2, 0))
        Return Body.ToArray()
    End Function
#End Region
End Module
