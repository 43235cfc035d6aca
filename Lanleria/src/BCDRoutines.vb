Option Explicit On
Option Infer Off
Option Strict On

''' <summary>Contains routines for converting numbers to and from Binary Coded Decimal.</summary>
''' <remarks></remarks>
<HideModuleName()> _
<System.CLSCompliant(False)> _
Public Module BCDRoutines

    '' If you are unfamiliar with Binary Coded Decimal, see http://en.wikipedia.org/wiki/Binary-coded_decimal

    ''' <summary>Convert an <see cref="Integer"/> to a one byte <see cref="Byte">BCD</see>.</summary>
    ''' <param name="Value">An <see cref="Integer"/> in the range 0 to 99 that is to be converted to a one byte <see cref="Byte">BCD</see>.</param>
    ''' <returns>A one byte <see cref="Byte">BCD</see>.</returns>
    ''' <exception cref="System.ArgumentOutOfRangeException">Thrown when the parameter <paramref name="Value"/> is outside the range 0 to 99.</exception>
    Public Function IntegerToBCD(ByVal Value As Integer) As Byte
        ' Values outside 0 to 99 need a third digit or a sign, which one BCD byte cannot hold.
        If Value < 0 Or 99 < Value Then
            Throw New ArgumentOutOfRangeException("Value")
        End If

        ' Integer division binds tighter than the shift, so tens fill the high nibble and units
        ' the low: 42 gives &H42 (66), and 99 gives &H99 (153), which still fits a Byte.
        Return CByte((Value \ 10 << 4) Or (Value Mod 10))
    End Function

    ''' <summary>Convert one byte <see cref="Byte">BCD</see> to an <see cref="Integer"/>.</summary>
    ''' <param name="BCD">A <see cref="Byte">BCD</see> in the range H00 to H99 that is to be converted to an <see cref="Integer"/>.</param>
    ''' <returns>An <see cref="Integer"/> in the range 0 to 99.</returns>
    ''' <exception cref="System.ArgumentOutOfRangeException">Thrown when the parameter <paramref name="BCD"/> has a nibble outside the range H0 to H9.</exception>
    Public Function BCDToInteger(ByVal BCD As Byte) As Integer
        Dim HighNibble As Integer

        HighNibble = (CInt(BCD) >> 4) And &HF

        ' Nibbles &HA to &HF are not decimal digits; without this check &HA5 would silently read
        ' as 105.
        If HighNibble > 9 Then
            Throw New ArgumentOutOfRangeException("BCD")
        End If

        Dim LowNibble As Integer

        LowNibble = CInt(BCD) And &HF

        If LowNibble > 9 Then
            Throw New ArgumentOutOfRangeException("BCD")
        End If

        ' &H42 yields 4 * 10 + 2 = 42.
        Return HighNibble * 10 + LowNibble
    End Function

    Public Sub BCDTest()

        Dim BCD As Byte
        Dim Int As Integer

        For i As Integer = 0 To 99
            BCD = IntegerToBCD(i)
            Int = BCDToInteger(BCD)
        Next i
    End Sub

End Module
