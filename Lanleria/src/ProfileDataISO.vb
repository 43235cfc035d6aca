' Gives named access to a 64-byte ISO tag profile held in the base class buffer, with each
' property reading or writing a fixed offset through ByteField or UShortField. Single bytes,
' 16-bit values and BCD date and time bytes are mapped, plus two indexed groups: six IPL bytes at
' offsets 48 to 53 and ten cooling times split over two runs of 16-bit slots. Setting any cooling
' time recomputes their total and stores it at offset 4, and reading TotalCoolingTime stores it
' again. Bytes hands out a copy of the whole buffer.
Imports System.Xml.Serialization
Imports System.Runtime.CompilerServices

<Serializable()> _
Public Class ProfileDataISO
    Inherits baseProfile

    ''' <summary>
    ''' A fresh profile is 64 zero bytes, and every offset used below falls inside that size.
    ''' </summary>
    Public Sub New()

        MyBase.New(64)
        MyBase.TagType = TagTypeEnum.ISO

    End Sub

    ''' <summary>
    ''' Takes the raw tag bytes as they are. If the buffer is shorter than 64 bytes, byte properties
    ''' past its end throw, while the 16-bit ones read 0 and ignore writes.
    ''' </summary>
    Public Sub New(ByVal TagData() As Byte)
        MyBase.New(TagData)
        MyBase.TagType = TagTypeEnum.ISO
    End Sub

    ''' <summary>
    ''' Returns a new array each time, so changes to it do not reach the profile.
    ''' </summary>
    Public ReadOnly Property Bytes() As Byte()

        Get
            Dim aBytes() As Byte

            ReDim aBytes(mMemory.Length - 1)

            Array.Copy(mMemory, aBytes, mMemory.Length)

            Return aBytes
        End Get

    End Property

    ''' <summary>
    ''' Offsets 0 and 1 are single bytes. JoulesPerStep and SerialNumberCheckSum below each span two
    ''' bytes, at 2 to 3 and 6 to 7, with the cooling time total between them at 4 to 5.
    ''' </summary>
    Public Property COB() As Byte

        Get
            Return Me.ByteField(0)
        End Get
        Set(ByVal value As Byte)
            Me.ByteField(0) = value
        End Set

    End Property

    Public Property MaxStep() As Byte

        Get
            Return MyBase.ByteField(1)
        End Get
        Set(ByVal value As Byte)
            MyBase.ByteField(1) = value
        End Set

    End Property

    Public Property JoulesPerStep() As UInt16

        Get
            Return UShortField(2)
        End Get
        Set(ByVal value As UInt16)
            UShortField(2) = value
        End Set

    End Property

    ''' <summary>
    ''' Sums cooling times 1 to 10 into the property's own return variable, then writes that sum to
    ''' offset 4 as a side effect of reading. Example: times 5, 10 and eight zeros give 15, stored
    ''' at offset 4.
    ''' </summary>
    Public ReadOnly Property TotalCoolingTime() As UInt16
        Get
            Dim i As Integer

            For i = 1 To 10
                TotalCoolingTime += Me.CoolingTime(i)
            Next

            UShortField(4) = TotalCoolingTime
        End Get
    End Property

    Public Property SerialNumberCheckSum() As UInt16
        Get
            Return UShortField(6)
        End Get
        Set(ByVal value As UInt16)
            UShortField(6) = value
        End Set
    End Property

    ''' <summary>
    ''' Offsets 8 to 13 hold year, month, day, hour, minute and second, each stored through
    ''' IntegerToBCD and read back through BCDToInteger.
    ''' </summary>
    Public Property DateYear() As Byte

        Get
            Return BCDToInteger(ByteField(8))
        End Get
        Set(ByVal value As Byte)
            ByteField(8) = IntegerToBCD(value)
        End Set

    End Property

    Public Property DateMonth() As Byte

        Get
            Return BCDToInteger(ByteField(9))
        End Get
        Set(ByVal value As Byte)
            ByteField(9) = IntegerToBCD(value)
        End Set

    End Property

    Public Property DateDay() As Byte

        Get
            Return BCDToInteger(ByteField(10))
        End Get
        Set(ByVal value As Byte)
            ByteField(10) = IntegerToBCD(value)
        End Set

    End Property

    Public Property TimeHour() As Byte

        Get
            Return BCDToInteger(ByteField(11))
        End Get
        Set(ByVal value As Byte)
            ByteField(11) = IntegerToBCD(value)
        End Set

    End Property

    Public Property TimeMin() As Byte

        Get
            Return BCDToInteger(ByteField(12))
        End Get
        Set(ByVal value As Byte)
            ByteField(12) = IntegerToBCD(value)
        End Set

    End Property

    Public Property TimeSec() As Byte

        Get
            Return BCDToInteger(ByteField(13))
        End Get
        Set(ByVal value As Byte)
            ByteField(13) = IntegerToBCD(value)
        End Set

    End Property

    Public Property LKPS() As Byte

        Get
            Return ByteField(14)
        End Get
        Set(ByVal value As Byte)
            ByteField(14) = value
        End Set

    End Property

    ''' <summary>
    ''' SleepTime and PulseDelay take offsets 38 and 39, just after the last cooling time slot at 36
    ''' to 37.
    ''' </summary>
    Public Property SleepTime() As Byte

        Get
            Return ByteField(38)
        End Get
        Set(ByVal value As Byte)
            ByteField(38) = value
        End Set

    End Property

    ''' <summary>
    ''' Typed as Object: the getter returns the byte boxed, and the setter converts whatever it gets
    ''' to Byte at run time, failing for values that cannot become a byte.
    ''' </summary>
    Public Property PulseDelay() As Object

        Get
            Return ByteField(39)
        End Get
        Set(ByVal value As Object)
            ByteField(39) = value
        End Set

    End Property

    ''' <summary>
    ''' Spare60, Spare61 and Spare40 to Spare45 give raw access to those offsets with no conversion.
    ''' </summary>
    Public Property Spare60() As Byte

        Get
            Return Me.ByteField(60)
        End Get
        Set(ByVal value As Byte)
            Me.ByteField(60) = value
        End Set

    End Property

    Public Property Spare61() As Byte

        Get
            Return Me.ByteField(61)
        End Get
        Set(ByVal value As Byte)
            Me.ByteField(61) = value
        End Set

    End Property

    ''' <summary>
    ''' XmlIgnore keeps this indexed property out of XML serialization, and IPLs exposes the same
    ''' six bytes as an array. Index 0 to 5 maps to offsets 48 to 53, for example IPL(2) is offset
    ''' 50.
    ''' </summary>
    <XmlIgnore()> _
    Default Public Property IPL(ByVal Index As Integer) As Byte

        Get
            If Index < 0 Or 5 < Index Then
                Throw New ArgumentOutOfRangeException("Index")
            End If
            Return ByteField(48 + Index)
        End Get

        Set(ByVal value As Byte)
            If Index < 0 Or 5 < Index Then
                Throw New ArgumentOutOfRangeException("Index")
            End If
            ByteField(48 + Index) = value
        End Set

    End Property

    ''' <summary>
    ''' Offsets 54 to 59 are single bytes that follow the IPL block.
    ''' </summary>
    Public Property DeltaT() As Byte
        Get
            Return ByteField(54)
        End Get
        Set(ByVal value As Byte)
            ByteField(54) = value
        End Set
    End Property

    Public Property MaxWatts() As Byte
        Get
            Return ByteField(55)
        End Get
        Set(ByVal value As Byte)
            ByteField(55) = value
        End Set
    End Property

    Public Property MxDt() As Byte
        Get
            Return ByteField(56)
        End Get
        Set(ByVal value As Byte)
            ByteField(56) = value
        End Set
    End Property

    Public Property MaxHoldTime() As Byte
        Get
            Return ByteField(57)
        End Get
        Set(ByVal value As Byte)
            ByteField(57) = value
        End Set
    End Property

    Public Property SameObject() As Byte
        Get
            Return ByteField(58)
        End Get
        Set(ByVal value As Byte)
            ByteField(58) = value
        End Set
    End Property

    Public Property Model() As Byte
        Get
            Return ByteField(59)
        End Get
        Set(ByVal value As Byte)
            ByteField(59) = value
        End Set
    End Property

    ''' <summary>
    ''' The getter widens each byte to UInt16. The setter reads value(0) to value(5), so it needs at
    ''' least six elements, and CByte throws for any element above 255.
    ''' </summary>
    Public Property IPLs() As UInt16()
        Get
            Dim aIPLs(5) As UInt16
            Dim i As Integer

            For i = 0 To 5
                aIPLs(i) = Me.IPL(i)
            Next

            Return aIPLs
        End Get
        Set(ByVal value As UInt16())
            Dim i As Integer

            For i = 0 To 5
                IPL(i) = CByte(value(i))
            Next
        End Set
    End Property

    ''' <summary>
    ''' Array index 0 to 9 maps to cooling time Id 1 to 10. The setter writes entries one by one, so
    ''' a short array leaves the earlier ones written and shows the error in a message box instead
    ''' of throwing.
    ''' </summary>
    Public Property CoolingTimes() As UInt16()
        Get
            Dim aCoolingTimes(9) As UInt16
            Dim i As Integer
            For i = 1 To 10
                aCoolingTimes(i - 1) = Me.CoolingTime(i)
            Next
            Return aCoolingTimes
        End Get
        Set(ByVal value As UInt16())
            Try
                Dim i As Integer
                For i = 1 To 10
                    Me.CoolingTime(i) = value(i - 1)
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Ids 1 to 7 sit at offsets 16 to 28 and Ids 8 to 10 at offsets 32 to 36, leaving offsets 30
    ''' and 31 between the runs. Example: Id 3 gives 16 + 2*2 = 20, and Id 9 gives 32 + 1*2 = 34.
    ''' </summary>
    Public Property CoolingTime(ByVal Id As Integer) As UInt16
        Get
            If Id < 1 Or 10 < Id Then
                Throw New ArgumentOutOfRangeException("Id")
            End If
            ' 10 uint16 values from offset 16 but not sequential
            If (Id < 8) Then
                Return UShortField(16 + ((Id - 1) * 2))
            Else
                Return UShortField(32 + ((Id - 8) * 2))
            End If
        End Get
        Set(ByVal value As UInt16)
            If Id < 1 Or 10 < Id Then
                Throw New ArgumentOutOfRangeException("Id")
            End If
            ' 10 uint16 values from offset 16 but not sequential
            If (Id < 8) Then
                UShortField(16 + ((Id - 1) * 2)) = value
            Else
                UShortField(32 + ((Id - 8) * 2)) = value
            End If
            ' Keeps offset 4 equal to the sum after every write, including each of the ten writes
            ' made by CoolingTimes.
            Me.SetTotalCoolingTime()
        End Set

    End Property

    Public Property Spare40() As Byte
        Get
            Return ByteField(40)
        End Get
        Set(ByVal value As Byte)
            ByteField(40) = value
        End Set
    End Property

    Public Property Spare41() As Byte
        Get
            Return ByteField(41)
        End Get
        Set(ByVal value As Byte)
            ByteField(41) = value
        End Set
    End Property

    Public Property Spare42() As Byte
        Get
            Return ByteField(42)
        End Get
        Set(ByVal value As Byte)
            ByteField(42) = value
        End Set
    End Property

    Public Property Spare43() As Byte
        Get
            Return ByteField(43)
        End Get
        Set(ByVal value As Byte)
            ByteField(43) = value
        End Set
    End Property

    Public Property Spare44() As Byte
        Get
            Return ByteField(44)
        End Get
        Set(ByVal value As Byte)
            ByteField(44) = value
        End Set
    End Property

    Public Property Spare45() As Byte
        Get
            Return ByteField(45)
        End Get
        Set(ByVal value As Byte)
            ByteField(45) = value
        End Set
    End Property

    ''' <summary>
    ''' Has no declared return type, so it returns Object. Its only job is to read TotalCoolingTime,
    ''' whose getter stores the total.
    ''' </summary>
    Private Function SetTotalCoolingTime()

        Return Me.TotalCoolingTime

    End Function

End Class
