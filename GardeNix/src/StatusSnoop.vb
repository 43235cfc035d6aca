Imports System.Net.Sockets
Imports System.Text

Imports System.Threading


Public Class StatusSnoop

    ''' <summary>
    ''' Signature of the callback run after each accepted connection; it takes no arguments, so the
    ''' callback has to reach the new client by calling SendData.
    ''' </summary>
    Public Delegate Sub _SendDataOnConnectDelegate()

    Private Shared snoopThread As Thread
    ''' <summary>
    ''' Polls the listeners for pending connections; Initialize sets the interval and Start starts
    ''' it, and Elapsed runs on a thread pool thread rather than the caller's.
    ''' </summary>
    Private Shared WithEvents connectionCheck As New System.Timers.Timer
    ''' <summary>
    ''' Holds one listener per local address, grown one slot at a time by Initialize.
    ''' </summary>
    Private Shared listen() As TcpListener
    ''' <summary>
    ''' Holds the client slots, where a Nothing entry is a free slot that findNextOpenSocket hands
    ''' out again.
    ''' </summary>
    Private Shared statusSockets() As Socket
    Private Shared m_SendDataOnConnect As _SendDataOnConnectDelegate

#Region "Classes"

    Public Class NameValuePair
        Public variableName As String
        Public variableValue As String

        Public Sub New()
        End Sub
        Public Sub New(ByVal Name As String, ByVal Value As String)
            variableName = Name
            variableValue = Value
        End Sub
    End Class

    Public Class NameValuePairCollection
        Inherits CollectionBase

        Public Overloads Function Add(ByVal pair As NameValuePair) As Integer
            Return List.Add(pair)
        End Function

        Public Default Property Item(ByVal index As Integer) As NameValuePair
            Get
                Return CType(list.Item(index), NameValuePair)
            End Get
            Set(ByVal Value As NameValuePair)
                List.Item(index) = Value
            End Set
        End Property

        ''' <summary>
        ''' Formats each pair with a non-empty name as "([name] value)" plus CRLF, so Name "Temp"
        ''' and Value "21" give "([Temp] 21)" and a line break; if no pair has a name, the result
        ''' stays Nothing.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim strRT As String
            For Each IndividualVar As NameValuePair In List
                If IndividualVar.variableName <> "" Then
                    strRT += "([" & IndividualVar.variableName & "] " & IndividualVar.variableValue & ")" & vbCrLf
                End If
            Next
            Return strRT
        End Function
    End Class
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Resolves the machine's own addresses and prepares a listener on port 15000 for each one;
    ''' nothing listens until Start is called.
    ''' </summary>
    Shared Sub Initialize()
        Dim localHostInfo As Net.IPHostEntry
        localHostInfo = Net.Dns.GetHostByName(Environment.MachineName)

        Dim localIPs() As Net.IPAddress = localHostInfo.AddressList

        Dim currentIP As Net.IPAddress
        For Each currentIP In localIPs
            If listen Is Nothing Then
                ReDim listen(0)
            Else
                ' ReDim Preserve to the current Length adds exactly one slot, so with 2 listeners
                ' the array becomes 3 long and the new listener goes at index 2.
                ReDim Preserve listen(listen.Length)
            End If

            listen(listen.Length - 1) = New TcpListener(currentIP, 15000)
        Next

        connectionCheck.Interval = 500
    End Sub

    ''' <summary>
    ''' Requires Initialize to have filled the listener array, otherwise it throws; the polling
    ''' timer only starts once every listener is running.
    ''' </summary>
    Shared Sub Start()
        If Not listen Is Nothing Then
            Dim currentListen As TcpListener
            For Each currentListen In listen
                currentListen.Start()
            Next
            connectionCheck.Start()
        Else
            Throw New Exception("StatusSnoop has not been initalized.")
        End If
    End Sub
    ''' <summary>
    ''' On each tick, every listener accepts at most one pending client into the first free slot,
    ''' then the callback runs so the newcomer can get data at once; any exception is swallowed so a
    ''' failed accept does not stop polling.
    ''' </summary>
    Private Shared Sub connectionCheck_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) _
    Handles connectionCheck.Elapsed
        Dim currentListen As TcpListener
        For Each currentListen In listen
            If currentListen.Pending Then
                Try
                    Dim openSocket As Integer = findNextOpenSocket()
                    statusSockets(openSocket) = currentListen.AcceptSocket
                    If Not m_SendDataOnConnect Is Nothing Then
                        m_SendDataOnConnect.Invoke()
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
    End Sub
    ''' <summary>
    ''' Stops accepting and polling, but sockets that were already accepted stay in statusSockets.
    ''' </summary>
    Shared Sub [Stop]()
        Dim currentListen As TcpListener
        For Each currentListen In listen
            currentListen.Stop()
        Next
        connectionCheck.Stop()
    End Sub
    ''' <summary>
    ''' Sends the formatted pairs as ASCII to every connected client, and a slot whose socket is no
    ''' longer connected is set to Nothing so it can be reused; exceptions are swallowed.
    ''' </summary>
    Shared Sub SendData(ByVal Pairs As NameValuePairCollection)
        Try
            If Not Pairs Is Nothing Then
                Dim strData As String = Pairs.ToString
                ' These checks break only into an attached debugger; the data is sent either way.
                If Not strData.EndsWith(vbCrLf) AndAlso Debugger.IsAttached Then
                    Stop
                End If

                ' A ")(" sequence would mean two pairs were joined without the CRLF between them.
                If strData.IndexOf(")(") > -1 AndAlso Debugger.IsAttached Then
                    Stop
                End If

                If Not statusSockets Is Nothing Then
                    Dim index As Integer
                    For index = 0 To statusSockets.Length - 1
                        If Not statusSockets(index) Is Nothing Then
                            If statusSockets(index).Connected Then
                                statusSockets(index).Send(stringToByteArray(strData))
                            Else
                                statusSockets(index) = Nothing
                            End If
                        End If
                    Next
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Only reads the slots and does not clear stale ones, which SendData does.
    ''' </summary>
    Shared Function IsAnyoneConnected() As Boolean
        If Not statusSockets Is Nothing Then
            Dim statusSocket As Socket
            For Each statusSocket In statusSockets
                If Not statusSocket Is Nothing AndAlso statusSocket.Connected Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function
    ''' <summary>
    ''' Returns the lowest free slot, otherwise grows the array by one: with 3 filled slots the
    ''' array becomes 4 long and the function returns 3. The first call creates a single slot and
    ''' returns 0.
    ''' </summary>
    Private Shared Function findNextOpenSocket() As Integer
        If Not statusSockets Is Nothing Then
            Dim index As Integer
            For index = 0 To statusSockets.Length - 1
                If statusSockets(index) Is Nothing Then
                    Return index
                End If
            Next

            ReDim Preserve statusSockets(statusSockets.Length)

            Return statusSockets.Length - 1
        Else
            ReDim statusSockets(0)
            Return 0
        End If
    End Function
    ''' <summary>
    ''' ASCII encoding replaces any character outside 0–127 with '?'.
    ''' </summary>
    Private Shared Function stringToByteArray(ByVal str As String) As Byte()
        Dim enc As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim byteArray() As Byte = enc.GetBytes(str)

        Return byteArray
    End Function
    Private Shared Function byteArrayToString(ByVal bytes() As Byte) As String
        Dim enc As System.Text.Encoding = System.Text.Encoding.ASCII
        Dim str As String = enc.GetString(bytes)

        Return str

    End Function

#End Region

    ''' <summary>
    ''' Write-only; setting it to Nothing turns off the on-connect callback.
    ''' </summary>
    Shared WriteOnly Property SendDataOnConnect() As _SendDataOnConnectDelegate
        Set(ByVal Value As _SendDataOnConnectDelegate)
            m_SendDataOnConnect = value
        End Set
    End Property

End Class
