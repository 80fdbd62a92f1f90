''' <summary>Export, Send Mail and AutoMail from the main window.</summary>
Public Class MailTests
    Implements IDisposable

    ''' <summary>
    ''' Every mail test sends to a local server on the port given by MAIL_PORT, and TakeBoxes drops
    ''' box texts left by earlier work.
    ''' </summary>
    Public Sub New()
        App.Start()
        SaveMailSettings()
        Ui.TakeBoxes()
    End Sub

    ''' <summary>
    ''' Two tests tick AutoMail and one points comms.LogDirectory at an empty folder, so both are
    ''' put back after each test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() Main.AutoCB1.Checked = False)
        comms.LogDirectory = Logs
    End Sub

    ''' <summary>Mail settings as Setup saves them, for the test's mail server.</summary>
    Friend Shared Sub SaveMailSettings()
        Settings.mailserver = "127.0.0.1"
        ' GetEnvironmentVariable gives Nothing when MAIL_PORT is unset, and the port setting then
        ' stays empty.
        Settings.mailport = Environment.GetEnvironmentVariable("MAIL_PORT")
        Settings.mailssl = "None"
        Settings.mailuser = "viewer"
        ' The password goes through setup.Encrypt, so it is held in the same form Setup saves.
        Settings.mailpass = setup.Encrypt("secret")
        Settings.mailfrom = "viewer@example.org"
        Settings.mailto = "club@example.org"
        Settings.mailname = "Test Viewer"
        Settings.maillocation = "Dublin"
    End Sub

    ''' <summary>Waits until the mail server has printed a mail holding text, and returns it.</summary>
    Friend Shared Function MailHolding(text As String) As String
        ' Rereads the whole mail log every 200 ms and splits it on the server's message separator.
        ' It returns the first piece that holds the text, so an earlier mail with the same text
        ' also matches. After 20 seconds with no match it throws TimeoutException.
        Dim deadline = Date.Now.AddSeconds(20)
        Do
            Dim mails = IO.File.ReadAllText(Environment.GetEnvironmentVariable("MAIL_LOG")).Split({"---------- MESSAGE FOLLOWS ----------"}, StringSplitOptions.None)
            Dim found = mails.FirstOrDefault(Function(m) m.Contains(text))
            If found IsNot Nothing Then Return found
            If Date.Now > deadline Then Throw New TimeoutException("no mail holding " & text)
            Threading.Thread.Sleep(200)
        Loop
    End Function

    <Fact>
    Public Sub ExportWritesTheVisibleRowsToReports()
        LoadReport()
        Ui.Run(Sub()
                   ' Routes adds the Route column and Int leaves one row, 4CA123. Int is unticked
                   ' after the export so later tests see every row.
                   Main.IncRoutes.Checked = True
                   Main.IntCB.Checked = True
               End Sub)
        ' Subtracting the files that existed before lets Single find the one export this click
        ' wrote.
        Dim before = IO.Directory.GetFiles("Reports", "PPLVLog-*.txt")
        Ui.Run(Sub() Main.ExportBut.PerformClick())
        Ui.Run(Sub() Main.IntCB.Checked = False)
        Dim written = IO.Directory.GetFiles("Reports", "PPLVLog-*.txt").Except(before).Single()
        Dim lines = IO.File.ReadAllLines(written)
        Assert.StartsWith("PlanePlotter Log from Dublin for " & Format(Noon, "dd/MM/yyyy"), lines(0))
        Assert.Equal("HexCode  Callsign  Reg  Type  Int  Route  F\Alt  L\Alt  F\Sqk  L\Sqk  F\Time  L\Time", lines(6))
        Assert.StartsWith("4CA123 EIN12A EI-ABC A320 Yes EIDW-EGLL 3000 36000 2101 7700 ", lines(7))
        Assert.Equal(8, lines.Length)
        WaitForShell(written)
    End Sub

    <Fact>
    Public Sub SendMailMailsTheVisibleRows()
        LoadReport()
        Ui.Run(Sub() Main.sendMailBut.PerformClick())
        Assert.Equal({"Mail Sent"}, Ui.TakeBoxes())
        Dim mail = MailHolding("400AAA BAW1 G-ABCD B744")
        Assert.Contains("Subject: PlanePlotter Log from Dublin for " & Format(Noon, "dd/MM/yyyy"), mail)
        Assert.Contains("To: club@example.org", mail)
    End Sub

    <Fact>
    Public Sub SendMailAsksForAReportFirst()
        LoadReport()
        ' After Reset no database is chosen, so Send Mail stops at a box asking for one.
        Ui.Run(Sub() Main.ResetBut.PerformClick())
        Ui.Run(Sub() Main.sendMailBut.PerformClick())
        Assert.StartsWith("Please select a Report Database.", Ui.TakeBoxes().Single())
    End Sub

    <Fact>
    Public Sub AutoMailMailsYesterdaysReportAtTheSendTime()
        ' A report of another day is loaded; Send Mail after the AutoMail still carries its date.
        Dim older = Root & "/pp_report-older.sqb"
        ' The loaded report holds one flight from two days before Noon. AutoMail still mails the
        ' four-flight report, and a later Send Mail must use the loaded report's date and rows.
        MakeReport(older, New Object() {"4CA777;OLD7;EI-OLD", "A320", 0, "", 0, 0, 0, 0, Unix(Noon.AddDays(-2)), Unix(Noon.AddDays(-2))})
        LoadReport(older)
        ' A send time two seconds ahead makes AutoMail fire soon after the tick, and the status
        ' line is then polled for Mail Sent.
        Settings.sendtime = Date.Now.AddSeconds(2)
        Ui.Run(Sub() Main.AutoCB1.Checked = True)
        Ui.WaitUntil(Function() Main.statuslab.Text.StartsWith("Mail Sent"))
        Dim mail = MailHolding("Total Flights: 4 Unique Hex: 4 Unknowns: 1")
        Assert.Contains("4CA123 EIN12A EI-ABC A320 ", mail)
        Ui.Run(Sub() Main.sendMailBut.PerformClick())
        Assert.Contains("4CA777 OLD7 EI-OLD", MailHolding("Subject: PlanePlotter Log from Dublin for " & Format(Noon.AddDays(-2), "dd/MM/yyyy")))
    End Sub

    <Fact>
    Public Sub AutoMailSaysWhenYesterdaysReportIsMissing()
        ' With the log directory pointing at an empty folder, the report AutoMail looks for is
        ' missing, and the status line names that file.
        comms.LogDirectory = Root & "/empty/"
        Settings.sendtime = Date.Now.AddSeconds(2)
        Ui.Run(Sub() Main.AutoCB1.Checked = True)
        Ui.WaitUntil(Function() Main.statuslab.Text = IO.Path.GetFileName(YesterdayReport) & " Not Found")
    End Sub
End Class
