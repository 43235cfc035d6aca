Imports System.IO

''' <summary>The simulated tag's file (see PROJECT.md) and a fresh main window for each test.</summary>
Public Module SimTag

    Public ReadOnly FileName As String = Path.Combine(Path.GetTempPath, "lanleria-tests-tag.txt")

    Public Sub Place(ByVal Uid As String, ByVal Memory() As Byte, Optional ByVal Password As String = Nothing)
        Dim All(127) As Byte
        Array.Copy(Memory, All, Math.Min(Memory.Length, 128))
        Dim Lines As New List(Of String) From {Uid, BitConverter.ToString(All).Replace("-", "")}
        If Password IsNot Nothing Then Lines.Add("PW=" & Password)
        File.WriteAllLines(FileName, Lines)
        Environment.SetEnvironmentVariable("NORTHERNAPEX_TAG", FileName)
    End Sub

    Public Sub Remove()
        Environment.SetEnvironmentVariable("NORTHERNAPEX_TAG", FileName)
        File.Delete(FileName)
    End Sub

    Public Function Memory() As Byte()
        Dim Hex As String = File.ReadAllLines(FileName)(1)
        Return Enumerable.Range(0, 128).Select(Function(i) Convert.ToByte(Hex.Substring(i * 2, 2), 16)).ToArray
    End Function

    ''' <summary>Resets the saved settings and opens Lanleria's main window as My.Application does.</summary>
    Public Function OpenMain(ByVal Driver As DialogDriver, Optional ByVal ReaderType As String = "DP120") As Lanleria.frmMain
        Environment.SetEnvironmentVariable("NORTHERNAPEX_PORT", Nothing)
        With Lanleria.My.MySettings.Default
            .ReaderType = ReaderType
            .ComPort = "Com3"
            .BaudRate = 115200
            .LastCount = 0
            .Save()
        End With
        Lanleria.Globals.ConnectCount = 0
        Dim Main As New Lanleria.frmMain
        ' frmMain doesn't dispose its components, so its timer would go on ticking after the test.
        AddHandler Main.Disposed, Sub() Main.tmrMain.Dispose()
        Main.Show()
        DialogDriver.Pump(0.2)
        Return Main
    End Function

End Module
