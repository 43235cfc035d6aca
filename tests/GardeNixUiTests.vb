Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports GardeNix

''' <summary>StatusSnoop's feed, the SpinWidget on frmFrontEnd.</summary>
Public Class GardeNixUiTests

    ''' <summary>
    ''' The collection is captured by the SendDataOnConnect lambda, so every client that connects
    ''' gets the Status pair first, and the test reads it as its first line.
    ''' </summary>
    <Fact>
    Public Sub StatusSnoop_SendsPairsToConnectedClients()
        Dim OnConnect As New StatusSnoop.NameValuePairCollection
        OnConnect.Add(New StatusSnoop.NameValuePair("Status", "Running"))
        StatusSnoop.Initialize()
        StatusSnoop.SendDataOnConnect = Sub() StatusSnoop.SendData(OnConnect)
        StatusSnoop.Start()
        Try
            Assert.False(StatusSnoop.IsAnyoneConnected)
            ' The client uses the first IPv4 address that DNS gives for the machine name, not
            ' loopback, on port 15000; First throws when no IPv4 address resolves.
            Dim Address As IPAddress = Dns.GetHostEntry(Environment.MachineName).AddressList.First(Function(a) a.AddressFamily = AddressFamily.InterNetwork)
            Using Client As New TcpClient
                Client.Connect(Address, 15000)
                ' With a five-second receive timeout, a line that never arrives fails the ReadLine
                ' instead of hanging the test.
                Client.ReceiveTimeout = 5000
                Dim Reader As New IO.StreamReader(Client.GetStream)
                Assert.Equal("([Status] Running)", Reader.ReadLine)
                Assert.True(StatusSnoop.IsAnyoneConnected)
                Dim Update As New StatusSnoop.NameValuePairCollection
                Update.Add(New StatusSnoop.NameValuePair("Count", "3"))
                ' No line is expected for this pair: with an empty name it should be left out, so
                ' the line after Count is Tag.
                Update.Add(New StatusSnoop.NameValuePair("", "skipped"))
                Update.Add(New StatusSnoop.NameValuePair("Tag", "E004"))
                StatusSnoop.SendData(Update)
                Assert.Equal("([Count] 3)", Reader.ReadLine)
                Assert.Equal("([Tag] E004)", Reader.ReadLine)
            End Using
        Finally
            ' Stop is in Finally so the feed is stopped even when an assertion fails.
            StatusSnoop.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub SpinWidget_AnimatesOnFrontEndUntilStopped()
        Using Window As New frmFrontEnd, Spinner As New SpinWidget
            Window.Controls.Add(Spinner)
            Window.Show()
            Assert.True(Window.Visible)
            ' ImageList1 and which are private, so they are read by reflection; eight frames are
            ' expected, and the frame index should reach all eight.
            Dim Frames As ImageList = CType(GetType(SpinWidget).GetProperty("ImageList1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Spinner), ImageList)
            Assert.Equal(8, Frames.Images.Count)
            Dim Frame As FieldInfo = GetType(SpinWidget).GetField("which", BindingFlags.NonPublic Or BindingFlags.Instance)
            Assert.False(Spinner.Visible)
            Spinner.Interval = 20
            Spinner.StartAndShow()
            Assert.True(Spinner.Visible)
            Dim Seen As New HashSet(Of Integer)
            ' Seen.Add returns True only for a new index, so the condition holds at the tick that
            ' adds the eighth distinct value; with a 20 ms interval, three seconds leaves room for
            ' well over eight ticks.
            Assert.True(DialogDriver.Pump(3, Function() Seen.Add(CInt(Frame.GetValue(Spinner))) AndAlso Seen.Count = 8))
            Spinner.Stop()
            ' The pause lets a pending tick finish; two samples taken 0.2 s apart then have to
            ' match, which shows the index stopped moving.
            DialogDriver.Pump(0.2)
            Dim Stopped As Integer = CInt(Frame.GetValue(Spinner))
            DialogDriver.Pump(0.2)
            Assert.Equal(Stopped, CInt(Frame.GetValue(Spinner)))
            Spinner.Reset()
            Assert.Equal(0, CInt(Frame.GetValue(Spinner)))
            ' Started again at once after a stop, it keeps turning.
            Spinner.StartAndShow()
            Spinner.Stop()
            Spinner.StartAndShow()
            ' Stop followed at once by StartAndShow must still leave the spinner turning; the 0.3
            ' s pump lets it run before Seen is cleared and every frame is required again.
            DialogDriver.Pump(0.3)
            Seen.Clear()
            Assert.True(DialogDriver.Pump(3, Function() Seen.Add(CInt(Frame.GetValue(Spinner))) AndAlso Seen.Count = 8))
            ' StopAndHide on a spinner that was just restarted must hide it.
            Spinner.StartAndShow()
            Spinner.StopAndHide()
            Assert.False(Spinner.Visible)
        End Using
    End Sub

End Class
