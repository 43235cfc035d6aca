' Part of the SQL Server stand-in (see Program.vb): TDS tokens of replies, result columns, and the
' parameters of RPC requests.
Imports System.Data.Odbc
Imports System.IO
Imports System.Text

''' <summary>Builds the token stream of one reply.</summary>
Public Class TokenWriter

    Private ReadOnly Buffer As New MemoryStream
    Private ReadOnly W As New BinaryWriter(Buffer, Encoding.Unicode)

    Public Function ToArray() As Byte()
        W.Flush()
        Return Buffer.ToArray
    End Function

    Private Sub BVarChar(ByVal Text As String)
        W.Write(CByte(Text.Length))
        W.Write(Encoding.Unicode.GetBytes(Text))
    End Sub

    ''' <summary>Writes a token whose body carries its own 2-byte length.</summary>
    Private Sub Sized(ByVal Token As Byte, ByVal Body As Action(Of BinaryWriter))
        Dim Part As New MemoryStream
        Using PartWriter As New BinaryWriter(Part)
            Body(PartWriter)
            PartWriter.Flush()
            W.Write(Token)
            W.Write(CUShort(Part.Length))
            W.Write(Part.ToArray)
        End Using
    End Sub

    Public Sub EnvChange(ByVal Type As Byte, ByVal NewValue As String, ByVal OldValue As String)
        Sized(&HE3, Sub(b)
                        b.Write(Type)
                        For Each Text As String In {NewValue, OldValue}
                            b.Write(CByte(Text.Length))
                            b.Write(Encoding.Unicode.GetBytes(Text))
                        Next
                    End Sub)
    End Sub

    Public Sub CollationChange(ByVal Collation() As Byte)
        Sized(&HE3, Sub(b)
                        b.Write(CByte(7))
                        b.Write(CByte(Collation.Length))
                        b.Write(Collation)
                        b.Write(CByte(0))
                    End Sub)
    End Sub

    ''' <summary>LOGINACK for TDS 7.4 from server version 11.0.</summary>
    Public Sub LoginAck()
        Sized(&HAD, Sub(b)
                        b.Write(CByte(1))
                        b.Write(New Byte() {&H74, 0, 0, 4})
                        Dim Name As String = "SQL Server stand-in"
                        b.Write(CByte(Name.Length))
                        b.Write(Encoding.Unicode.GetBytes(Name))
                        b.Write(New Byte() {11, 0, 0, 0})
                    End Sub)
    End Sub

    Public Function ErrorToken(ByVal Number As Integer, ByVal Severity As Byte, ByVal Message As String) As TokenWriter
        Sized(&HAA, Sub(b)
                        b.Write(Number)
                        ' State and line number are always 1 and the server name is the stub's
                        ' own, whereas SQL Server sends the real state, line and instance name.
                        b.Write(CByte(1))
                        b.Write(Severity)
                        b.Write(CUShort(Message.Length))
                        b.Write(Encoding.Unicode.GetBytes(Message))
                        For Each Text As String In {"SQL Server stand-in", ""}
                            b.Write(CByte(Text.Length))
                            b.Write(Encoding.Unicode.GetBytes(Text))
                        Next
                        b.Write(1)
                    End Sub)
        Return Me
    End Function

    ''' <summary>DONE, or DONEINPROC / DONEPROC inside a procedure's reply.</summary>
    Public Function Done(ByVal Status As Short, ByVal Command As Short, ByVal Count As Long, Optional ByVal InProcedure As Boolean = False, Optional ByVal Final As Boolean = False) As TokenWriter
        W.Write(If(Not InProcedure, CByte(&HFD), If(Final, CByte(&HFE), CByte(&HFF))))
        W.Write(Status)
        W.Write(Command)
        W.Write(Count)
        Return Me
    End Function

    Public Sub ReturnStatus(ByVal Value As Integer)
        W.Write(CByte(&H79))
        W.Write(Value)
    End Sub

    Public Sub ColumnMetadata(ByVal Columns As List(Of TdsColumn))
        W.Write(CByte(&H81))
        W.Write(CUShort(Columns.Count))
        For Each Column As TdsColumn In Columns
            W.Write(0)
            W.Write(CShort(1))
            W.Write(Column.Type)
            Select Case Column.Type
                Case TdsColumn.NVarChar
                    ' Every text column is declared as nvarchar of 8000 bytes and every binary one
                    ' as varbinary(8000), and WriteValue cuts longer values to 4000 characters or
                    ' 8000 bytes, whereas SQL Server sends max types in full.
                    W.Write(CUShort(8000))
                    W.Write(TdsSession.Collation)
                Case TdsColumn.VarBinary
                    W.Write(CUShort(8000))
                Case TdsColumn.DecimalN
                    W.Write(CByte(17))
                    ' Decimal columns always report precision 38 here, whatever the source
                    ' column's precision is.
                    W.Write(CByte(38))
                    W.Write(Column.Scale)
                Case Else
                    W.Write(Column.Length)
            End Select
            BVarChar(Column.Name)
        Next
    End Sub

    Public Sub Row(ByVal Columns As List(Of TdsColumn), ByVal Reader As OdbcDataReader)
        W.Write(CByte(&HD1))
        For i As Integer = 0 To Columns.Count - 1
            Columns(i).WriteValue(W, If(Reader.IsDBNull(i), Nothing, Reader.GetValue(i)))
        Next
    End Sub

