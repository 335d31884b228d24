Imports System.IO

''' <summary>
''' Each test runs on the bench's UI thread with the main window open and sets up its DialogAnswer
''' objects before clicking the menu. The click then runs the modal dialogs, so each answer fires
''' from a timer tick inside a modal loop, and the asserts after the click see what the dialogs
''' left.
''' </summary>
Public Class ConfigTests

    ''' <summary>Answers the password dialog: types the password and presses OK, or presses Cancel when it is Nothing.</summary>
    Private Shared Function AnswerPassword(password As String) As DialogAnswer
        ' It matches on type alone, so it answers whichever password dialog opens first. A
        ' DialogAnswer answers once, so each click needs a new one.
        Return New DialogAnswer(Function(f) TypeOf f Is FrmEnterPassword,
                                Sub(f)
                                    Dim dialog As FrmEnterPassword = CType(f, FrmEnterPassword)
                                    ' Nothing means Cancel, while "" types an empty password and
                                    ' presses OK, which counts as a refusal.
                                    If password Is Nothing Then
                                        dialog.btnCancel.PerformClick()
                                    Else
                                        dialog.txtPassword.Text = password
                                        dialog.btnOK.PerformClick()
                                    End If
                                End Sub)
    End Function

    Private Shared Function AnswerAccessDenied() As DialogAnswer
        ' It matches by caption and closes the box without pressing any of its buttons.
        Return New DialogAnswer(Function(f) f.Text = "Access Denied", Sub(f) f.Close())
    End Function

    <Fact>
    Public Sub AWrongEmptyOrCancelledPasswordOpensNoSettings()
        ' Each refusal replaces the reader control; the one it replaces lets go of the reader.
        Using reader As New FakeDevice("127.0.0.1", 5084, "READER bench-1")
            AtStation(
                Sub(station)
                    Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Connected"))
                    ' This one is set up once for all three clicks. Staying empty at the end shows
                    ' that no refusal reached the settings form.
                    Dim settings As New DialogAnswer(Function(f) TypeOf f Is FrmOptions, Sub(f) f.Close())
                    For Each password As String In {"wrong", ""}
                        AnswerPassword(password)
                        Dim denied As DialogAnswer = AnswerAccessDenied()
                        station.mnuOptions.PerformClick()
                        ' Comparing to a one-item array shows that each refused password brought
                        ' up exactly one Access Denied box.
                        Assert.Equal({"Access Denied"}, denied.Answered)
                    Next
                    ' A cancelled password dialog is answered once but brings up no Access Denied
                    ' box, as the two asserts below check.
                    Dim passwordDialog As DialogAnswer = AnswerPassword(Nothing)
                    Dim cancelled As DialogAnswer = AnswerAccessDenied()
                    station.mnuOptions.PerformClick()
                    Assert.Single(passwordDialog.Answered)
                    Assert.Empty(cancelled.Answered)
                    Assert.Empty(settings.Answered)
                    ' After three refusals, exactly one connection to the fake reader is still
                    ' open and the status is back to Connected.
                    Assert.True(WaitFor(Function() reader.OpenConnections = 1 AndAlso station.lblReaderStatus.Text = "Reader Status : Connected"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub OkWritesAndAppliesTheChangedSettings()
        ' Both fake modules use the same port on different loopback addresses. The move of
        ' G120IPAddress shows only as the second one getting a connection.
        Using firstModule As New FakeDevice("127.0.0.1", 14220), movedModule As New FakeDevice("127.0.0.2", 14220)
            Try
                AtStation(
                    Sub(station)
                        ' It waits for the first module so the later check on movedModule starts
                        ' from a working connection.
                        Assert.True(WaitFor(Function() firstModule.Connections = 1))
                        Dim table As dsTagData.TagDataDataTable = CType(station.gcTags.DataSource, dsTagData).TagData
                        ' The job number equals the EPC, so the JobNbr column shows which rows are
                        ' kept.
                        For Each epc As String In {"A1", "A2", "A3"}
                            AddTag(table, epc, epc)
                        Next
                        Pump(200)

                        AnswerPassword(BenchPassword)
                        Dim settings As New DialogAnswer(Function(f) TypeOf f Is FrmOptions,
                                                         Sub(f)
                                                             ' The settings change in App.Configuration while the
                                                             ' dialog is open, then OK is pressed. The asserts
                                                             ' below show that OK writes the file and applies the
                                                             ' new values.
                                                             App.Configuration.StationName = "Renamed Bench"
                                                             App.Configuration.Max_Tags_On_Screen = 2
                                                             App.Configuration.G120IPAddress = "127.0.0.2"
                                                             CType(f, FrmOptions).btnOK.PerformClick()
                                                         End Sub)
                        station.mnuOptions.PerformClick()

                        Assert.Single(settings.Answered)
                        Assert.Equal("Renamed Bench", station.lblStationName.Text)
                        Assert.Contains("<add key=""StationName"" value=""Renamed Bench"" />", File.ReadAllText(SettingsFile))
                        ' With Max_Tags_On_Screen at 2, rows A1, A2 and A3 become A2 and A3, so
                        ' A1, the first added, is the one removed.
                        Assert.Equal({"A2", "A3"}, Enumerable.Range(0, station.gvTags.RowCount).Select(Function(i) CStr(station.gvTags.GetRowCellValue(i, "JobNbr"))).ToArray())
                        Assert.True(WaitFor(Function() movedModule.Connections = 1 AndAlso station.lblIOStatus.Text = "IO Status : Connected"))
                    End Sub)
            Finally
                ' It puts back the values the other tests expect and writes the file, even when an
                ' assert failed, because every test shares App.Configuration and Visibility.xml.
                App.Configuration.StationName = "Test Bench"
                App.Configuration.Max_Tags_On_Screen = 50
                App.Configuration.G120IPAddress = "127.0.0.1"
                App.Configuration.Write()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CancelLeavesTheSettingsAsTheyWere()
        AtStation(
            Sub(station)
                AnswerPassword(BenchPassword)
                Dim settings As New DialogAnswer(Function(f) TypeOf f Is FrmOptions,
                                                 Sub(f)
                                                     App.Configuration.StationName = "Not Kept"
                                                     CType(f, FrmOptions).btnCancel.PerformClick()
                                                 End Sub)
                station.mnuOptions.PerformClick()

                Assert.Single(settings.Answered)
                ' Cancel undoes the change made while the dialog was open, in both the
                ' configuration and the label.
                Assert.Equal("Test Bench", App.Configuration.StationName)
                Assert.Equal("Test Bench", station.lblStationName.Text)
            End Sub)
    End Sub

End Class
