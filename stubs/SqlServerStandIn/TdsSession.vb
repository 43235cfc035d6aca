' Part of the SQL Server stand-in (see Program.vb): one client connection, from prelogin to close.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Public Class TdsSession

    Private Const PacketSize As Integer = 4096
    Private Const SqlBatch As Byte = 1, Rpc As Byte = 3, Attention As Byte = 6, Login7 As Byte = 16, PreLogin As Byte = 18
    Private Const DoneMore As Short = &H1, DoneError As Short = &H2, DoneCount As Short = &H10, DoneAttention As Short = &H20
    ' SQL_Latin1_General_CP1_CI_AS
    Friend Shared ReadOnly Collation() As Byte = {&H9, &H4, &HD0, &H0, &H34}

    Private ReadOnly Stream As Stream
    Private Database As OdbcConnection

    Public Sub New(ByVal Stream As Stream)
        Me.Stream = Stream
    End Sub

    Public Sub Run()
        Try
            Do
                Dim Type As Byte
                Dim Message() As Byte = ReadMessage(Type)
                If Message Is Nothing Then Exit Do
                ' Message types other than the five below get no reply in this stub, whereas SQL
                ' Server answers every request message, so a client that sends one here waits.
                Select Case Type
                    Case PreLogin : Send(PreLoginResponse())
                    Case Login7 : If Not Login(Message) Then Exit Do
                    Case SqlBatch : Send(RunBatch(Message))
                    Case Rpc : Send(RunProcedure(Message))
                    Case Attention : Send(New TokenWriter().Done(DoneAttention, 0, 0).ToArray)
                End Select
            Loop
        Finally
            If Database IsNot Nothing Then Database.Dispose()
        End Try
    End Sub

#Region "Packets"

    ''' <summary>Reads the packets of one message; Nothing when the client has gone.</summary>
    Private Function ReadMessage(ByRef Type As Byte) As Byte()
        Dim Body As New MemoryStream
        Do
            Dim Header(7) As Byte
            If Not ReadExactly(Header) Then Return Nothing
            Type = Header(0)
            Dim Data(((CInt(Header(2)) << 8) Or Header(3)) - 9) As Byte
            If Not ReadExactly(Data) Then Return Nothing
            Body.Write(Data, 0, Data.Length)
            If (Header(1) And 1) <> 0 Then Return Body.ToArray
        Loop
    End Function

    Private Function ReadExactly(ByVal Buffer() As Byte) As Boolean
        Dim Done As Integer = 0
        While Done < Buffer.Length
            Dim Count As Integer = Stream.Read(Buffer, Done, Buffer.Length - Done)
            If Count = 0 Then Return False
            Done += Count
        End While
        Return True
    End Function

    ''' <summary>Sends a reply (packet type 4) in packets of at most PacketSize bytes.</summary>
    Private Sub Send(ByVal Reply() As Byte)
        Dim Offset As Integer = 0
        Dim Id As Byte = 1
        Do
            Dim Count As Integer = Math.Min(PacketSize - 8, Reply.Length - Offset)
            Dim Last As Boolean = Offset + Count >= Reply.Length
            Dim Header() As Byte = {4, CByte(If(Last, 1, 0)), CByte((Count + 8) >> 8), CByte((Count + 8) And &HFF), 0, 0, Id, 0}
            Stream.Write(Header, 0, 8)
            Stream.Write(Reply, Offset, Count)
            Offset += Count
            Id = CByte((Id + 1) And &HFF)
            If Last Then Exit Do
        Loop
        Stream.Flush()
    End Sub

#End Region

