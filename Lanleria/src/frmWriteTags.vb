' Writes a stored profile to one RFID tag at a time, polling a reader on a timer. Each tmrMain
' tick starts the BW worker, whose DoWork disables the timer and inventories the reader into the
' shared TagList field. BW_RunWorkerCompleted then inspects TagList, and when exactly one new tag
' is present it calls the write routine for the profile's tag type. WriteTagData_240 verifies its
' write by reading the tag back through ReadData. Success updates the checkbox progress display
' and the written-tag count, and the Finally block of BW_RunWorkerCompleted re-enables the timer
' for the next cycle.
Imports NorthernApex.Logger
Imports NorthernApex.RFID
Imports NorthernApex.RFID.ISO15693
Imports NorthernApex.RFID.TagSys.S002
Imports GardeNix
Imports System.Windows.Forms
Imports System.Threading

Public Class frmWriteTags
    Public NowReading As Boolean
    Dim ISOCommand As ISO15693Command
    Public ProfileName As String
    ''' <summary>
    ''' Holds the 16-digit hex ID of the tag being handled; the 240 inventory branch and
    ''' BW_RunWorkerCompleted both set it.
    ''' </summary>
    Public CurrentTag As String = Nothing
    Public TagList As List(Of ULong)
    ''' <summary>
    ''' Holds the bytes to be written to each tag, copied from the profile at construction; the ISO
    ''' write replaces it with the freshly stamped ISOTag bytes on every tag.
    ''' </summary>
    Dim TagData() As Byte
    Dim IsConnected As Boolean
    ''' <summary>
    ''' Records the ID last acted on, so a tag left on the reader is not written again on every
    ''' tick; an empty string means the next tag found is treated as new.
    ''' </summary>
    Public LastTag As String
    ''' <summary>
    ''' Sixteen ISO blocks of four bytes each, so one ISO write and one ISO read both cover 64 bytes
    ''' starting at block 0.
    ''' </summary>
    Dim BlocksToWrite As Integer = 16
    Dim BlockSize As Byte = 4
    ''' <summary>
    ''' Running total of tags written, loaded from My.Settings.LastCount when the form loads.
    ''' </summary>
    Dim TagCount As Integer
    Dim CurrentTagType As TagTypeEnum
    Dim ProtectionSuccess As Boolean
    ''' <summary>
    ''' When True, BW_RunWorkerCompleted writes the tag even if its ID equals LastTag; a successful
    ''' ISO write sets it back to False.
    ''' </summary>
    Dim UseLanleriaPW As Boolean = False
    ''' <summary>
    ''' Created in the Load handler from TagData, after a constructor has filled TagData; the ISO
    ''' write stamps date, time and checksum into it.
    ''' </summary>
    Dim ISOTag As ProfileDataISO

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Copies the profile bytes into a new TagData array. If the copy fails, the error is shown and
    ''' logged, but the form is still created.
    ''' </summary>
    Public Sub New(ByVal BD As ProfileDataISO, ByVal ProfName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ReDim TagData(BD.Bytes.Length - 1)
            Array.Copy(BD.Bytes, TagData, BD.Bytes.Length)
            ProfileName = ProfName
            CurrentTagType = BD.TagType
            Me.Text = "Write ISO 370 Tags"

        Catch ex As Exception
            MsgBox("Error creating form:  " & Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Public Sub New(ByVal Prof240 As ProfileData_240, ByVal ProfName As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Try
            ReDim TagData(Prof240.Bytes.Length - 1)
            Array.Copy(Prof240.Bytes, TagData, Prof240.Bytes.Length)
            ProfileName = ProfName
            CurrentTagType = Prof240.TagType
            Me.Text = "Write 240 Tags"
        Catch ex As Exception
            MsgBox("Error creating form:  " & Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Sub frmWriteTags_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmWriteTags_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the count saved by an earlier successful ISO write, so the displayed total
        ' carries over between runs.
        TagCount = My.Settings.LastCount
        tsslTagWritten.Text = TagCount.ToString & " Tags Written"
        StartupSystem()
        ' Must run after a constructor has set TagData, because the ISO profile object is built
        ' from those bytes.
        ISOTag = New ProfileDataISO(TagData)
    End Sub
    ''' <summary>
    ''' Each block is 32 bytes, made of four 8-byte pages, and block 1 starts at byte 0. For example,
    ''' block 2 page 3 starts at (2-1)*32 + 3*8 = 56 and copies bytes 56 to 63. Reaching block 4 page 3
    ''' needs TagData to hold 128 bytes, and out-of-range reads come back as a wrapped exception.
    ''' </summary>
    Private Function GetPage(ByVal BlockNumber As Integer, ByVal PageNumber As Integer) As Byte()
        Dim ArrayLocation As Integer
        Dim PageData(7) As Byte
        Try
            ArrayLocation = ((BlockNumber - 1) * 32) + (PageNumber * 8)
            Array.Copy(TagData, ArrayLocation, PageData, 0, 8)
            Return PageData
        Catch ex As Exception
            Throw New Exception("Error getting Page Data:  " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Writes block 1 page 0 and then blocks 2 and 3, pages 0 to 3, which is nine 8-byte pages in
    ''' all. It then re-inventories and compares the tag's contents with TagData byte by byte. It
    ''' returns True only on a full match. Every other path, including a reader type other than
    ''' DP120, returns the default False.
    ''' </summary>
    Private Function WriteTagData_240(ByVal TagID As ULong) As Boolean
        Dim block As Integer = 1
        Dim page As Integer = 0
        Dim PageData() As Byte
        Dim ReadAgain() As Byte = Nothing
        Dim compMatch As Boolean
        Try
            PicBox.Image = Nothing
            PageData = GetPage(1, 0)

            Select Case ReaderType
                Case ReaderTypeEnum.DP120
                    ReaderConnS002.C240ClearAccessRights()
                    'Write block 1
                    If Not ReaderConnS002.C240WriteBlockPage(CByte(1), CByte(0), BitConverter.ToUInt64(PageData, 0)) Then
                        Throw New Exception("Error Writing Block 1 page 0")
                    End If
                    ' Each page goes to the reader as a UInt64 built from 8 bytes in machine byte
                    ' order. The last page, block 3 page 3, comes from offset (3-1)*32 + 3*8 = 88,
                    ' which is bytes 88 to 95.
                    For block = 2 To 3
                        For page = 0 To 3
                            PageData = GetPage(block, page)
                            If Not (ReaderConnS002.C240WriteBlockPage(CByte(block), CByte(page), BitConverter.ToUInt64(PageData, 0))) Then
                                Throw New Exception(String.Format("Error writing Block {0} Page {1}", block, page))
                            End If
                        Next
                    Next
                    ' ReadData runs a fresh inventory and returns the tag's 128 bytes, blocks 1 to 4,
                    ' for comparison with TagData.
                    ReadAgain = ReadData(False)

                    If Not ReadAgain Is Nothing Then
                        compMatch = True
                        'compare readagain to tagdata
                        If ReadAgain.Length = TagData.Length Then
                            For i = 0 To ReadAgain.Length - 1
                                If Not ReadAgain(i) = TagData(i) Then
                                    compMatch = False
                                End If
                            Next
                            If compMatch = True Then
                                chkVerifyData.ForeColor = Color.RoyalBlue
                                chkVerifyData.Checked = True
                                chkProtectTag.ForeColor = Color.RoyalBlue
                                chkFinished.ForeColor = Color.RoyalBlue
                                chkFinished.Checked = True
                                My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
                                ' The count is shown here but is not saved to My.Settings, unlike
                                ' the ISO path.
                                TagCount += 1
                                tsslTagWritten.Text = TagCount.ToString & " Tags Written"
                                PicBox.Image = My.Resources.Resources.Green_Check_Mark_Clipart
                                Thread.Sleep(500)
                                Call RevertScreenToWaiting()
                                AppLogger.LogMsgUncond(LogLevel.Information, "Successfully wrote tag {0}", TagID.ToString)
                                Return True
                            Else
                                tsslMessage.Text = "Verification Failed"
                                PicBox.Image = My.Resources.Resources.Cross_Clipart
                            End If
                        Else
                            tsslMessage.Text = "Couldn't verify tag data"
                            PicBox.Image = My.Resources.Resources.Cross_Clipart
                        End If
                    Else
                        tsslMessage.Text = "Couldn't verify tag data"
                        PicBox.Image = My.Resources.Resources.Cross_Clipart
                    End If
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
            PicBox.Image = My.Resources.Resources.Cross_Clipart
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Function

    ''' <summary>
    ''' Stamps the current date and time and a serial-number checksum into ISOTag. It then sends all
    ''' 64 bytes in one buffer write and turns the RF field off whatever the outcome. It returns
    ''' True on success, and False on a failed write or any exception.
    ''' </summary>
    Private Function WriteTagData_ISO(ByVal TagID As ULong) As Boolean
        Dim WriteSucc As Boolean = True
        Dim AllFinished As Boolean = True
        Dim NewDate(8) As Byte
        Try
            PicBox.Image = Nothing
            ' Keeps only the last two digits of the year, so for example 2031 becomes "31".
            ISOTag.DateYear = Now.Year.ToString.Substring(2, 2)
            ISOTag.DateMonth = Now.Month.ToString
            ISOTag.DateDay = Now.Day.ToString
            ISOTag.TimeHour = Now.Hour.ToString
            ISOTag.TimeMin = Now.Minute.ToString
            ISOTag.TimeSec = Now.Second.ToString
            NewDate(0) = ISOTag.DateYear
            NewDate(1) = ISOTag.DateMonth
            NewDate(2) = ISOTag.DateDay
            NewDate(3) = ISOTag.TimeHour
            NewDate(4) = ISOTag.TimeMin
            NewDate(5) = ISOTag.TimeSec
            ' The checksum is computed from the 8 bytes of TagID and NewDate. Only slots 0 to 5 of
            ' NewDate are filled, so slots 6 to 8 stay zero.
            ISOTag.SerialNumberCheckSum = GetSerialNumberCheckSum(BitConverter.GetBytes(TagID), NewDate)
            ' Re-reads the profile bytes so that the new date, time and checksum are what gets
            ' sent to the tag.
            TagData = ISOTag.Bytes

            Try
                Select Case ReaderType
                    Case ReaderTypeEnum.DP120
                        ' Writes BlocksToWrite blocks of BlockSize bytes starting at block 0,
                        ' which is 16 × 4 = 64 bytes taken from TagData.
                        If ReaderConnS002.ISOWriteTagBuffer(TagID, 0, BlocksToWrite, TagData, BlockSize, False) Then
                            chkWriteData.ForeColor = Color.RoyalBlue
                            chkWriteData.Checked = True
                        Else
                            WriteSucc = False
                        End If
                    Case ReaderTypeEnum.P033
                End Select

                If Not WriteSucc Then
                    tsslMessage.Text = "Error writing tag.  Please try again"
                    PicBox.Image = My.Resources.Resources.Cross_Clipart
                    Return False
                End If
            Catch ex As Exception
                Throw
            Finally
                If ReaderConnS002 IsNot Nothing AndAlso ReaderConnS002.IsConnected Then
                    ReaderConnS002.TurnRFOff()
                End If
                If ReaderConnPX IsNot Nothing AndAlso ReaderConnPX.IsConnected Then
                    ReaderConnPX.TurnRFOff()
                End If
            End Try

            chkVerifyData.Checked = True
            chkVerifyData.ForeColor = Color.RoyalBlue
            chkReadData.Checked = True
            chkReadData.ForeColor = Color.RoyalBlue
            If AllFinished Then
                ProtectionSuccess = True
                If Not ProtectionSuccess Then
                    PicBox.Image = My.Resources.Resources.Cross_Clipart
                    tsslMessage.Text = "SLI Write Protection Failure"
                    AppLogger.LogMsgUncond(LogLevel.Error, "Error during protection of page 0")
                    Return False
                Else
                    ' Clearing the flag means the same tag left on the reader is skipped on later
                    ' ticks until a different ID appears.
                    UseLanleriaPW = False
                    chkVerifyData.Checked = True
                    chkReadData.Checked = True
                    PicBox.Image = My.Resources.Resources.Green_Check_Mark_Clipart
                    chkProtectTag.Checked = True
                    chkProtectTag.ForeColor = Color.RoyalBlue
                    chkFinished.ForeColor = Color.RoyalBlue
                    chkFinished.Checked = True
                    My.Computer.Audio.PlaySystemSound(Media.SystemSounds.Beep)
                    TagCount += 1
                    ' Saving the count here lets the Load handler restore it the next time the
                    ' form opens.
                    My.Settings.LastCount = TagCount
                    My.Settings.Save()
                    tsslMessage.Text = "Tag written and protected successfully"
                    tsslTagWritten.Text = TagCount.ToString & " Tags Written"
                    ' Blocks the calling thread for 800 ms before the checkboxes are reset to the
                    ' waiting state.
                    Thread.Sleep(800)
                    Call RevertScreenToWaiting()
                    AppLogger.LogMsgUncond(LogLevel.Information, "Successfully wrote tag {0}", TagID.ToString)
                    Return True
                End If
            Else
                tsslMessage.Text = "Verification Failed"
                PicBox.Image = My.Resources.Resources.Cross_Clipart
            End If
        Catch ex As Exception
            ' Catches errors from the date stamping and from the rethrow in the inner Catch. The
            ' function then falls through and returns False.
            MsgBox("There was an error saving data to the tag:  " & Utilities.getFullErrorMessage(ex))
            tsslMessage.Text = ex.Message
            PicBox.Image = My.Resources.Resources.Cross_Clipart
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Function
   
    ''' <summary>
    ''' Puts the progress display into its searching state by ticking the first checkbox.
    ''' </summary>
    Private Sub StartupSystem()

        Try

            chkTagSearch.ForeColor = Color.RoyalBlue
            chkTagSearch.Checked = True
        Catch ex As Exception
            MsgBox(Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try

    End Sub

    ''' <summary>
    ''' The timer is switched off here so that no new tick starts the worker while this cycle runs.
    ''' GetInventory's return value is discarded, because the completion handler reads the TagList
    ''' field instead.
    ''' </summary>
    Private Sub BW_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BW.DoWork
        Try
            tmrMain.Enabled = False
            GetInventory()
        Catch ex As Exception
            MsgBox("Error getting inventory:  " & Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try


    End Sub
    ''' <summary>
    ''' Connects the DP120 reader if needed and builds a fresh TagList. It returns that list when
    ''' tags are found, and Nothing otherwise. The field can still hold an empty list after a
    ''' Nothing return, which BW_RunWorkerCompleted reports as no tags. With a P033 reader nothing
    ''' is done and TagList keeps its previous value.
    ''' </summary>
    Private Function GetInventory() As List(Of ULong)
        Dim TagId As ULong
        Try
            Select Case ReaderType
                Case ReaderTypeEnum.DP120
                    If Not IsNothing(ReaderConnS002) Then
                        If Not ReaderConnS002.IsConnected Then
                            ConnectReader()
                        End If
                    Else
                        ConnectReader()
                    End If

                    ' A new list is created on every call, so results from earlier polls never
                    ' accumulate.
                    TagList = New List(Of ULong)
                    If CurrentTagType = TagTypeEnum.ISO Then
                        tmrMain.Enabled = False

                        ' ISO inventory can report several tags at once, and BW_RunWorkerCompleted
                        ' rejects any count other than one.
                        If ReaderConnS002.ISOInventory(TagList) Then
                            Return TagList
                        Else
                            Return Nothing
                        End If
                    Else
                        If ReaderConnS002.C240ReadTagId(TagId) Then
                            ' An ID of zero is treated as no tag. The function then returns
                            ' Nothing, while the TagList field holds the empty list.
                            If Not TagId = 0 Then
                                CurrentTag = TagId.ToString("X16")
                                TagList.Add(TagId)
                                Return TagList
                            End If
                        Else
                            'nothing found
                        End If
                    End If
                Case ReaderTypeEnum.P033

            End Select

        Catch ex As Exception
            MsgBox(Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Function
    ''' <summary>
    ''' Re-inventories the reader and reads the first tag's memory into a byte array laid out like
    ''' TagData. It returns Nothing if no tag is found or a 240 block read fails.
    ''' </summary>
    Private Function ReadData(ByVal UsePW As Boolean) As Byte()
        Dim page As Byte() = New Byte(3) {}
        Dim tData(63) As Byte
        Dim NumberOfBlocks As Integer = 16
        Dim PageData() As Byte
        Dim Data240() As ULong = Nothing
        Try

            TagList = GetInventory()
            If TagList Is Nothing Then
                Return Nothing
            Else
                Select Case CurrentTagType
                    Case TagTypeEnum.ISO
                        Select Case ReaderType
                            Case ReaderTypeEnum.DP120
                                For block = 0 To NumberOfBlocks - 1
                                    If ReaderConnS002.ISOReadSingleBlock(TagList.Item(0), CByte(block), page, 4) Then
                                        ' ISO blocks are 4 bytes each, so block 5 lands at bytes
                                        ' 20 to 23. A block whose read fails stays zero.
                                        Array.Copy(page, 0, tData, block * 4, 4)
                                    End If
                                Next
                            Case ReaderTypeEnum.P033
                                For block = 0 To NumberOfBlocks - 1
                                    If ReaderConnPX.ISOReadSingleBlock(TagList.Item(0), CByte(block), page, 4) Then
                                        Array.Copy(page, 0, tData, block * 4, 4)
                                    End If
                                Next
                        End Select
                    Case TagTypeEnum.Two40
                        Select Case ReaderType
                            Case ReaderTypeEnum.DP120
                                ' The ISO default of 64 bytes is replaced with 128 bytes, for four
                                ' 32-byte blocks.
                                ReDim tData(127)
                                For i = 1 To 4
                                    PageData = Nothing
                                    If ReaderConnS002.C240ReadBlock(CByte(i), Data240) Then
                                        For j = 0 To 3
                                            PageData = BitConverter.GetBytes(Data240(j))
                                            ' Uses the same offset formula as GetPage. For
                                            ' example, block 4 word 1 goes to (4-1)*32 + 1*8 =
                                            ' 104, so the read-back lines up with TagData for
                                            ' comparison.
                                            Array.Copy(PageData, 0, tData, (i - 1) * 32 + j * 8, PageData.Length)
                                        Next
                                    Else
                                        ' A failed block read aborts the whole read. The Catch
                                        ' then shows the error, and the function returns Nothing.
                                        Throw New Exception("Error reading Block " & i.ToString)
                                    End If
                                Next
                            Case ReaderTypeEnum.P033
                                For i = 1 To 4
                                    PageData = Nothing
                                Next
                        End Select
                End Select
            End If
       
            Return tData
        Catch ex As Exception
            MsgBox(Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Function
    ''' <summary>
    ''' Reads BlocksToWrite ISO blocks from the first inventoried tag into a 64-byte array. If no
    ''' tag is present, it warns the user and returns Nothing.
    ''' </summary>
    Private Function ReadData_ISO() As Byte()

        Dim page As Byte() = New Byte(3) {}
        Dim tData(63) As Byte


        Try
            chkReadData.ForeColor = Color.RoyalBlue
            chkReadData.Checked = True
        
            TagList = GetInventory()
            If TagList Is Nothing Then
                MsgBox("There doesn't appear to be a tag on the reader")
                Return Nothing
            End If

            Select Case ReaderType
                Case ReaderTypeEnum.DP120
                    For block = 0 To BlocksToWrite - 1
                        If ReaderConnS002.ISOReadSingleBlock(TagList.Item(0), CByte(block), page, 4) Then
                            Array.Copy(page, 0, tData, block * 4, 4)
                        End If
                    Next
                Case ReaderTypeEnum.P033
                    For block = 0 To BlocksToWrite - 1
                        If ReaderConnPX.ISOReadSingleBlock(TagList.Item(0), CByte(block), page, 4) Then
                            Array.Copy(page, 0, tData, block * 4, 4)
                        End If
                    Next
                Case Else

            End Select
            Return tData
        Catch ex As Exception
            MsgBox(Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try

    End Function

    ''' <summary>
    ''' Runs after each inventory and acts on the TagList field. Zero tags clears the display. More
    ''' than one tag writes nothing. Exactly one new tag is written according to the profile's tag
    ''' type.
    ''' </summary>
    Private Sub BW_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BW.RunWorkerCompleted
        Try
            ' A Nothing list resets LastTag, so the next tag detected is treated as new.
            If TagList Is Nothing Then
                LastTag = ""
                Return
            End If
            ' This local TagCount hides the form's running-count field, which is left unchanged
            ' here.
            Dim TagCount As Integer = TagList.Count
            If TagCount = 0 Then
                tsslMessage.Text = "No Tags Present"
                LastTag = ""
                PicBox.Image = Nothing
            ElseIf TagCount > 1 Then
                tsslMessage.Text = "More than one tag present in reader Field"
            ElseIf TagCount = 1 Then
                Dim tagText As String = ""
                tmrMain.Enabled = False
                ' The ID is formatted as 16 hex digits with leading zeros, so an ID of 26 becomes
                ' "000000000000001A".
                CurrentTag = TagList.Item(0).ToString("X16")
                lblTagId.Text = CurrentTag
                Application.DoEvents()
                ' The tag is written only when its ID differs from LastTag or UseLanleriaPW is
                ' set. LastTag is updated before the write, so a failed write is not retried until
                ' a different tag is seen.
                If Not CurrentTag = LastTag OrElse UseLanleriaPW Then
                    LastTag = CurrentTag
                    tsslMessage.Text = "Found Tag " & CurrentTag
                    lblTagId.Text = CurrentTag
                    chkFoundTag.ForeColor = Color.RoyalBlue
                    chkFoundTag.Checked = True

                    If CurrentTagType = TagTypeEnum.Two40 Then
                        WriteTagData_240(TagList.Item(0))
                    ElseIf CurrentTagType = TagTypeEnum.ISO Then
                        WriteTagData_ISO(TagList.Item(0))
                    End If
                    tmrMain.Enabled = True
                    Return
                Else
                    Return
                End If
            End If
        Catch ex As Exception
            MsgBox(Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        Finally
            ' Restarts polling on every path, including the early Returns and errors.
            tmrMain.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Resets the progress checkboxes that sit directly on the form, leaving those inside
    ''' containers untouched. It then marks the search step active again.
    ''' </summary>
    Private Sub RevertScreenToWaiting()
        Try

            For Each Control As Control In Me.Controls
                If TypeOf Control Is CheckBox Then
                    Dim newcheckBox As CheckBox = Control
                    newcheckBox.ForeColor = Color.RosyBrown
                    newcheckBox.Checked = False
                End If

            Next
            ' This must come after the loop, because the loop also unchecks chkTagSearch.
            chkTagSearch.Checked = True
            chkTagSearch.ForeColor = Color.RoyalBlue
        Catch ex As Exception
            MsgBox(Utilities.getFullErrorMessage(ex))
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    ''' <summary>
    ''' RunWorkerAsync throws if the worker is still busy. That error is caught here and shown in
    ''' the status strip instead of stopping the timer.
    ''' </summary>
    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick
        Try
            BW.RunWorkerAsync()
        Catch ex As Exception
            tsslMessage.Text = "Error in main timer:  " & ex.Message
            AppLogger.LogMsgUncond(LogLevel.Error, "Error encountered:  {0}", Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Stops the timer before closing, so no new worker cycle starts while the form shuts down.
        tmrMain.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Drops any open connection for the active reader type and opens a new one at 38400 baud. The
    ''' P033 reader uses the COM port stored in My.Settings.
    ''' </summary>
    Private Sub llReconnectReader_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llReconnectReader.LinkClicked
        Select Case ReaderType
            Case ReaderTypeEnum.DP120
                If ReaderConnS002 IsNot Nothing AndAlso ReaderConnS002.IsConnected Then ReaderConnS002.Disconnect()
                ReaderConnS002 = New S002Comm
                ReaderConnS002.Connect(False, 38400)
            Case ReaderTypeEnum.P033
                If ReaderConnPX IsNot Nothing AndAlso ReaderConnPX.IsConnected Then ReaderConnPX.Disconnect()
                ReaderConnPX = New NorthernApex.RFID.TagSys.Px.PxComm()
                ReaderConnPX.Connect(My.Settings.ComPort, 38400)
        End Select

    End Sub

    ''' <summary>
    ''' Resets only the in-memory count and its label. My.Settings.LastCount keeps its value until
    ''' the next successful ISO write saves the count again.
    ''' </summary>
    Private Sub llResetCount_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llResetCount.LinkClicked
        TagCount = 0
        tsslTagWritten.Text = "0 Tags Written"
    End Sub

End Class
