''' <summary>The Reports Delete dialog, opened from the main window's file-count button, on a logs
''' folder of its own with files of each kind and of different ages.</summary>
Public Class DeleteTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own logs folder under the shared temporary root, so removals here never
    ''' touch the files App.Start wrote to Logs or another test's files.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(Root, "delete-" & Guid.NewGuid().ToString("N")) & IO.Path.DirectorySeparatorChar
    ''' <summary>
    ''' These are the five patterns getcounts counts; {0} takes the file's age in days, so each name
    ''' shows how old Touch made it.
    ''' </summary>
    Private ReadOnly kinds As String() = {"pp_report{0}.sqb", "pp_report{0}.log", "multilat{0}.log", "gstest{0}.txt", "pp_alert_{0}.log"}

    ''' <summary>
    ''' This is the default instance that the main window's file-count button shows; Dispose
    ''' disposes it, so the next test's click gets a new one.
    ''' </summary>
    Private ReadOnly Property Dialog As deletereports
        Get
            Return Global.PlanePlotter_Report_Viewer.My.MyProject.Forms.deletereports
        End Get
    End Property

    Public Sub New()
        App.Start()
        IO.Directory.CreateDirectory(folder)
        For Each kind In kinds
            ' Four ages give four files of each kind. With 7 as the days limit, the tests expect
            ' the 10- and 7-day files to go and the 6- and 1-day files to stay.
            For Each age In {10, 7, 6, 1}
                Touch(folder & String.Format(kind, age), age)
            Next
        Next
        ' Setting this before the dialog opens makes getcounts count this folder, so each kind
        ' shows 4.
        comms.LogDirectory = folder
        ' This gives the relative Reports folder at least one viewer report for Label15 to count.
        Touch("Reports/PPLVLog-count.txt", 0)
        ' Recorded boxes are taken first, so a later TakeBoxes in the test returns only that
        ' test's boxes.
        Ui.TakeBoxes()
        ' The click starts without waiting for it to return, and the next line polls until the
        ' dialog is shown.
        Ui.Begin(Sub() Main.RepCountBut.PerformClick())
        Ui.WaitUntil(Function() Dialog.Visible)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Tests that save and close leave the dialog hidden already, so Close runs only while it
        ' is visible.
        Ui.Run(Sub() If Dialog.Visible Then Dialog.Close())
        Ui.WaitUntil(Function() Not Dialog.Visible)
        Ui.Run(Sub() Dialog.Dispose())
        ' Restoring the main folder and counting again puts the main window's button back to the
        ' counts of the files App.Start wrote.
        comms.LogDirectory = Logs
        Ui.Run(Sub() comms.getcounts())
    End Sub

    ''' <summary>
    ''' The last-write time is moved back by daysOld, so age-based removal sees the file as that
    ''' old.
    ''' </summary>
    Private Shared Sub Touch(path As String, daysOld As Integer)
        IO.File.WriteAllText(path, "x")
        IO.File.SetLastWriteTime(path, Date.Now.AddDays(-daysOld))
    End Sub

    ''' <summary>
    ''' Returns the sorted names still matching pattern, for comparing with expected arrays.
    ''' </summary>
    Private Function Left(pattern As String) As String()
        Return IO.Directory.GetFiles(folder, pattern).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f).ToArray()
    End Function

    <Fact>
    Public Sub DialogShowsTheCountOfEachKind()
        Assert.Equal({"4", "4", "4", "4", "4"}, Ui.Run(Function() {Dialog.Label2.Text, Dialog.Label4.Text, Dialog.Label8.Text, Dialog.Label9.Text, Dialog.Label10.Text}))
        ' Label15 counts the shared Reports folder, which other tests also write to, so it is
        ' compared with the live count.
        Assert.Equal(IO.Directory.GetFiles("Reports", "PPLVLog-*.txt").Length.ToString(), Ui.Run(Function() Dialog.Label15.Text))
        ' getcounts puts only the sqb and log counts on the button.
        Assert.Equal("File counts: Sqb: 4 Logs: 4", Ui.Run(Function() Main.RepCountBut.Text))
    End Sub

    <Fact>
    Public Sub ReminderHighlightsTheButtonWhenACountIsOverItsNumber()
        ' Every kind has 4 files. A number of 3 is exceeded, so the button takes intcolour; at 4
        ' nothing is over, so it returns to WinBack.
        Settings.intcolour = Color.Gold
        Settings.filealert = True
        Settings.filealertdays = 3
        Ui.Run(Sub() Main.setcolours())
        Assert.Equal(Color.Gold, Ui.Run(Function() Main.RepCountBut.BackColor))
        Settings.filealertdays = 4
        Ui.Run(Sub() Main.setcolours())
        Assert.Equal(Settings.WinBack, Ui.Run(Function() Main.RepCountBut.BackColor))
        ' The reminder is turned off so later tests see the plain button colour.
        Settings.filealert = False
    End Sub

    <Fact>
    Public Sub RemoveTakesFilesOlderThanTheDaysAndTheCountsFollow()
        Ui.Run(Sub() Dialog.RepTextBox.Text = "7")
        Ui.Answer("Yes")
        Ui.Run(Sub() Dialog.DelSQBBut.PerformClick())
        ' With 7 days, pp_report10 and pp_report7 go, the sqb count drops from 4 to 2, and the
        ' logs are untouched.
        Assert.Equal({"pp_report1.sqb", "pp_report6.sqb"}, Left("*.sqb"))
        Assert.Equal({"Remove all pp_report*.sqb files older than 7 Day(s)", "Files move to recycle bin"}, Ui.TakeBoxes())
        Assert.Equal("2", Ui.Run(Function() Dialog.Label2.Text))
        Assert.Equal(4, Left("pp_report*.log").Length)
    End Sub

    <Fact>
    Public Sub RemoveAnsweredNoOrWithANonNumberRemovesNothing()
        ' Answering No removes nothing, and "seven" fails to convert, which is reported in a box.
        Ui.Answer("No")
        Ui.Run(Sub() Dialog.DelLogBut.PerformClick())
        Ui.Run(Sub() Dialog.MultiTextBox.Text = "seven")
        Ui.Answer("Yes")
        Ui.Run(Sub() Dialog.DelMultiBut.PerformClick())
        Assert.Contains("InvalidCastException", Ui.TakeBoxes().Last())
        Assert.Equal(4, Left("pp_report*.log").Length)
        Assert.Equal(4, Left("multilat*.log").Length)
    End Sub

    <Fact>
    Public Sub AllInOneRemovesEachTickedKindOnly()
        ' The ticked kinds are cut to 2 each, the logs stay at 4 because logcb is unticked, and 2
        ' days for gstest leaves only the 1-day file.
        Ui.Run(Sub()
                   Dialog.AIOCB.Checked = True
                   Dialog.logcb.Checked = False
                   Dialog.GSTextBox.Text = "2"
               End Sub)
        Ui.Answer("Yes")
        Ui.Run(Sub() Dialog.AllInOneBut.PerformClick())
        ' All in One works on a worker thread, so the test polls for its final box for up to 30.
        Ui.WaitUntil(Function() Ui.TakeBoxes().Contains("Files have been removed"), 30)
        Assert.Equal({"pp_report1.sqb", "pp_report6.sqb"}, Left("*.sqb"))
        Assert.Equal(4, Left("pp_report*.log").Length)
        Assert.Equal({"gstest1.txt"}, Left("gstest*.txt"))
        Assert.Equal({"2", "4", "2", "1", "2"}, Ui.Run(Function() {Dialog.Label2.Text, Dialog.Label4.Text, Dialog.Label8.Text, Dialog.Label9.Text, Dialog.Label10.Text}))
    End Sub

    <Fact>
    Public Sub AllInOneShowsWhatFailedOnTheFormsThread()
        Ui.Run(Sub()
                   Dialog.logcb.Checked = True
                   Dialog.LogTextBox.Text = "x"
                   Dialog.multiCB.Checked = True
                   Dialog.MultiTextBox.Text = "x"
               End Sub)
        Ui.Answer("Yes")
        Ui.Run(Sub() Dialog.AllInOneBut.PerformClick())
        Dim boxes As New List(Of String)
        Ui.WaitUntil(Function()
                         boxes.AddRange(Ui.TakeBoxes())
                         Return boxes.Count = 3
                     End Function)
        ' The first box is the question; the two after it are the failures of the two ticked
        ' kinds, and none may start with OffThread.
        Assert.All(boxes.Skip(1), Sub(box) Assert.Contains("InvalidCastException", box))
        Assert.DoesNotContain(boxes, Function(box) box.StartsWith(OffThread))
        Assert.Equal(4, Left("multilat*.log").Length)
    End Sub

    <Fact>
    Public Sub AllInOneWithNothingTickedSaysSo()
        Ui.Run(Sub() Dialog.AllInOneBut.PerformClick())
        Assert.Equal({"Nothing to Delete?"}, Ui.TakeBoxes())
        ' The 20 files are 5 kinds times 4 ages, all still there.
        Assert.Equal(20, IO.Directory.GetFiles(folder).Length)
    End Sub

    <Fact>
    Public Sub ReportsRemoveTakesOldViewerReportsAndTheFolderGoesToTheShell()
        ' With 7 days, the 9-day viewer report and the 7-day PPLog file go and the 1-day one
        ' stays; Button2 then hands the Reports folder to the shell.
        Touch("Reports/PPLVLog-old.txt", 9)
        Touch("Reports/PPLVLog-new.txt", 1)
        Touch("Reports/PPLog-seven.txt", 7)
        Ui.Run(Sub() Dialog.TextBox6.Text = "7")
        Ui.Answer("Yes")
        Ui.Run(Sub() Dialog.Button1.PerformClick())
        Assert.Equal({"Remove all PPLVLog-*.txt and PPLog-*.txt files older than 7 Day(s)"}, Ui.TakeBoxes())
        Assert.False(IO.File.Exists("Reports/PPLVLog-old.txt"))
        Assert.False(IO.File.Exists("Reports/PPLog-seven.txt"))
        Assert.True(IO.File.Exists("Reports/PPLVLog-new.txt"))
        Ui.Run(Sub() Dialog.Button2.PerformClick())
        WaitForShell("Reports")
    End Sub

    <Fact>
    Public Sub SaveSettingsAndCloseKeepsTheDaysAndReminderAcrossARestart()
        Ui.Run(Sub()
                   Dialog.RepTextBox.Text = "11"
                   Dialog.LogTextBox.Text = "12"
                   Dialog.MultiTextBox.Text = "13"
                   Dialog.GSTextBox.Text = "14"
                   Dialog.AlertTextBox.Text = "15"
                   Dialog.TextBox6.Text = "16"
                   Dialog.fileAlert.Checked = True
                   Dialog.filealertdaysbox.Text = "17"
                   Dialog.Button9.PerformClick()
               End Sub)
        Ui.WaitUntil(Function() Not Dialog.Visible)
        ' Stored reads user.config, so this checks that the values reached the file and not only
        ' memory; reopening then checks that they read back.
        Assert.Equal({"11", "12", "13", "14", "15", "16", "True", "17"}, {"delsqb", "dellog", "delmulti", "delgsmu", "delalert", "pprvreportscount", "filealert", "filealertdays"}.Select(AddressOf Stored))
        Ui.Run(Sub() Dialog.Dispose())
        Ui.Begin(Sub() Main.RepCountBut.PerformClick())
        Ui.WaitUntil(Function() Dialog.Visible)
        Assert.Equal({"11", "12", "13", "14", "15", "16", "17"}, Ui.Run(Function() {Dialog.RepTextBox.Text, Dialog.LogTextBox.Text, Dialog.MultiTextBox.Text, Dialog.GSTextBox.Text, Dialog.AlertTextBox.Text, Dialog.TextBox6.Text, Dialog.filealertdaysbox.Text}))
        Assert.True(Ui.Run(Function() Dialog.fileAlert.Checked))
        Ui.Run(Sub() Dialog.fileAlert.Checked = False)
    End Sub

    <Fact>
    Public Sub SaveSettingsAndCloseWithANonNumberStaysOpen()
        Ui.Run(Sub() Dialog.filealertdaysbox.Text = "x")
        ' The failing click surfaces from Ui.Run as InvalidOperationException, and the dialog
        ' stays shown.
        Assert.Throws(Of InvalidOperationException)(Sub() Ui.Run(Sub() Dialog.Button9.PerformClick()))
        Assert.True(Ui.Run(Function() Dialog.Visible))
    End Sub
End Class
