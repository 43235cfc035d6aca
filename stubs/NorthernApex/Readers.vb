' Stand-in for the reader maker's SDK (NorthernApex) and its readers, the DP120 (S002 protocol)
' and the P033 (Px protocol), which are devices. Both reach the one simulated tag (SimulatedTag.vb).
' A reader answers on the serial port named by NORTHERNAPEX_PORT, or on any port when that is unset.
' As with a real serial port, one connection at a time holds a port, until it disconnects.
Imports NorthernApex.RFID.ISO15693

Namespace RFID.TagSys

    ''' <summary>What both simulated readers do alike.</summary>
    Public MustInherit Class SimulatedReader

        Private mConnected As Boolean
        Private mPort As String
        Private Shared ReadOnly HeldPorts As New Dictionary(Of String, SimulatedReader)(StringComparer.OrdinalIgnoreCase)

        Public Function Connect(ByVal Port As String, ByVal BaudRate As Integer) As Boolean
            Disconnect()
            Dim Answering As String = Environment.GetEnvironmentVariable("NORTHERNAPEX_PORT")
            SyncLock HeldPorts
                If HeldPorts.ContainsKey(Port) Then Return False
                mConnected = String.IsNullOrEmpty(Answering) OrElse String.Equals(Answering, Port, StringComparison.OrdinalIgnoreCase)
                If mConnected Then mPort = Port : HeldPorts(Port) = Me
            End SyncLock
            Return mConnected
        End Function

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mConnected
            End Get
        End Property

        Public Sub Disconnect()
            SyncLock HeldPorts
                If mPort IsNot Nothing Then HeldPorts.Remove(mPort)
            End SyncLock
            mPort = Nothing
            mConnected = False
        End Sub

        Public Function UpdateReaderInfo() As Boolean
            Return mConnected
        End Function

        Public Function TurnRFOn(Optional ByVal Wait As Boolean = True) As Boolean
            Return mConnected
        End Function

        Public Function TurnRFOff() As Boolean
            SimulatedTag.EndSession()
            Return mConnected
        End Function

        ''' <summary>Adds the UID of each tag in the field; False when no tag answers.</summary>
        Public Function ISOInventory(ByVal UIDs As List(Of ULong)) As Boolean
            Dim Tag As SimulatedTag = TagInField()
            If Tag Is Nothing Then Return False
            UIDs.Add(Tag.Uid)
            Return True
        End Function

        Public Function ISOReadSingleBlock(ByVal UID As ULong, ByVal Block As Integer, ByVal Buffer() As Byte, ByVal Length As Integer) As Boolean
            Dim Tag As SimulatedTag = TagInField(UID)
            If Tag Is Nothing OrElse Block < 0 OrElse Block > 15 OrElse Not Tag.IsoReadable Then Return False
            Array.Copy(Tag.Memory, Block * 4, Buffer, 0, Math.Min(Length, 4))
            Return True
        End Function

        ''' <summary>The tag in the field when the reader is connected and, unless UID is 0, the UID fits.</summary>
        Friend Function TagInField(Optional ByVal UID As ULong = 0) As SimulatedTag
            If Not mConnected Then Return Nothing
            Dim Tag As SimulatedTag = SimulatedTag.Load()
            If Tag Is Nothing OrElse (UID <> 0 AndAlso Tag.Uid <> UID) Then Return Nothing
            Return Tag
        End Function

    End Class

End Namespace

Namespace RFID.TagSys.S002

    Public Enum TagType
        ALL
    End Enum

    Public Enum S002ISO15693RequestType
        Addressed
    End Enum

    Public Enum C240Password
        RW
    End Enum

    ''' <summary>The DP120 reader: ISO 15693 and C240 tags.</summary>
    Public Class S002Comm
        Inherits SimulatedReader

        Public Function SetTagType(ByVal Type As TagType) As Boolean
            Return IsConnected
        End Function

        Public Function ISOWriteTagBuffer(ByVal UID As ULong, ByVal FirstBlock As Integer, ByVal BlockCount As Integer, ByVal Data() As Byte, ByVal BlockSize As Byte, ByVal OptionFlag As Boolean) As Boolean
            Dim Tag As SimulatedTag = TagInField(UID)
            If Tag Is Nothing OrElse FirstBlock < 0 OrElse (FirstBlock + BlockCount) * BlockSize > 64 Then Return False
            Array.Copy(Data, 0, Tag.Memory, FirstBlock * BlockSize, BlockCount * BlockSize)
            Tag.Save()
            Return True
        End Function

        Public Function ISOGetSystemInfo(ByRef Info As TagInfo) As Boolean
            Dim Tag As SimulatedTag = TagInField()
            If Tag Is Nothing Then Return False
            Info = New TagInfo With {.UID = Tag.Uid}
            Return True
        End Function

        ''' <summary>Sends the request frame to the tag; False when no tag answers.</summary>
        Public Function ISOCmdExec(ByVal RequestType As S002ISO15693RequestType, ByVal Request As ISO15693Command, ByRef Response As ISO15693Response) As Boolean
            Dim Tag As SimulatedTag = TagInField()
            If Tag Is Nothing OrElse Request Is Nothing Then Return False
            Dim Answer() As Byte = Tag.Execute(Request.Frame)
            If Answer Is Nothing Then Return False
            Response = New ISO15693Response(Answer)
            Return True
        End Function

        Public Function C240ReadTagId(ByRef TagId As ULong) As Boolean
            Dim Tag As SimulatedTag = TagInField()
            If Tag Is Nothing Then Return False
            TagId = Tag.Uid
            Return True
        End Function

        Public Function C240CheckPassword(ByVal Kind As C240Password, ByVal Password As ULong) As Boolean
            Return TagInField() IsNot Nothing
        End Function

        Public Function C240ClearAccessRights() As Boolean
            Return TagInField() IsNot Nothing
        End Function

        ''' <summary>Block n (1-4) is memory bytes (n-1)*32 .. n*32-1, page p at +p*8.</summary>
        Public Function C240ReadBlock(ByVal Block As Integer, ByRef Words() As ULong) As Boolean
            Dim Tag As SimulatedTag = TagInField()
            If Tag Is Nothing OrElse Block < 1 OrElse Block > 4 Then Return False
            Words = New ULong(3) {}
            For Page As Integer = 0 To 3
                Words(Page) = BitConverter.ToUInt64(Tag.Memory, (Block - 1) * 32 + Page * 8)
            Next
            Return True
        End Function

        Public Function C240WriteBlockPage(ByVal Block As Byte, ByVal Page As Byte, ByVal Word As ULong) As Boolean
            Dim Tag As SimulatedTag = TagInField()
            If Tag Is Nothing OrElse Block < 1 OrElse Block > 4 OrElse Page > 3 Then Return False
            Array.Copy(BitConverter.GetBytes(Word), 0, Tag.Memory, (Block - 1) * 32 + Page * 8, 8)
            Tag.Save()
            Return True
        End Function

    End Class

End Namespace

Namespace RFID.TagSys.Px

    ''' <summary>The P033 reader: ISO 15693 inventory and block reads.</summary>
    Public Class PxComm
        Inherits SimulatedReader
    End Class

End Namespace
