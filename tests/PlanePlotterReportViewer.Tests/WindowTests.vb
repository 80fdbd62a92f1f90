''' <summary>About, the tray, the exit prompts and the shell jobs of the main window.</summary>
Public Class WindowTests
    Implements IDisposable

    ''' <summary>
    ''' Starts the app and drains any message boxes already recorded, so the TakeBoxes calls in each
    ''' test see only the prompts that test causes.
    ''' </summary>
    Public Sub New()
        App.Start()
        Ui.TakeBoxes()
    End Sub

    ''' <summary>
    ''' Puts tray mode and AutoCB1 back to off, so a later test does not begin with the window
    ''' hiding to the tray or auto mode checked.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Settings.totray = False
        Ui.Run(Sub() Main.AutoCB1.Checked = False)
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndDateAndOKCloses()
        ' The About form instance is fetched first, so the same instance can be polled for
        ' visibility after the click.
        Dim about = Ui.Run(Function() Global.PlanePlotter_Report_Viewer.My.MyProject.Forms.About)
        ' The click is started with Begin and not Run, and the test then polls, so it does not
        ' wait on the click's handler.
        Ui.Begin(Sub() Main.ToolStripButton3.PerformClick())
        Ui.WaitUntil(Function() about.Visible)
        Assert.Equal({Form1.progname, "Ver 2.6", "Released 22nd June 2020"}, Ui.Run(Function() {about.NameLab.Text, about.VersionLab.Text, about.DateLab.Text}))
        Ui.Run(Sub() about.OKBut.PerformClick())
        Ui.WaitUntil(Function() Not about.Visible)
    End Sub

    ' A bare Xvfb has no window manager to minimise a window, so the test starts from the window
    ' hidden as Form1_Resize leaves it.
    <Fact>
    Public Sub HiddenInTheTrayTheWindowComesBackOnADoubleClick()
        Settings.totray = True
        Ui.Run(Sub() Main.Hide())
        ' The double click is simulated by calling the tray icon's OnDoubleClick method directly.
        Ui.Run(Sub() Raise(Main.NotifyIcon1, "OnDoubleClick", EventArgs.Empty))
        Assert.True(Ui.Run(Function() Main.Visible AndAlso Main.WindowState = FormWindowState.Normal))
    End Sub

    <Fact>
    Public Sub ExitAsksFirstAndNoKeepsTheWindowOpen()
        ' The queued "No" answers the confirmation box, so the exit is cancelled and the window
        ' must stay visible.
        Ui.Answer("No")
        Ui.Run(Sub() Main.ExitToolStripMenuItem.PerformClick())
        Assert.Equal({"Are you sure you want to close PlanePlotter Report Viewer?"}, Ui.TakeBoxes())
        Assert.True(Ui.Run(Function() Main.Visible))
        ' With mailsend set, closing shows the Auto Mail warning in place of the plain
        ' confirmation.
        Settings.mailsend = True
        Ui.Answer("No")
        Ui.Run(Sub() Main.Close())
        Assert.Equal({"You have Auto Mail enabled, if you exit no emails will be sent?"}, Ui.TakeBoxes())
        Assert.True(Ui.Run(Function() Main.Visible))
        Settings.mailsend = False
    End Sub

    <Fact>
    Public Sub HelpWebsiteAndDonateGoToTheShell()
        Ui.Run(Sub() Main.HelpFileToolStripMenuItem.PerformClick())
        Assert.Equal({"PlanePlotter Report Viewer.chm can not be found"}, Ui.TakeBoxes())
        ' The help file is created in the working directory so the second click finds it, and the
        ' Finally block removes it.
        IO.File.WriteAllText("PlanePlotter Report Viewer.chm", "help")
        Try
            Ui.Run(Sub() Main.HelpFileToolStripMenuItem.PerformClick())
            WaitForShell("PlanePlotter Report Viewer.chm")
        Finally
            IO.File.Delete("PlanePlotter Report Viewer.chm")
        End Try
        Ui.Run(Sub() Main.WebsiteToolStripMenuItem.PerformClick())
        WaitForShell("http://www.viewer-author.example/planeplotter/ppreportviewer.php")
        Ui.Run(Sub() Main.DonateBut.PerformClick())
        ' Only the start of the donate link is matched, as a substring of the log file named by
        ' SHELL_LOG.
        Ui.WaitUntil(Function() IO.File.ReadAllText(Environment.GetEnvironmentVariable("SHELL_LOG")).Contains("https://www.paypal.com/cgi-bin/webscr?cmd=_donations"))
    End Sub
End Class
