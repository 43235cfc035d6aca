''' <summary>
''' Runs SQL text, stored procedures and single-value lookups against one of three providers. Each
''' public call opens its own connection for that call and closes it afterwards.
''' </summary>
Public Class DataAccess
    ''' <summary>
    ''' The value chosen here decides which private helper family each public method's Select Case
    ''' calls; a DataBaseType outside these three values matches no case, so ExecuteQuery returns an
    ''' empty DataSet, the non-query methods return 0 and executeScalar returns "".
    ''' </summary>
    Public Enum enumDBType
        SqlServer = 0
        ODBC = 1
        SQLServerCE = 2
    End Enum
#Region "Constructors"
    ''' <summary>
    ''' Defaults to the SqlClient provider and the DataSet name "DS". ConnectionString stays
    ''' Nothing, which VB string comparison treats as equal to "", so every public call throws "No
    ''' Connection string supplied" until ConnectionString is assigned.
    ''' </summary>
    Public Sub New()
        DataBaseType = enumDBType.SqlServer
        DSName = "DS"
    End Sub
    ''' <summary>
    ''' The SqlServer default is assigned first and then overwritten, so the DBType argument always
    ''' wins; ConnectionString must still be set before any call.
    ''' </summary>
    Public Sub New(ByVal DBType As enumDBType)
        DataBaseType = enumDBType.SqlServer
        DSName = "DS"
        DataBaseType = DBType
    End Sub
    ''' <summary>
    ''' Fully configures the instance for use: each public call later opens a fresh connection from
    ''' the CS value stored here.
    ''' </summary>
    Public Sub New(ByVal DBType As enumDBType, ByVal CS As String)
        DataBaseType = enumDBType.SqlServer
        DSName = "DS"
        DataBaseType = DBType
        ConnectionString = CS
    End Sub
    ''' <summary>
    ''' This constructor also sets the Shared KeepConnectionOpen flag, so the last instance built
    ''' this way sets it for every instance in the process. Only the CE connection is opened here;
    ''' the SQL Server and ODBC connections are created but left closed.
    ''' </summary>
    Public Sub New(ByVal DBType As enumDBType, ByVal CS As String, ByVal KeepConnectionOpen As Boolean)
        DataBaseType = enumDBType.SqlServer
        DSName = "DS"
        DataBaseType = DBType
        ConnectionString = CS
        DataAccess.KeepConnectionOpen = KeepConnectionOpen
        ' A connection object is created only for the provider that DBType selects; the fields for
        ' the other two providers remain Nothing.
        Select Case DBType
            Case enumDBType.ODBC
                _ODBCConn = New Odbc.OdbcConnection(CS)
            Case enumDBType.SqlServer
                _SQLConn = New SqlClient.SqlConnection(CS)
            Case enumDBType.SQLServerCE
                _SQLCEConn = New SqlServerCe.SqlCeConnection(CS)
                ' Because the CE connection is opened here, a bad or missing CE connection string
                ' makes the constructor itself throw, before any query is run.
                _SQLCEConn.Open()
        End Select
    End Sub
#End Region

#Region "Variables"
    ''' <summary>
    ''' Read by every public method at call time, so changing it between calls switches provider for
    ''' the next call without rebuilding the instance.
    ''' </summary>
    Public DataBaseType As enumDBType
    ''' <summary>
    ''' Each public method rejects an empty value, and the open helpers check it again; Nothing
    ''' counts as empty under VB's string comparison.
    ''' </summary>
    Public ConnectionString As String
    ''' <summary>
    ''' Passed to New DataSet(name) in the query and stored-procedure helpers, so it becomes the
    ''' DataSetName of every DataSet returned; tables inside are still named by the adapter.
    ''' </summary>
    Public DSName As String 'For dataset fill
    Private _SQLConn As System.Data.SqlClient.SqlConnection
    Private _ODBCConn As System.Data.Odbc.OdbcConnection
    Private _SQLCEConn As System.Data.SqlServerCe.SqlCeConnection

#End Region

#Region "Shared Variables"
    ''' <summary>
    ''' Seconds applied to every SqlClient and ODBC command built by the helpers. It is Shared, so
    ''' changing it on one instance changes it for all instances and threads until
    ''' ResetCommandTimeout restores 30. The CE query and non-query helpers do not read it.
    ''' </summary>
    Public Shared CommandTimeout As Integer = 30
    ''' <summary>
    ''' Set by the keep-open constructor. The Close helpers close each call's own connection
    ''' whatever its value, since no later call would use that connection again.
    ''' </summary>
    Private Shared KeepConnectionOpen As Boolean = False
#End Region

#Region "Public Methods"

