' Stand-in for the logging part of the reader maker's SDK (NorthernApex), which can't be had.
' Only the members that Lanleria calls.
Imports System.IO

Namespace Logger

    ''' <summary>
    ''' Message levels, lowest first.
    ''' </summary>
    Public Enum LogLevel
        Verbose = 0
        Information = 1
        Warning = 2
        [Error] = 3
    End Enum

    ''' <summary>
    ''' A destination for messages; it writes those at or above its own level.
    ''' </summary>
    Public MustInherit Class LogWriter

        Private ReadOnly mLevel As LogLevel

        Protected Sub New(ByVal Level As LogLevel)
            mLevel = Level
        End Sub

        Friend Sub Log(ByVal Level As LogLevel, ByVal Message As String)
            If Level >= mLevel Then
                Write(String.Format("{0:yyyy-MM-dd HH:mm:ss} [{1}] {2}", Now, Level, Message))
            End If
        End Sub

        Protected MustOverride Sub Write(ByVal Line As String)

    End Class

    ''' <summary>
    ''' Appends each message, with its time and level, to NorthernApex.log beside the program.
    ''' </summary>
    Public Class FileLogger
        Inherits LogWriter

        Public Sub New(ByVal Level As LogLevel)
            MyBase.New(Level)
        End Sub

        Protected Overrides Sub Write(ByVal Line As String)
            File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorthernApex.log"), Line & Environment.NewLine)
        End Sub

    End Class

    ''' <summary>
    ''' Writes each message to the debug/trace output.
    ''' </summary>
    Public Class DebugLogger
        Inherits LogWriter

        Public Sub New(ByVal Level As LogLevel)
            MyBase.New(Level)
        End Sub

        Protected Overrides Sub Write(ByVal Line As String)
            Trace.WriteLine(Line)
        End Sub

    End Class

    ''' <summary>
    ''' The program's loggers; each message goes to every logger held.
    ''' </summary>
    Public Class AppLogger

        Private Shared ReadOnly Loggers As New List(Of LogWriter)

        Public Shared Sub Clear()
            SyncLock Loggers
                Loggers.Clear()
            End SyncLock
        End Sub

        Public Shared Sub Add(ByVal Logger As LogWriter)
            SyncLock Loggers
                Loggers.Add(Logger)
            End SyncLock
        End Sub

        Public Shared Sub LogMsgUncond(ByVal Level As LogLevel, ByVal Format As String, ByVal ParamArray Args() As Object)
            Dim Message As String = If(Args Is Nothing OrElse Args.Length = 0, Format, String.Format(Format, Args))
            SyncLock Loggers
                For Each Logger As LogWriter In Loggers
                    Logger.Log(Level, Message)
                Next
            End SyncLock
        End Sub

    End Class

End Namespace
