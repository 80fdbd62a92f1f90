''' <summary>The report jobs of the main window: select, Full Log and its options.</summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Every test starts with Reset, so no report is loaded, and texts from earlier boxes are
    ''' dropped.
    ''' </summary>
    Public Sub New()
        App.Start()
        Ui.Run(Sub() Main.ResetBut.PerformClick())
        Ui.TakeBoxes()
    End Sub

    ''' <summary>
    ''' Ui keeps one forms' thread and its forms for the whole run, so settings and ticks changed by
    ''' a single test are put back here.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Settings.FirstLastTimes = False
        Settings.Rescan = False
        Ui.Run(Sub()
                   Main.IncOps.Checked = False
                   Main.ShowAlert.Checked = False
                   Main.HighLightInt.Checked = False
               End Sub)
    End Sub

    <Fact>
    Public Sub DroppedReportFillsPathSizeAndStatus()
        ' The size is shown in KB rounded to two places. For example, a 3072 byte file gives 3072
        ' / 1024 = 3, shown as "Size: 3 KB".
        Ui.Run(Sub() Drop(YesterdayReport))
        Assert.Equal(YesterdayReport, Ui.Run(Function() Main.DBPathBox.Text))
        Dim size = New IO.FileInfo(YesterdayReport).Length
        Assert.Equal("Size: " & Math.Round(size / 1024, 2).ToString() & " KB", Ui.Run(Function() Main.Label1.Text))
        Assert.Equal("Press 'Full Log' or 'Int Only' or 'NO-REG' button", Ui.Run(Function() Main.statuslab.Text))
        Assert.True(Ui.Run(Function() Main.FullLogBut.Enabled))
    End Sub

    <Fact>
    Public Sub DroppedFileThatIsNoReportIsRefused()
        Dim other = Root & "/notes.txt"
        IO.File.WriteAllText(other, "x")
        ' A dropped file that is not a report raises a box and leaves the path box empty.
        Ui.Run(Sub() Drop(other))
        Assert.Equal({"Please select a pp_report.sqb"}, Ui.TakeBoxes())
        Assert.Equal("", Ui.Run(Function() Main.DBPathBox.Text))
    End Sub

    <Fact>
    Public Sub FullLogListsTheReportDaysFlights()
        Dim shown As New List(Of Cursor)
        ' Records the form's cursor at each progress report of the background load. The handler is
        ' removed afterwards so it cannot fire in later tests.
        Dim record As ComponentModel.ProgressChangedEventHandler = Sub(sender, e) shown.Add(Main.Cursor)
        Ui.Run(Sub() AddHandler Main.BackgroundWorker1.ProgressChanged, record)
        LoadReport()
        Ui.Run(Sub() RemoveHandler Main.BackgroundWorker1.ProgressChanged, record)
        ' The wait cursor shows while the rows are read, and goes when the load ends.
        Assert.NotEmpty(shown)
        Assert.All(shown, Sub(c) Assert.Equal(Cursors.WaitCursor, c))
        Assert.Equal(Cursors.Default, Ui.Run(Function() Main.Cursor))
        Dim rows = App.Rows()
        Assert.Equal({"4CA123", "400AAA", "4CA999", "3C1234"}.OrderBy(Function(h) h), rows.Select(Function(r) r("HexCode")).OrderBy(Function(h) h))
        Dim baw = rows.Single(Function(r) r("HexCode") = "400AAA")
        ' Squawks keep their leading zeros, a missing route or callsign shows as eight dashes, and
        ' times use dd/MM/yyyy HH:mm:ss.
        Assert.Equal("0021", baw("FirstSquawk"))
        Assert.Equal("No", baw("Int"))
        Assert.Equal("--------", baw("Route"))
        Assert.Equal(Format(Noon.AddSeconds(60), "dd/MM/yyyy HH:mm:ss"), baw("LastTime"))
        Assert.Equal("--------", rows.Single(Function(r) r("HexCode") = "3C1234")("Callsign"))
        Assert.Equal("Yes", rows.Single(Function(r) r("HexCode") = "4CA123")("Int"))
        Assert.Equal("Total:4", Ui.Run(Function() Main.CountLab.Text))
        Assert.Equal("Unique Hex:4", Ui.Run(Function() Main.UniqueLab.Text))
        ' One of the four flights has no registration, so the count is 1.
        Assert.Equal("NO-REG:1", Ui.Run(Function() Main.NoReglab.Text))
        Assert.Equal(" --- Aircraft Log Date: " & Format(Noon, "dd/MM/yyyy"), Ui.Run(Function() Main.statuslab.Text))
    End Sub

    <Fact>
    Public Sub FirstLastTimesLeavesOutFlightsSeenOnce()
        ' With FirstLastTimes on, 3C1234 is left out and the total drops from 4 to 3.
        Settings.FirstLastTimes = True
        LoadReport()
        Assert.DoesNotContain("3C1234", App.Rows().Select(Function(r) r("HexCode")))
        Assert.Equal("Total:3", Ui.Run(Function() Main.CountLab.Text))
    End Sub

    <Fact>
    Public Sub OperatorsAndRescanComeFromTheAircraftDatabase()
        ' Rescan fills 4CA999's registration and type from the aircraft database, which brings the
        ' NO-REG count to 0. IncOps adds the operator.
        Settings.Rescan = True
        Ui.Run(Sub() Main.IncOps.Checked = True)
        LoadReport()
        Dim rows = App.Rows()
        Assert.Equal("Green Air", rows.Single(Function(r) r("HexCode") = "4CA123")("Op"))
        Dim rescanned = rows.Single(Function(r) r("HexCode") = "4CA999")
        Assert.Equal("EI-XYZ", rescanned("Reg"))
        Assert.Equal("B738", rescanned("Type"))
        Assert.Equal("NO-REG:0", Ui.Run(Function() Main.NoReglab.Text))
    End Sub

    <Fact>
    Public Sub ShowAlertRaisesOneBoxPerEmergencyAndHighlightColoursRows()
        Ui.Run(Sub()
                   Main.ShowAlert.Checked = True
                   Main.HighLightInt.Checked = True
               End Sub)
        LoadReport()
        ' Only 4CA123 squawks 7700, so exactly one alert box appears and it names EI-ABC. That row
        ' is also the interested one, so the whole row takes the Int colour while its LastSquawk
        ' cell takes the emergency colour.
        Dim boxes = Ui.TakeBoxes()
        Assert.Single(boxes)
        Assert.Contains("Reg: EI-ABC", boxes(0))
        Dim interested = Ui.Run(Function() Main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("Int").Value.ToString() = "Yes"))
        Assert.Equal(Settings.intcolour, Ui.Run(Function() interested.DefaultCellStyle.BackColor))
        Assert.Equal(Settings.emercolour, Ui.Run(Function() interested.Cells("LastSquawk").Style.BackColor))
    End Sub

    <Fact>
    Public Sub FullLogShowsALoadErrorOnTheFormsThread()
        Dim report = Root & "/pp_report-short.sqb"
        ' This report's row has fewer fields in its first value than the other reports. The load's
        ' error box must come from the forms' thread, so it must lack the OffThread prefix that Ui
        ' adds.
        MakeReport(report, New Object() {"4CA555;ABC", "A320", 0, "", 0, 0, 0, 0, Unix(Noon), Unix(Noon)})
        LoadReport(report)
        Dim box = Ui.TakeBoxes().Single()
        Assert.False(box.StartsWith(OffThread), box)
    End Sub

    <Fact>
    Public Sub GridClickAndCopyAfterALoadWithNoRowsDoNothing()
        Dim report = Root & "/pp_report-none.sqb"
        ' Flights()(5) gives a report that loads no rows. A grid click and Copy must then pass
        ' without error, and the total stays 0.
        MakeReport(report, Flights()(5))
        LoadReport(report)
        Ui.Run(Sub()
                   Raise(Main.DataGridView1, "OnClick", EventArgs.Empty)
                   Main.CopyToClipboardToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Equal("Total:0", Ui.Run(Function() Main.CountLab.Text))
    End Sub
End Class
