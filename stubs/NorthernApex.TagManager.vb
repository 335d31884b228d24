' Stand-in for the company library's TagManager, which cannot be had here. It keeps the EPCs a
' reader has seen apart: an EPC it does not hold is new, one it holds is a duplicate until
' Dup_Report_Time ms have passed since it was last reported new, and between Start and Shutdown a
' sweep every sweepMs forgets the EPCs not seen for Remove_TimeOut ms.
Imports System.Threading

Namespace NorthernApex

    Public Class TagManager

        Public Enum TagStatus
            NewTag
            DuplicateTag
        End Enum

        Private Class Entry
            Public LastSeen As Long
            Public LastReported As Long
        End Class

        Private ReadOnly mTags As Dictionary(Of String, Entry)
        Private ReadOnly mSweepMs As Integer
        Private mSweep As Timer

        ''' <param name="initialCapacity">How many EPCs the manager makes room for at first.</param>
        Public Sub New(initialCapacity As Integer, removeTimeOutMs As Integer, dupReportMs As Integer, sweepMs As Integer)
            mTags = New Dictionary(Of String, Entry)(initialCapacity)
            Remove_TimeOut = removeTimeOutMs
            Dup_Report_Time = dupReportMs
            mSweepMs = sweepMs
        End Sub

        Public Property Remove_TimeOut As Integer
        Public Property Dup_Report_Time As Integer

        Public Sub Start()
            If mSweep Is Nothing Then mSweep = New Timer(AddressOf Sweep, Nothing, mSweepMs, mSweepMs)
        End Sub

        Public Sub Shutdown()
            If mSweep IsNot Nothing Then mSweep.Dispose()
            mSweep = Nothing
        End Sub

        Public Function AddTag(epc As String) As TagStatus
            Dim now As Long = NowMs()
            SyncLock mTags
                Dim entry As Entry = Nothing
                If mTags.TryGetValue(epc, entry) Then
                    entry.LastSeen = now
                    If now - entry.LastReported <= Dup_Report_Time Then Return TagStatus.DuplicateTag
                    entry.LastReported = now
                Else
                    mTags.Add(epc, New Entry With {.LastSeen = now, .LastReported = now})
                End If
            End SyncLock
            Return TagStatus.NewTag
        End Function

        Public Sub Clear()
            SyncLock mTags
                mTags.Clear()
            End SyncLock
        End Sub

        Private Sub Sweep(state As Object)
            Dim now As Long = NowMs()
            SyncLock mTags
                For Each epc As String In mTags.Where(Function(t) now - t.Value.LastSeen > Remove_TimeOut).Select(Function(t) t.Key).ToList()
                    mTags.Remove(epc)
                Next
            End SyncLock
        End Sub

        Private Shared Function NowMs() As Long
            Return Stopwatch.GetTimestamp() * 1000 \ Stopwatch.Frequency
        End Function

    End Class

End Namespace