#Region "Execute Query"
    ''' <summary>
    ''' Validates the connection string, then hands the statement to the provider's string-taking
    ''' helper, which opens a connection, fills a DataSet named DSName and closes the connection
    ''' before returning.
    ''' </summary>
    Public Function ExecuteQuery(ByVal SqlStatement As String) As DataSet
        Dim ds As New DataSet
        Try
            ' A Nothing ConnectionString also satisfies this test, so an unset value fails here
            ' rather than inside the provider.
            If ConnectionString = "" Then
                Throw New Exception("Error executing data access - No Connection string supplied")
            End If
            ' ds already holds a new DataSet from its declaration; the helper's result replaces
            ' it, and if no Case matches, this empty DataSet is what the caller gets.
            ds = New DataSet()
            Select Case DataBaseType
                Case enumDBType.ODBC
                    ds = _executeODBCQuery(ConnectionString, SqlStatement, DSName)
                Case enumDBType.SqlServer
                    ds = _executeSQLQuery(ConnectionString, SqlStatement, DSName)
                Case enumDBType.SQLServerCE
                    ds = _executeSQLCEQuery(ConnectionString, SqlStatement, DSName)
            End Select
        Catch ex As Exception
            ' StackFrame() with no arguments describes the current method, so the message reads
            ' "Error in ExecuteQuery()." and the helper's own wrapped exception is kept as
            ' InnerException.
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            ' Assigning the function name in Finally sets the return value; when an exception is
            ' propagating, the caller never receives it, so the value is only seen on success.
            ExecuteQuery = ds
        End Try
    End Function
#End Region

#Region "Execute Non Query"
    ''' <summary>
    ''' Returns the count reported by the provider's ExecuteNonQuery for the text statement; each
    ''' provider helper opens and closes its own connection.
    ''' </summary>
    Public Function ExecuteNonQuery(ByVal SqlStatement As String) As Integer
        ' Stays 0 when DataBaseType matches no case.
        Dim RowsEffected As Integer
        Try
            If ConnectionString = "" Then
                Throw New Exception("Error executing data access - No Connection string supplied")
            End If
            Select Case DataBaseType
                Case enumDBType.ODBC
                    RowsEffected = _ExecuteODBCNonQuery(ConnectionString, SqlStatement)
                Case enumDBType.SqlServer
                    RowsEffected = _executeSQLNonQuery(ConnectionString, SqlStatement)
                Case enumDBType.SQLServerCE
                    RowsEffected = _executeSQLCENonQuery(ConnectionString, SqlStatement)
            End Select
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            ExecuteNonQuery = RowsEffected
        End Try
    End Function
#End Region

#Region "Execute Stored Procedures"
    ''' <summary>
    ''' Only the SqlServer branch runs anything: spName is sent as the procedure name with Args
    ''' bound as parameters. For ODBC and SQLServerCE the empty DataSet created above is returned.
    ''' </summary>
    Public Function ExecuteSP(ByVal SqlStatement As String, ByVal spName As String, ByVal Args() As SqlClient.SqlParameter) As DataSet
        Dim ds As New DataSet
        Try
            If ConnectionString = "" Then
                Throw New Exception("Error executing data access - No Connection string supplied")
            End If
            ' Each branch that runs passes the instance's ConnectionString, so the procedure
            ' always runs on a connection opened for this call alone.
            Select Case DataBaseType
                Case enumDBType.ODBC

                Case enumDBType.SqlServer
                    ds = _executeSQLSP(ConnectionString, spName, DSName, Args)
                Case enumDBType.SQLServerCE
            End Select
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            ExecuteSP = ds
        End Try
    End Function
#End Region

#Region "Excuted Stored Procedures with non query"
    ''' <summary>
    ''' Runs a stored procedure and returns its affected-row count; only the SqlServer branch calls
    ''' a helper, so the other provider types return 0.
    ''' </summary>
    Public Function executeSPNonQuery(ByVal spName As String, _
    ByVal arguments() As SqlClient.SqlParameter) As Integer
        Dim rowsEffected As Integer
        Try
            If ConnectionString = "" Then
                Throw New Exception("Error executing data access - No Connection string supplied")
            End If
            Select Case DataBaseType
                Case enumDBType.ODBC

                Case enumDBType.SqlServer
                    rowsEffected = _executeSQLSPNonQuery(ConnectionString, spName, arguments)
                Case enumDBType.SQLServerCE

            End Select
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            executeSPNonQuery = rowsEffected
        End Try
    End Function
#End Region

#Region "Execute Scalar"
    ''' <summary>
    ''' Returns the string form of the first column of the first row; "" is the starting value, so a
    ''' DataBaseType matching no case yields "".
    ''' </summary>
    Public Function executeScalar(ByVal sqlStatement As String) As String
        Dim scalarRtn As String = ""
        Try
            If ConnectionString = "" Then
                Throw New Exception("Error executing data access - No Connection string supplied")
            End If
            Select Case DataBaseType
                Case enumDBType.ODBC
                    scalarRtn = _executeODBCScalar(ConnectionString, sqlStatement)
                Case enumDBType.SqlServer
                    scalarRtn = _executeSQLScalar(ConnectionString, sqlStatement)
                Case enumDBType.SQLServerCE
                    scalarRtn = _executeSQLCEScalar(ConnectionString, sqlStatement)
            End Select
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            executeScalar = scalarRtn
        End Try
    End Function
#End Region

#End Region

#Region "Private Methods"

#Region "Execute a SQL Stored Procedure Returns dataset"
    ''' <summary>
    ''' Opens a SqlClient connection, delegates to the overload that takes that connection, and
    ''' closes it in Finally. Overload resolution picks this version when a String is passed and the
    ''' other when a SqlConnection is passed.
    ''' </summary>
    Private Shared Function _executeSQLSP( _
    ByVal connString As String, _
    ByVal spName As String, _
    ByVal datasetName As String, _
    ByVal arguments() As SqlClient.SqlParameter) As DataSet

        Dim sqlConn As SqlClient.SqlConnection
        Dim dataSt As DataSet
        Try
            sqlConn = OpenSQLConnection(connString)
            dataSt = _executeSQLSP(sqlConn, spName, datasetName, arguments)
        Catch ex As Exception
            Throw ex

        Finally
            ' Any error while closing is swallowed, so an exception thrown by the procedure is the
            ' one that reaches the caller rather than one from the cleanup.
            Try
                ' sqlConn is still Nothing when OpenSQLConnection threw, so nothing is closed in
                ' that case.
                If Not sqlConn Is Nothing Then CloseConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return dataSt
    End Function
    ''' <summary>
    ''' Runs the procedure on a connection the caller has already opened and owns; this overload
    ''' never closes it.
    ''' </summary>
    Private Shared Function _executeSQLSP( _
    ByRef sqlConn As SqlClient.SqlConnection, _
    ByVal spName As String, _
    ByVal datasetName As String, _
    ByVal arguments() As SqlClient.SqlParameter) As DataSet

        Dim cmd As SqlClient.SqlCommand 'Command Object
        Dim sqlAdap As SqlClient.SqlDataAdapter  'Data Adapter
        Dim dataSt As DataSet
        Try
            Try
                'Setup Objects
                cmd = New SqlClient.SqlCommand
                ' With StoredProcedure, CommandText is taken as the procedure name and parameters
                ' are matched to the procedure's declared parameters by name.
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = spName
                cmd.Connection = sqlConn
                dataSt = New DataSet(datasetName)
                ' The adapter uses cmd as its SelectCommand, so parameters added to cmd below are
                ' sent when Fill runs.
                sqlAdap = New SqlClient.SqlDataAdapter(cmd)
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                ' A Nothing array means no parameters, and Nothing entries are skipped: for {p1,
                ' Nothing, p2}, two parameters are added.
                If Not arguments Is Nothing Then
                    For Each param As SqlClient.SqlParameter In arguments
                        If Not param Is Nothing Then
                            ' A SqlParameter already held by another command's parameter
                            ' collection makes Add throw, which surfaces as "Error adding
                            ' parameters to command object."
                            cmd.Parameters.Add(param)
                        End If
                    Next
                End If
            Catch ex As Exception
                Throw New Exception("Error adding parameters to command object.", ex)
            End Try
            Try
                ' Fill adds one DataTable per result set the procedure returns, named "Table",
                ' "Table1" and so on, to the DataSet named datasetName.
                sqlAdap.Fill(dataSt)
            Catch ex As Exception
                Throw New Exception("Error executing '" & spName & "'.", ex)
            End Try
            Return dataSt
        Catch ex As Exception
            ' A failed procedure call named "x" reaches the caller of ExecuteSP as a chain: "Error
            ' in ExecuteSP()." wraps "Error in _executeSQLSP()." which wraps "Error executing
            ' 'x'." which wraps the SqlException.
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            ' The Return value is captured before Finally runs; the Nothing checks cover a failure
            ' during setup, before the command or adapter existed.
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
            If Not sqlAdap Is Nothing Then sqlAdap.Dispose()
            sqlAdap = Nothing
            If Not dataSt Is Nothing Then dataSt.Dispose()
            dataSt = Nothing
        End Try
    End Function
