Imports System.IO

Public Class StartTests

    <Fact>
    Public Sub StartOpensTheMainWindowWithTheSettings()
        OnUiThread(
            Sub()
                Dim station As FrmMain = OpenStation()
                Try
                    Assert.Equal("Test Bench", station.lblStationName.Text)
                    For Each status As Label In {station.lblCoreStatus, station.lblReaderStatus, station.lblRFIDState, station.lblIOStatus}
                        Assert.Equal("Not Connected", status.Text)
                    Next
                    Assert.Contains("key=""RFID_DisableReadDelay""", File.ReadAllText(SettingsFile))
                Finally
                    CloseStation(station)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub MenuExitClosesTheMainWindow()
        OnUiThread(
            Sub()
                Dim station As FrmMain = OpenStation()
                station.mnuExit.PerformClick()
                Assert.True(WaitFor(Function() station.IsDisposed, 15000))
            End Sub)
    End Sub

End Class
