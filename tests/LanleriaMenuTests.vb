Imports System.IO
Imports System.Xml.Serialization
Imports Lanleria

''' <summary>The File and Reader Type menus: profiles, setup, reader type and baud rate.</summary>
Public Class LanleriaMenuTests
    Implements IDisposable

    Private ReadOnly Driver As New DialogDriver
    Private ReadOnly Main As frmMain
    ''' <summary>
    ''' A second file, ProfileFile &amp; ".240.xml", is used as well; both paths are deleted before
    ''' each test.
    ''' </summary>
    Private ReadOnly ProfileFile As String = Path.Combine(Path.GetTempPath, "lanleria-tests-profile.xml")

    Public Sub New()
        ' A tag of 128 zero bytes is placed so the reader finds a tag, and tmrMain is disabled so
        ' its ticks don't run while the tests edit fields.
        SimTag.Place("E004010012345678", New Byte(127) {})
        Main = OpenMain(Driver)
        Main.tmrMain.Enabled = False
        File.Delete(ProfileFile)
        File.Delete(ProfileFile & ".240.xml")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Main is always set by the constructor, so it is disposed without a check.
        Main.Dispose()
        Driver.Dispose()
        SimTag.Remove()
    End Sub

    <Fact>
    Public Sub IsoProfile_SavesActiveTabAndLoadsBack()
        Main.txtCOB_ISO.Text = "7"
        Main.txtJoulesPerStep_ISO.Text = "12000"
        Main.txtCoolTime3_ISO.Text = "500"
        Main.txtIPL4_ISO.Text = "11"
        ' Presetting SFD.FileName works because the driver accepts a file dialog with Save or Open
        ' and keeps the name already set.
        Main.SFD.FileName = ProfileFile
        Main.SaveProfileToolStripMenuItem.PerformClick()
        Dim Saved As ProfileDataISO
        Using r As New StreamReader(ProfileFile)
            Saved = CType(New XmlSerializer(GetType(ProfileDataISO)).Deserialize(r), ProfileDataISO)
        End Using
        Assert.Equal(7, Saved.COB)
        ' CoolingTimes is indexed from zero here, so the third box lands at index 2.
        Assert.Equal(500US, Saved.CoolingTimes(2))

        Main.btnClearField_ISO.PerformClick()
        Main.OFD.FileName = ProfileFile
        Main.LoadProfileToolStripMenuItem.PerformClick()
        ' A load also shows the loaded file's path in the profile box.
        Assert.Equal(ProfileFile, Main.txtProfile_ISO.Text)
        Assert.Equal("7", Main.txtCOB_ISO.Text)
        Assert.Equal("12000", Main.txtJoulesPerStep_ISO.Text)
        Assert.Equal("500", Main.txtCoolTime3_ISO.Text)
        Assert.Equal("11", Main.txtIPL4_ISO.Text)
        Assert.Empty(Driver.Messages)

        ' Cancelled dialogs load and save nothing; a field that doesn't convert leaves the saved
        ' file as it was.
        Main.txtCOB_ISO.Text = "9"
        ' With "Cancel" at the head of the queue, the driver clicks Cancel on the next file dialog
        ' instead of Open.
        Driver.Answer("Cancel")
        Main.LoadProfileToolStripMenuItem.PerformClick()
        Assert.Equal("9", Main.txtCOB_ISO.Text)
        Driver.Answer("Cancel")
        Main.SaveProfileToolStripMenuItem.PerformClick()
        ' No Cancel is queued this time, so the save dialog is accepted, and the conversion of "x"
        ' should fail before the file is written.
        Main.txtCOB_ISO.Text = "x"
        Main.SaveProfileToolStripMenuItem.PerformClick()
        Using r As New StreamReader(ProfileFile)
            Assert.Equal(7, CType(New XmlSerializer(GetType(ProfileDataISO)).Deserialize(r), ProfileDataISO).COB)
        End Using
        ' Only the second message and the last one are checked: the cancelled save's warning and
        ' the conversion error from "x".
        Assert.Equal("You must select a file", Driver.Messages(1))
        Assert.StartsWith("Conversion from string ""x""", Driver.Messages.Last)
    End Sub

    <Fact>
    Public Sub Two40Profile_SavesActiveTabAndBrowseLoadsBack()
        ' With tp240 selected, Save writes a 240 profile, which the ProfileData_240 root element
        ' in the XML shows.
        Main.tcMain.SelectedTab = Main.tp240
        Main.txtDeltaT_240.Text = "150"
        Main.txtMaxWatts_240.Text = "250"
        Main.txtCT4_240.Text = "330"
        Main.SFD.FileName = ProfileFile
        Main.SaveProfileToolStripMenuItem.PerformClick()
        Assert.Contains("<ProfileData_240", File.ReadAllText(ProfileFile))

        Main.btnClearField_240.PerformClick()
        Assert.Equal("0", Main.txtMaxWatts_240.Text)
        Main.OFD.FileName = ProfileFile
        ' The tab's own Browse button loads from OFD.FileName, as the menu's Load does.
        Main.btnBrowseProfile240.PerformClick()
        Assert.Equal("150", Main.txtDeltaT_240.Text)
        Assert.Equal("250", Main.txtMaxWatts_240.Text)
        Assert.Equal("330", Main.txtCT4_240.Text)
        Assert.Equal(ProfileFile, Main.txtProfile_240.Text)
        Main.btnClearField_240.PerformClick()
        ' Clearing the tab also empties the profile path.
        Assert.Equal("", Main.txtProfile_240.Text)
        Assert.Empty(Driver.Messages)
    End Sub

    <Fact>
    Public Sub LoadProfile_RefusesTheOtherTagType()
        Main.txtCOB_ISO.Text = "7"
        Main.SFD.FileName = ProfileFile
        Main.SaveProfileToolStripMenuItem.PerformClick()
        Main.tcMain.SelectedTab = Main.tp240
        Main.txtCOB_240.Text = "3"
        Main.OFD.FileName = ProfileFile
        Main.LoadProfileToolStripMenuItem.PerformClick()
        ' Assert.Single also demands that the refusal is the only message, and COB_240 keeps its
        ' typed 3.
        Assert.Contains("wrong type of tag", Assert.Single(Driver.Messages))
        Assert.Equal("3", Main.txtCOB_240.Text)

        ' The reverse case: a 240 profile saved to the second file is then browsed from the ISO
        ' tab.
        Main.SFD.FileName = ProfileFile & ".240.xml"
        Main.SaveProfileToolStripMenuItem.PerformClick()
        Main.OFD.FileName = Main.SFD.FileName
        Main.tcMain.SelectedTab = Main.tpISO
        Main.btnClearField_ISO.PerformClick()
        Main.btnBrowseProfile_ISO.PerformClick()
        ' Two messages in all, the earlier refusal plus this one; on failure they are joined into
        ' the assertion text.
        Assert.True(Driver.Messages.Count = 2, String.Join(" | ", Driver.Messages))
        Assert.Equal("", Main.txtProfile_ISO.Text)
        Assert.Equal("0", Main.txtCOB_ISO.Text)
    End Sub

    <Fact>
    Public Sub LoadProfile_OfANonProfileFileIsLoggedAsAnErrorInTheLogFile()
        ' The log is deleted first so only lines from this load are read; one error line is
        ' expected and no line tagged "[Info".
        Dim Log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorthernApex.log")
        File.Delete(Log)
        File.WriteAllText(ProfileFile, "not a profile")
        Main.OFD.FileName = ProfileFile
        Main.LoadProfileToolStripMenuItem.PerformClick()
        Assert.Single(Driver.Messages)
        Dim Lines() As String = File.ReadAllLines(Log)
        Assert.Contains(Lines, Function(l) l.Contains("Error loading ISO profile:"))
        Assert.DoesNotContain(Lines, Function(l) l.Contains("[Info"))
    End Sub

    <Fact>
    Public Sub Setup_SavesPortNumberAsComPortAndRefusesEmptyEntry()
        ' "3" answers the first input box and "" the second; the first should be saved as "Com3"
        ' and the empty one refused with a message.
        Driver.Answer("3", "")
        Main.SetupToolStripMenuItem.PerformClick()
        Main.SetupToolStripMenuItem.PerformClick()
        Assert.Equal({"Please enter a com port"}, Driver.Messages)
        ' Reload re-reads the persisted settings, so the check sees what was saved rather than
        ' what is only in memory.
        Lanleria.My.MySettings.Default.Reload()
        Assert.Equal("Com3", Lanleria.My.MySettings.Default.ComPort)
    End Sub

    <Fact>
    Public Sub ReaderType_IsSavedAndReconnects()
        ' Only Com3 answers, and a port takes one connection at a time.
        Environment.SetEnvironmentVariable("NORTHERNAPEX_PORT", "Com3")
        Try
            ' Choosing P033 three times running must leave the reader connected after every click.
            For i As Integer = 1 To 3
                Main.P033ToolStripMenuItem.PerformClick()
                Assert.True(Globals.ReaderConnPX.IsConnected)
            Next
            Assert.True(Main.P033ToolStripMenuItem.Checked)
            Assert.False(Main.DP120ToolStripMenuItem.Checked)
            Assert.Equal(Globals.ReaderTypeEnum.P033, Globals.ReaderType)
            ' Lost after three good connections, the reader still reconnects.
            Globals.ReaderConnPX.Disconnect()
            Globals.ConnectReader()
            Assert.True(Globals.ReaderConnPX.IsConnected)
            ' frmWriteTags is opened with an empty profile only to reach its reconnect link, which
            ' ClickLink fires through reflection.
            Using Window As New frmWriteTags(New ProfileDataISO, "")
                ClickLink(Window.llReconnectReader)
            End Using
            Assert.True(Globals.ReaderConnPX.IsConnected)

            Main.DP120ToolStripMenuItem.PerformClick()
            Assert.Equal(Globals.ReaderTypeEnum.DP120, Globals.ReaderType)
            Assert.True(Globals.ReaderConnS002.IsConnected)
            Lanleria.My.MySettings.Default.Reload()
            ' The reader type is checked after Reload, so it must have been saved, not only set.
            Assert.Equal("DP120", Lanleria.My.MySettings.Default.ReaderType)

            ' Without a saved port the chosen reader is tried on Com3.
            Lanleria.My.MySettings.Default.ComPort = ""
            Main.P033ToolStripMenuItem.PerformClick()
            Assert.Equal(Globals.ReaderTypeEnum.P033, Globals.ReaderType)
            Assert.True(Globals.ReaderConnPX.IsConnected)
            Assert.Empty(Driver.Messages)
        Finally
            ' The variable is cleared in Finally so later tests don't inherit it.
            Environment.SetEnvironmentVariable("NORTHERNAPEX_PORT", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub BaudRate_SavesNumbersAndRefusesText()
        ' "9600" is expected to be saved and "fast" refused with a message.
        Driver.Answer("9600", "fast")
        Main.BaudRateToolStripMenuItem.PerformClick()
        Main.BaudRateToolStripMenuItem.PerformClick()
        Assert.Equal({"Baud Rate must be numeric"}, Driver.Messages)
        Lanleria.My.MySettings.Default.Reload()
        Assert.Equal(9600, Lanleria.My.MySettings.Default.BaudRate)
        ' Besides the saved setting, Globals.BaudRate must hold the new value.
        Assert.Equal(9600, Globals.BaudRate)
    End Sub

    <Fact>
    Public Sub ConnectReader_WithNoAnsweringPortSaysNoReaderFound()
        Environment.SetEnvironmentVariable("NORTHERNAPEX_PORT", "nowhere")
        Try
            ' ConnectCount is reset before the call; with the port variable set to "nowhere", a
            ' single "not found" message is expected and no connection.
            Globals.ConnectCount = 0
            Globals.ConnectReader()
            Assert.Equal({"No compatible Tag Reader was found"}, Driver.Messages)
            Assert.False(Globals.ReaderConnS002.IsConnected)
        Finally
            Environment.SetEnvironmentVariable("NORTHERNAPEX_PORT", Nothing)
        End Try
    End Sub

End Class
