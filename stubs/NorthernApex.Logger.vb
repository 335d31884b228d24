' Stand-in for the company library's logger (NorthernApex.Logger), which cannot be had here.
' AppLogger hands each entry to the loggers added to it; FileLogger appends to a log file in the
' application directory and WindowsEventLogLogger writes through System.Diagnostics.EventLog.
' Logging never throws into its caller.
Imports System.IO

Namespace NorthernApex.Logger

    Public Enum LogLevel
        Verbose
        Info
        Warning
        [Error]
    End Enum

    ''' <summary>A destination for log entries.</summary>
    Public Interface ILogger
        Sub Log(level As LogLevel, entry As String)
    End Interface

    Public NotInheritable Class AppLogger

        Private Shared ReadOnly Loggers As New List(Of ILogger)

        Private Sub New()
        End Sub

        Public Shared Sub Add(logger As ILogger)
            SyncLock Loggers
                Loggers.Add(logger)
            End SyncLock
        End Sub

        Public Shared Sub LogMsg(level As LogLevel, message As String, ParamArray details() As Object)
            Dim parts As New List(Of String) From {message}
            For Each detail As Object In details
                parts.Add(Convert.ToString(detail))
            Next
            Write(level, String.Join(" | ", parts))
        End Sub

        Public Shared Sub LogMsg(level As LogLevel, message As String, ex As Exception)
            Write(level, message & " | " & Convert.ToString(ex))
        End Sub

        Private Shared Sub Write(level As LogLevel, entry As String)
            Dim targets As ILogger()
            SyncLock Loggers
                targets = Loggers.ToArray()
            End SyncLock
            For Each target As ILogger In targets
                Try
                    target.Log(level, entry)
                Catch
                End Try
            Next
        End Sub

    End Class

    ''' <summary>Appends the entries at or above its level to AppLogger.log in the application directory.</summary>
    Public Class FileLogger
        Implements ILogger

        Private Shared ReadOnly FileLock As New Object
        Private ReadOnly mLevel As LogLevel

        Public Sub New(level As LogLevel)
            mLevel = level
        End Sub

        Private Shared ReadOnly LogFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppLogger.log")

        Public Sub Log(level As LogLevel, entry As String) Implements ILogger.Log
            If level < mLevel Then Return
            SyncLock FileLock
                File.AppendAllText(LogFile, String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} {1} {2}{3}", Date.Now, level, entry, Environment.NewLine))
            End SyncLock
        End Sub

    End Class

    ''' <summary>Writes the entries at or above its level to an event log, as the platform provides one.</summary>
    Public Class WindowsEventLogLogger
        Implements ILogger

        Private ReadOnly mLevel As LogLevel
        Private ReadOnly mSource As String
        Private ReadOnly mLogName As String

        Public Sub New(level As LogLevel, source As String, logName As String)
            mLevel = level
            mSource = source
            mLogName = logName
        End Sub

        Public Sub Log(level As LogLevel, entry As String) Implements ILogger.Log
            If level < mLevel Then Return
            Dim type As EventLogEntryType = If(level = LogLevel.Error, EventLogEntryType.Error,
                                               If(level = LogLevel.Warning, EventLogEntryType.Warning, EventLogEntryType.Information))
            Using log As New EventLog(mLogName, ".", mSource)
                log.WriteEntry(entry, type)
            End Using
        End Sub

    End Class

End Namespace
