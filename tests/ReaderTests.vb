''' <summary>
''' Drives the station against a fake reader and checks three paths. A reader that announces itself
''' is shown connected, goes idle and is sent its CONFIG line. With no reader, the label keeps its
''' bare startup text through a 12 s window, then reads Not Connected while the IO module's lights
''' end red. A dropped reader is reconnected and then rebuilt, and is connected again.
''' </summary>
Public Class ReaderTests

    <Fact>
    Public Sub ReaderConnectsAndIsConfigured()
        Using reader As New FakeDevice("127.0.0.1", 5084, "READER bench-1")
            AtStation(
                Sub(station)
                    Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Connected" AndAlso
                                                   station.lblRFIDState.Text = "RFID State : Idle"))
                    Assert.True(WaitFor(Function() reader.Received("CONFIG AutoSet Session1 Single_Target")))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub WithNoReaderTheStartupWindowEndsNotConnectedWithTheLightRed()
        Using ioModule As New FakeDevice("127.0.0.1", 14220)
            AtStation(
                Sub(station)
                    ' After 12 s the label must still hold its startup text, and it must change
                    ' within the next 6 s.
                    Pump(12000)
                    Assert.Equal("Not Connected", station.lblReaderStatus.Text)
                    Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Not Connected", 6000))
                    ' Only the lines from the last RED 1 on are compared, so earlier light changes
                    ' do not matter.
                    Assert.True(WaitFor(Function() ioModule.Lines().Skip(ioModule.Lines().LastIndexOf("RED 1")).SequenceEqual({"RED 1", "AMBER 0", "GREEN 0"})))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AReaderThatDropsAndComesBackIsRebuiltAndConnectedAgain()
        Using reader As New FakeDevice("127.0.0.1", 5084, "READER bench-1")
            AtStation(
                Sub(station)
                    Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Connected"))
                    reader.Drop()
                    Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Not Connected"))
                    ' The old control connects again, then FrmMain rebuilds it: a third connection.
                    Assert.True(WaitFor(Function() reader.Connections = 3 AndAlso station.lblRFIDState.Text = "RFID State : Idle" AndAlso
                                                   station.lblReaderStatus.Text = "Reader Status : Connected", 20000))
                End Sub)
        End Using
    End Sub

End Class
