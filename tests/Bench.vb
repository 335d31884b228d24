Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Text
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The test bench: the station's settings on 127.0.0.1, the main window as My.Application makes it,
''' and a UI thread that pumps messages while a test waits.
''' </summary>
Friend Module Bench

    Public Const BenchPassword As String = "bench-1234"
    Private mSettingsWritten As Boolean

    Public ReadOnly Property SettingsFile As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Visibility.xml")
        End Get
    End Property

    Public ReadOnly Property LogFile As String
        Get
            Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AppLogger.log")
        End Get
    End Property

    ''' <summary>Writes Visibility.xml with every address on 127.0.0.1, before App is first used.</summary>
    Public Sub WriteSettings()
        If mSettingsWritten Then Return
        mSettingsWritten = True
        Dim code As String = Convert.ToBase64String(System.Security.Cryptography.SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(BenchPassword)))
        File.WriteAllText(SettingsFile,
            "<?xml version=""1.0"" encoding=""utf-8""?><configuration><configSections>" &
            "<section name=""DrabeVia.DorreLio.Visibility"" requirePermission=""false"" type=""System.Configuration.NameValueSectionHandler,System,Version=1.0.5000.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"" />" &
            "</configSections><DrabeVia.DorreLio.Visibility>" &
            "<add key=""StationName"" value=""Test Bench"" />" &
            "<add key=""InstalledResourceCode"" value=""" & code & """ />" &
            "<add key=""Impinj_Reader_Address"" value=""127.0.0.1"" />" &
            "<add key=""G120IPAddress"" value=""127.0.0.1"" />" &
            "<add key=""PrinterIPAddress"" value=""127.0.0.1"" />" &
            "</DrabeVia.DorreLio.Visibility></configuration>")
    End Sub

    ''' <summary>Runs the test on a UI thread of its own and passes on its failure.</summary>
    Public Sub OnUiThread(test As Action)
        WriteSettings()
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Try
                                     test()
                                 Catch ex As Exception
                                     failure = ex
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Pumps messages until the condition holds; False when it did not within the time.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional timeoutMs As Integer = 10000) As Boolean
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        Loop While clock.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    ''' <summary>Pumps messages for a while.</summary>
    Public Sub Pump(ms As Integer)
        WaitFor(Function() False, ms)
    End Sub

    ''' <summary>Makes and shows the main window as My.Application does at start.</summary>
    Public Function OpenStation() As FrmMain
        Dim appType As Type = GetType(FrmMain).Assembly.GetType("DorreLio.Visibility.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(appType, nonPublic:=True)
        appType.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim station As FrmMain = CType(appType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(app), FrmMain)
        station.Show()
        Pump(300)
        Return station
    End Function

    ''' <summary>Runs the test on the UI thread with the main window open, and closes the window after it.</summary>
    Public Sub AtStation(test As Action(Of FrmMain))
        OnUiThread(
            Sub()
                Dim station As FrmMain = OpenStation()
                Try
                    test(station)
                Finally
                    If Not station.IsDisposed Then station.Close()
                    WaitFor(Function() station.IsDisposed, 15000)
                End Try
            End Sub)
    End Sub

    ''' <summary>Adds a row to a tag table as FrmMain does for a new tag.</summary>
    Public Sub AddTag(table As dsTagData.TagDataDataTable, epc As String, job As String)
        Dim row As dsTagData.TagDataRow = table.NewTagDataRow()
        row._Id = epc
        row.JobNbr = job
        row._Assembly = "E12345"
        row.Component = "0007"
        row.Type = "CONS"
        row.Height = 30.375D
        row.Width = 15.25D
        table.AddTagDataRow(row)
        table.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Answers a dialog while a modal loop runs: when a visible form that fits opens, answer runs on it
    ''' once. The dialogs found are kept in Answered.
    ''' </summary>
    Public Class DialogAnswer
        Private ReadOnly mFits As Func(Of Form, Boolean)
        Private ReadOnly mAnswer As Action(Of Form)
        Private ReadOnly mTimer As New Windows.Forms.Timer With {.Interval = 100}
        Public ReadOnly Answered As New List(Of String)

        Public Sub New(fits As Func(Of Form, Boolean), answer As Action(Of Form))
            mFits = fits
            mAnswer = answer
            AddHandler mTimer.Tick, AddressOf Tick
            mTimer.Start()
        End Sub

        Private Sub Tick(sender As Object, e As EventArgs)
            For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If open.Visible AndAlso mFits(open) Then
                    mTimer.Stop()
                    Answered.Add(open.Text)
                    mAnswer(open)
                    Return
                End If
            Next
        End Sub
    End Class

End Module

''' <summary>
''' A device on loopback for the tests: it accepts the driver's connections, keeps the lines it gets,
''' greets each connection with a first line where one is given, and sends lines to the newest one.
''' </summary>
Friend Class FakeDevice
    Implements IDisposable

    Private ReadOnly mListener As TcpListener
    Private ReadOnly mGreeting As String
    Private ReadOnly mLines As New List(Of String)
    Private mClient As TcpClient
    Private mConnections As Integer
    Private mOpenConnections As Integer

    Public Sub New(address As String, port As Integer, Optional greeting As String = Nothing)
        mGreeting = greeting
        mListener = New TcpListener(IPAddress.Parse(address), port)
        mListener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        mListener.Start()
        Dim accept As New Thread(AddressOf AcceptLoop) With {.IsBackground = True}
        accept.Start()
    End Sub

    Public ReadOnly Property Connections As Integer
        Get
            Return mConnections
        End Get
    End Property

    ''' <summary>The connections that the driver has not closed.</summary>
    Public ReadOnly Property OpenConnections As Integer
        Get
            Return mOpenConnections
        End Get
    End Property

    Public Function Received(line As String) As Boolean
        SyncLock mLines
            Return mLines.Contains(line)
        End SyncLock
    End Function

    Public Function Lines() As List(Of String)
        SyncLock mLines
            Return mLines.ToList()
        End SyncLock
    End Function

    Public Sub Send(line As String)
        Dim data As Byte() = Encoding.ASCII.GetBytes(line & vbLf)
        mClient.GetStream().Write(data, 0, data.Length)
    End Sub

    ''' <summary>Ends the newest connection.</summary>
    Public Sub Drop()
        mClient.Close()
    End Sub

    Private Sub AcceptLoop()
        Try
            Do
                Dim client As TcpClient = mListener.AcceptTcpClient()
                mClient = client
                If mGreeting IsNot Nothing Then Send(mGreeting)
                Interlocked.Increment(mConnections)
                Interlocked.Increment(mOpenConnections)
                Dim reader As New Thread(Sub() ReadLoop(client)) With {.IsBackground = True}
                reader.Start()
            Loop
        Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        End Try
    End Sub

    Private Sub ReadLoop(client As TcpClient)
        Try
            Dim reader As New StreamReader(client.GetStream(), Encoding.ASCII)
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                SyncLock mLines
                    mLines.Add(line)
                End SyncLock
                line = reader.ReadLine()
            End While
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
        End Try
        Interlocked.Decrement(mOpenConnections)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mListener.Stop()
        If mClient IsNot Nothing Then mClient.Close()
    End Sub

End Class
