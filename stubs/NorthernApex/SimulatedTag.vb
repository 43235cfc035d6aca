' Stand-in for the reader maker's SDK (NorthernApex) and its reader: the one simulated tag.
' The tag lives in the file named by NORTHERNAPEX_TAG; an absent file is no tag in the field.
' Line 1: the UID as 16 hex digits. Line 2: the 128-byte memory as hex. Optional line
' "PW=xxxxxxxx": an ISO memory password; while it is set, ISO block reads fail until an SLI
' SET PASSWORD carries it XORed with the last GET RANDOM NUMBER value (repeated in both halves).
Imports System.IO

Namespace RFID

    Friend Class SimulatedTag

        Public Uid As ULong
        Public Memory(127) As Byte
        Public Password As String

        ' The tag's power-on session: the last random number it gave and whether it is unlocked.
        Private Shared SessionUid As ULong
        Private Shared LastRandom As Integer = -1
        Private Shared Unlocked As Boolean
        Private Shared ReadOnly Rng As New Random
        ' The readers are used from the UI thread and from background workers at once.
        Private Shared ReadOnly FileLock As New Object

        Private Shared ReadOnly Property FileName As String
            Get
                Return Environment.GetEnvironmentVariable("NORTHERNAPEX_TAG")
            End Get
        End Property

        ''' <summary>The tag in the field, or Nothing when there is none.</summary>
        Public Shared Function Load() As SimulatedTag
            If String.IsNullOrEmpty(FileName) OrElse Not File.Exists(FileName) Then
                EndSession()
                Return Nothing
            End If
            Dim Lines() As String
            SyncLock FileLock
                Lines = File.ReadAllLines(FileName)
            End SyncLock
            Dim Tag As New SimulatedTag
            Tag.Uid = Convert.ToUInt64(Lines(0).Trim, 16)
            Dim Hex As String = If(Lines.Length > 1, Lines(1).Trim, "")
            For i As Integer = 0 To Math.Min(Hex.Length \ 2, 128) - 1
                Tag.Memory(i) = Convert.ToByte(Hex.Substring(i * 2, 2), 16)
            Next
            For Each Line As String In Lines
                If Line.StartsWith("PW=") Then Tag.Password = Line.Substring(3).Trim
            Next
            If Tag.Uid <> SessionUid Then
                EndSession()
                SessionUid = Tag.Uid
            End If
            Return Tag
        End Function

        Public Sub Save()
            Dim Lines As New List(Of String) From {Uid.ToString("X16"), BitConverter.ToString(Memory).Replace("-", "")}
            If Password IsNot Nothing Then Lines.Add("PW=" & Password)
            SyncLock FileLock
                File.WriteAllLines(FileName & ".new", Lines)
                File.Replace(FileName & ".new", FileName, Nothing)
            End SyncLock
        End Sub

        ''' <summary>The field goes off or the tag leaves it: the tag forgets its session.</summary>
        Public Shared Sub EndSession()
            LastRandom = -1
            Unlocked = False
        End Sub

        Public ReadOnly Property IsoReadable As Boolean
            Get
                Return Password Is Nothing OrElse Unlocked
            End Get
        End Property

        ''' <summary>
        ''' Runs one ISO 15693 request frame (flags, command, manufacturer code, UID when addressed,
        ''' parameters) and returns the response frame (flags, data), or an error response.
        ''' </summary>
        Public Function Execute(ByVal Frame() As Byte) As Byte()
            Const AddressFlag As Byte = &H20
            Dim Pos As Integer = 3
            If Frame.Length < 3 OrElse Frame(2) <> &H4 Then Return ErrorResponse(&H2)
            If (Frame(0) And AddressFlag) <> 0 Then
                If Frame.Length < 11 OrElse BitConverter.ToUInt64(Frame, 3) <> Uid Then Return Nothing
                Pos = 11
            End If
            Select Case Frame(1)
                Case &HB2 ' GET RANDOM NUMBER
                    LastRandom = Rng.Next(0, 65536)
                    Return New Byte() {0, CByte(LastRandom And &HFF), CByte(LastRandom >> 8)}
                Case &HB3 ' SET PASSWORD: identifier, then the XOR password, low byte first
                    If Frame.Length < Pos + 5 OrElse LastRandom < 0 Then Return ErrorResponse(&HF)
                    Dim Mask As UInteger = CUInt(LastRandom) Or (CUInt(LastRandom) << 16)
                    Dim Sent As UInteger = BitConverter.ToUInt32(Frame, Pos + 1) Xor Mask
                    If Frame(Pos) <> NXP.SLI.PasswordIdentifier.MemoryPW OrElse Password Is Nothing _
                        OrElse Sent <> Convert.ToUInt32(Password, 16) Then Return ErrorResponse(&HF)
                    Unlocked = True
                    Return New Byte() {0}
                Case Else
                    Return ErrorResponse(&H1)
            End Select
        End Function

        Private Shared Function ErrorResponse(ByVal Code As Byte) As Byte()
            Return New Byte() {1, Code}
        End Function

    End Class

End Namespace
