' Stand-in for the reader maker's SDK (NorthernApex): ISO 15693 types. Called members only.
Namespace RFID.ISO15693

    Public Class TagInfo
        Public UID As ULong
    End Class

    ''' <summary>An ISO 15693 request frame: flags, command, parameters (no CRC).</summary>
    Public Class ISO15693Command
        Public ReadOnly Frame() As Byte

        Public Sub New(ByVal Frame() As Byte)
            Me.Frame = Frame
        End Sub
    End Class

    ''' <summary>An ISO 15693 response frame: flags, then data or an error code.</summary>
    Public Class ISO15693Response
        Public ReadOnly Data() As Byte

        Public Sub New(ByVal Data() As Byte)
            Me.Data = Data
        End Sub
    End Class

End Namespace