#End Region

#Region "Execute SQL Stored Procedures with non query"
    ''' <summary>
    ''' Same open, delegate and close pattern as _executeSQLSP, returning the count instead of a
    ''' DataSet.
    ''' </summary>
    Private Shared Function _
    _executeSQLSPNonQuery(ByVal connString As String, ByVal spName As String, _
    ByVal arguments() As SqlClient.SqlParameter) As Integer

        Dim sqlConn As SqlClient.SqlConnection
        Dim rowsEffected As Integer
        Try
            sqlConn = OpenSQLConnection(connString)
            rowsEffected = _executeSQLSPNonQuery(sqlConn, spName, arguments)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not sqlConn Is Nothing Then CloseConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return rowsEffected
    End Function

    ''' <summary>
    ''' Runs the procedure on the caller's open connection and returns ExecuteNonQuery's count;
    ''' SqlClient reports -1 when no insert, update or delete counts are returned, for example under
    ''' SET NOCOUNT ON.
    ''' </summary>
    Private Shared Function _
    _executeSQLSPNonQuery(ByRef sqlConn As SqlClient.SqlConnection, _
    ByVal spName As String, ByVal arguments() As SqlClient.SqlParameter) As Integer

        Dim cmd As SqlClient.SqlCommand 'Command Object
        Dim rowsAffected As Integer
        Try
            Try
                'Setup Objects
                cmd = New SqlClient.SqlCommand
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = spName
                cmd.Connection = sqlConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                ' Same parameter rule as the DataSet version: a Nothing array adds none, and
                ' Nothing entries are skipped.
                If Not arguments Is Nothing Then
                    For Each param As SqlClient.SqlParameter In arguments
                        If Not param Is Nothing Then
                            cmd.Parameters.Add(param)
                        End If
                    Next
                End If
            Catch ex As Exception
                Throw New Exception("Error adding parameters to command object.", ex)
            End Try
            Try
                rowsAffected = cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New Exception("Error executing stored procedure.", ex)
            End Try
            Return rowsAffected
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
        End Try
    End Function
#End Region

#Region "Execute SQL Stored Procedures returns scalars"
    ''' <summary>
    ''' Opens a connection, gets the procedure's scalar result as a string from the overload below,
    ''' and closes the connection in Finally.
    ''' </summary>
    Private Shared Function _
    _executeSQLSPScalar(ByVal connString As String, ByVal spName As String, _
    ByVal arguments() As SqlClient.SqlParameter) As String

        Dim sqlConn As SqlClient.SqlConnection
        Dim scalarRtn As String
        Try
            sqlConn = OpenSQLConnection(connString)
            scalarRtn = _executeSQLSPScalar(sqlConn, spName, arguments)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not sqlConn Is Nothing Then CloseConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return scalarRtn
    End Function

    ''' <summary>
    ''' Runs the procedure on the caller's open connection and returns its first column of the first
    ''' row as text.
    ''' </summary>
    Private Shared Function _
    _executeSQLSPScalar(ByRef sqlConn As SqlClient.SqlConnection, _
    ByVal spName As String, ByVal arguments() As SqlClient.SqlParameter) As String

        Dim cmd As SqlClient.SqlCommand 'Command Object
        Try
            Try
                'Setup Objects
                cmd = New SqlClient.SqlCommand
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = spName
                cmd.Connection = sqlConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                If Not arguments Is Nothing Then
                    For Each param As SqlClient.SqlParameter In arguments
                        If Not param Is Nothing Then
                            cmd.Parameters.Add(param)
                        End If
                    Next
                End If
            Catch ex As Exception
                Throw New Exception("Error adding parameters to command object.", ex)
            End Try
            Try
                ' Unlike the text scalar helpers there is no Nothing check: when the procedure
                ' returns no rows, ExecuteScalar gives Nothing and ToString throws, reported as
                ' "Error executing stored procedure."; a DBNull value gives "".
                Return cmd.ExecuteScalar.ToString
            Catch ex As Exception
                Throw New Exception("Error executing stored procedure.", ex)
            End Try
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
        End Try
    End Function
#End Region

#Region "Excute an ODBC Query Returns Dataset"
    ''' <summary>
    ''' Opens an ODBC connection for this one statement, fills the DataSet through the overload
    ''' below, then closes and disposes the connection whatever happens.
    ''' </summary>
    Private Shared Function _executeODBCQuery(ByVal Connstring As String, ByVal sqlStatement As String, ByVal datasetName As String) As DataSet
        Dim odbcConn As Odbc.OdbcConnection
        Dim Ds As DataSet
        Dim Connected As Boolean = False
        Try
            odbcConn = OpenODBCConnection(Connstring)
            Ds = _executeODBCQuery(odbcConn, sqlStatement, datasetName)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not odbcConn Is Nothing Then
                    CloseODBCConnection(odbcConn)
                End If
            Catch
            End Try
            odbcConn = Nothing
        End Try
        Return Ds
    End Function

    ''' <summary>
    ''' Takes the connection ByVal where the SqlClient overloads use ByRef; since the parameter is
    ''' never reassigned here, the difference has no effect.
    ''' </summary>
    Private Shared Function _executeODBCQuery( _
    ByVal odbcConn As Odbc.OdbcConnection, ByVal sqlStatement As String, _
    ByVal DatasetName As String) As DataSet

        Dim cmd As Odbc.OdbcCommand 'Command Object
        Dim sqlAdap As Odbc.OdbcDataAdapter  'DataAdapter
        Dim ds As DataSet
        Dim connected As Boolean = False
        Try
            Try
                'Setup Objects
                cmd = New Odbc.OdbcCommand
                ' No parameters are bound on the text path, so any values must already be inside
                ' sqlStatement; formatSQL doubles single quotes for values placed in '...'
                ' literals.
                cmd.CommandType = CommandType.Text
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = sqlStatement
                cmd.Connection = odbcConn
                ds = New DataSet(DatasetName)
                sqlAdap = New Odbc.OdbcDataAdapter(cmd)
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                ' The ODBC adapter adds one table per result set to ds, named like the SqlClient
                ' ones.
                sqlAdap.Fill(ds)
            Catch ex As Exception
                Throw New Exception("Error executing SQL statement.", ex)
            End Try
            Return ds
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not sqlAdap Is Nothing Then sqlAdap.Dispose()
            If Not ds Is Nothing Then ds.Dispose()
            ''End of Finally Code
            cmd = Nothing
            sqlAdap = Nothing
            ds = Nothing
        End Try
    End Function
#End Region

#Region "Execute ODBC Non-Query"
    ''' <summary>
    ''' Opens an ODBC connection, runs the statement through the overload below, and always closes
    ''' the connection before returning the count.
    ''' </summary>
    Private Shared Function _ExecuteODBCNonQuery(ByVal ConnString As String, ByVal SqlStatement As String) As Integer
        Dim ODBCConn As Data.Odbc.OdbcConnection
        Dim Rtn As Integer

        Try
            ODBCConn = OpenODBCConnection(ConnString)
            Rtn = _ExecuteODBCNonQuery(ODBCConn, SqlStatement)
        Catch ex As Exception
            Throw ex
        Finally
            Try
                If Not ODBCConn Is Nothing Then
                    CloseODBCConnection(ODBCConn)
                End If
            Catch
            End Try
            ODBCConn = Nothing
        End Try
        Return Rtn
    End Function

    ''' <summary>
    ''' Executes a text statement on an already open ODBC connection that the caller keeps ownership
    ''' of.
    ''' </summary>
    Private Shared Function _ExecuteODBCNonQuery(ByVal ODBCConn As System.Data.Odbc.OdbcConnection, ByVal sqlStatement As String) As Integer

        Dim cmd As Odbc.OdbcCommand
        Dim Rtn As Integer

        Try
            Try
                cmd = New Odbc.OdbcCommand
                cmd.CommandType = CommandType.Text
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = sqlStatement
                cmd.Connection = ODBCConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                ' The count comes from the ODBC driver, so what it reports for statements other
                ' than inserts, updates and deletes depends on that driver.
                Rtn = cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New Exception("Error executing ODBC Statement.", ex)
            End Try

            Return Rtn
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
        End Try
    End Function
#End Region

#Region "Execute an ODBC Query Returns scalar"
    ''' <summary>
    ''' Opens an ODBC connection, reads one value through the overload below, and closes the
    ''' connection in Finally.
    ''' </summary>
    Private Shared Function _executeODBCScalar(ByVal connString As String, ByVal sqlStatement As String) As String
        Dim odbcConn As Odbc.OdbcConnection
        Dim scalarRtn As String
        Try
            odbcConn = OpenODBCConnection(connString)
            scalarRtn = _executeODBCScalar(odbcConn, sqlStatement)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not odbcConn Is Nothing Then
                    CloseODBCConnection(odbcConn)
                End If
            Catch
            End Try
            odbcConn = Nothing
        End Try
        Return scalarRtn
    End Function

    ''' <summary>
    ''' ByRef lets the callee replace the caller's connection, but it is only read here.
    ''' </summary>
    Private Shared Function _executeODBCScalar( _
    ByRef sqlConn As Odbc.OdbcConnection, ByVal sqlStatement As String) As String
        Dim cmd As Odbc.OdbcCommand 'Command Object

        Try
            Try
                'Setup Objects
                cmd = New Odbc.OdbcCommand
                cmd.CommandType = CommandType.Text
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = sqlStatement
                cmd.Connection = sqlConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                ' ExecuteScalar returns Nothing for an empty result and DBNull for a SQL NULL;
                ' both end as "" because DBNull.ToString returns "", so callers cannot tell them
                ' apart.
                Dim scalarObj As Object = cmd.ExecuteScalar()
                If scalarObj Is Nothing Then Return ""
                Return scalarObj.ToString
            Catch ex As Exception
                ' This message is also raised for plain text statements, so it does not mean a
                ' procedure was called.
                Throw New Exception("Error executing stored procedure.", ex)
            End Try
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
        End Try
    End Function