#Region "Prelogin and login"

    ''' <summary>Version 11.0, encryption not supported, no instance, no MARS.</summary>
    Private Shared Function PreLoginResponse() As Byte()
        ' The stub always reports version 11.0 and encryption as not supported (2), whatever the
        ' client offers, whereas SQL Server reports its own version and can negotiate TLS.
        Dim Options()() As Byte = {New Byte() {11, 0, 0, 0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim Offset As Integer = Options.Length * 5 + 1
        Dim Head As New List(Of Byte), Data As New List(Of Byte)
        For Token As Integer = 0 To Options.Length - 1
            Head.AddRange({CByte(Token), CByte(Offset >> 8), CByte(Offset And &HFF), 0, CByte(Options(Token).Length)})
            Data.AddRange(Options(Token))
            Offset += Options(Token).Length
        Next
        Head.Add(&HFF)
        Head.AddRange(Data)
        Return Head.ToArray
    End Function

    ''' <summary>
    ''' Takes user, password and database from LOGIN7 and logs in to MariaDB with them; the reply
    ''' is LOGINACK with the database, collation and packet size, or login failed.
    ''' </summary>
    Private Function Login(ByVal Message() As Byte) As Boolean
        Dim User As String = LoginText(Message, 40, False)
        Dim Password As String = LoginText(Message, 44, True)
        Dim DatabaseName As String = LoginText(Message, 68, False)
        Dim Reply As New TokenWriter
        Try
            Dim Driver As String = Environment.GetEnvironmentVariable("MARIADB_ODBC")
            If String.IsNullOrEmpty(Driver) Then Driver = "Driver={MariaDB Unicode};Server=localhost;"
            Database = New OdbcConnection(String.Format("{0}Database={1};User={2};Password={3};OPTION=67108864;", Driver, DatabaseName, User, Password))
            Database.Open()
        Catch ex As Exception
            ' The number and severity are those of SQL Server's login failure, but SQL Server's
            ' message ends after the first sentence, while this stub appends MariaDB's reason.
            Reply.ErrorToken(18456, 14, String.Format("Login failed for user '{0}'. {1}", User, ex.Message))
            Send(Reply.Done(DoneError, 0, 0).ToArray)
            Return False
        End Try
        ' The old database is always reported as master, and the packet size is fixed at 4096
        ' whatever size LOGIN7 asked for, whereas SQL Server takes on the client's requested size.
        Reply.EnvChange(1, DatabaseName, "master")
        Reply.CollationChange(Collation)
        Reply.EnvChange(4, PacketSize.ToString, PacketSize.ToString)
        Reply.LoginAck()
        Send(Reply.Done(0, 0, 0).ToArray)
        Return True
    End Function

    ''' <summary>A LOGIN7 field: offset and length (in characters) at Position; passwords are unscrambled.</summary>
    Private Shared Function LoginText(ByVal Message() As Byte, ByVal Position As Integer, ByVal IsPassword As Boolean) As String
        Dim Offset As Integer = BitConverter.ToUInt16(Message, Position)
        Dim Bytes(BitConverter.ToUInt16(Message, Position + 2) * 2 - 1) As Byte
        Array.Copy(Message, Offset, Bytes, 0, Bytes.Length)
        If IsPassword Then
            For i As Integer = 0 To Bytes.Length - 1
                Dim b As Integer = Bytes(i) Xor &HA5
                Bytes(i) = CByte(((b And &HF) << 4) Or (b >> 4))
            Next
        End If
        Return Encoding.Unicode.GetString(Bytes)
    End Function

#End Region

