''' <summary>File > Setup: presets, Test Email, Save and Close, and Send Email At.</summary>
Public Class SetupTests
    Implements IDisposable

    ''' <summary>
    ''' This is the default setup instance, the same one the menu opens, so the test reads the
    ''' controls of the dialog actually shown.
    ''' </summary>
    Private ReadOnly Property Dialog As setup
        Get
            Return Global.PlanePlotter_Report_Viewer.My.MyProject.Forms.setup
        End Get
    End Property

    Public Sub New()
        App.Start()
        ' Mail settings are saved before Setup opens so that its fields start from known values.
        MailTests.SaveMailSettings()
        Ui.TakeBoxes()
        Open()
    End Sub

    Private Sub Open()
        ' The menu opens Setup as a modal dialog, and Run would block until it closed, so Begin is
        ' used. WaitUntil then polls Visible while the forms' thread stays free.
        Ui.Begin(Sub() Main.SetupToolStripMenuItem.PerformClick())
        Ui.WaitUntil(Function() Dialog.Visible)
    End Sub

    Private Sub Close()
        ' The form is closed, awaited, then disposed. Disposing the default instance makes the
        ' next Open build a new form that reads the stored settings again.
        Ui.Run(Sub() If Dialog.Visible Then Dialog.Close())
        Ui.WaitUntil(Function() Not Dialog.Visible)
        Ui.Run(Sub() Dialog.Dispose())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each setting a test here can change is restored and Main is recoloured, because the
        ' forms and settings outlive the test.
        Close()
        Settings.shorttime = False
        Settings.longtime = True
        Settings.totray = False
        Settings.FirstLastTimes = False
        Settings.Rescan = False
        Settings.AutoRescan = False
        Settings.WinBack = SystemColors.Control
        MailTests.SaveMailSettings()
        Ui.Run(Sub() Main.setcolours())
    End Sub

    <Fact>
    Public Sub PresetsFillServerPortAndSecurity()
        ' A preset fills server, port and security. Custom empties the server and gives port 25
        ' with no security.
        Ui.Run(Sub() Dialog.ComboBox1.SelectedItem = "GMail")
        Assert.Equal({"smtp.gmail.com", "587", "TLS"}, Ui.Run(Function() {Dialog.SMTPBox.Text, Dialog.PortBox.Text, Dialog.ComboBox2.Text}))
        Ui.Run(Sub() Dialog.ComboBox1.SelectedItem = "Custom")
        Assert.Equal({"", "25", "None"}, Ui.Run(Function() {Dialog.SMTPBox.Text, Dialog.PortBox.Text, Dialog.ComboBox2.Text}))
    End Sub

    <Fact>
    Public Sub TestEmailRefusesEachEmptyFieldThenSends()
        Dim fields = Ui.Run(Function() {Dialog.SMTPBox, Dialog.PortBox, Dialog.UNameBox, Dialog.PassBox, Dialog.FromNameBox, Dialog.FromEmailBox, Dialog.ToBox})
        Dim values = {"127.0.0.1", Environment.GetEnvironmentVariable("MAIL_PORT"), "viewer", "secret", "Test Viewer", "viewer@example.org", "club@example.org"}
        Dim messages = {"Please enter SMTP Server Details", "Please enter Port Details", "Please enter User Name Details", "Please enter Password Details",
                        "Please enter your Name", "Please enter emal from", "Please enter email to"}
        ' All seven fields are emptied. Test Email is then pressed once per field, and each press
        ' must name the first field that is still empty. That field is filled after its check, so
        ' each press moves on to the next field.
        Ui.Run(Sub()
                   For Each field In fields
                       field.Text = ""
                   Next
                   Dialog.ComboBox2.Text = "None"
               End Sub)
        For i = 0 To fields.Length - 1
            Dim index = i
            Ui.Run(Sub() Dialog.TestMailBut.PerformClick())
            Assert.Equal({messages(index)}, Ui.TakeBoxes())
            Ui.Run(Sub() fields(index).Text = values(index))
        Next
        ' A port that is not a number passes the empty checks, but converting it fails, and a box
        ' reports InvalidCastException.
        Ui.Run(Sub() Dialog.PortBox.Text = "x")
        Ui.Run(Sub() Dialog.TestMailBut.PerformClick())
        Assert.Contains("InvalidCastException", Ui.TakeBoxes().Single())
        Ui.Run(Sub() Dialog.PortBox.Text = values(1))
        Ui.Run(Sub() Dialog.TestMailBut.PerformClick())
        Assert.Equal({"Mail Sent"}, Ui.TakeBoxes())
        ' The test mail is found by its subject text, and it must carry the congratulations line.
        Assert.Contains("Congratulations, Your EMail Settings Are Correct", MailTests.MailHolding("Ver 2.6  Test"))
    End Sub

    <Fact>
    Public Sub SaveAndCloseStoresEveryFieldAcrossARestart()
        Dim boxes = Ui.Run(Function() {Dialog.SMTPBox, Dialog.PortBox, Dialog.UNameBox, Dialog.PassBox, Dialog.FromEmailBox, Dialog.ToBox, Dialog.TextBox7, Dialog.FromNameBox, Dialog.TextBox9, Dialog.BccBox})
        ' Ten text fields, including a To list with two addresses, are set along with five ticks
        ' and SSL, so every stored value can be checked.
        Dim values = {"mail.example.org", "2600", "someone", "hidden", "me@example.org", "a@example.org,b@example.org", "Cork", "Ann", "RX1", "bcc@example.org"}
        Ui.Run(Sub()
                   For i = 0 To boxes.Length - 1
                       boxes(i).Text = values(i)
                   Next
                   Dialog.ComboBox2.Text = "SSL"
                   Dialog.SDCB.Checked = True
                   Dialog.TrayBox.Checked = True
                   Dialog.FirstLastCB.Checked = True
                   Dialog.RSNRCB.Checked = True
                   Dialog.ARSNRCB.Checked = True
                   ' The colour dialog is preset to Navy and Ui's timer presses its OK. Clicking
                   ' WinBack therefore stores Navy with no one at the keyboard.
                   Dialog.ColorDialog1.Color = Color.Navy
               End Sub)
        Ui.Run(Sub() Raise(Dialog.WinBack, "OnClick", EventArgs.Empty))
        Ui.WaitUntil(Function() Settings.WinBack = Color.Navy)
        Ui.Run(Sub() Dialog.SaveBut.PerformClick())
        Ui.WaitUntil(Function() Not Dialog.Visible)
        Assert.Equal(Color.Navy.ToArgb(), Ui.Run(Function() Main.BackColor.ToArgb()))
        Assert.Equal({"mail.example.org", "2600", "SSL", "True", "True", "True", "True", "True", "Navy"},
                     {"mailserver", "mailport", "mailssl", "shorttime", "totray", "FirstLastTimes", "Rescan", "AutoRescan", "WinBack"}.Select(AddressOf Stored))
        ' The password must not be stored as it was typed.
        Assert.NotEqual("hidden", Stored("mailpass"))
        ' Closing and reopening builds a new form from the stored settings, so equal fields show
        ' that every value survived. The password box shows the typed text again.
        Close()
        Open()
        Dim shown = Ui.Run(Function() {Dialog.SMTPBox.Text, Dialog.PortBox.Text, Dialog.UNameBox.Text, Dialog.PassBox.Text, Dialog.FromEmailBox.Text, Dialog.ToBox.Text, Dialog.TextBox7.Text, Dialog.FromNameBox.Text, Dialog.TextBox9.Text, Dialog.BccBox.Text})
        Assert.Equal(values, shown)
        Assert.Equal("SSL", Ui.Run(Function() Dialog.ComboBox2.Text))
        Assert.True(Ui.Run(Function() Dialog.SDCB.Checked AndAlso Dialog.TrayBox.Checked AndAlso Dialog.FirstLastCB.Checked AndAlso Dialog.RSNRCB.Checked AndAlso Dialog.ARSNRCB.Checked))
        Assert.Equal(Color.Navy.ToArgb(), Settings.WinBack.ToArgb())
    End Sub

    <Fact>
    Public Sub ShortDateFormatShowsTimesOnlyAfterTheNextFullLog()
        ' SDCB switches the time columns to HH:mm:ss, and this test checks it on a report loaded
        ' after Save.
        Ui.Run(Sub() Dialog.SDCB.Checked = True)
        Ui.Run(Sub() Dialog.SaveBut.PerformClick())
        Ui.WaitUntil(Function() Not Dialog.Visible)
        LoadReport()
        Assert.Equal(Format(Noon.AddSeconds(60), "HH:mm:ss"), App.Rows().Single(Function(r) r("HexCode") = "400AAA")("LastTime"))
    End Sub

    <Fact>
    Public Sub SendEmailAtTicksAutoMailAndLocksSetup()
        ' Ticking Send Email At also ticks AutoMail on the main window, sets mailsend and disables
        ' the Setup menu. Unticking it enables the menu again.
        Ui.Run(Sub() Dialog.AutoCB2.Checked = True)
        Assert.True(Ui.Run(Function() Main.AutoCB1.Checked))
        Assert.True(Settings.mailsend)
        Assert.False(Ui.Run(Function() Main.SetupToolStripMenuItem.Enabled))
        Ui.Run(Sub() Dialog.AutoCB2.Checked = False)
        Assert.True(Ui.Run(Function() Main.SetupToolStripMenuItem.Enabled))
    End Sub
End Class