#End Region

#Region "Execute against an SQL CE Connection"

#Region "Execute a SQL Query returns rows"
    ''' <summary>
    ''' Opens a SQL Server Compact connection, fills the DataSet through the overload below, and
    ''' closes it in Finally.
    ''' </summary>
    Private Shared Function _executeSQLCEQuery(ByVal connString As String, ByVal sqlStatement As String, ByVal datasetName As String) As DataSet
        Dim sqlConn As SqlServerCe.SqlCeConnection
        Dim Ds As DataSet
        Dim Connected As Boolean = False
        Dim NetWorkError As Integer = 0
        Try
            sqlConn = OPenCEConnection(connString)
            Ds = _executeSQLCEQuery(sqlConn, sqlStatement, datasetName)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                ' Called without a Nothing check; CloseCEConnection checks for Nothing itself, so
                ' a failed open still reaches here safely.
                CloseCEConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return Ds
    End Function
    ''' <summary>
    ''' Fills a DataSet from a text statement on an open CE connection; CommandTimeout is left at
    ''' the provider's default, so the shared CommandTimeout does not apply to CE queries.
    ''' </summary>
    Private Shared Function _executeSQLCEQuery( _
    ByRef sqlConn As SqlServerCe.SqlCeConnection, ByVal sqlStatement As String, _
    ByVal datasetName As String) As DataSet

        Dim cmd As SqlServerCe.SqlCeCommand
        Dim sqlAdap As SqlServerCe.SqlCeDataAdapter
        Dim ds As DataSet

        Try

            'Setup Objects
            Try

                cmd = New SqlServerCe.SqlCeCommand
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlStatement
                cmd.Connection = sqlConn
                ds = New DataSet(datasetName)
                sqlAdap = New SqlServerCe.SqlCeDataAdapter(cmd)
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try

            Try

                ' Adds one table per result set to ds, the same naming as the other providers.
                sqlAdap.Fill(ds)

            Catch ex As Exception
                Throw New Exception("Error executing SQL statement.", ex)
            End Try

            Return ds

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not sqlAdap Is Nothing Then sqlAdap.Dispose()
            If Not ds Is Nothing Then ds.Dispose()
            ''End of Finally Code
            cmd = Nothing
            sqlAdap = Nothing
            ds = Nothing
        End Try
    End Function
