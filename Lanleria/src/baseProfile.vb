' Keeps a tag's memory as a byte array and lets subclasses read and write it at byte offsets as
' whole bytes, nibbles, and 16-bit or 32-bit values. Multi-byte fields use BitConverter, so byte
' order follows the host, low byte first on little-endian machines. Subclasses choose the buffer
' size or contents through the constructors and set TagType.
Imports System.Xml.Serialization

<Serializable> _
Public Class baseProfile

    Protected mMemory() As Byte

    Public Sub New()

        ReDim mMemory(-1)

    End Sub

    Public Sub New(ByVal Size As Integer)

        ReDim mMemory(Size - 1)

    End Sub

    ''' <summary>
    ''' Copies the whole input. If TagData is Nothing the error is swallowed and the buffer stays
    ''' empty.
    ''' </summary>
    Public Sub New(ByVal TagData() As Byte)

        ReDim mMemory(-1)
        Try
            ReDim mMemory(TagData.Length - 1)
            Array.Copy(TagData, mMemory, mMemory.Length)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Example: with 0xA7 stored, the getter gives 0x0A, and setting 3 gives 0x37 because the low
    ''' nibble is kept and the shift drops the value's upper bits.
    ''' </summary>
    Default Public Property ByteFieldMSN(ByVal index As Integer) As Byte
        ' Most Significant Nibble - ex 0x7=00000111
        Get
            Return mMemory(index) >> &H4
        End Get
        Set(ByVal value As Byte)
            mMemory(index) = value << 4 Or ((mMemory(index)) And &HF)
        End Set
    End Property

    Public Property ByteFieldLSN(ByVal Index As Integer) As Byte
        ' Least Significant Nibble - ex 0x7=00000111
        Get
            Return mMemory(Index) And &HF
        End Get
        Set(ByVal value As Byte)
            ' Example: 0xA7 with value 0x3C becomes 0xAC; only the low nibble of value is used.
            mMemory(Index) = ((mMemory(Index)) And CInt(&HF0)) Or ((value) And CInt(&HF))
        End Set
    End Property

    Public Property ByteField(ByVal Index As Integer) As Byte
        Get
            Return mMemory(Index)
        End Get
        Set(ByVal value As Byte)
            mMemory(Index) = value
        End Set
    End Property

    ''' <summary>
    ''' Example: bytes 0x34, 0x12 read as 0x1234 on a little-endian host. At an offset without two
    ''' bytes left, the getter returns 0 and the setter leaves memory unchanged, whereas
    ''' IntegerField below throws instead.
    ''' </summary>
    Public Property UShortField(ByVal Index As Integer) As UInt16
        Get
            Try
                Return BitConverter.ToUInt16(mMemory, Index)
            Catch ex As Exception
                Application.DoEvents()
            End Try
            Return Nothing
        End Get
        Set(ByVal value As UInt16)
            Try
                Array.Copy(BitConverter.GetBytes(value), 0, mMemory, Index, 2)
            Catch ex As Exception
                Application.DoEvents()
            End Try
        End Set
    End Property

    Public Property IntegerField(ByVal Index As Integer) As Integer
        Get
            Return BitConverter.ToInt32(mMemory, Index)
        End Get
        Set(ByVal value As Integer)
            Array.Copy(BitConverter.GetBytes(value), 0, mMemory, Index, 4)
        End Set
    End Property

    Friend Property TagType() As TagTypeEnum

End Class
