' Stand-in for System.Data.SqlServerCe (SQL Server Compact), whose engine is Windows-only and not
' served here. Only the members that GardeNix.DataAccess calls; each hands its work on to SQLite
' through Mono's Mono.Data.Sqlite. "Data Source=<file>" names the database file.
Imports Mono.Data.Sqlite

Public Class SqlCeConnection
    Implements IDisposable

    Friend ReadOnly Inner As SqliteConnection

    Public Sub New(ByVal connectionString As String)
        ' In this stub the connection string goes unchanged to Mono.Data.Sqlite, so Data Source
        ' must name a SQLite database file, unlike SQL Server Compact, which opens its own format,
        ' and every query runs in SQLite's SQL dialect, not Compact's.
        Inner = New SqliteConnection(connectionString)
    End Sub

    Public Sub Open()
        Inner.Open()
    End Sub

    Public Sub Close()
        Inner.Close()
    End Sub

    Public ReadOnly Property State As ConnectionState
        Get
            Return Inner.State
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Inner.Dispose()
    End Sub

End Class

Public Class SqlCeCommand
    Implements IDisposable

    Friend ReadOnly Inner As New SqliteCommand
    Private mConnection As SqlCeConnection

    Public Property CommandType As CommandType
        Get
            Return Inner.CommandType
        End Get
        Set(ByVal value As CommandType)
            Inner.CommandType = value
        End Set
    End Property

    Public Property CommandText As String
        Get
            Return Inner.CommandText
        End Get
        Set(ByVal value As String)
            Inner.CommandText = value
        End Set
    End Property

    Public Property CommandTimeout As Integer
        Get
            Return Inner.CommandTimeout
        End Get
        Set(ByVal value As Integer)
            ' SQL Server Compact has no command timeout: 0 is the only value it takes.
            If value <> 0 Then Throw New ArgumentException("SqlCeCommand.CommandTimeout takes only 0.")
            Inner.CommandTimeout = value
        End Set
    End Property

    Public Property Connection As SqlCeConnection
        Get
            Return mConnection
        End Get
        Set(ByVal value As SqlCeConnection)
            mConnection = value
            Inner.Connection = If(value Is Nothing, Nothing, value.Inner)
        End Set
    End Property

    Public Function ExecuteNonQuery() As Integer
        Return Inner.ExecuteNonQuery()
    End Function

    Public Function ExecuteScalar() As Object
        Return Inner.ExecuteScalar()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Inner.Dispose()
    End Sub

End Class

Public Class SqlCeDataAdapter
    Implements IDisposable

    Private ReadOnly Inner As SqliteDataAdapter

    Public Sub New(ByVal selectCommand As SqlCeCommand)
        Inner = New SqliteDataAdapter(selectCommand.Inner)
    End Sub

    Public Function Fill(ByVal dataSet As DataSet) As Integer
        Return Inner.Fill(dataSet)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Inner.Dispose()
    End Sub

End Class