#End Region

#Region "Execute an SQL Non Query"
    ''' <summary>
    ''' Same open, delegate and close pattern as the other providers, for CE statements.
    ''' </summary>
    Private Shared Function _executeSQLCENonQuery(ByVal connString As String, ByVal sqlStatement As String) As Integer
        Dim sqlConn As SqlServerCe.SqlCeConnection
        Dim rowsEffected As Integer
        Try
            sqlConn = OPenCEConnection(connString)
            rowsEffected = _executeSQLCENonQuery(sqlConn, sqlStatement)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not sqlConn Is Nothing Then CloseCEConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return rowsEffected
    End Function
    ''' <summary>
    ''' Runs a text statement on the caller's open CE connection; like the CE query helper, it does
    ''' not apply the shared CommandTimeout.
    ''' </summary>
    Private Shared Function _executeSQLCENonQuery(ByRef sqlConn As SqlServerCe.SqlCeConnection, ByVal sqlStatement As String) As Integer

        Dim cmd As SqlServerCe.SqlCeCommand
        Dim RowsEffected As Integer
        Try
            'Setup Objects
            Try
                cmd = New SqlServerCe.SqlCeCommand
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlStatement
                cmd.Connection = sqlConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                ' Returns the engine's affected-row count for the statement.
                RowsEffected = cmd.ExecuteNonQuery
            Catch ex As Exception
                Throw New Exception("Error executing SQL statement.", ex)
            End Try


            Return RowsEffected

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
            ''End of Finally Code
        End Try
    End Function
#End Region

#Region "Execute SQL Scalar"
    ''' <summary>
    ''' Opens a CE connection, reads one value through the overload below, and closes it in Finally.
    ''' </summary>
    Private Shared Function _executeSQLCEScalar(ByVal connString As String, ByVal sqlStatement As String) As String
        Dim sqlConn As SqlServerCe.SqlCeConnection
        Dim scalarRtn As String
        Try
            sqlConn = OPenCEConnection(connString)
            scalarRtn = _executeSQLCEScalar(sqlConn, sqlStatement)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not sqlConn Is Nothing Then CloseCEConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return scalarRtn
    End Function
    ''' <summary>
    ''' Runs a text statement on the caller's open CE connection and returns the first column of the
    ''' first row as text.
    ''' </summary>
    Private Shared Function _executeSQLCEScalar( _
    ByRef sqlConn As SqlServerCe.SqlCeConnection, ByVal sqlStatement As String) As String

        Dim cmd As SqlServerCe.SqlCeCommand 'Command Object

        Try

            'Setup Objects
            Try

                cmd = New SqlServerCe.SqlCeCommand
                cmd.CommandType = CommandType.Text
                ' SQL Server Compact takes no command timeout but 0.
                cmd.CommandTimeout = 0
                cmd.CommandText = sqlStatement
                cmd.Connection = sqlConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try

            Try
                ' An empty result (Nothing) and a NULL value (DBNull, whose ToString is "") both
                ' come back as "".
                Dim scalarObj As Object = cmd.ExecuteScalar()
                If scalarObj Is Nothing Then Return ""
                Return scalarObj.ToString
            Catch ex As Exception
                Throw New Exception("Error executing stored procedure.", ex)
            End Try

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing

        End Try
    End Function
