' Part of the stand-ins for the company library's device drivers (LLRPControl and G120_IO): a TCP
' connection that carries lines of ASCII text ending in LF, kept up on its own thread and tried
' again every few seconds while running and not connected.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Namespace NorthernApex

    Friend Class LineLink

        Private Const RetryMs As Integer = 2000

        Private ReadOnly mAddress As String
        Private ReadOnly mPort As Integer
        Private ReadOnly mOnLine As Action(Of String)
        Private ReadOnly mOnConnection As Action(Of Boolean)
        Private ReadOnly mStop As New ManualResetEvent(False)
        Private ReadOnly mLock As New Object
        Private mThread As Thread
        Private mClient As TcpClient
        Private mWriter As StreamWriter
        Private mRunning As Boolean

        Public Sub New(address As String, port As Integer, onLine As Action(Of String), onConnection As Action(Of Boolean))
            mAddress = address
            mPort = port
            mOnLine = onLine
            mOnConnection = onConnection
        End Sub

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mRunning
            End Get
        End Property

        Public Sub Start()
            If mRunning Then Return
            mRunning = True
            mStop.Reset()
            mThread = New Thread(AddressOf Run) With {.IsBackground = True, .Name = "LineLink " & mAddress & ":" & mPort}
            mThread.Start()
        End Sub

        Public Sub Shutdown(waitMs As Integer)
            mRunning = False
            mStop.Set()
            SyncLock mLock
                If mClient IsNot Nothing Then mClient.Close()
            End SyncLock
            If mThread IsNot Nothing AndAlso waitMs > 0 Then mThread.Join(waitMs)
        End Sub

        ''' <summary>Sends one line; a line sent while not connected is dropped.</summary>
        Public Sub Send(line As String)
            SyncLock mLock
                If mWriter Is Nothing Then Return
                Try
                    mWriter.Write(line & vbLf)
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
                End Try
            End SyncLock
        End Sub

        Private Sub Run()
            While mRunning
                Dim client As New TcpClient()
                Dim connected As Boolean = False
                Try
                    client.Connect(mAddress, mPort)
                    SyncLock mLock
                        If Not mRunning Then Exit Try
                        mClient = client
                        mWriter = New StreamWriter(client.GetStream(), Encoding.ASCII) With {.AutoFlush = True}
                    End SyncLock
                    connected = True
                    mOnConnection(True)
                    Dim reader As New StreamReader(client.GetStream(), Encoding.ASCII)
                    Dim line As String = reader.ReadLine()
                    While line IsNot Nothing
                        mOnLine(line)
                        line = reader.ReadLine()
                    End While
                Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
                Catch ex As Exception
                    Logger.AppLogger.LogMsg(Logger.LogLevel.Error, "LineLink " & mAddress & ":" & mPort, ex)
                End Try
                SyncLock mLock
                    mWriter = Nothing
                    mClient = Nothing
                    client.Close()
                End SyncLock
                If connected Then mOnConnection(False)
                mStop.WaitOne(RetryMs)
            End While
        End Sub

    End Class

End Namespace
