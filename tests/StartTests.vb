Imports System.IO

Public Class StartTests

    <Fact>
    Public Sub StartOpensTheMainWindowWithTheSettings()
        AtStation(
            Sub(station)
                Assert.Equal("Test Bench", station.lblStationName.Text)
                For Each status As Label In {station.lblCoreStatus, station.lblReaderStatus, station.lblRFIDState, station.lblIOStatus}
                    Assert.Equal("Not Connected", status.Text)
                Next
                ' The settings file must hold the read-stop delay key that the scan test's timing
                ' depends on.
                Assert.Contains("key=""RFID_DisableReadDelay""", File.ReadAllText(SettingsFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub MenuExitClosesTheMainWindow()
        AtStation(
            Sub(station)
                station.mnuExit.PerformClick()
                ' Closing can take a while, so the wait is stretched to 15 s.
                Assert.True(WaitFor(Function() station.IsDisposed, 15000))
            End Sub)
    End Sub

End Class