#End Region

#End Region

#Region "Execute against an SQLClient Connection"

#Region "Execute a SQL Query returns rows"
    ''' <summary>
    ''' Opens a connection, fills a DataSet and closes the connection, all inside a loop. It exits
    ''' with Exit Do on success; a repeat happens only when a SqlException itself reaches the first
    ''' Catch with a base message starting "General network error", and the counter ends the loop
    ''' after three such failures.
    ''' </summary>
    Private Shared Function _executeSQLQuery(ByVal connString As String, ByVal sqlStatement As String, ByVal datasetName As String) As DataSet
        Dim sqlConn As SqlClient.SqlConnection
        Dim Ds As DataSet
        Dim Connected As Boolean = False
        Dim NetWorkError As Integer = 0
        Do
            Try
                sqlConn = OpenSQLConnection(connString)
                Ds = _executeSQLQuery(sqlConn, sqlStatement, datasetName)
                Exit Do
            Catch ex As SqlClient.SqlException
                ' GetBaseException follows InnerException to the innermost exception, which is the
                ' SqlException itself when it has no inner one; the test is a prefix match on its
                ' message text.
                If ex.GetBaseException.Message.StartsWith("General network error") Then
                    NetWorkError = NetWorkError + 1
                Else : Throw
                End If
            Catch ex As Exception
                ' Exceptions of any other type, including SqlExceptions that a helper has wrapped
                ' in a plain Exception, are rethrown and never counted.
                Throw ex
            Finally
                Try
                    ' Finally runs on every pass, including the Exit Do path, so each attempt's
                    ' connection is closed before the next one opens.
                    If Not sqlConn Is Nothing Then CloseConnection(sqlConn)
                Catch
                End Try
                sqlConn = Nothing
            End Try
        Loop Until Connected = True Or NetWorkError = 3
        Return Ds
    End Function
    ''' <summary>
    ''' Fills a DataSet from a text statement on the caller's open SqlClient connection and leaves
    ''' the connection open.
    ''' </summary>
    Private Shared Function _executeSQLQuery( _
    ByRef sqlConn As SqlClient.SqlConnection, ByVal sqlStatement As String, _
    ByVal datasetName As String) As DataSet
        Dim cmd As SqlClient.SqlCommand 'Command Object
        Dim sqlAdap As SqlClient.SqlDataAdapter  'Data Adapter
        ' Initialised to Nothing so the Finally check works when setup fails before the DataSet is
        ' created.
        Dim ds As DataSet = Nothing

        Try

            'Setup Objects
            Try
                cmd = New SqlClient.SqlCommand
                cmd.CommandType = CommandType.Text
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = sqlStatement
                cmd.Connection = sqlConn
                ds = New DataSet(datasetName)
                sqlAdap = New SqlClient.SqlDataAdapter(cmd)
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try

            Try
                ' Fill adds one table per result set; a statement with no result set leaves ds
                ' with no tables.
                sqlAdap.Fill(ds)
            Catch ex As Exception
                Throw New Exception("Error executing SQL statement.", ex)
            End Try

            Return ds

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            If Not sqlAdap Is Nothing Then sqlAdap.Dispose()
            If Not ds Is Nothing Then ds.Dispose()
            ''End of Finally Code
            cmd = Nothing
            sqlAdap = Nothing
            ds = Nothing
        End Try
    End Function
