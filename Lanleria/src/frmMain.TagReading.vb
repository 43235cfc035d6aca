' Runs the main form's RFID tag work for two tag kinds, ISO 15693 tags and 240 tags, over two
' reader models chosen by ReaderType. A timer polls GetInventory, which connects the reader when
' needed and returns tag IDs for the protocol in CurrentTagType; that value is set when the user
' switches tabs. The read buttons and the timer get raw bytes from ReadDataS002 or ReadDataPX and
' pass them to the profile classes and the PopulateFields routines. For 240 tags the timer grades
' each newly seen tag against a fixed profile and appends the result to a text log beside the
' executable. It also keeps lists of unique good and bad IDs, whose counts LoadTagCounts rebuilds
' from that log. Port, reader model and baud rate chosen from the menus are saved to My.Settings.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub btnClearField_ISO_Click(sender As Object, e As EventArgs) Handles btnClearField_ISO.Click
        Try
            ' Only text boxes nested one level inside a GroupBox on the ISO tab are reset. Boxes
            ' placed directly on the tab are left alone. Setting the cooling-time boxes to "0"
            ' fires their TextChanged handler, so the total is recalculated to 0.
            For Each Ctrl As Control In tpISO.Controls
                If TypeOf (Ctrl) Is GroupBox Then
                    For Each Ctrl2 As Control In Ctrl.Controls
                        If TypeOf (Ctrl2) Is TextBox Then
                            Ctrl2.Text = "0"
                        End If
                    Next
                End If
            Next
            ' The profile name is cleared as well, so a later write sees an empty name and asks
            ' for confirmation.
            txtProfile_ISO.Text = ""
        Catch ex As Exception
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Sub btnBrowse_ISO_Click(sender As Object, e As EventArgs) Handles btnBrowseProfile_ISO.Click
        ' Each browse button only delegates to the profile loader for its tab.
        Call LoadProfile_ISO()
    End Sub

    Private Sub btnLoadProfile240_Click(sender As Object, e As EventArgs) Handles btnBrowseProfile240.Click
        Call LoadProfile_240()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub

    Private Sub btnClearField_240_Click(sender As Object, e As EventArgs) Handles btnClearField_240.Click
        Try
            ' Unlike the ISO clear, this resets only text boxes that sit directly on the 240 tab,
            ' not those inside group boxes.
            For Each Ctrl As Control In tp240.Controls
                If TypeOf (Ctrl) Is TextBox Then
                    Ctrl.Text = "0"
                End If
            Next
            txtProfile_240.Text = ""
        Catch ex As Exception
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Sub btnWriteTag_240_Click(sender As Object, e As EventArgs) Handles btnWriteTag_240.Click
        Dim ProfData As ProfileData_240

        If txtProfile_240.Text = "" Then
            ' An empty profile name means no profile file is loaded. The user may still go on and
            ' write whatever values are on screen.
            If MsgBox("There is no profile loaded, do you want to continue?", vbYesNo, "No Profile Loaded") = vbNo Then Exit Sub
        End If
        ' The profile is built from the current screen values, not from the loaded file, so any
        ' edits made after loading are included.
        ProfData = CreateProfileFromScreen_240()

        Dim WriteForm As New frmWriteTags(ProfData, txtProfile_240.Text)
        ' The write form is modal, and it is disposed as soon as it closes because ShowDialog does
        ' not dispose it.
        WriteForm.ShowDialog()
        WriteForm.Dispose()
    End Sub

    Private Sub tcMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcMain.SelectedIndexChanged
        Dim CurrentTab As String
        CurrentTab = tcMain.SelectedTab.Name
        ' CurrentTagType decides which protocol GetInventory, ReadDataS002 and ReadDataPX use, so
        ' switching tabs switches the protocol the timer polls.
        Select Case CurrentTab
            Case "tp240"
                CurrentTagType = TagTypeEnum.Two40
                ' Entering the 240 tab rebuilds the good and bad counts from the log file, so the
                ' labels reflect every earlier session.
                LoadTagCounts()
            Case "tpISO"
                CurrentTagType = TagTypeEnum.ISO
        End Select
    End Sub

    Private Sub SetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupToolStripMenuItem.Click
        Dim ComPort As String
        ComPort = InputBox("Enter Com Port")
        ' The timer is stopped before the setting changes, and enabled again after the entry is
        ' saved or refused.
        tmrMain.Enabled = False

        ' InputBox also returns an empty string when the user cancels, so a cancel ends here with
        ' the timer turned back on.
        If ComPort = "" Then MsgBox("Please enter a com port") : tmrMain.Enabled = True : Exit Sub


        ' A one- or two-character entry is taken as a port number and given the prefix, so "3"
        ' becomes "Com3" and "12" becomes "Com12". Longer entries are stored exactly as typed.
        Select Case ComPort.Length
            Case 1, 2
                ComPort = "Com" & ComPort
        End Select

        My.Settings.ComPort = ComPort
        My.Settings.Save()

        tmrMain.Enabled = True
    End Sub

    Private Sub btnReadTagISO_Click(sender As Object, e As EventArgs) Handles btnReadTagISO.Click
        Dim ISOProfData As ProfileDataISO
        Dim data As Byte()
        Try
            ' The read routine is chosen by reader model. Each routine then uses CurrentTagType to
            ' pick the block layout.
            Select Case ReaderType
                Case ReaderTypeEnum.DP120
                    data = ReadDataS002()
                Case ReaderTypeEnum.P033
                    data = ReadDataPX()
            End Select
            ' Nothing means the read failed or found no tag; the read routine has already told the
            ' user, so nothing more is shown here.
            If data IsNot Nothing Then
                ISOProfData = New ProfileDataISO(data)
                Call PopulateFields_ISO(ISOProfData)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Function ReadDataPX() As Byte()
        ' Each single-block read fills this 4-byte buffer, which is then copied into Data at
        ' offset block × 4, so block 5 lands in bytes 20 to 23.
        Dim Databuffer(3) As Byte
        Dim NumberOfBlocks As Integer = 16
        Dim NumberOfBytes As Integer = 72
        ' With 16 blocks of 4 bytes only the first 64 of these 72 bytes are filled; the last 8
        ' stay zero.
        Dim Data(NumberOfBytes - 1) As Byte
        Dim ReadSuccess As Boolean = True
        Try
            TagList = GetInventory()
            ' GetInventory returns Nothing when no tag answers or an error occurred. Either case
            ' is reported here as no tag on the reader.
            If TagList Is Nothing Then
                MsgBox("There doesn't appear to be a tag on the reader")
                Return Nothing
            End If

            Select Case CurrentTagType
                Case TagTypeEnum.ISO
                    For i = 0 To NumberOfBlocks - 1
                        ' Every tag read uses the first ID found in the inventory. A failed block
                        ' does not stop the loop, so all 16 blocks are tried before the error is
                        ' raised.
                        If ReaderConnPX.ISOReadSingleBlock(TagList.Item(0), i, Databuffer, 4) Then
                            Array.Copy(Databuffer, 0, Data, i * 4, 4)
                        Else
                            ReadSuccess = False
                        End If
                    Next
                    If ReadSuccess = False Then Throw New Exception("Error reading the tag's blocks")
                Case TagTypeEnum.Two40
                    ' For 240 tags this path reads nothing and returns a zero-filled 97-byte
                    ' array.
                    Data = New Byte(96) {}
            End Select
            Return Data
        Catch ex As Exception
            ' Read errors are shown to the user and logged, and the function then returns Nothing.
            MsgBox(ex.Message)
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        End Try
        Return Nothing

    End Function
    Private Function ReadDataS002(Optional UsePW As Boolean = False) As Byte()
        Dim Databuffer(3) As Byte
        Dim NumberOfBlocks As Integer = 16
        Dim NumberOfBytes As Integer = 64

        Dim Data(NumberOfBytes - 1) As Byte
        Dim tmpData() As Byte = Nothing
        Dim blocknum As Integer
        Dim Data240 As ULong() = Nothing
        Dim resp As NorthernApex.RFID.ISO15693.ISO15693Response = Nothing
        Dim tagInfo As NorthernApex.RFID.ISO15693.TagInfo = Nothing
        Dim pwdData As UInt16 = 0
        ' This value is the tag password used unchanged for the 240 check. The ISO path replaces
        ' it with a masked form before setting the password.
        Dim pw As UInt32 = Globals.UnscrambledLanleriaPW
        Dim pwdResp As Byte = 0
        Dim ReadSuccess As Boolean = True
        Try
            TagList = GetInventory()
            ' The status message is cleared after each inventory, so a leftover error from
            ' GetInventory does not stay on screen.
            tsslMessage.Text = ""
            If TagList Is Nothing Then
                MsgBox("There doesn't appear to be a tag on the reader")
                Return Nothing
            End If

            Select Case CurrentTagType
                Case TagTypeEnum.ISO
                    For i = 0 To NumberOfBlocks - 1
                        ' First pass: the blocks are read without any password. Only if a block
                        ' fails does the code go through the unlock sequence below and then read
                        ' all 16 blocks again.
                        If ReaderConnS002.ISOReadSingleBlock(TagList.Item(0), i, Databuffer, 4) Then
                            Array.Copy(Databuffer, 0, Data, i * 4, 4)
                        Else
                            ReadSuccess = False
                        End If
                    Next
                    If ReadSuccess = False Then
                        ' The RF field call is made with False before the tag is asked for its
                        ' system information, which supplies the UID for the addressed commands
                        ' that follow.
                        ReaderConnS002.TurnRFOn(False)
                        If ReaderConnS002.ISOGetSystemInfo(tagInfo) Then
                            If ReaderConnS002.ISOCmdExec(NorthernApex.RFID.TagSys.S002.S002ISO15693RequestType.Addressed, NorthernApex.RFID.NXP.SLI.BuildGetRandomNumber(tagInfo.UID), resp) Then
                                If NorthernApex.RFID.NXP.SLI.ParseGetRandomNumber(resp, pwdData, pwdResp) Then
                                    ' The 16-bit random number from the tag is repeated in both
                                    ' halves of a 32-bit mask, and the stored password is XORed
                                    ' with it. For example, a random value of &H1234 gives a mask
                                    ' of &H12341234.
                                    pw = Globals.UnscrambledLanleriaPW Xor (pwdData + (CUInt(pwdData) << 16))

                                    If ReaderConnS002.ISOCmdExec(NorthernApex.RFID.TagSys.S002.S002ISO15693RequestType.Addressed, NorthernApex.RFID.NXP.SLI.BuildSetPassword(tagInfo.UID, NorthernApex.RFID.NXP.SLI.PasswordIdentifier.MemoryPW, pw), resp) Then
                                        If NorthernApex.RFID.NXP.SLI.ParseSetPassword(resp, pwdResp) Then
                                            ' The flag is reset so that only the result of the
                                            ' second pass decides success. If any unlock step
                                            ' fails, the flag stays False from the first pass.
                                            ReadSuccess = True
                                            For i = 0 To NumberOfBlocks - 1
                                                If ReaderConnS002.ISOReadSingleBlock(TagList.Item(0), i, Databuffer, 4) Then
                                                    Array.Copy(Databuffer, 0, Data, i * 4, 4)
                                                Else
                                                    ReadSuccess = False
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' A block that still fails after the password, or a failed unlock, ends the read.
                    If ReadSuccess = False Then Throw New Exception("Error reading the tag's blocks")

                Case TagTypeEnum.Two40
                    blocknum = 0
                    ' Four blocks of four 64-bit values give 128 bytes, which fill indexes 0 to
                    ' 127 of this 129-byte array.
                    Data = New Byte(128) {}
                    ' The pass/fail image is cleared before reading, so a stale result is not
                    ' shown while the new tag is processed.
                    PicStatus.Image = Nothing
                    ' The read/write password check is sent before the blocks are read. Its return
                    ' value is not examined, so a failed check shows up only as a later block-read
                    ' error.
                    ReaderConnS002.C240CheckPassword(NorthernApex.RFID.TagSys.S002.C240Password.RW, 12297829382473034410UL)
                    ' 240 blocks are numbered 1 to 4. blocknum advances 8 bytes per value, so
                    ' block 1 fills bytes 0 to 31 and block 4 fills bytes 96 to 127.
                    For i As Integer = 1 To 4
                        tmpData = Nothing
                        If ReaderConnS002.C240ReadBlock(i, Data240) Then
                            For j As Integer = 0 To 3
                                ' BitConverter's byte order, the same as frmWriteTags writes.
                                tmpData = BitConverter.GetBytes(Data240(j))
                                Array.Copy(tmpData, 0, Data, blocknum, tmpData.Length)
                                blocknum = blocknum + 8
                            Next
                        Else
                            ' A failed 240 block ends the read at once, unlike the ISO loop, which
                            ' tries every block first.
                            Throw New Exception("Error reading Block " & i.ToString)
                        End If
                    Next
            End Select
            Return Data
        Catch ex As Exception
            MsgBox(ex.Message)
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        End Try
        Return Nothing
    End Function

    Private Function GetInventory() As List(Of ULong)
        Dim AppendCurrentTag As ULong
        Try
            Select Case ReaderType
                Case ReaderTypeEnum.DP120
                    ' The reader is connected on demand, both when no connection object exists and
                    ' when an existing one has dropped.
                    If Not IsNothing(ReaderConnS002) Then
                        If ReaderConnS002.IsConnected = False Then
                            ConnectReader()
                        End If
                    Else
                        ConnectReader()
                    End If

                    ' TagList is a form field, so the new list replaces the previous poll's result
                    ' even when this call returns Nothing.
                    TagList = New List(Of ULong)
                    If CurrentTagType = TagTypeEnum.ISO Then
                        If ReaderConnS002.ISOInventory(TagList) Then
                            Return TagList
                        Else
                            Return Nothing
                        End If
                    Else
                        ' For 240 tags a single ID is read. Zero counts as no tag, so control
                        ' falls to the end of the function, which returns Nothing.
                        If ReaderConnS002.C240ReadTagId(AppendCurrentTag) Then
                            If Not AppendCurrentTag = 0 Then
                                ' CurrentTag keeps the ID as 16 hex digits, for example 1 becomes
                                ' "0000000000000001".
                                CurrentTag = AppendCurrentTag.ToString("X16")
                                TagList.Add(AppendCurrentTag)
                                Return TagList
                            End If
                        End If
                    End If

                Case ReaderTypeEnum.P033
                    If Not IsNothing(ReaderConnPX) Then
                        If ReaderConnPX.IsConnected = False Then
                            ConnectReader()
                        End If
                    Else
                        ConnectReader()
                    End If
                    TagList = New List(Of ULong)
                    ' On this reader only ISO inventories are done; with 240 selected the function
                    ' returns Nothing, so the timer treats it as no tag.
                    If CurrentTagType = TagTypeEnum.ISO Then
                        If ReaderConnPX.ISOInventory(TagList) Then
                            Return TagList
                        Else
                            Return Nothing
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' Errors during polling go to the status bar instead of a message box, so a timer tick
            ' does not open a dialog each time; the function then returns Nothing.
            tsslMessage.Text = ex.Message
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        Finally
        End Try
    End Function

    Private Sub btnReadTag_240_Click(sender As Object, e As EventArgs) Handles btnReadTag_240.Click
        Dim Prof As ProfileData_240
        Dim data() As Byte
        Try
            Select Case ReaderType
                Case ReaderTypeEnum.DP120
                    data = ReadDataS002()
                Case ReaderTypeEnum.P033
                    data = ReadDataPX()
            End Select
            ' Whatever the read routine returns goes into ProfileData_240; any exception raised
            ' while building or showing the profile is shown to the user and logged.
            Prof = New ProfileData_240(data)
            Call PopulateFields_240(Prof)
        Catch ex As Exception
            MsgBox(ex.Message)
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Sub txtCoolTime1_ISO_TextChanged(sender As Object, e As EventArgs) Handles txtCoolTime1_ISO.TextChanged, txtCoolTime10_ISO.TextChanged, txtCoolTime7_ISO.TextChanged, txtCoolTime6_ISO.TextChanged, txtCoolTime5_ISO.TextChanged, txtCoolTime4_ISO.TextChanged, txtCoolTime3_ISO.TextChanged, txtCoolTime2_ISO.TextChanged, txtCoolTime9_iso.TextChanged, txtCoolTime8_ISO.TextChanged
        Dim CoolingTime As Integer
        Try
            ' All ten boxes are summed, for example 2100 + 800 + 500 + 330 + 160 with the rest at
            ' 0 gives 3890. If any box holds text that CInt cannot convert, the exception is
            ' logged and the total keeps its last value.
            CoolingTime = CInt(txtCoolTime1_ISO.Text) + CInt(txtCoolTime2_ISO.Text) + CInt(txtCoolTime3_ISO.Text) + CInt(txtCoolTime4_ISO.Text) + CInt(txtCoolTime5_ISO.Text) + _
                          CInt(txtCoolTime6_ISO.Text) + CInt(txtCoolTime7_ISO.Text) + CInt(txtCoolTime8_ISO.Text) + CInt(txtCoolTime9_iso.Text) + CInt(txtCoolTime10_ISO.Text)
            txtTotalCoolingTime_iso.Text = CoolingTime
        Catch ex As Exception
            NorthernApex.Logger.AppLogger.LogMsgUncond(NorthernApex.Logger.LogLevel.Error, "Error encountered:  {0}", GardeNix.Utilities.getFullErrorMessage(ex))
        End Try

    End Sub

    Private Sub tmrMain_Tick(sender As Object, e As EventArgs) Handles tmrMain.Tick
        Dim data As Byte() = Nothing
        Dim Prof As ProfileData_240

        Try
            TagList = GetInventory()
            ' With no tag present, the ID and the grading picture are reset and the 240 fields are
            ' cleared, so the next tag is treated as new.
            If TagList Is Nothing Then
                CurrentTagID = New ULong
                txtTagID_240.Text = ""
                txtTagID_ISO.Text = ""
                PicStatus.Image = Nothing
                btnClearField_240_Click(Nothing, Nothing)
                Exit Sub
            End If

            Select Case TagList.Count
                Case 0
                    CurrentTagID = 0
                    txtTagID_240.Text = ""
                    txtTagID_ISO.Text = ""
                Case 1
                    ' A tag is processed only when its ID differs from the last one seen, so a tag
                    ' left on the reader is graded and logged once, not on every tick.
                    If Not CurrentTagID = TagList.Item(0) Then
                        CurrentTagID = TagList.Item(0)
                        Select Case CurrentTagType
                            Case TagTypeEnum.ISO
                                txtTagID_ISO.Text = TagList.Item(0).ToString("X16")
                            Case TagTypeEnum.Two40
                                txtTagID_240.Text = TagList.Item(0).ToString("X16")
                                ' The profile is read with the DP120 routine whatever reader is
                                ' selected; the other reader never gets here, because its
                                ' inventory returns Nothing for 240 tags.
                                data = ReadDataS002()
                                Prof = New ProfileData_240(data)
                                Call PopulateFields_240(Prof)
                                If Check240Profile(Prof) Then
                                    PicStatus.Image = My.Resources.Green_Check_Mark_Clipart
                                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
                                    ' Every grading is appended to the log, but the list gets an
                                    ' ID only once. A repeat shows "Duplicate Tag", and the count
                                    ' stays the number of unique IDs.
                                    Write240HistoryLog(CurrentTagID.ToString("X16"), "GOOD")
                                    If Not GoodTagList.Contains(CurrentTagID.ToString("X16")) Then
                                        GoodTagList.Add(CurrentTagID.ToString("X16"))
                                    Else
                                        tsslMessage.Text = "Duplicate Tag"
                                    End If
                                    lblGoodTags.Text = GoodTagList.Count.ToString
                                Else
                                    PicStatus.Image = My.Resources.Cross_Clipart
                                    My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Hand)
                                    Write240HistoryLog(CurrentTagID.ToString("X16"), "BAD")
                                    If Not BadTagList.Contains(CurrentTagID.ToString("X16")) Then
                                        BadTagList.Add(CurrentTagID.ToString("X16"))
                                    Else
                                        tsslMessage.Text = "Duplicate Tag"
                                    End If
                                    lblBadTags.Text = BadTagList.Count.ToString
                                End If
                        End Select
                    End If
                ' When more than one tag answers, nothing is read or graded.
                Case Is > 1
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' A profile is good only when every listed field matches its fixed value; one mismatch, such
    ''' as MaxWatts 240 instead of 250, makes it bad. If an exception occurs, the function returns
    ''' the Boolean default False, so the tag is graded bad.
    ''' </summary>
    Private Function Check240Profile(ByVal Prof As ProfileData_240) As Boolean
        Dim Good As Boolean = True
        Try
            If Prof.DeltaT <> 150 Then Good = False
            If Prof.IPL1 <> 15 Then Good = False
            If Prof.IPL2 <> 15 Then Good = False
            If Prof.IPL3 <> 15 Then Good = False
            If Prof.IPL4 <> 15 Then Good = False
            If Prof.IPL5 <> 15 Then Good = False
            If Prof.IPL6 <> 4 Then Good = False
            If Prof.MaxStep <> 6 Then Good = False
            If Prof.MaxWatts <> 250 Then Good = False
            If Prof.SleepTime <> 120 Then Good = False
            If Prof.MaxDT <> 21 Then Good = False
            If Prof.JoulesPerStep <> 12000 Then Good = False
            If Prof.CoolingTime1 <> 2100 Then Good = False
            If Prof.CoolingTime2 <> 800 Then Good = False
            If Prof.CoolingTime3 <> 500 Then Good = False
            If Prof.CoolingTime4 <> 330 Then Good = False
            If Prof.CoolingTime5 <> 160 Then Good = False

            Return Good
        Catch ex As Exception

        End Try

    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Val1 As Byte = 65
        Dim Result As Integer
        Result = BCDRoutines.BCDToInteger(Val1)
    End Sub

    Private Sub DP120ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DP120ToolStripMenuItem.Click
        ' The two reader menu items are kept mutually exclusive. The choice is saved and the
        ' reader is reconnected at once, so the next poll uses the new model.
        DP120ToolStripMenuItem.Checked = True
        P033ToolStripMenuItem.Checked = False
        My.Settings.ReaderType = "DP120"
        My.Settings.Save()
        ConnectReader()
    End Sub

    Private Sub P033ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles P033ToolStripMenuItem.Click
        DP120ToolStripMenuItem.Checked = False
        P033ToolStripMenuItem.Checked = True
        My.Settings.ReaderType = "P033"
        My.Settings.Save()
        ConnectReader()
    End Sub

    Private Sub BaudRateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BaudRateToolStripMenuItem.Click
        Dim BaudRate As String
        BaudRate = InputBox("Enter Baud Rate to connect to P033 reader", "Baud Rate", "115200")
        ' The value is checked with IsNumeric, then saved both to Globals and to the settings. No
        ' reconnect is made here, so the new rate applies only at the next connection.
        If IsNumeric(BaudRate) Then
            Globals.BaudRate = BaudRate
            My.Settings.BaudRate = Globals.BaudRate
            My.Settings.Save()
        Else
            MsgBox("Baud Rate must be numeric")
        End If
    End Sub

    Private Sub Write240HistoryLog(ByVal TagID As String, ByVal Status As String)

        Dim LogFile As String = Application.StartupPath & "\240TagLog.txt"

        ' The writer is opened in append mode and creates the file if it is missing. It is opened
        ' outside the Try, so an open failure goes back to the caller, which is the timer's
        ' handler.
        Dim sw As New System.IO.StreamWriter(LogFile, True)
        Dim LogEntry As String = ""

        Try
            ' Each line is "ID, status, time, machine". LoadTagCounts relies on the ID being first
            ' and the status second.
            LogEntry = TagID & ", " & Status & ", " & Now.ToString & ", " & My.Computer.Name
            sw.WriteLine(LogEntry)

        Catch ex As Exception

        Finally
            ' The writer is closed in Finally, so the file is released even when the write fails.
            sw.Close()
            sw = Nothing
        End Try

    End Sub
    Private Sub LoadTagCounts()
        Dim LogFile As String = Application.StartupPath & "\240TagLog.txt"

        Dim sr As System.IO.StreamReader
        Dim Line As String = ""
        Dim Parts As String()
        Dim TagID As String = ""

        Try
            ' Both lists are rebuilt from scratch, so the counts reflect only what the log holds.
            GoodTagList = New List(Of String)
            BadTagList = New List(Of String)
            If System.IO.File.Exists(LogFile) = True Then
                sr = New System.IO.StreamReader(LogFile)
                Try
                    While sr.EndOfStream = False
                        Line = sr.ReadLine
                        ' Splitting on commas leaves the status with a leading space, such as "
                        ' BAD", which is why the test uses EndsWith instead of an exact match.
                        Parts = Line.Split(",")
                        TagID = Parts(0)
                        ' Any status other than BAD counts as good. A line without a comma makes
                        ' Parts(1) throw; the reader is still closed by Finally, the outer Catch
                        ' ignores the error, and the labels below are not updated.
                        If Parts(1).EndsWith("BAD") Then
                            If Not BadTagList.Contains(TagID) Then
                                BadTagList.Add(TagID)
                            End If
                        Else
                            If Not GoodTagList.Contains(TagID) Then
                                GoodTagList.Add(TagID)
                            End If
                        End If
                    End While
                Finally
                    sr.Close()
                End Try
            End If
            lblBadTags.Text = BadTagList.Count.ToString
            lblGoodTags.Text = GoodTagList.Count.ToString
        Catch ex As Exception

        End Try

    End Sub
End Class
