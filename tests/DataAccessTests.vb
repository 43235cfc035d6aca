Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports GardeNix

''' <summary>
''' DataAccess on each provider: SQL Server (the stand-in in stubs/, over MariaDB), ODBC (MariaDB)
''' and SQL Server CE (the stand-in over SQLite). The README's test command sets the connection
''' strings in GARDENIX_SQLSERVER and GARDENIX_ODBC.
''' </summary>
Public Class DataAccessTests

    ''' <summary>
    ''' A missing or empty variable fails the test through the assertion, naming the variable,
    ''' rather than surfacing later as a connection error.
    ''' </summary>
    Private Shared Function Setting(ByVal Name As String) As String
        Dim Value As String = Environment.GetEnvironmentVariable(Name)
        Assert.False(String.IsNullOrEmpty(Value), Name & " is not set; run the tests as README says")
        Return Value
    End Function

    ''' <summary>
    ''' Shared by the three provider tests; dropping and recreating the table first lets reruns
    ''' start from exactly the two rows inserted here.
    ''' </summary>
    Private Shared Sub QueryNonQueryAndScalar(ByVal Db As DataAccess, ByVal Table As String)
        Db.ExecuteNonQuery("DROP TABLE IF EXISTS " & Table)
        Db.ExecuteNonQuery("CREATE TABLE " & Table & " (id INT, name VARCHAR(40))")
        Assert.Equal(1, Db.ExecuteNonQuery("INSERT INTO " & Table & " VALUES (1, 'one')"))
        Assert.Equal(1, Db.ExecuteNonQuery("INSERT INTO " & Table & " VALUES (2, '" & DataAccess.formatSQL("O'Brien") & "')"))
        Dim Ds As DataSet = Db.ExecuteQuery("SELECT id, name FROM " & Table & " ORDER BY id")
        Assert.Equal("DS", Ds.DataSetName)
        Dim Rows As DataTable = Assert.Single(Ds.Tables.Cast(Of DataTable))
        Assert.Equal({"id", "name"}, Rows.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
        Assert.Equal(2, Rows.Rows.Count)
        Assert.Equal("O'Brien", Rows.Rows(1)("name"))
        Assert.Equal("2", Db.executeScalar("SELECT COUNT(*) FROM " & Table))
        Assert.Equal("", Db.executeScalar("SELECT name FROM " & Table & " WHERE id = 3"))
        ' No WHERE clause, so both rows change and the count is 2.
        Assert.Equal(2, Db.ExecuteNonQuery("UPDATE " & Table & " SET name = 'x'"))
    End Sub

    <Fact>
    Public Sub SqlServer_RunsStatementsAndStoredProcedures()
        Dim Db As New DataAccess(DataAccess.enumDBType.SqlServer, Setting("GARDENIX_SQLSERVER"))
        QueryNonQueryAndScalar(Db, "sqlserver_items")
        Db.ExecuteNonQuery("DROP PROCEDURE IF EXISTS rename_item")
        Db.ExecuteNonQuery("CREATE PROCEDURE rename_item(IN item INT, IN newname VARCHAR(40)) BEGIN UPDATE sqlserver_items SET name = newname WHERE id = item; SELECT id, name FROM sqlserver_items WHERE id = item; END")
        ' Out of declaration order: each value goes to the parameter of its name, in any case.
        Dim Ds As DataSet = Db.ExecuteSP("", "rename_item", {New SqlParameter("@NewName", "two"), New SqlParameter("@item", 2)})
        Assert.Equal("two", Assert.Single(Ds.Tables(0).Rows.Cast(Of DataRow))("name"))
        Assert.Equal(1, Db.executeSPNonQuery("rename_item", {New SqlParameter("@newname", "uno"), New SqlParameter("@item", 1)}))
        Assert.Equal("uno", Db.executeScalar("SELECT name FROM sqlserver_items WHERE id = 1"))
        Dim Failure As Exception = Assert.ThrowsAny(Of Exception)(Function() Db.executeSPNonQuery("rename_item", {New SqlParameter("@id", 1), New SqlParameter("@newname", "x")}))
        Assert.Contains("@id is not a parameter for procedure rename_item", Failure.GetBaseException.Message)
    End Sub

    <Fact>
    Public Sub SqlServer_ErrorsComeBackAsChainAndCommandTimeoutIsShared()
        Dim Db As New DataAccess(DataAccess.enumDBType.SqlServer, Setting("GARDENIX_SQLSERVER"))
        Dim Failure As Exception = Assert.ThrowsAny(Of Exception)(Function() Db.ExecuteQuery("SELECT * FROM no_such_table"))
        ' Three wrapper messages, outermost first, sit above the SqlException.
        Assert.Equal("Error in ExecuteQuery().", Failure.Message)
        Assert.Equal("Error in _executeSQLQuery().", Failure.InnerException.Message)
        Assert.Equal("Error executing SQL statement.", Failure.InnerException.InnerException.Message)
        Dim Provider As SqlException = Assert.IsType(Of SqlException)(Failure.GetBaseException)
        Assert.Contains("no_such_table' doesn't exist", Provider.Message)

        ' Mono's SqlClient reports the expired timeout as a transport error.
        DataAccess.CommandTimeout = 1
        Dim Clock As Stopwatch = Stopwatch.StartNew
        Try
            Assert.ThrowsAny(Of Exception)(Function() New DataAccess(DataAccess.enumDBType.SqlServer, Setting("GARDENIX_SQLSERVER")).executeScalar("SELECT SLEEP(3)"))
            Dim Seconds As Double = Clock.Elapsed.TotalSeconds
            ' At least 0.9 s allows for clock slack around the 1-second timeout, and under 3 s
            ' shows that the statement was cut off rather than finished.
            Assert.True(Seconds >= 0.9 AndAlso Seconds < 3, "cut off after " & Seconds & " s; the statement itself takes 3 s")
        Finally
            DataAccess.ResetCommandTimeout()
        End Try
        ' A 2-second sleep now completes, so the reset timeout is back above 2 s; SLEEP yields 0,
        ' read as "0".
        Assert.Equal("0", Db.executeScalar("SELECT SLEEP(2)"))
    End Sub

    <Fact>
    Public Sub Odbc_RunsStatementsAndReportsErrors()
        Dim Db As New DataAccess(DataAccess.enumDBType.ODBC, Setting("GARDENIX_ODBC"))
        QueryNonQueryAndScalar(Db, "odbc_items")
        Dim Failure As Exception = Assert.ThrowsAny(Of Exception)(Function() Db.ExecuteNonQuery("INSERT INTO no_such_table VALUES (1)"))
        ' getFullErrorMessage joins the chain's messages with vbCrLf, outermost first, so the
        ' provider's own text follows these three lines.
        Assert.StartsWith("Error in ExecuteNonQuery()." & vbCrLf & "Error in _ExecuteODBCNonQuery()." & vbCrLf & "Error executing ODBC Statement.", Utilities.getFullErrorMessage(Failure))
        Assert.IsType(Of Odbc.OdbcException)(Failure.GetBaseException)
    End Sub

    <Fact>
    Public Sub SqlServerCe_RunsStatementsOnItsFileAndReportsSqliteErrors()
        Dim File_ As String = Path.Combine(Path.GetTempPath, "gardenix-tests.sdf")
        File.Delete(File_)
        Dim Db As New DataAccess(DataAccess.enumDBType.SQLServerCE, "Data Source=" & File_)
        QueryNonQueryAndScalar(Db, "ce_items")
        Assert.True(File.Exists(File_))

        Dim Failure As Exception = Assert.ThrowsAny(Of Exception)(Function() Db.ExecuteQuery("SELECT * FROM no_such_table"))
        Dim Text As String = Utilities.getFullErrorMessage(Failure)
        Assert.StartsWith("Error in ExecuteQuery()." & vbCrLf & "Error in _executeSQLCEQuery()." & vbCrLf & "Error executing SQL statement." & vbCrLf, Text)
        ' TrimEnd drops any trailing line break after SQLite's message.
        Assert.EndsWith("no such table: no_such_table", Text.TrimEnd)
    End Sub

    <Fact>
    Public Sub KeepOpenConstructor_OpensTheCeConnectionAndEachCallClosesItsOwn()
        Dim File_ As String = Path.Combine(Path.GetTempPath, "gardenix-tests-open.sdf")
        Try
            Dim Db As New DataAccess(DataAccess.enumDBType.SQLServerCE, "Data Source=" & File_, True)
            ' Reads the private field by name, so renaming _SQLCEConn breaks this test.
            Dim Conn As Object = GetType(DataAccess).GetField("_SQLCEConn", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Db)
            Assert.Equal(ConnectionState.Open, CType(Conn, System.Data.SqlServerCe.SqlCeConnection).State)
            ' Repeated calls don't pile up open connections on the server.
            Dim Kept As New DataAccess(DataAccess.enumDBType.SqlServer, Setting("GARDENIX_SQLSERVER"), True)
            Dim Sessions As Func(Of Integer) = Function() CInt(Kept.executeScalar("SELECT COUNT(*) FROM information_schema.PROCESSLIST WHERE USER = 'gardenix'"))
            Dim Before As Integer = Sessions()
            For i As Integer = 1 To 5
                Sessions()
            Next
            ' After six more calls the count stays between 1 and its first value, so calls don't
            ' leave connections open.
            Assert.InRange(Sessions(), 1, Before)
        Finally
            Dim Reset As New DataAccess(DataAccess.enumDBType.SQLServerCE, "Data Source=" & File_, False)
        End Try
    End Sub

End Class
