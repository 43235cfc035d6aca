Imports System.IO
Imports Lanleria

''' <summary>Write Tag on both tabs (frmWriteTags), and the 240 tab's automatic check.</summary>
Public Class LanleriaWriteTests
    Implements IDisposable

    Private ReadOnly Driver As New DialogDriver
    Private Main As frmMain
    ''' <summary>
    ''' 240TagLog.txt in the startup folder is where the 240 tab's checks are logged.
    ''' </summary>
    Private ReadOnly TagLog As String = Path.Combine(Application.StartupPath, "240TagLog.txt")

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing Then Main.Dispose()
        Driver.Dispose()
        SimTag.Remove()
    End Sub

    ''' <summary>Runs the write window that Click opens until Done, then presses its Exit.</summary>
    Private Sub RunWriteWindow(ByVal Click As Action, ByVal Done As Func(Of frmWriteTags, Boolean), Optional ByVal Then_ As Action(Of frmWriteTags) = Nothing)
        ' The driver calls OtherForm on every tick while the write window is open; Finished makes
        ' Then_ and Exit run only once.
        Dim Finished As Boolean
        Driver.OtherForm = Sub(f)
                               Dim W As frmWriteTags = CType(f, frmWriteTags)
                               If Finished OrElse Not Done(W) Then Return
                               Finished = True
                               If Then_ IsNot Nothing Then Then_(W)
                               W.btnExit.PerformClick()
                           End Sub
        ' Click opens the write window as a modal dialog, and the driver's timer works it; once
        ' Click returns, Finished tells whether Done was ever met.
        Click()
        Assert.True(Finished, "the write window did not finish")
    End Sub

    ''' <summary>
    ''' Reference240 is a full set of 240 values; its Bytes serve as a tag that should check good.
    ''' </summary>
    Private Shared Function Reference240() As ProfileData_240
        Dim P As New ProfileData_240
        P.DeltaT = 150 : P.IPL1 = 15 : P.IPL2 = 15 : P.IPL3 = 15 : P.IPL4 = 15 : P.IPL5 = 15 : P.IPL6 = 4
        P.MaxStep = 6 : P.MaxWatts = 250 : P.SleepTime = 120 : P.MaxDT = 21 : P.JoulesPerStep = 12000
        P.CoolingTime1 = 2100 : P.CoolingTime2 = 800 : P.CoolingTime3 = 500 : P.CoolingTime4 = 330 : P.CoolingTime5 = 160
        P.DateYear = 26 : P.DateMonth = 1 : P.DateDay = 2 : P.TimeHour = 3 : P.TimeMin = 4 : P.TimeSecond = 5 : P.COB = 1
        Return P
    End Function

    <Fact>
    Public Sub IsoWriteTag_WritesStampedProfileAndCountsTag()
        SimTag.Place("E004010012345678", New Byte(127) {})
        Main = OpenMain(Driver)
        ' OpenMain saves LastCount as 0, so it is set to 4 afterwards; one write should then show
        ' "5 Tags Written".
        Lanleria.My.MySettings.Default.LastCount = 4
        Main.txtCOB_ISO.Text = "7"
        Main.txtJoulesPerStep_ISO.Text = "12000"
        Main.txtCoolTime2_ISO.Text = "800"
        ' No profile file is loaded, so "Yes" answers the question whether to continue anyway.
        Driver.Answer("Yes")
        ' The stamp keeps whole seconds only: a write at 10:20:30.4 stores 10:20:30, which is
        ' earlier than a Before of 10:20:30.2; one second back allows for that.
        Dim Before As DateTime = Now.AddSeconds(-1)
        RunWriteWindow(Sub() Main.btnWriteTag_ISO.PerformClick(),
                       Function(w) w.tsslTagWritten.Text = "5 Tags Written",
                       Sub(w)
                           Assert.Equal("Tag written and protected successfully", w.tsslMessage.Text)
                           Assert.Equal("E004010012345678", w.lblTagId.Text)
                           ClickLink(w.llResetCount)
                           Assert.Equal("0 Tags Written", w.tsslTagWritten.Text)
                           Dim Old As Object = Globals.ReaderConnS002
                           ClickLink(w.llReconnectReader)
                           ' Reconnecting is expected to replace the connection object, not reuse
                           ' it.
                           Assert.NotSame(Old, Globals.ReaderConnS002)
                           Assert.True(Globals.ReaderConnS002.IsConnected)
                       End Sub)
        Assert.Equal({"There is no profile loaded, do you want to continue?"}, Driver.Messages)
        Assert.Equal(5, Lanleria.My.MySettings.Default.LastCount)

        ' The ISO profile is rebuilt from the first 64 bytes of the tag's memory.
        Dim Written As New ProfileDataISO(SimTag.Memory.Take(64).ToArray)
        Assert.Equal(7, Written.COB)
        Assert.Equal(12000US, Written.JoulesPerStep)
        Assert.Equal(800US, Written.CoolingTime(2))
        ' The year is stored as two digits, so 2000 is added for the comparison.
        Dim Stamp As New DateTime(2000 + Written.DateYear, Written.DateMonth, Written.DateDay, Written.TimeHour, Written.TimeMin, Written.TimeSec)
        Assert.InRange(Stamp, Before, Now)
        Dim DateBytes() As Byte = {Written.DateYear, Written.DateMonth, Written.DateDay, Written.TimeHour, Written.TimeMin, Written.TimeSec, 0, 0, 0}
        ' The checksum is recomputed from the tag ID's eight bytes and the six stamp bytes padded
        ' with three zeros, and must match the stored value.
        Assert.Equal(Globals.GetSerialNumberCheckSum(BitConverter.GetBytes(&HE004010012345678UL), DateBytes), Written.SerialNumberCheckSum)
    End Sub

    <Fact>
    Public Sub Two40WriteTag_VerifiesAndTheAutomaticCheckFindsItGood()
        File.Delete(TagLog)
        SimTag.Place("0000000000240001", New Byte(127) {})
        Main = OpenMain(Driver)
        Main.tcMain.SelectedTab = Main.tp240
        ' On reaching the 240 tab, the automatic check should count the blank tag as bad within
        ' three seconds; the failure text shows the label and any messages.
        Assert.True(DialogDriver.Pump(3, Function() Main.lblBadTags.Text = "1"), "a blank tag checks bad: " & Main.lblBadTags.Text & String.Join(" | ", Driver.Messages))
        Assert.Equal("0000000000240001", Main.txtTagID_240.Text)
        Main.txtDeltaT_240.Text = "150" : Main.txtMaxWatts_240.Text = "250" : Main.txtCT1_240.Text = "2100"
        For Each Box As TextBox In {Main.txtIPL1_240, Main.txtIPL2_240, Main.txtIPL3_240, Main.txtIPL4_240, Main.txtipl5_240}
            Box.Text = "15"
        Next
        Main.txtIPL6_240.Text = "4" : Main.txtMaxStep_240.Text = "6" : Main.txtSleepTime_240.Text = "120" : Main.txtMxDT_240.Text = "21"
        Main.txtJoulesPerStep_240.Text = "12000" : Main.txtCT2_240.Text = "800" : Main.txtCT3_240.Text = "500"
        Main.txtCT4_240.Text = "330" : Main.txtCT5_240.Text = "160" : Main.txtDateYear_240.Text = "26" : Main.txtTimeSec_240.Text = "59"
        RunWriteWindow(Sub() Main.btnWriteTag_240.PerformClick(), Function(w) w.tsslTagWritten.Text = "1 Tags Written",
                       Sub(w) Assert.Equal("Found Tag 0000000000240001", w.tsslMessage.Text))
        ' Year 26 and second 59 are read back from the tag's memory, so the tab's own date fields
        ' are what get written.
        Assert.Equal(26, New ProfileData_240(SimTag.Memory).DateYear)
        Assert.Equal(59, New ProfileData_240(SimTag.Memory).TimeSecond)

        Dim Memory() As Byte = SimTag.Memory
        SimTag.Remove()
        ' While the tag is gone, the fields should be cleared to "0"; the same memory is then
        ' placed back for the check to find.
        Assert.True(DialogDriver.Pump(3, Function() Main.txtMaxWatts_240.Text = "0"), "no tag clears the fields")
        SimTag.Place("0000000000240001", Memory)
        Assert.True(DialogDriver.Pump(3, Function() Main.lblGoodTags.Text = "1"), "the written tag checks good: " & Main.lblGoodTags.Text & String.Join(" | ", Driver.Messages))
        Assert.Equal("250", Main.txtMaxWatts_240.Text)
        Assert.Equal("12000", Main.txtJoulesPerStep_240.Text)
        Assert.Equal("26", Main.txtDateYear_240.Text)
        ' The log keeps one line per check, in order: first the BAD line for the blank tag, then
        ' the GOOD line for the written one.
        Dim Lines() As String = File.ReadAllLines(TagLog)
        Assert.StartsWith("0000000000240001, BAD, ", Lines(0))
        Assert.StartsWith("0000000000240001, GOOD, ", Lines(1))
        Assert.Empty(Driver.Messages)

        ' The timer is turned off so no automatic check runs after the manual read below.
        Main.tmrMain.Enabled = False
        Main.btnClearField_240.PerformClick()
        Assert.Equal("0", Main.txtMaxWatts_240.Text)
        ' A model number with its top bit set reads as the negative number it was written as.
        Array.Copy(BitConverter.GetBytes(-1), 0, Memory, 68, 4)
        SimTag.Place("0000000000240001", Memory)
        Main.btnReadTag_240.PerformClick()
        Assert.Equal("250", Main.txtMaxWatts_240.Text)
        Assert.Equal("160", Main.txtCT5_240.Text)
        Assert.Equal("-1", Main.txtModelNumber_240.Text)
    End Sub

    <Fact>
    Public Sub Two40Tab_CountsAreRebuiltFromTheLogAndEachTagCountsOnce()
        ' A1 is logged GOOD twice, so the rebuilt counts should be good 2 (A1, A3) and bad 1 (A2):
        ' each ID counts once.
        File.WriteAllLines(TagLog, {"00000000000000A1, GOOD, x, pc", "00000000000000A2, BAD, x, pc", "00000000000000A1, GOOD, x, pc", "00000000000000A3, GOOD, x, pc"})
        Dim Good() As Byte = Reference240.Bytes
        Main = OpenMain(Driver)
        ' "No" answers the no-profile question, and the write is expected to stop with only that
        ' question shown.
        Driver.Answer("No")
        Main.btnWriteTag_ISO.PerformClick()
        Assert.Equal({"There is no profile loaded, do you want to continue?"}, Driver.Messages)
        SimTag.Place("00000000000000A3", Good)
        Main.tcMain.SelectedTab = Main.tp240
        Assert.Equal("2", Main.lblGoodTags.Text)
        Assert.Equal("1", Main.lblBadTags.Text)
        Assert.True(DialogDriver.Pump(3, Function() Main.txtTagID_240.Text = "00000000000000A3"))
        ' A3 is already logged GOOD, so after its check the good count stays 2 and the status
        ' reads "Duplicate Tag".
        DialogDriver.Pump(0.6)
        Assert.Equal("2", Main.lblGoodTags.Text)
        Assert.Equal("Duplicate Tag", Main.tsslMessage.Text)
        ' Changing byte 39 makes the reference profile fail the check, and A4 is a new ID, so the
        ' bad count rises to 2.
        Good(39) = 249
        SimTag.Place("00000000000000A4", Good)
        Assert.True(DialogDriver.Pump(3, Function() Main.lblBadTags.Text = "2"))
        ' The first 23 characters of the last log line are the 16-character ID plus ", BAD, ".
        Assert.EndsWith("00000000000000A4, BAD, ", File.ReadAllLines(TagLog).Last.Substring(0, 23))
    End Sub

End Class
