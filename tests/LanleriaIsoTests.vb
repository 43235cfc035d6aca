Imports Lanleria

''' <summary>Start and the ISO tab: read with either reader, the password exchange, cooling times.</summary>
Public Class LanleriaIsoTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it after, so each test gets its own
    ''' driver and window.
    ''' </summary>
    Private ReadOnly Driver As New DialogDriver
    Private Main As frmMain

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Main stays Nothing when a test fails before OpenMain; removing the tag file leaves the
        ' next test with no tag.
        If Main IsNot Nothing Then Main.Dispose()
        Driver.Dispose()
        SimTag.Remove()
    End Sub

    ''' <summary>
    ''' Profile's Bytes become the simulated tag's memory; the read tests check fields against these
    ''' values, e.g. COB 7, CoolingTime(1) 2100, IPL(5) 9, Model 42.
    ''' </summary>
    Private Shared Function Profile() As ProfileDataISO
        Dim P As New ProfileDataISO
        P.COB = 7 : P.MaxStep = 6 : P.JoulesPerStep = 12000 : P.LKPS = 3
        P.DateYear = 26 : P.DateMonth = 12 : P.DateDay = 15 : P.TimeHour = 10 : P.TimeMin = 20 : P.TimeSec = 30
        P.CoolingTime(1) = 2100 : P.CoolingTime(10) = 5 : P.IPL(5) = 9 : P.Model = 42
        Return P
    End Function

    <Fact>
    Public Sub Start_TitlesWindowAddsLoggersAndConnectsReader()
        ' The listener is attached only while OpenMain runs, to catch the "Starting: " trace line;
        ' Finally detaches it so it gathers nothing from later tests.
        Dim Listener As New LineListener
        Trace.Listeners.Add(Listener)
        Try
            Main = OpenMain(Driver)
        Finally
            Trace.Listeners.Remove(Listener)
        End Try
        Assert.StartsWith("Lanleria Tag Initializer - Version ", Main.Text)
        Assert.Contains(Listener.Lines, Function(l) l.Contains("Starting: "))
        Assert.True(Globals.ReaderConnS002.IsConnected)
        Assert.Equal(Globals.ReaderTypeEnum.DP120, Globals.ReaderType)
    End Sub

    <Fact>
    Public Sub ReadTag_FillsIsoFieldsWithDP120AndP033()
        SimTag.Place("E004010012345678", Profile.Bytes)
        Main = OpenMain(Driver)
        Main.btnReadTagISO.PerformClick()
        Assert.Equal("7", Main.txtCOB_ISO.Text)
        Assert.Equal("12000", Main.txtJoulesPerStep_ISO.Text)
        Assert.Equal("26", Main.txtDateYear_ISO.Text)
        Assert.Equal("2100", Main.txtCoolTime1_ISO.Text)
        Assert.Equal("42", Main.txtModel_ISO.Text)
        ' Unlike the data fields, the tag ID is not checked straight after the click but awaited
        ' by pumping messages for up to two seconds.
        Assert.True(DialogDriver.Pump(2, Function() Main.txtTagID_ISO.Text = "E004010012345678"))

        ' Clearing first means the "7" after the second read can only come from the P033 read.
        Main.btnClearField_ISO.PerformClick()
        Assert.Equal("0", Main.txtCOB_ISO.Text)
        Main.P033ToolStripMenuItem.PerformClick()
        Assert.Equal(Globals.ReaderTypeEnum.P033, Globals.ReaderType)
        Main.btnReadTagISO.PerformClick()
        Assert.Equal("7", Main.txtCOB_ISO.Text)
        Assert.Equal("9", Main.txtIPL5_ISO.Text)
        ' The driver records every message box it closes, so an empty list means neither read
        ' showed one.
        Assert.Empty(Driver.Messages)
    End Sub

    <Fact>
    Public Sub ReadTag_UnlocksPasswordTagOnlyWithLanleriasPassword()
        ' Place writes the password into the tag file as a PW= line; this tag's data is expected
        ' to read normally.
        SimTag.Place("E004010012345678", Profile.Bytes, "41966713")
        Main = OpenMain(Driver)
        Main.btnReadTagISO.PerformClick()
        Assert.Equal("7", Main.txtCOB_ISO.Text)
        Assert.Equal("12000", Main.txtJoulesPerStep_ISO.Text)

        ' With another password the read fails, on either reader, and the fields keep their values.
        SimTag.Place("E004010087654321", Profile.Bytes, "11223344")
        ' Setting COB to 5 before the failing reads shows that they leave the fields untouched.
        Main.txtCOB_ISO.Text = "5"
        Main.btnReadTagISO.PerformClick()
        Main.P033ToolStripMenuItem.PerformClick()
        Main.btnReadTagISO.PerformClick()
        Assert.Equal("5", Main.txtCOB_ISO.Text)
        Assert.Equal("12000", Main.txtJoulesPerStep_ISO.Text)
        ' One error message is expected per failed read: one with each reader type.
        Assert.Equal({"Error reading the tag's blocks", "Error reading the tag's blocks"}, Driver.Messages)
    End Sub

    <Fact>
    Public Sub NoTag_ShowsNoTagIdAndReadTagSaysSo()
        ' Remove points the program's tag variable at the file it then deletes, so the reader
        ' finds no tag.
        SimTag.Remove()
        Main = OpenMain(Driver)
        ' The "stale" text has to be cleared by the window itself within two seconds when no tag
        ' is present.
        Main.txtTagID_ISO.Text = "stale"
        Assert.True(DialogDriver.Pump(2, Function() Main.txtTagID_ISO.Text = ""))
        Main.btnReadTagISO.PerformClick()
        Assert.Contains("There doesn't appear to be a tag on the reader", Driver.Messages)
    End Sub

    <Fact>
    Public Sub CoolingTimeTotal_FollowsTheTenBoxes()
        Main = OpenMain(Driver)
        ' The five values add up to 2100+800+500+330+160 = 3890.
        Dim Boxes() As TextBox = {Main.txtCoolTime1_ISO, Main.txtCoolTime2_ISO, Main.txtCoolTime3_ISO, Main.txtCoolTime4_ISO, Main.txtCoolTime5_ISO}
        Dim Values() As Integer = {2100, 800, 500, 330, 160}
        For i As Integer = 0 To 4
            Boxes(i).Text = Values(i).ToString
        Next
        Assert.Equal("3890", Main.txtTotalCoolingTime_iso.Text)
        Main.txtCoolTime10_ISO.Text = "10"
        ' 10 in the tenth box makes 3890 + 10 = 3900.
        Assert.Equal("3900", Main.txtTotalCoolingTime_iso.Text)
        Main.txtCoolTime10_ISO.Text = "x"
        ' After "x" the total stays 3900 instead of falling back to 3890, so a box that doesn't
        ' parse leaves the last total in place.
        Assert.Equal("3900", Main.txtTotalCoolingTime_iso.Text)
    End Sub

End Class