#Region "Batches and procedures"

    Private Function RunBatch(ByVal Message() As Byte) As Byte()
        Dim HeadersLength As Integer = BitConverter.ToInt32(Message, 0)
        Dim Sql As String = Encoding.Unicode.GetString(Message, HeadersLength, Message.Length - HeadersLength)
        Using Command As New OdbcCommand(Sql, Database)
            Return Execute(Command, IsCounted(Sql), False)
        End Using
    End Function

    ''' <summary>Runs an RPC request by name as CALL name(?, ...), each parameter in its place.</summary>
    Private Function RunProcedure(ByVal Message() As Byte) As Byte()
        Dim Reader As New RpcReader(Message)
        Dim Name As String = Reader.ProcedureName()
        Dim Values As List(Of KeyValuePair(Of String, Object))
        Try
            Values = Reader.Parameters()
        Catch ex As NotSupportedException
            Return New TokenWriter().ErrorToken(8016, 16, ex.Message).Done(DoneError, 0, 0).ToArray
        End Try
        If Name Is Nothing Then
            ' Procedures given by number are refused here, but SQL Server runs them; SqlClient
            ' sends parameterised text commands as sp_executesql by number, so those fail in this
            ' stub.
            Return New TokenWriter().ErrorToken(2812, 16, "Only stored procedures called by name are supported.").Done(DoneError, 0, 0).ToArray
        End If
        ' A named value goes to the place of its name in the procedure; an unnamed one keeps its place.
        Dim Places As Dictionary(Of String, Integer) = DeclaredPlaces(Name)
        Dim Ordered As New List(Of KeyValuePair(Of Integer, Object))
        For i As Integer = 0 To Values.Count - 1
            Dim Place As Integer = i + 1
            If Values(i).Key <> "" AndAlso Places.Count > 0 AndAlso Not Places.TryGetValue(Values(i).Key, Place) Then
                Return New TokenWriter().ErrorToken(8145, 16, String.Format("@{0} is not a parameter for procedure {1}.", Values(i).Key, Name)).Done(DoneError, 0, 0).ToArray
            End If
            Ordered.Add(New KeyValuePair(Of Integer, Object)(Place, Values(i).Value))
        Next
        Using Command As New OdbcCommand(String.Format("{{CALL {0}({1})}}", Name, String.Join(", ", Values.Select(Function(v) "?"))), Database)
            For Each Value As KeyValuePair(Of Integer, Object) In Ordered.OrderBy(Function(v) v.Key)
                Command.Parameters.AddWithValue("@p" & Command.Parameters.Count, Value.Value)
            Next
            Return Execute(Command, True, True)
        End Using
    End Function

    ''' <summary>Each parameter of the procedure in this database by name (any case), with its place from 1.</summary>
    Private Function DeclaredPlaces(ByVal Procedure As String) As Dictionary(Of String, Integer)
        Dim Places As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Using Command As New OdbcCommand("SELECT PARAMETER_NAME, ORDINAL_POSITION FROM information_schema.PARAMETERS " &
                                         "WHERE SPECIFIC_SCHEMA = DATABASE() AND SPECIFIC_NAME = ? AND ROUTINE_TYPE = 'PROCEDURE'", Database)
            Command.Parameters.AddWithValue("@name", Procedure)
            Using Reader As OdbcDataReader = Command.ExecuteReader()
                While Reader.Read()
                    Places(Reader.GetString(0)) = Convert.ToInt32(Reader.GetValue(1))
                End While
            End Using
        End Using
        Return Places
    End Function

    ''' <summary>
    ''' Runs the command on MariaDB and turns every result set, row count and error into tokens.
    ''' Counted is False for statements that report no row count on SQL Server, such as DDL.
    ''' </summary>
    Private Function Execute(ByVal Command As OdbcCommand, ByVal Counted As Boolean, ByVal IsProcedure As Boolean) As Byte()
        Dim Reply As New TokenWriter
        Dim Status As Short = 0
        Dim Count As Long = 0
        Dim Returned As Long = 0
        Try
            Using Reader As OdbcDataReader = Command.ExecuteReader()
                Do
                    If Reader.FieldCount > 0 Then
                        Dim Columns As List(Of TdsColumn) = TdsColumn.FromReader(Reader)
                        Reply.ColumnMetadata(Columns)
                        Dim Rows As Long = 0
                        While Reader.Read()
                            Reply.Row(Columns, Reader)
                            Rows += 1
                        End While
                        Reply.Done(DoneMore Or DoneCount, &HC1, Rows, IsProcedure)
                        Returned += Rows
                    End If
                Loop While Reader.NextResult()
                ' MariaDB's driver counts the rows it returned among the affected ones.
                Count = Reader.RecordsAffected - Returned
            End Using
            If Count < 0 Then Counted = False
        Catch ex As OdbcException
            ' Error numbers here are MariaDB's native codes, not SQL Server's, so code that tests
            ' SqlException.Number for SQL Server values won't match.
            Reply.ErrorToken(If(ex.Errors.Count > 0, ex.Errors(0).NativeError, 50000), 16, MariaDbMessage(ex))
            Status = DoneError
            Counted = False
        End Try
        If IsProcedure Then
            Reply.ReturnStatus(If(Status = 0, 0, -6))
            Reply.Done(If(Counted, DoneCount, Status), 0, Count, True, True)
        Else
            Reply.Done(If(Counted, DoneCount, Status), 0, Count)
        End If
        Return Reply.ToArray
    End Function

    ''' <summary>The server's own words, without the ODBC driver's bracketed prefixes.</summary>
    Private Shared Function MariaDbMessage(ByVal ex As OdbcException) As String
        Dim Text As String = If(ex.Errors.Count > 0, ex.Errors(0).Message, ex.Message)
        Return Text.Substring(Text.LastIndexOf("]"c) + 1).Trim
    End Function

    ''' <summary>
    ''' A row count is kept only when the batch's first word is INSERT, UPDATE, DELETE or REPLACE,
    ''' so later statements in a batch that starts otherwise lose their counts, whereas SQL Server
    ''' sends a count for each statement that changes rows.
    ''' </summary>
    Private Shared Function IsCounted(ByVal Sql As String) As Boolean
        Dim Verb As String = Sql.TrimStart.Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, 2)(0).ToUpperInvariant
        Return {"INSERT", "UPDATE", "DELETE", "REPLACE"}.Contains(Verb)
    End Function

#End Region

End Class
