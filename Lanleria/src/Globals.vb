' Holds the application's shared reader state and two helpers: ConnectReader opens a serial
' connection to one of two RFID reader models, and GetSerialNumberCheckSum mixes a tag ID with
' time bytes into a 16-bit value. ConnectReader rebuilds both connection objects on each call,
' tries the saved or Com3 port, checks the reader with UpdateReaderInfo, and otherwise scans every
' serial port and saves the first that answers. ReaderType records which of ReaderConnS002 and
' ReaderConnPX is the live one, so code using a connection has to consult it first. ConnectCount
' is shared across calls to cap repeated attempts.
Imports NorthernApex
Imports NorthernApex.Logger
Imports NorthernApex.RFID
Imports System.IO.Ports
Module Globals

    Public FLogger As NorthernApex.Logger.FileLogger
    Public DefaultPasswordString As String = "00000000"
    Public MessageParms() As String
    Public UnscrambledLanleriaPW As UInt32 = &H41966713
    ''' <summary>
    ''' Read from settings once, when the module is first used. It is the baud rate for the P033
    ''' reader only, while the DP120 is opened at 38400 on every path.
    ''' </summary>
    Public BaudRate As Integer = My.Settings.BaudRate
    ''' <summary>
    ''' Set only by ConnectReader; it selects which of the two connection objects below is the one
    ''' in use.
    ''' </summary>
    Public ReaderType As ReaderTypeEnum
    Public ReaderConnS002 As RFID.TagSys.S002.S002Comm
    Public ReaderConnPX As RFID.TagSys.Px.PxComm
    ''' <summary>
    ''' Number of ConnectReader calls since the last success; reset to zero whenever a reader
    ''' answers UpdateReaderInfo.
    ''' </summary>
    Public ConnectCount As Integer

    Enum ReaderTypeEnum
        DP120
        P033
    End Enum

    Enum TagTypeEnum
        ISO
        Two40
    End Enum

    Public Sub ConnectReader()

        Dim aSerialPorts() As String

        Try

            ' Calls return at once after three failed attempts. A reader that answers on the saved
            ' port and a successful scan reset the count to zero.
            If ConnectCount > 2 Then Return

            ConnectCount += 1

            ' Each call closes and replaces both connection objects, so the port is free for the new
            ' connection.
            If ReaderConnS002 IsNot Nothing AndAlso ReaderConnS002.IsConnected Then ReaderConnS002.Disconnect()
            If ReaderConnPX IsNot Nothing AndAlso ReaderConnPX.IsConnected Then ReaderConnPX.Disconnect()
            ReaderConnS002 = New RFID.TagSys.S002.S002Comm
            ReaderConnPX = New RFID.TagSys.Px.PxComm

            ' An empty setting falls back to DP120. Any other unknown value matches no Case below,
            ' so ReaderType keeps its earlier value, which is DP120 if it was never set, being the
            ' enum's zero member.
            If My.Settings.ReaderType = "" Then
                My.Settings.ReaderType = "DP120"
            End If

            If Not IsNothing(My.Settings.ComPort) And (Not My.Settings.ComPort = "") Then

                ' Failures here are swallowed so the check and port scan below still run; if
                ' Connect throws, ReaderType is not updated for this call.
                Try
                    Select Case My.Settings.ReaderType
                        Case "DP120"
                            ReaderConnS002.Connect(My.Settings.ComPort, 38400)
                            ReaderType = ReaderTypeEnum.DP120
                            ' Only the saved-port DP120 path asks the reader for all tag types;
                            ' the Com3 and port-scan paths skip this step.
                            If ReaderConnS002.SetTagType(RFID.TagSys.S002.TagType.ALL) Then
                                AppLogger.LogMsgUncond(Logger.LogLevel.Information, "Set reader to find all tags")
                            Else
                                AppLogger.LogMsgUncond(Logger.LogLevel.Error, "Setting reader to read all tags failed")
                            End If
                        Case "P033"
                            ReaderConnPX.Connect(My.Settings.ComPort, BaudRate)
                            If ReaderConnPX.IsConnected Then
                                ' RF is turned on only when the reader info could be read.
                                If ReaderConnPX.UpdateReaderInfo() Then ReaderConnPX.TurnRFOn()
                            End If
                            ReaderType = ReaderTypeEnum.P033
                    End Select

                Catch ex As Exception
                End Try
            Else
                ' Without a saved port the chosen reader is tried on Com3.
                Select Case My.Settings.ReaderType
                    Case "DP120"
                        ReaderConnS002.Connect("Com3", 38400)
                        ReaderType = ReaderTypeEnum.DP120
                    Case "P033"
                        ReaderConnPX.Connect("Com3", BaudRate)
                        ReaderType = ReaderTypeEnum.P033
                        If ReaderConnPX.IsConnected Then
                            If ReaderConnPX.UpdateReaderInfo() Then ReaderConnPX.TurnRFOn()
                        End If
                End Select
            End If

            ' Checks whichever reader was just opened; a reply to UpdateReaderInfo counts as
            ' success and ends the call without scanning.
            Select Case ReaderType
                Case ReaderTypeEnum.DP120
                    If ReaderConnS002.IsConnected Then
                        If ReaderConnS002.UpdateReaderInfo() Then
                            ConnectCount = 0
                            Exit Sub
                        End If
                    End If
                Case ReaderTypeEnum.P033
                    If ReaderConnPX.IsConnected Then
                        If ReaderConnPX.UpdateReaderInfo() Then ConnectCount = 0 : Exit Sub
                    End If
            End Select

            aSerialPorts = IO.Ports.SerialPort.GetPortNames

            Try

                ' Ports are tried in sorted string order, so for example COM10 comes before COM2.
                Array.Sort(aSerialPorts)
                For Each sPort As String In aSerialPorts
                    ' A port that throws or does not answer is skipped and the next one is tried.
                    Try
                        Select Case ReaderType
                            Case ReaderTypeEnum.DP120
                                ReaderConnS002.Connect(sPort, 38400)
                                If ReaderConnS002.UpdateReaderInfo() Then
                                    ' The working port is saved so the next call opens it directly
                                    ' instead of scanning.
                                    My.Settings.ComPort = sPort
                                    My.Settings.Save()
                                    ConnectCount = 0
                                    Exit Sub ' added so that we don't continue to loop
                                End If
                            Case ReaderTypeEnum.P033
                                ReaderConnPX.Connect(sPort, BaudRate)
                                If ReaderConnPX.UpdateReaderInfo Then
                                    My.Settings.ComPort = sPort
                                    My.Settings.Save()
                                    ReaderConnPX.TurnRFOn()
                                    ConnectCount = 0
                                    Exit Sub ' added so that we don't continue to loop
                                End If
                        End Select

                    Catch ex As Exception
                    End Try
                Next

                ' Reached only when no port answered; ConnectCount stays raised, so this call
                ' counts toward the limit.
                MsgBox("No compatible Tag Reader was found", MsgBoxStyle.OkOnly)

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            End Try

        Catch ex As Exception

            ' Errors outside the inner handlers are rethrown with this method's name and the
            ' original as the inner exception.
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the time bytes from the current clock as two-digit numbers, so a string such as "07"
    ''' from Format becomes the byte 7; slots 6 to 8 stay zero. The result therefore depends on when
    ''' it is called. On a failure a message is shown and 0 is returned.
    ''' </summary>
    Public Function GetSerialNumberCheckSum(ByVal TagID() As Byte) As UInt16
        Dim ChkSumBytes(8) As Byte
        Dim ChkSum As UInt16

        Try
            ChkSumBytes(0) = Format(Now, "yy")
            ChkSumBytes(1) = Format(Now, "MM")
            ChkSumBytes(2) = Format(Now, "dd")
            ChkSumBytes(3) = Format(Now, "HH")
            ChkSumBytes(4) = Format(Now, "mm")
            ChkSumBytes(5) = Format(Now, "ss")

            ChkSum = GetSerialNumberCheckSum(TagID, ChkSumBytes)

        Catch ex As Exception
            MsgBox("Error getting serial number checksum:  " & ex.Message)
        End Try

        Return ChkSum
    End Function

    ''' <summary>
    ''' Adds the first eight tag bytes and, separately, the first eight time bytes, then XORs the
    ''' two sums. Example: tag bytes summing to 0x0124 and time bytes summing to 0x0050 give 0x0124
    ''' Xor 0x0050 = 0x0174. Both arrays need at least eight elements; a shorter one raises an error
    ''' that is shown in a message box, and the function then returns 0.
    ''' </summary>
    Public Function GetSerialNumberCheckSum(ByVal TagID() As Byte, ByVal DateTimeBytes() As Byte) As UInt16
        Dim ChkXorSum As UInt16
        Dim ChkSum As UInt16

        Dim ChkXor As UInt16

        Dim i As Integer

        ChkSum = 0
        ChkXor = 0
        ChkXorSum = 0

        Try
            For i = 0 To 7

                ChkSum += TagID(i)
                ChkXor += DateTimeBytes(i)

            Next

            ChkXorSum = ChkXor Xor ChkSum

            Return ChkXorSum

        Catch ex As Exception
            MsgBox("Error getting serial number checksum:  " & ex.Message)
        End Try

    End Function

End Module