#End Region

#Region "Execute an SQL Non Query"
    ''' <summary>
    ''' Opens a SqlClient connection, runs the statement through the overload below, and closes the
    ''' connection in Finally; no retry loop is used here.
    ''' </summary>
    Private Shared Function _executeSQLNonQuery(ByVal connString As String, ByVal sqlStatement As String) As Integer
        Dim sqlConn As SqlClient.SqlConnection
        Dim rowsEffected As Integer
        Try
            sqlConn = OpenSQLConnection(connString)
            rowsEffected = _executeSQLNonQuery(sqlConn, sqlStatement)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not sqlConn Is Nothing Then CloseConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return rowsEffected
    End Function
    ''' <summary>
    ''' Runs a text statement on the caller's open connection and returns ExecuteNonQuery's count,
    ''' -1 when the statement reports no affected rows.
    ''' </summary>
    Private Shared Function _executeSQLNonQuery(ByRef sqlConn As SqlClient.SqlConnection, ByVal sqlStatement As String) As Integer

        Dim cmd As SqlClient.SqlCommand
        Dim rowsEffected As Integer
        Try
            'Setup Objects
            Try
                cmd = New SqlClient.SqlCommand
                cmd.CommandType = CommandType.Text
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = sqlStatement
                cmd.Connection = sqlConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try
            Try
                rowsEffected = cmd.ExecuteNonQuery
            Catch ex As Exception
                Throw New Exception("Error executing SQL statement.", ex)
            End Try


            Return rowsEffected

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing
            ''End of Finally Code
        End Try
    End Function
#End Region

#Region "Execute SQL Scalar"
    ''' <summary>
    ''' Opens a SqlClient connection, reads one value through the overload below, and closes the
    ''' connection in Finally.
    ''' </summary>
    Private Shared Function _executeSQLScalar(ByVal connString As String, ByVal sqlStatement As String) As String
        Dim sqlConn As SqlClient.SqlConnection
        Dim scalarRtn As String
        Try
            sqlConn = OpenSQLConnection(connString)
            scalarRtn = _executeSQLScalar(sqlConn, sqlStatement)
        Catch ex As Exception

            Throw ex

        Finally
            Try
                If Not sqlConn Is Nothing Then CloseConnection(sqlConn)
            Catch
            End Try
            sqlConn = Nothing
        End Try
        Return scalarRtn
    End Function
    ''' <summary>
    ''' Runs a text statement on the caller's open connection and returns the first column of the
    ''' first row as a string.
    ''' </summary>
    Private Shared Function _executeSQLScalar( _
    ByRef sqlConn As SqlClient.SqlConnection, ByVal sqlStatement As String) As String

        Dim cmd As SqlClient.SqlCommand 'Command Object

        Try

            'Setup Objects
            Try
                cmd = New SqlClient.SqlCommand
                cmd.CommandType = CommandType.Text
                cmd.CommandTimeout = CommandTimeout
                cmd.CommandText = sqlStatement
                cmd.Connection = sqlConn
            Catch ex As Exception
                Throw New Exception("Error configuring database objects.", ex)
            End Try

            Try
                ' Nothing (no rows) and DBNull (SQL NULL) both give ""; a numeric 5 gives "5",
                ' converted with the current culture.
                Dim scalarObj As Object = cmd.ExecuteScalar()
                If scalarObj Is Nothing Then Return ""
                Return scalarObj.ToString
            Catch ex As Exception
                Throw New Exception("Error executing stored procedure.", ex)
            End Try

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            'End Of Method Code MANDATORY ON ALL PROCEDURES
            If Not cmd Is Nothing Then cmd.Dispose()
            cmd = Nothing

        End Try
    End Function
#End Region


#End Region

#End Region

#Region "Public Shared Utility Methods"
    ''' <summary>
    ''' Doubles every single quote so the text can be placed inside a SQL '...' literal: it's
    ''' becomes it''s. A Nothing argument makes Replace throw, which is rethrown as "Error in
    ''' formatSQL()."
    ''' </summary>
    Public Shared Function formatSQL(ByVal strSQL As String) As String
        Try
            Return strSQL.Replace("'", "''")
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        End Try
    End Function
    ''' <summary>
    ''' Restores the Shared timeout to 30 seconds, the same as its initializer, for every instance.
    ''' </summary>
    Public Shared Sub ResetCommandTimeout()
        CommandTimeout = 30
    End Sub
#End Region

#Region "Private Shared Utility Methods"

