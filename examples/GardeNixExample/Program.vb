' Example host for the GardeNix library: prints the rows of one DataAccess query given on the
' command line (provider, connection string, SQL), then shows frmFrontEnd with a SpinWidget while
' StatusSnoop serves "([name] value)" lines on port 15000 of this machine's addresses.
Imports GardeNix

Module Program

    Sub Main(ByVal Args() As String)
        If Args.Length = 3 Then PrintQuery(Args(0), Args(1), Args(2))

        StatusSnoop.Initialize()
        StatusSnoop.SendDataOnConnect = AddressOf SendStatus
        StatusSnoop.Start()
        Dim Window As New frmFrontEnd
        Dim Spinner As New SpinWidget With {.Dock = DockStyle.Fill}
        Window.Controls.Add(Spinner)
        AddHandler Window.Shown, Sub() Spinner.StartAndShow()
        Application.Run(Window)
        Spinner.Stop()
        StatusSnoop.Stop()
    End Sub

    Private Sub SendStatus()
        Dim Pairs As New StatusSnoop.NameValuePairCollection
        Pairs.Add(New StatusSnoop.NameValuePair("Example", "Running"))
        Pairs.Add(New StatusSnoop.NameValuePair("Started", Process.GetCurrentProcess.StartTime.ToString("s")))
        StatusSnoop.SendData(Pairs)
    End Sub

    Private Sub PrintQuery(ByVal Provider As String, ByVal ConnectionString As String, ByVal Sql As String)
        Try
            Dim Db As New DataAccess(CType([Enum].Parse(GetType(DataAccess.enumDBType), Provider, True), DataAccess.enumDBType), ConnectionString)
            For Each Table As DataTable In Db.ExecuteQuery(Sql).Tables
                Console.WriteLine(String.Join(vbTab, Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each Row As DataRow In Table.Rows
                    Console.WriteLine(String.Join(vbTab, Row.ItemArray))
                Next
            Next
        Catch ex As Exception
            Console.WriteLine(Utilities.getFullErrorMessage(ex))
        End Try
    End Sub

End Module
