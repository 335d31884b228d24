' Part of the stand-ins for the company library's device drivers (LLRPControl and G120_IO): the base
' of both, a TCP connection that carries lines of ASCII text ending in LF, kept up on its own thread
' and tried again every few seconds while running and not connected.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports NorthernApex.Logger

Namespace NorthernApex

    Public MustInherit Class LineDevice

        Private Const RetryMs As Integer = 2000

        Private ReadOnly mAddress As String
        Private ReadOnly mPort As Integer
        Private ReadOnly mStop As New ManualResetEvent(False)
        Private ReadOnly mLock As New Object
        Private mThread As Thread
        Private mClient As TcpClient
        Private mWriter As StreamWriter
        Private mRunning As Boolean

        Protected Sub New(address As String, port As Integer)
            mAddress = address
            mPort = port
        End Sub

        ''' <summary>Handles a line that the device sent.</summary>
        Protected MustOverride Sub OnLine(line As String)

        ''' <summary>Handles the TCP connection coming up or going down.</summary>
        Protected MustOverride Sub OnLinkChanged(isConnected As Boolean)

        ''' <summary>True from Start to Shutdown.</summary>
        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mRunning
            End Get
        End Property

        ''' <summary>Connects on a thread of its own, and again whenever the connection ends.</summary>
        Public Sub Start()
            If mRunning Then Return
            mRunning = True
            mStop.Reset()
            mThread = New Thread(AddressOf Run) With {.IsBackground = True, .Name = Me.GetType().Name & " " & mAddress & ":" & mPort}
            mThread.Start()
        End Sub

        Public Sub Shutdown()
            mRunning = False
            mStop.Set()
            SyncLock mLock
                If mClient IsNot Nothing Then mClient.Close()
            End SyncLock
        End Sub

        Public Sub ShutdownWithWait(waitMs As Integer)
            Shutdown()
            If mThread IsNot Nothing Then mThread.Join(waitMs)
        End Sub

        ''' <summary>Sends one line; a line sent while not connected is dropped.</summary>
        Protected Sub Send(line As String)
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
                    OnLinkChanged(True)
                    Dim reader As New StreamReader(client.GetStream(), Encoding.ASCII)
                    Dim line As String = reader.ReadLine()
                    While line IsNot Nothing
                        OnLine(line)
                        line = reader.ReadLine()
                    End While
                Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
                Catch ex As Exception
                    AppLogger.LogMsg(LogLevel.Error, Me.GetType().Name & " " & mAddress & ":" & mPort, ex)
                End Try
                SyncLock mLock
                    mWriter = Nothing
                    mClient = Nothing
                    client.Close()
                End SyncLock
                If connected Then OnLinkChanged(False)
                mStop.WaitOne(RetryMs)
            End While
        End Sub

    End Class

End Namespace