#Region "Open ODBC Connection"
    ''' <summary>
    ''' Returns an open ODBC connection that the caller must close. The inner Catch wraps every
    ''' earlier failure too, so an empty string arrives as "Error in OpenODBCConnection()." wrapping
    ''' "Error opening connection." wrapping "No Connection String supplied."
    ''' </summary>
    Private Shared Function OpenODBCConnection(ByVal ConnectionSTring As String) As System.Data.Odbc.OdbcConnection
        Dim ODBCConnection As System.Data.Odbc.OdbcConnection
        Try
            Try
                If ConnectionSTring = "" Then
                    Throw New Exception("No Connection String supplied.")
                End If
                Try
                    ODBCConnection = New System.Data.Odbc.OdbcConnection(ConnectionSTring)
                Catch ex As Exception
                    Throw New Exception("Error Creating ODBC.OdbcConnection instance.", ex)
                End Try

                ' Open runs inside the same Try as the checks above, so any failure is reported as
                ' "Error opening connection."
                ODBCConnection.Open()
            Catch ex As Exception
                Throw New Exception("Error opening connection.", ex)

            End Try

            Return ODBCConnection

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            ' The Return value is taken before Finally runs, so clearing the local here does not
            ' affect the connection handed back to the caller.
            ODBCConnection = Nothing
        End Try
    End Function
#End Region

#Region "Open SQL Compact Connection"
    ''' <summary>
    ''' Returns an open CE connection that the caller must release with CloseCEConnection. Here the
    ''' empty-string error is wrapped only once, by "Error in OPenCEConnection().", unlike the ODBC
    ''' version.
    ''' </summary>
    Private Shared Function OPenCEConnection(ByVal ConnectionString As String) As SqlServerCe.SqlCeConnection
        Dim SqlCEConn As SqlServerCe.SqlCeConnection

        Try

            If ConnectionString = "" Then
                Throw New Exception("No Connection String supplied.")
            End If
            Try
                SqlCEConn = New SqlServerCe.SqlCeConnection(ConnectionString)
            Catch ex As Exception
                Throw New Exception("Error creating SqlCEClient.SqlCEConnection instance.", ex)
            End Try

            Try
                ' An invalid path or locked database file surfaces here as "Error opening
                ' connection." with the provider exception inside it.
                SqlCEConn.Open()
            Catch ex As Exception
                Throw New Exception("Error opening connection.", ex)

            End Try

            Return SqlCEConn

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            SqlCEConn = Nothing
        End Try
    End Function
#End Region


#Region "Open SQL Connection"
    ''' <summary>
    ''' Returns an open SqlClient connection that the caller must release with CloseConnection;
    ''' every failure is wrapped as "Error in OpenSQLConnection()." around the specific message.
    ''' </summary>
    Private Shared Function OpenSQLConnection(ByVal ConnectionString As String) As SqlClient.SqlConnection
        Dim SQLConn As SqlClient.SqlConnection

        Try

            If ConnectionString = "" Then
                Throw New Exception("No Connection String supplied.")
            End If
            Try
                SQLConn = New SqlClient.SqlConnection(ConnectionString)
            Catch ex As Exception
                Throw New Exception("Error creating SqlClient.SqlConnection instance.", ex)
            End Try

            Try
                ' Open takes a pooled connection when SqlClient pooling is on, so a later
                ' CloseConnection returns it to the pool rather than ending the session.
                SQLConn.Open()
            Catch ex As Exception
                Throw New Exception("Error opening connection.", ex)

            End Try

            Return SQLConn

        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        Finally
            SQLConn = Nothing
        End Try
    End Function
#End Region

#Region "Close ODBC Connection"
    ''' <summary>
    ''' Closes the connection that a call opened for itself. The parameter is ByVal, so setting it
    ''' to Nothing leaves the caller's variable unchanged.
    ''' </summary>
    Private Shared Sub CloseODBCConnection(ByVal odbcConnection As System.Data.Odbc.OdbcConnection)

        Try
            ' Close is called for any state other than Closed, including Broken, and Dispose
            ' follows whether or not Close ran.
            If Not odbcConnection Is Nothing AndAlso Not odbcConnection.State = ConnectionState.Closed Then
                odbcConnection.Close()
            End If
            If Not odbcConnection Is Nothing Then odbcConnection.Dispose()
            odbcConnection = Nothing
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        End Try

    End Sub
#End Region

#Region "Close SQL CE Connection"
    ''' <summary>
    ''' Closes the connection that a call opened for itself. ByVal, so the caller's variable is not
    ''' cleared.
    ''' </summary>
    Private Shared Sub CloseCEConnection(ByVal SqlCeConn As SqlServerCe.SqlCeConnection)

        Try
            ' Close runs for any state other than Closed, then Dispose releases the connection
            ' object; a Nothing argument does nothing.
            If Not SqlCeConn Is Nothing AndAlso Not SqlCeConn.State = ConnectionState.Closed Then
                SqlCeConn.Close()
            End If
            If Not SqlCeConn Is Nothing Then SqlCeConn.Dispose()
            SqlCeConn = Nothing
        Catch ex As Exception
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        End Try

    End Sub
#End Region

#Region "Close SQL Connection"
    ''' <summary>
    ''' Closes the connection that a call opened for itself. ByRef, so setting it to Nothing also
    ''' clears the caller's variable.
    ''' </summary>
    Private Shared Sub CloseConnection(ByRef sqlConnection As SqlClient.SqlConnection)

        Try
            ' Close runs for any state other than Closed, and Dispose always follows; a Nothing
            ' argument does nothing.
            If Not sqlConnection Is Nothing AndAlso Not sqlConnection.State = ConnectionState.Closed Then
                sqlConnection.Close()
            End If
            If Not sqlConnection Is Nothing Then sqlConnection.Dispose()
            sqlConnection = Nothing
        Catch ex As Exception
            ' Errors from Close or Dispose are wrapped here, but the helper callers swallow them
            ' in their own Finally blocks.
            Throw New Exception("Error in " & New StackFrame().GetMethod().Name & "().", ex)
        End Try

    End Sub
#End Region

#End Region
End Class
