Imports System.IO

Public Class ModuleTests

    <Fact>
    Public Sub ModuleConnectsDropsLogsAnEarlyInputAndIsTurnedOffOnClose()
        Using ioModule As New FakeDevice("127.0.0.1", 14220)
            AtStation(
                Sub(station)
                    Assert.True(WaitFor(Function() station.lblIOStatus.Text = "IO Status : Connected"))

                    ' No reader: the antennas are not known, so DigitalInput's Catch logs a warning.
                    Dim logged As Long = If(File.Exists(LogFile), New FileInfo(LogFile).Length, 0)
                    ioModule.Send("IN 0 0")
                    Assert.True(WaitFor(Function() File.Exists(LogFile) AndAlso ReadFrom(LogFile, logged).Contains("Warning DigitalInput")))

                    ' After the drop, the station must show Not Connected and then reconnect on
                    ' its own, which the fake counts as a second connection.
                    ioModule.Drop()
                    Assert.True(WaitFor(Function() station.lblIOStatus.Text = "IO Status : Not Connected"))
                    Assert.True(WaitFor(Function() ioModule.Connections = 2 AndAlso station.lblIOStatus.Text = "IO Status : Connected"))
                End Sub)
            ' After the station closes, the last LED OFF must be followed only by READY 0.
            Assert.True(WaitFor(Function() ioModule.Lines().Skip(ioModule.Lines().LastIndexOf("LED OFF")).SequenceEqual({"LED OFF", "READY 0"})))
        End Using
    End Sub

    Private Shared Function ReadFrom(file As String, offset As Long) As String
        ' ReadWrite sharing lets the log be read while the station may still hold it open for
        ' writing.
        Using stream As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            stream.Seek(offset, SeekOrigin.Begin)
            Return New StreamReader(stream).ReadToEnd()
        End Using
    End Function

End Class
