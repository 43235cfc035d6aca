' Stand-in for the reader maker's SDK (NorthernApex): NXP ICODE SLI custom commands, built and
' parsed as ISO 15693 frames (manufacturer code 04h). Called members only.
Imports NorthernApex.RFID.ISO15693

Namespace RFID.NXP

    Public Class SLI

        Public Enum PasswordIdentifier As Byte
            MemoryPW = &H4
        End Enum

        Private Const NxpManufacturerCode As Byte = &H4
        Private Const AddressedHighRate As Byte = &H22

        Public Shared Function BuildGetRandomNumber(ByVal UID As ULong) As ISO15693Command
            Return Build(&HB2, UID)
        End Function

        Public Shared Function BuildSetPassword(ByVal UID As ULong, ByVal Identifier As PasswordIdentifier, ByVal XorPassword As UInt32) As ISO15693Command
            Return Build(&HB3, UID, Identifier, CByte(XorPassword And &HFF), CByte((XorPassword >> 8) And &HFF),
                         CByte((XorPassword >> 16) And &HFF), CByte(XorPassword >> 24))
        End Function

        Public Shared Function ParseGetRandomNumber(ByVal Response As ISO15693Response, ByRef Random As UInt16, ByRef ErrorCode As Byte) As Boolean
            If Not IsSuccess(Response, ErrorCode) OrElse Response.Data.Length < 3 Then Return False
            Random = CUShort(Response.Data(1) Or (CInt(Response.Data(2)) << 8))
            Return True
        End Function

        Public Shared Function ParseSetPassword(ByVal Response As ISO15693Response, ByRef ErrorCode As Byte) As Boolean
            Return IsSuccess(Response, ErrorCode)
        End Function

        ''' <summary>Flags, command code, manufacturer code, the UID low byte first, parameters.</summary>
        Private Shared Function Build(ByVal Command As Byte, ByVal UID As ULong, ByVal ParamArray Parameters() As Byte) As ISO15693Command
            Dim Frame As New List(Of Byte) From {AddressedHighRate, Command, NxpManufacturerCode}
            Frame.AddRange(BitConverter.GetBytes(UID))
            Frame.AddRange(Parameters)
            Return New ISO15693Command(Frame.ToArray)
        End Function

        Private Shared Function IsSuccess(ByVal Response As ISO15693Response, ByRef ErrorCode As Byte) As Boolean
            If Response Is Nothing OrElse Response.Data Is Nothing OrElse Response.Data.Length = 0 Then Return False
            If (Response.Data(0) And 1) <> 0 Then
                ErrorCode = If(Response.Data.Length > 1, Response.Data(1), CByte(0))
                Return False
            End If
            ErrorCode = 0
            Return True
        End Function

    End Class

End Namespace
