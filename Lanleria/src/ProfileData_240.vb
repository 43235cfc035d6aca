' Wraps a byte buffer as a tag profile of type Two40, giving each fixed offset a typed property.
' Each constructor first sets up the buffer and then sets TagType, so every instance reports Two40
' whichever overload built it. All properties read and write the same mMemory buffer through base
' helpers: ByteField, ByteFieldLSN, UShortField, IntegerField and the default indexer. The time
' and date fields also pass through BCDRoutines conversions on the way in and out.
Option Strict On
<Serializable> _
Public Class ProfileData_240
    Inherits baseProfile

    Public Sub New()
        ' The size 128 goes to the base constructor, so this overload relies on the base class to
        ' prepare mMemory.
        MyBase.New(128)
        Me.TagType = Globals.TagTypeEnum.Two40
    End Sub

    Public Sub New(ByVal Size As Integer)
        ' This overload does not call a base constructor with arguments and allocates mMemory
        ' itself. Upper bound Size - 1 gives exactly Size elements, so Size 0 yields an empty
        ' array. The properties below use offsets up to 80, so a buffer shorter than 81 bytes
        ' cannot hold every field.
        Me.mMemory = New Byte((Size - 1)) {}
        Me.TagType = Globals.TagTypeEnum.Two40
    End Sub

    Public Sub New(ByVal TagData As Byte())
        ' The incoming array goes straight to the base constructor. How it is stored depends on
        ' that constructor, not on this class.
        MyBase.New(TagData)
        Me.TagType = Globals.TagTypeEnum.Two40
    End Sub

    Public ReadOnly Property Bytes() As Byte()
        Get
            ' Bytes returns a fresh array on each call. Changing the returned array never changes
            ' mMemory, so writes must go through the properties.
            Dim Copy As Byte() = New Byte((Me.mMemory.Length - 1)) {}
            Array.Copy(Me.mMemory, Copy, Me.mMemory.Length)
            Return Copy
        End Get
    End Property
    Public Property LKPS() As Byte
        Get
            Return Me.ByteField(32)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(32) = Value
        End Set
    End Property
    Public Property TimeHour() As Byte
        Get
            ' Offsets 1 to 6 hold hour, minute, second, year, month and day in that order. Each
            ' value is converted by BCDRoutines on read and write. CByte throws OverflowException
            ' if the decoded value is above 255.
            Return CByte(BCDRoutines.BCDToInteger(Me.ByteField(1)))
        End Get
        Set(ByVal Value As Byte)
            ' The setter stores whatever IntegerToBCD returns for Value. No range check is made
            ' here, so an invalid hour such as 25 is passed through to BCDRoutines unchanged.
            Me.ByteField(1) = BCDRoutines.IntegerToBCD(Value)
        End Set
    End Property
    Public Property TimeMin() As Byte
        Get
            Return CByte(BCDRoutines.BCDToInteger(Me.ByteField(2)))
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(2) = BCDRoutines.IntegerToBCD(Value)
        End Set
    End Property
    Public Property TimeSecond() As Byte
        Get
            Return CByte(BCDRoutines.BCDToInteger(Me.ByteField(3)))
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(3) = BCDRoutines.IntegerToBCD(Value)
        End Set
    End Property
    Public Property DateYear() As Byte
        Get
            Return CByte(BCDRoutines.BCDToInteger(Me.ByteField(4)))
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(4) = BCDRoutines.IntegerToBCD(Value)
        End Set
    End Property
    Public Property DateMonth() As Byte
        Get
            Return CByte(BCDRoutines.BCDToInteger(Me.ByteField(5)))
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(5) = BCDRoutines.IntegerToBCD(Value)
        End Set
    End Property
    Public Property DateDay() As Byte
        Get
            Return CByte(BCDRoutines.BCDToInteger(Me.ByteField(6)))
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(6) = BCDRoutines.IntegerToBCD(Value)
        End Set
    End Property
    Public Property CheckSum() As Byte
        Get
        End Get
        Set(ByVal Value As Byte)
        End Set
    End Property
    Public Property DeltaT() As Byte
        Get
            Return Me.ByteField(32)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(32) = Value
        End Set
    End Property
    Public Property IPL1() As Byte
        Get
            ' IPL1 and IPL2 share byte 33. IPL1 goes through the default indexer and IPL2 through
            ' ByteFieldLSN, so each odd IPL and the next even one use the same byte.
            Return Me(33)
        End Get
        Set(ByVal Value As Byte)
            Me(33) = Value
        End Set
    End Property
    Public Property IPL2() As Byte
        Get
            Return Me.ByteFieldLSN(33)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteFieldLSN(33) = Value
        End Set
    End Property
    Public Property IPL3() As Byte
        Get
            ' The pairing continues at one byte per pair: IPL3/IPL4 at 34, IPL5/IPL6 at 35,
            ' IPL7/IPL8 at 36 and IPL9/IPL10 at 37.
            Return Me(34)
        End Get
        Set(ByVal Value As Byte)
            Me(34) = Value
        End Set
    End Property
    Public Property IPL4() As Byte
        Get
            Return Me.ByteFieldLSN(34)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteFieldLSN(34) = Value
        End Set
    End Property
    Public Property IPL5() As Byte
        Get
            Return Me(35)
        End Get
        Set(ByVal Value As Byte)
            Me(35) = Value
        End Set
    End Property
    Public Property IPL6() As Byte
        Get
            Return Me.ByteFieldLSN(35)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteFieldLSN(35) = Value
        End Set
    End Property
    Public Property IPL7() As Byte
        Get
            Return Me(36)
        End Get
        Set(ByVal Value As Byte)
            Me(36) = Value
        End Set
    End Property
    Public Property IPL8() As Byte
        Get
            Return Me.ByteFieldLSN(36)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteFieldLSN(36) = Value
        End Set
    End Property
    Public Property IPL9() As Byte
        Get
            Return Me(37)
        End Get
        Set(ByVal Value As Byte)
            Me(37) = Value
        End Set
    End Property
    Public Property IPL10() As Byte
        Get
            Return Me.ByteFieldLSN(37)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteFieldLSN(37) = Value
        End Set
    End Property
    Public Property IPL11() As Byte
        Get
            Return Me(38)
        End Get
        Set(ByVal Value As Byte)
            ' IPL11 is paired with MaxStep rather than another IPL. Both use byte 38, through the
            ' default indexer and ByteFieldLSN respectively.
            Me(38) = Value
        End Set
    End Property
    Public Property MaxStep() As Byte
        Get
            Return Me.ByteFieldLSN(38)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteFieldLSN(38) = Value
        End Set
    End Property
    Public Property MaxWatts() As Byte
        Get
            ' Offsets 39 to 43 are plain single-byte fields, stored and returned without
            ' conversion.
            Return Me.ByteField(39)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(39) = Value
        End Set
    End Property
    Public Property SleepTime() As Byte
        Get
            Return Me.ByteField(40)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(40) = Value
        End Set
    End Property
    Public Property MaxDT() As Byte
        Get
            Return Me.ByteField(41)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(41) = Value
        End Set
    End Property
    Public Property PulseDelay() As Byte
        Get
            Return Me.ByteField(42)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(42) = Value
        End Set
    End Property
    Public Property SameObject() As Byte
        Get
            Return Me.ByteField(43)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(43) = Value
        End Set
    End Property
    Public Property JoulesPerStep() As Short
        Get
            ' The value is stored unsigned but exposed as signed. With Visual Basic's default
            ' overflow checks, the getter throws OverflowException for stored values from 32768 to
            ' 65535, for example 40000.
            Return CShort(Me.UShortField(44))
        End Get
        Set(ByVal Value As Short)
            ' CUShort throws OverflowException for a negative Value, so setting -1 fails before
            ' anything is written.
            Me.UShortField(44) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime1() As Short
        Get
            ' The cooling times follow JoulesPerStep in two-byte steps at offset 44 + 2 × n.
            ' CoolingTime1 is at 46, and CoolingTime10 is at 44 + 20 = 64, covering bytes 64 and
            ' 65. The same signed/unsigned conversion rules as JoulesPerStep apply.
            Return CShort(Me.UShortField(46))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(46) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime2() As Short
        Get
            Return CShort(Me.UShortField(48))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(48) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime3() As Short
        Get
            Return CShort(Me.UShortField(50))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(50) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime4() As Short
        Get
            Return CShort(Me.UShortField(52))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(52) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime5() As Short
        Get
            Return CShort(Me.UShortField(54))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(54) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime6() As Short
        Get
            Return CShort(Me.UShortField(56))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(56) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime7() As Short
        Get
            Return CShort(Me.UShortField(58))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(58) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime8() As Short
        Get
            Return CShort(Me.UShortField(60))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(60) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime9() As Short
        Get
            Return CShort(Me.UShortField(62))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(62) = CUShort(Value)
        End Set
    End Property
    Public Property CoolingTime10() As Short
        Get
            Return CShort(Me.UShortField(64))
        End Get
        Set(ByVal Value As Short)
            Me.UShortField(64) = CUShort(Value)
        End Set
    End Property
    Public Property COB() As Byte
        Get
            ' COB and LotNumber take the two single bytes at 66 and 67, between the last cooling
            ' time and ModelNumber.
            Return Me.ByteField(66)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(66) = Value
        End Set
    End Property
    Public Property LotNumber() As Byte
        Get
            Return Me.ByteField(67)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(67) = Value
        End Set
    End Property
    Public Property ModelNumber() As Integer
        Get
            ' ModelNumber and TagID start at 68 and 72, four bytes apart, which fits a 32-bit
            ' Integer. Their byte order is whatever IntegerField uses.
            Return Me.IntegerField(68)
        End Get
        Set(ByVal Value As Integer)
            Me.IntegerField(68) = Value
        End Set
    End Property
    Public Property TagID() As Integer
        Get
            Return Me.IntegerField(72)
        End Get
        Set(ByVal Value As Integer)
            Me.IntegerField(72) = Value
        End Set
    End Property
    Public Property MaxHoldTime() As Byte
        Get
            ' MaxHoldTime sits at 76, the first byte after TagID's four bytes at 72 to 75.
            Return Me.ByteField(76)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(76) = Value
        End Set
    End Property
    Public Property Spare1() As Byte
        Get
            ' Spare1 to Spare4 cover offsets 77 to 80. Spare4 at 80 is the highest offset any
            ' property here touches.
            Return Me.ByteField(77)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(77) = Value
        End Set
    End Property
    Public Property Spare2() As Byte
        Get
            Return Me.ByteField(78)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(78) = Value
        End Set
    End Property
    Public Property Spare3() As Byte
        Get
            Return Me.ByteField(79)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(79) = Value
        End Set
    End Property
    Public Property Spare4() As Byte
        Get
            Return Me.ByteField(80)
        End Get
        Set(ByVal Value As Byte)
            Me.ByteField(80) = Value
        End Set
    End Property

End Class
