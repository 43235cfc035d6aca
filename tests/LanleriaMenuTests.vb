Imports System.IO
Imports System.Xml.Serialization
Imports Lanleria

''' <summary>The File and Reader Type menus: profiles, setup, reader type and baud rate.</summary>
Public Class LanleriaMenuTests
    Implements IDisposable

    Private ReadOnly Driver As New DialogDriver
    Private ReadOnly Main As frmMain
    Private ReadOnly ProfileFile As String = Path.Combine(Path.GetTempPath, "lanleria-tests-profile.xml")

    Public Sub New()
        SimTag.Place("E004010012345678", New Byte(127) {})
        Main = OpenMain(Driver)
        Main.tmrMain.Enabled = False
        File.Delete(ProfileFile)
        File.Delete(ProfileFile & ".240.xml")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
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
        Main.SFD.FileName = ProfileFile
        Main.SaveProfileToolStripMenuItem.PerformClick()
        Dim Saved As ProfileDataISO
        Using r As New StreamReader(ProfileFile)
            Saved = CType(New XmlSerializer(GetType(ProfileDataISO)).Deserialize(r), ProfileDataISO)
        End Using
        Assert.Equal(7, Saved.COB)
        Assert.Equal(500US, Saved.CoolingTimes(2))

        Main.btnClearField_ISO.PerformClick()
        Main.OFD.FileName = ProfileFile
        Main.LoadProfileToolStripMenuItem.PerformClick()
        Assert.Equal(ProfileFile, Main.txtProfile_ISO.Text)
        Assert.Equal("7", Main.txtCOB_ISO.Text)
        Assert.Equal("12000", Main.txtJoulesPerStep_ISO.Text)
        Assert.Equal("500", Main.txtCoolTime3_ISO.Text)
        Assert.Equal("11", Main.txtIPL4_ISO.Text)
        Assert.Empty(Driver.Messages)
    End Sub

    <Fact>
    Public Sub Two40Profile_SavesActiveTabAndBrowseLoadsBack()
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
        Main.btnBrowseProfile240.PerformClick()
        Assert.Equal("150", Main.txtDeltaT_240.Text)
        Assert.Equal("250", Main.txtMaxWatts_240.Text)
        Assert.Equal("330", Main.txtCT4_240.Text)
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
        Assert.Contains("wrong type of tag", Assert.Single(Driver.Messages))
        Assert.Equal("3", Main.txtCOB_240.Text)

        Main.SFD.FileName = ProfileFile & ".240.xml"
        Main.SaveProfileToolStripMenuItem.PerformClick()
        Main.OFD.FileName = Main.SFD.FileName
        Main.tcMain.SelectedTab = Main.tpISO
        Main.btnClearField_ISO.PerformClick()
        Main.btnBrowseProfile_ISO.PerformClick()
        Assert.True(Driver.Messages.Count = 2, String.Join(" | ", Driver.Messages))
        Assert.Equal("", Main.txtProfile_ISO.Text)
        Assert.Equal("0", Main.txtCOB_ISO.Text)
    End Sub

    <Fact>
    Public Sub LoadProfile_OfANonProfileFileIsLoggedAsAnErrorInTheLogFile()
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
        Driver.Answer("3", "")
        Main.SetupToolStripMenuItem.PerformClick()
        Main.SetupToolStripMenuItem.PerformClick()
        Assert.Equal({"Please enter a com port"}, Driver.Messages)
        Lanleria.My.MySettings.Default.Reload()
        Assert.Equal("Com3", Lanleria.My.MySettings.Default.ComPort)
    End Sub

    <Fact>
    Public Sub ReaderType_IsSavedAndReconnects()
        Main.P033ToolStripMenuItem.PerformClick()
        Assert.True(Main.P033ToolStripMenuItem.Checked)
        Assert.False(Main.DP120ToolStripMenuItem.Checked)
        Assert.Equal(Globals.ReaderTypeEnum.P033, Globals.ReaderType)
        Assert.True(Globals.ReaderConnPX.IsConnected)
        Main.DP120ToolStripMenuItem.PerformClick()
        Assert.Equal(Globals.ReaderTypeEnum.DP120, Globals.ReaderType)
        Assert.True(Globals.ReaderConnS002.IsConnected)
        Lanleria.My.MySettings.Default.Reload()
        Assert.Equal("DP120", Lanleria.My.MySettings.Default.ReaderType)
    End Sub

    <Fact>
    Public Sub BaudRate_SavesNumbersAndRefusesText()
        Driver.Answer("9600", "fast")
        Main.BaudRateToolStripMenuItem.PerformClick()
        Main.BaudRateToolStripMenuItem.PerformClick()
        Assert.Equal({"Baud Rate must be numeric"}, Driver.Messages)
        Lanleria.My.MySettings.Default.Reload()
        Assert.Equal(9600, Lanleria.My.MySettings.Default.BaudRate)
        Assert.Equal(9600, Globals.BaudRate)
    End Sub

    <Fact>
    Public Sub ConnectReader_WithNoAnsweringPortSaysNoReaderFound()
        Environment.SetEnvironmentVariable("NORTHERNAPEX_PORT", "nowhere")
        Try
            Globals.ConnectCount = 0
            Globals.ConnectReader()
            Assert.Equal({"No compatible Tag Reader was found"}, Driver.Messages)
            Assert.False(Globals.ReaderConnS002.IsConnected)
        Finally
            Environment.SetEnvironmentVariable("NORTHERNAPEX_PORT", Nothing)
        End Try
    End Sub

End Class
