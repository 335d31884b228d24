''' <summary>
''' Checks the main station grid: rows put straight into its bound tag table appear under the six
''' expected columns with the expected cell text. Deleting from the front keeps the newest rows, and
''' Clear empties both the grid and the tag count label. The rows are added inside AtStation, so the
''' station window and its data source already exist, and Pump lets the grid catch up after each
''' change.
''' </summary>
Public Class GridTests

    <Fact>
    Public Sub MainGridShowsTheTagTableAndClearEmptiesIt()
        AtStation(
            Sub(station)
                Dim table As dsTagData.TagDataDataTable = CType(station.gcTags.DataSource, dsTagData).TagData
                ' The first-row check below expects the assembly, component, type and sizes that
                ' AddTag gives each row.
                AddTag(table, "A1", "1111111")
                AddTag(table, "A2", "2222222")
                AddTag(table, "A3", "3333333")
                Pump(200)

                Dim grid As DataGridView = station.gcTags.Controls.OfType(Of DataGridView)().Single()
                Assert.Equal({"Job #", "Assembly", "Component", "Type", "Height", "Width"},
                             grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) c.HeaderText).ToArray())
                Assert.Equal(3, station.gvTags.RowCount)
                Assert.Equal({"1111111", "E12345", "0007", "CONS", "30.375", "15.25"},
                             grid.Rows(0).Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.FormattedValue)).ToArray())

                ' FrmMain's configuration path lowers the count this way: the oldest rows go.
                While station.gvTags.RowCount > 2
                    station.gvTags.DeleteRow(0)
                End While
                Pump(200)
                Assert.Equal({"2222222", "3333333"}, grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).FormattedValue)).ToArray())

                station.btnClear.PerformClick()
                Pump(200)
                Assert.Equal(0, station.gvTags.RowCount)
                Assert.Equal("Tags Read : 0", station.lblTagCount.Text)
            End Sub)
    End Sub

End Class
