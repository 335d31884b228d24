Public Class ReaderTests

    Private Const ReaderPort As Integer = 5084
    Private Const ModulePort As Integer = 14220

    <Fact>
    Public Sub ReaderConnectsAndIsConfigured()
        OnUiThread(
            Sub()
                Using reader As New FakeDevice("127.0.0.1", ReaderPort, "READER bench-1")
                    Dim station As FrmMain = OpenStation()
                    Try
                        Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Connected" AndAlso
                                                       station.lblRFIDState.Text = "RFID State : Idle"))
                        Assert.True(WaitFor(Function() reader.Received("CONFIG AutoSet Session1 Single_Target")))
                    Finally
                        CloseStation(station)
                    End Try
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub WithNoReaderTheStartupWindowEndsNotConnectedWithTheLightRed()
        OnUiThread(
            Sub()
                Using ioModule As New FakeDevice("127.0.0.1", ModulePort)
                    Dim station As FrmMain = OpenStation()
                    Try
                        Pump(12000)
                        Assert.Equal("Not Connected", station.lblReaderStatus.Text)
                        Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Not Connected", 6000))
                        Assert.True(WaitFor(Function() ioModule.Lines().Skip(ioModule.Lines().LastIndexOf("RED 1")).SequenceEqual({"RED 1", "AMBER 0", "GREEN 0"})))
                    Finally
                        CloseStation(station)
                    End Try
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AReaderThatDropsAndComesBackIsRebuiltAndConnectedAgain()
        OnUiThread(
            Sub()
                Using reader As New FakeDevice("127.0.0.1", ReaderPort, "READER bench-1")
                    Dim station As FrmMain = OpenStation()
                    Try
                        Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Connected"))
                        reader.Drop()
                        Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Not Connected"))
                        ' The old control connects again, then FrmMain rebuilds it: a third connection.
                        Assert.True(WaitFor(Function() reader.Connections = 3 AndAlso station.lblRFIDState.Text = "RFID State : Idle" AndAlso
                                                       station.lblReaderStatus.Text = "Reader Status : Connected", 20000))
                    Finally
                        CloseStation(station)
                    End Try
                End Using
            End Sub)
    End Sub

End Class
