Imports NorthernApex.DorreLio.Core

Public Class CoreTests

    ''' <summary>
    ''' Two tags of the layout the station accepts. The tests expect each one to resolve to its own
    ''' job fields, so changing a constant changes the expected rows and the stored-observation
    ''' lookups keyed on it.
    ''' </summary>
    Private Const ConsoleTag As String = "D1011234567451234500071E0C0F0800"
    Private Const StationTag As String = "D1021234567451234600081F100A0400"

    ''' <summary>A client of the core as the Tag Resolver gets one: started and connected.</summary>
    Private Shared Function CoreClient() As CoreClientControl
        ' Each call opens and starts a new client under the endpoint name and station key shown,
        ' and fails the test if the client does not report itself connected before WaitFor gives
        ' up.
        Dim client As New CoreClientControl("netTcp_CoreMain", "bench-1")
        client.Start()
        Assert.True(WaitFor(Function() client.IsConnected))
        Return client
    End Function

    Private Shared Function StoredObservations(epc As String) As Integer
        Dim response As ObservationLogListResponse = Nothing
        ' The core is asked by EPC with a "C-" prefix in front. A failed call fails the test, so
        ' the count is only read when the response has been filled.
        Assert.True(CoreClient().GetObservationByTagEPC("C-" & epc, response))
        Return response.ObservationList.Count
    End Function

    ''' <summary>Runs the test at a station with a reader and a module, once the station can scan.</summary>
    Private Shared Sub AtScanningStation(test As Action(Of FrmMain, FakeDevice, FakeDevice))
        ' The reader answers with a key after "READER", and the IO module with nothing. Both fakes
        ' are disposed only after AtStation has finished with the station.
        Using reader As New FakeDevice("127.0.0.1", 5084, "READER bench-1"), ioModule As New FakeDevice("127.0.0.1", 14220)
            AtStation(
                Sub(station)
                    ' Starting only after the core is connected and the antenna line has gone out
                    ' keeps a scan from racing the setup. Without a key, reads are never started,
                    ' as the empty-key test shows.
                    Assert.True(WaitFor(Function() station.lblCoreStatus.Text = "Core Status : Connected" AndAlso reader.Received("ANTENNA 1 1 22 -70")))
                    test(station, reader, ioModule)
                End Sub)
        End Using
    End Sub

    ''' <summary>Puts a part on sensor 0 and reads the tags, then takes it off and waits for the reader to stop.</summary>
    Private Shared Sub Scan(station As FrmMain, reader As FakeDevice, ioModule As FakeDevice, ParamArray tags() As String)
        ' Counting the START lines already seen means the wait below needs one new START, so Scan
        ' can be used for a second part in the same test.
        Dim starts As Integer = reader.Lines().Where(Function(l) l = "START").Count()
        ioModule.Send("IN 0 1")
        Assert.True(WaitFor(Function() reader.Lines().Where(Function(l) l = "START").Count() = starts + 1))
        For Each tag As String In tags
            reader.Send(tag)
        Next
        ' Gives the station time to take in the tag lines before the part leaves the sensor.
        Pump(500)
        ioModule.Send("IN 0 0")
        ' Clear being enabled again is taken as the sign that the read cycle has ended.
        Assert.True(WaitFor(Function() station.btnClear.Enabled))
    End Sub

    <Fact>
    Public Sub AScanShowsAndPostsEachNewDorreLioTag()
        AtScanningStation(
            Sub(station, reader, ioModule)
                ioModule.Send("IN 0 1")
                Assert.True(WaitFor(Function() reader.Received("START")))
                ' A tag line is "TAG", the EPC, the antenna and the RSSI. The second line carries
                ' one more field, which must not stop its tag from being read.
                reader.Send("TAG " & ConsoleTag & " 1 -55")
                reader.Send("TAG " & StationTag & " 2 -60.5 E2801160")
                Assert.True(WaitFor(Function() station.gvTags.RowCount = 2))
                Dim table As dsTagData.TagDataDataTable = CType(station.gcTags.DataSource, dsTagData).TagData
                ' Rows keep the order in which the tags were read. Height and width are compared
                ' as text.
                Assert.Equal({"1234567", "E12345", "0007", "CONS", "30.375", "15.25"},
                             {table(0).JobNbr, table(0)._Assembly, table(0).Component, table(0).Type, CStr(table(0).Height), CStr(table(0).Width)})
                Assert.Equal({"1234567", "E12346", "0008", "STAT", "31.5", "10.125"},
                             {table(1).JobNbr, table(1)._Assembly, table(1).Component, table(1).Type, CStr(table(1).Height), CStr(table(1).Width)})
                Assert.Equal("Tags Read : 2", station.lblTagCount.Text)

                ' A tag read again, and a tag of another layout, add no row.
                reader.Send("TAG " & ConsoleTag & " 3 -50")
                ' The repeat and the foreign-layout tag must both be ignored, on the grid and in
                ' the core, so each accepted tag ends with exactly one stored observation.
                reader.Send("TAG E28011606000020000000000 1 -50")
                Pump(500)
                Assert.Equal(2, station.gvTags.RowCount)
                Assert.Equal(1, StoredObservations(ConsoleTag))
                Assert.Equal(1, StoredObservations(StationTag))

                ' Reading stops RFID_DisableReadDelay (1.5 s) after the part leaves the sensor.
                ioModule.Send("IN 0 0")
                ' One second after the sensor clears, STOP must not have gone out yet. The later
                ' wait of up to 3 s lets the 1.5 s delay run out.
                Pump(1000)
                Assert.False(reader.Received("STOP"))
                Assert.True(WaitFor(Function() reader.Received("STOP"), 3000))
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyReaderKeyIsRefusedAndItsTagsDropped()
        ' A reader line with no key: the station shows the reader connected but the core not
        ' connected.
        Using reader As New FakeDevice("127.0.0.1", 5084, "READER"), ioModule As New FakeDevice("127.0.0.1", 14220)
            AtStation(
                Sub(station)
                    Assert.True(WaitFor(Function() station.lblReaderStatus.Text = "Reader Status : Connected" AndAlso
                                                   station.lblCoreStatus.Text = "Core Status : Not Connected"))
                    ioModule.Send("IN 0 1")
                    reader.Send("TAG D1011234567451234500091E0C0F0800 1 -55")
                    Pump(1000)
                    ' With no key, no read is started, so the tag sent after the sensor goes high
                    ' is neither shown nor stored.
                    Assert.False(reader.Received("START"))
                    Assert.Equal(0, station.gvTags.RowCount)
                    Assert.Equal(0, StoredObservations("D1011234567451234500091E0C0F0800"))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub TheTagResolverFindsTheAssetsOfAScannedJob()
        AtScanningStation(
            Sub(station, reader, ioModule)
                Scan(station, reader, ioModule, "TAG D1017654321421234500121E0C0F0800 1 -55")

                Dim found As New List(Of String())
                Dim unknown As Integer = -1
                ' The answer drives the report window that the menu click opens. The asserts after
                ' the click rely on it having run, and the window being closed, before the click
                ' returns.
                Dim resolver As New DialogAnswer(
                    Function(f) TypeOf f Is FrmReport,
                    Sub(f)
                        Dim report As FrmReport = CType(f, FrmReport)
                        Dim table As dsTagData.TagDataDataTable = CType(report.gcReportList.DataSource, dsTagData).TagData
                        ' The search fills the bound table with one row per asset of the scanned
                        ' job. LastSeen holds the station name.
                        report.txtJobNum.Text = "7654321"
                        report.btnSearch.PerformClick()
                        found.AddRange(table.Select(Function(r) New String() {r._Id, r.JobNbr, r._Assembly, r.Component, CStr(r.Height), CStr(r.Width), r.LastSeen}))
                        ' A job never scanned must leave the same bound table empty. Its Count is
                        ' therefore read after the second search.
                        report.txtJobNum.Text = "7000000"
                        report.btnSearch.PerformClick()
                        unknown = table.Count
                        report.btnClose.PerformClick()
                    End Sub)
                station.mnuTags.PerformClick()

                Assert.Single(found)
                Assert.Equal({"D1017654321421234500121E0C0F0800", "7654321", "B12345", "0012", "30.375", "15.25", "Test Bench"}, found(0))
                Assert.Equal(0, unknown)
            End Sub)
    End Sub

    <Fact>
    Public Sub WithNoRunningCoreTheTagResolverShowsItsMessage()
        OnUiThread(
            Sub()
                ' With no core client, a search must raise exactly one other window, which the
                ' answer closes, and leave the grid empty.
                Using report As New FrmReport(Nothing)
                    report.Show()
                    Pump(200)
                    Dim message As New DialogAnswer(Function(f) Not TypeOf f Is FrmReport, Sub(f) f.Close())
                    report.txtJobNum.Text = "1234567"
                    report.btnSearch.PerformClick()
                    Assert.Single(message.Answered)
                    Assert.Equal(0, CType(report.gcReportList.DataSource, dsTagData).TagData.Count)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub TheTagDetailListsTheObservationsNewestFirst()
        Const Tag As String = "D1015550001451234500131E0C0F0800"
        ' Set one second back so that both observations fall inside the time range checked at the
        ' end.
        Dim scanned As Date = Now.AddSeconds(-1)
        Try
            AtScanningStation(
                Sub(station, reader, ioModule)
                    Scan(station, reader, ioModule, "TAG " & Tag & " 1 -55")
                    station.btnClear.PerformClick()
                    ' The second scan is stored under another station name, so the two
                    ' observations can be told apart. Finally restores the name even when a scan
                    ' fails.
                    App.Configuration.StationName = "Second Bench"
                    Scan(station, reader, ioModule, "TAG " & Tag & " 2 -61")
                End Sub)
        Finally
            App.Configuration.StationName = "Test Bench"
        End Try

        OnUiThread(
            Sub()
                ' A culture that writes the day first and splits the date with dots.
                Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                ' The detail window is opened directly with a new client and the job fields, which
                ' it shows as given. The component label shows the tag.
                Using detail As New FrmReportDetail(CoreClient(), Tag, "5550001", "E12345", "0013", "CONS")
                    detail.Show()
                    Pump(200)
                    Assert.Equal({"5550001", "E12345", Tag, "CONS"}, {detail.lblJobNum.Text, detail.lblAssembly.Text, detail.lblComponent.Text, detail.lblType.Text})
                    Dim grid As DataGridView = detail.gcReportDetailList.Controls.OfType(Of DataGridView)().Single()
                    Assert.Equal({"Station Name", "Observation", "Antenna", "RSSI"},
                                 grid.Columns.Cast(Of DataGridViewColumn)().Take(4).Select(Function(c) c.HeaderText).ToArray())
                    ' The second scan's observation must come first on the grid. Both rows are
                    ' read under the day-first culture.
                    Assert.Equal({"Second Bench", "Unknown", "2", "-61"}, grid.Rows(0).Cells.Cast(Of DataGridViewCell)().Take(4).Select(Function(c) CStr(c.FormattedValue)).ToArray())
                    Assert.Equal({"Test Bench", "Unknown", "1", "-55"}, grid.Rows(1).Cells.Cast(Of DataGridViewCell)().Take(4).Select(Function(c) CStr(c.FormattedValue)).ToArray())
                    Dim table As dsTagData.TagDataDataTable = CType(detail.gcReportDetailList.DataSource, dsTagData).TagData
                    ' The bound table numbers its rows 1 and 2, and each row must carry the job
                    ' number and a timestamp between the scan start and now.
                    Assert.Equal({"1", "2"}, table.Select(Function(r) r._Id).ToArray())
                    Assert.Equal("5550001", table(0).JobNbr)
                    Assert.All(table, Sub(r) Assert.InRange(r.Timestamp, scanned, Now))
                End Using
            End Sub)
    End Sub

End Class