End Class

''' <summary>A result column: the TDS type that carries its .NET values.</summary>
Public Class TdsColumn

    Public Const IntN As Byte = &H26, BitN As Byte = &H68, FloatN As Byte = &H6D, DateTimeN As Byte = &H6F
    Public Const DecimalN As Byte = &H6A, NVarChar As Byte = &HE7, VarBinary As Byte = &HA5

    Public Name As String
    Public Type As Byte
    Public Length As Byte
    Public Scale As Byte

    Public Shared Function FromReader(ByVal Reader As OdbcDataReader) As List(Of TdsColumn)
        Dim Columns As New List(Of TdsColumn)
        Dim Schema As DataTable = Reader.GetSchemaTable()
        For i As Integer = 0 To Reader.FieldCount - 1
            Dim Column As New TdsColumn With {.Name = Reader.GetName(i), .Type = NVarChar}
            Dim FieldType As System.Type = Reader.GetFieldType(i)
            Select Case System.Type.GetTypeCode(FieldType)
                ' Byte and SByte columns go out as 2-byte integers here, whereas SQL Server has a
                ' one-byte tinyint.
                Case TypeCode.Byte, TypeCode.SByte : Column.Type = IntN : Column.Length = 2
                Case TypeCode.Int16, TypeCode.UInt16 : Column.Type = IntN : Column.Length = 4
                Case TypeCode.Int32 : Column.Type = IntN : Column.Length = 4
                Case TypeCode.Int64, TypeCode.UInt32, TypeCode.UInt64 : Column.Type = IntN : Column.Length = 8
                Case TypeCode.Boolean : Column.Type = BitN : Column.Length = 1
                Case TypeCode.Single, TypeCode.Double : Column.Type = FloatN : Column.Length = 8
                Case TypeCode.DateTime : Column.Type = DateTimeN : Column.Length = 8
                Case TypeCode.Decimal
                    Column.Type = DecimalN
                    Column.Scale = CByte(Math.Min(38, Math.Max(0, CInt(If(IsDBNull(Schema.Rows(i)("NumericScale")), 0, Schema.Rows(i)("NumericScale"))))))
                Case Else
                    If FieldType Is GetType(Byte()) Then Column.Type = VarBinary
            End Select
            Columns.Add(Column)
        Next
        Return Columns
    End Function

    Public Sub WriteValue(ByVal W As BinaryWriter, ByVal Value As Object)
        Select Case Type
            Case NVarChar
                If Value Is Nothing Then W.Write(UShort.MaxValue) : Return
                Dim Text As String = If(TypeOf Value Is TimeSpan, Value.ToString, Convert.ToString(Value, Globalization.CultureInfo.InvariantCulture))
                Dim Bytes() As Byte = Encoding.Unicode.GetBytes(If(Text.Length > 4000, Text.Substring(0, 4000), Text))
                W.Write(CUShort(Bytes.Length))
                W.Write(Bytes)
            Case VarBinary
                If Value Is Nothing Then W.Write(UShort.MaxValue) : Return
                Dim Bytes() As Byte = CType(Value, Byte())
                W.Write(CUShort(Math.Min(8000, Bytes.Length)))
                W.Write(Bytes, 0, Math.Min(8000, Bytes.Length))
            Case Else
                If Value Is Nothing Then W.Write(CByte(0)) : Return
                Select Case Type
                    Case IntN
                        W.Write(Length)
                        Select Case Length
                            Case 2 : W.Write(Convert.ToInt16(Value))
                            Case 4 : W.Write(Convert.ToInt32(Value))
                            Case Else : W.Write(Convert.ToInt64(Value))
                        End Select
                    Case BitN
                        W.Write(CByte(1))
                        W.Write(If(Convert.ToBoolean(Value), CByte(1), CByte(0)))
                    Case FloatN
                        W.Write(CByte(8))
                        W.Write(Convert.ToDouble(Value))
                    Case DateTimeN
                        Dim Moment As DateTime = CDate(Value)
                        W.Write(CByte(8))
                        W.Write(CInt((Moment.Date - New DateTime(1900, 1, 1)).TotalDays))
                        W.Write(CUInt(Math.Round(Moment.TimeOfDay.TotalMilliseconds * 0.3)))
                    Case DecimalN
                        Dim Unscaled As Decimal = Decimal.Truncate(Math.Abs(CDec(Value)) * CDec(Math.Pow(10, Scale)))
                        W.Write(CByte(17))
                        W.Write(If(CDec(Value) < 0, CByte(0), CByte(1)))
                        Dim Bits() As Integer = Decimal.GetBits(Unscaled)
                        W.Write(Bits(0)) : W.Write(Bits(1)) : W.Write(Bits(2)) : W.Write(0)
                End Select
        End Select
    End Sub

End Class

''' <summary>Reads an RPC request: the procedure's name and its parameters in order, each as name (without @, or "") and value.</summary>
Public Class RpcReader

    Private ReadOnly R As BinaryReader

    Public Sub New(ByVal Message() As Byte)
        R = New BinaryReader(New MemoryStream(Message), Encoding.Unicode)
        R.ReadBytes(BitConverter.ToInt32(Message, 0))
    End Sub

    ''' <summary>The name, or Nothing for a well-known procedure given by number.</summary>
    Public Function ProcedureName() As String
        Dim Length As UShort = R.ReadUInt16()
        Dim Name As String = Nothing
        If Length = UShort.MaxValue Then
            R.ReadUInt16()
        Else
            Name = Encoding.Unicode.GetString(R.ReadBytes(Length * 2))
        End If
        R.ReadUInt16()
        Return Name
    End Function

    Public Function Parameters() As List(Of KeyValuePair(Of String, Object))
        Dim Values As New List(Of KeyValuePair(Of String, Object))
        While R.BaseStream.Position < R.BaseStream.Length
            Dim Name As String = Encoding.Unicode.GetString(R.ReadBytes(R.ReadByte() * 2)).TrimStart("@"c)
            ' The status byte is skipped, so output parameters get no RETURNVALUE token back,
            ' whereas SQL Server returns their values.
            R.ReadByte()
            Values.Add(New KeyValuePair(Of String, Object)(Name, ReadValue(R.ReadByte())))
        End While
        Return Values
    End Function

    Private Function ReadValue(ByVal Type As Byte) As Object
        Select Case Type
            Case TdsColumn.IntN, TdsColumn.BitN, TdsColumn.FloatN, TdsColumn.DateTimeN
                R.ReadByte()
                Dim Data() As Byte = R.ReadBytes(R.ReadByte())
                If Data.Length = 0 Then Return DBNull.Value
                Select Case Type
                    Case TdsColumn.BitN : Return Data(0) <> 0
                    Case TdsColumn.FloatN : Return If(Data.Length = 4, CDbl(BitConverter.ToSingle(Data, 0)), BitConverter.ToDouble(Data, 0))
                    Case TdsColumn.DateTimeN
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(Data, 0)).AddMilliseconds(BitConverter.ToUInt32(Data, 4) / 0.3)
                    Case Else
                        Select Case Data.Length
                            Case 1 : Return CInt(Data(0))
                            Case 2 : Return CInt(BitConverter.ToInt16(Data, 0))
                            Case 4 : Return BitConverter.ToInt32(Data, 0)
                            Case Else : Return BitConverter.ToInt64(Data, 0)
                        End Select
                End Select
            Case TdsColumn.DecimalN, &H6C
                R.ReadByte()
                R.ReadByte()
                Dim Scale As Byte = R.ReadByte()
                Dim Data() As Byte = R.ReadBytes(R.ReadByte())
                If Data.Length = 0 Then Return DBNull.Value
                Dim Magnitude(3) As Integer
                Buffer.BlockCopy(Data, 1, Magnitude, 0, Math.Min(12, Data.Length - 1))
                Return New Decimal(Magnitude(0), Magnitude(1), Magnitude(2), Data(0) = 0, Scale)
            Case TdsColumn.NVarChar, &HA7, &HEF, &HAF
                Dim MaxLength As UShort = R.ReadUInt16()
                ' The five collation bytes are skipped and single-byte text is decoded as
                ' ISO-8859-1 whatever collation the parameter names, whereas SQL Server uses the
                ' collation's code page.
                R.ReadBytes(5)
                Dim Data() As Byte = If(MaxLength = UShort.MaxValue, ReadPartlyLengthPrefixed(), ReadShortLengthPrefixed())
                If Data Is Nothing Then Return DBNull.Value
                Return If(Type = TdsColumn.NVarChar OrElse Type = &HEF, Encoding.Unicode.GetString(Data), Encoding.GetEncoding(28591).GetString(Data))
            Case TdsColumn.VarBinary, &HAD
                Dim MaxLength As UShort = R.ReadUInt16()
                Dim Data() As Byte = If(MaxLength = UShort.MaxValue, ReadPartlyLengthPrefixed(), ReadShortLengthPrefixed())
                If Data Is Nothing Then Return DBNull.Value
                Return Data
            Case Else
                ' Types not listed, such as date, time, datetime2, money and uniqueidentifier, are
                ' refused here, whereas SQL Server accepts them as parameters.
                Throw New NotSupportedException(String.Format("Parameter type 0x{0:X2} is not supported by the stand-in.", Type))
        End Select
    End Function

    Private Function ReadShortLengthPrefixed() As Byte()
        Dim Length As UShort = R.ReadUInt16()
        Return If(Length = UShort.MaxValue, Nothing, R.ReadBytes(Length))
    End Function

    Private Function ReadPartlyLengthPrefixed() As Byte()
        If R.ReadUInt64() = ULong.MaxValue Then Return Nothing
        Dim Data As New MemoryStream
        Do
            Dim Chunk As Integer = R.ReadInt32()
            If Chunk = 0 Then Exit Do
            Data.Write(R.ReadBytes(Chunk), 0, Chunk)
        Loop
        Return Data.ToArray
    End Function

End Class
