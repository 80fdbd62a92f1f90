' Lets the user view and change the mail and display options held in My.Settings. setup_Load
' copies the stored values into the controls, and SaveBut_Click writes them back, saves them and
' asks Form1 to reapply its colours. Several checkbox handlers write their setting and save at
' once. The colour pickers and the short/long time pair only change My.Settings in memory, so
' their values reach disk through the next Save. The test button sends one message built from the
' unsaved fields, and the SMTP password is kept on disk only as Encrypt output and read back
' through Decrypt.
Imports System.Net.Mail


Public Class setup
    ''' <summary>
    ''' Assigning Checked below raises a box's CheckedChanged handler whenever its state changes, so
    ''' some handlers write to My.Settings, and save, while the form is still loading.
    ''' </summary>
    Private Sub setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Form1.Text & " Setup"
        If My.Settings.mailserver IsNot Nothing Then SMTPBox.Text = My.Settings.mailserver
        If My.Settings.mailport IsNot Nothing Then PortBox.Text = My.Settings.mailport
        If My.Settings.mailssl IsNot Nothing Then ComboBox2.Text = My.Settings.mailssl
        If My.Settings.mailuser IsNot Nothing Then UNameBox.Text = My.Settings.mailuser
        ' mailpass must hold Encrypt output made under the current Form1.PassPhrase, because
        ' Decrypt runs on it here with no handler around the call.
        If My.Settings.mailpass IsNot Nothing Then PassBox.Text = Decrypt(My.Settings.mailpass)
        If My.Settings.mailfrom IsNot Nothing Then FromEmailBox.Text = My.Settings.mailfrom
        If My.Settings.mailto IsNot Nothing Then ToBox.Text = My.Settings.mailto
        If My.Settings.maillocation IsNot Nothing Then TextBox7.Text = My.Settings.maillocation
        If My.Settings.mailname IsNot Nothing Then FromNameBox.Text = My.Settings.mailname
        If My.Settings.receiver IsNot Nothing Then TextBox9.Text = My.Settings.receiver
        ' For a Date, Nothing is DateTime.MinValue, so an unset sendtime leaves the picker at its
        ' designer value.
        If My.Settings.sendtime <> Nothing Then DateTimePicker1.Value = My.Settings.sendtime
        ' VB string comparison treats Nothing and an empty string as equal, so an empty bccemail
        ' is skipped as well as a missing one.
        If My.Settings.bccemail <> Nothing Then BccBox.Text = My.Settings.bccemail

        ' Short format is picked only when shorttime is True and longtime is False, and every
        ' other pair, both False included, checks LDCB. Checking either box runs its handler,
        ' which unchecks the other box and rewrites both settings.
        If My.Settings.shorttime = True And My.Settings.longtime = False Then
            SDCB.Checked = True
        Else : LDCB.Checked = True
        End If

        If My.Settings.totray = True Then
            TrayBox.Checked = True
        Else : TrayBox.Checked = False
        End If

        If My.Settings.FirstLastTimes = True Then
            FirstLastCB.Checked = True
        Else : FirstLastCB.Checked = False
        End If

        If My.Settings.AutoRescan = True Then
            ARSNRCB.Checked = True
        Else : ARSNRCB.Checked = False
        End If

        If My.Settings.Rescan = True Then
            RSNRCB.Checked = True
        Else : RSNRCB.Checked = False
        End If

        ' The captions preview the current time in each format. At 14:05:09 the short box reads
        ' "Short: 14:05:09", and the long box puts day, month and year before the same time.
        SDCB.Text = "Short: " + Date.Now.ToString("HH:mm:ss")
        LDCB.Text = "Long: " + Date.Now.ToString("dd/MM/yyyy HH:mm:ss")

        ' Each swatch shows its stored colour as BackColor, text colours included. Clicking a
        ' swatch opens ColorDialog1 to change it.
        IntBack.BackColor = My.Settings.intcolour
        EmerBack.BackColor = My.Settings.emercolour

        IntText.BackColor = My.Settings.inttextcolour
        EmerText.BackColor = My.Settings.emertextcolour

        WinText.BackColor = My.Settings.WinText
        WinBack.BackColor = My.Settings.WinBack


    End Sub


    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' The password is shown in plain text while this box is checked.
        PassBox.UseSystemPasswordChar = Not CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Sends one message from the values now in the boxes rather than the saved settings, so the
    ''' settings can be tried before Save.
    ''' </summary>
    Private Sub TestMailBut_Click(sender As Object, e As EventArgs) Handles TestMailBut.Click
        ' Length = Nothing compares with 0, so a check stops only on a fully empty box, and text
        ' of spaces passes and is trimmed later. Fields are checked in order, and only the first
        ' empty one is reported.
        If SMTPBox.Text.Length = Nothing Then
            MsgBox("Please enter SMTP Server Details", vbInformation, "Enter Details")
            Exit Sub
        End If
        If PortBox.Text.Length = Nothing Then
            MsgBox("Please enter Port Details", vbInformation, "Enter Details")
            Exit Sub
        End If
        If UNameBox.Text.Length = Nothing Then
            MsgBox("Please enter User Name Details", vbInformation, "Enter Details")
            Exit Sub
        End If
        If PassBox.Text.Length = Nothing Then
            MsgBox("Please enter Password Details", vbInformation, "Enter Details")
            Exit Sub
        End If
        If FromNameBox.Text.Length = Nothing Then
            MsgBox("Please enter your Name", vbInformation, "Enter Details")
            Exit Sub
        End If
        If FromEmailBox.Text.Length = Nothing Then
            MsgBox("Please enter emal from", vbInformation, "Enter Details")
            Exit Sub
        End If
        If ToBox.Text.Length = Nothing Then
            MsgBox("Please enter email to", vbInformation, "Enter Details")
            Exit Sub
        End If

        ' Both are disposed in the Finally, whether the test mail is sent or not.
        Dim SmtpServer As New SmtpClient
        Dim mail As New MailMessage
        Try

            SmtpServer.UseDefaultCredentials = False
            SmtpServer.Credentials = New Net.NetworkCredential(UNameBox.Text.Trim, PassBox.Text.Trim)
            ' PortBox must hold whole-number text. CInt throws otherwise, and the last Catch below
            ' shows it.
            SmtpServer.Port = CInt(PortBox.Text)

            ' SSL and TLS both just turn on EnableSsl, while None or any other text leaves it off.
            If ComboBox2.Text = "SSL" Or ComboBox2.Text = "TLS" Then SmtpServer.EnableSsl = True Else SmtpServer.EnableSsl = False

            SmtpServer.Host = SMTPBox.Text

            mail = New MailMessage()
            ' MailAddress takes the text inside the angle brackets as the address and the text
            ' before it as the display name. A malformed address throws FormatException, which the
            ' general Catch shows.
            mail.From = New MailAddress(FromNameBox.Text.Trim & "<" & FromEmailBox.Text.Trim & ">")
            ' MailAddressCollection.Add accepts a comma-separated list, so ToBox and BccBox may
            ' each hold several recipients.
            mail.To.Add(ToBox.Text.Trim)

            If BccBox.Text.Length > 0 Then
                mail.Bcc.Add(BccBox.Text.Trim)
            End If

            ' The subject joins progname and progver with no space, while the body line below puts
            ' one between them.
            mail.Subject = Form1.progname + Form1.progver + " Test"
            mail.IsBodyHtml = False

            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("Hello " + FromNameBox.Text + "," + vbCrLf)
            sb.AppendLine("Test Email From " + Form1.progname + " " + Form1.progver + vbCrLf)
            sb.AppendLine("Congratulations, Your EMail Settings Are Correct")

            mail.Body = sb.ToString

            SmtpServer.Send(mail)
            MsgBox("Mail Sent", vbInformation)

            Me.Cursor = Cursors.Default

        Catch ex As SmtpException

            ' ex.ToString includes inner exception messages, so resolution and connection failures
            ' wrapped inside the SmtpException are found by their text. The checks run in order
            ' and the first phrase found picks the message, otherwise the full exception text is
            ' shown.
            If ex.ToString.Contains("The remote name could not be resolved:") Then
                MsgBox("SMTP Server Can Not Be Found Please Check Settings")
            ElseIf ex.ToString.Contains("The server response was: 5.5.1 Authentication Required") Then
                MsgBox("SMTP Error: Please Check UserName and Password are correct")
            ElseIf ex.ToString.Contains("Unable to connect to the remote server") Then
                MsgBox("SMTP Error:Please check SMTP Server, SSL/TLS and Port Settings" + vbCrLf + "If unsure of settings please check with your ISP or google SMTP settings for your ISP")
            Else
                MsgBox(ex.ToString)
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            mail.Dispose()
            SmtpServer.Dispose()
        End Try

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Each preset fills host, port and encryption mode. Custom clears the host and falls back
        ' to port 25 with no encryption, and any other selection leaves the fields unchanged.
        If ComboBox1.Text = "Custom" Then
            SMTPBox.Text = ""
            PortBox.Text = "25"
            ComboBox2.Text = "None"
        ElseIf ComboBox1.Text = "Outlook" Then
            SMTPBox.Text = "smtp-mail.outlook.com"
            PortBox.Text = "587"
            ComboBox2.Text = "TLS"
        ElseIf ComboBox1.Text = "GMail" Then
            SMTPBox.Text = "smtp.gmail.com"
            PortBox.Text = "587"
            ComboBox2.Text = "TLS"
        End If
    End Sub

    ''' <summary>
    ''' Options whose handlers changed My.Settings only in memory, such as the colours and the time
    ''' format, go to disk with the Save call in this method.
    ''' </summary>
    Private Sub SaveBut_Click(sender As Object, e As EventArgs) Handles SaveBut.Click
        My.Settings.mailserver = SMTPBox.Text.Trim
        My.Settings.mailport = PortBox.Text.Trim
        My.Settings.mailssl = ComboBox2.Text.Trim
        My.Settings.mailuser = UNameBox.Text.Trim
        ' Only the encrypted password is stored, and setup_Load reverses it with Decrypt.
        My.Settings.mailpass = Encrypt(PassBox.Text.Trim)
        My.Settings.mailfrom = FromEmailBox.Text.Trim
        My.Settings.mailto = ToBox.Text.Trim
        My.Settings.maillocation = TextBox7.Text.Trim
        My.Settings.mailname = FromNameBox.Text.Trim
        My.Settings.sendtime = DateTimePicker1.Value
        ' receiver and bccemail are stored as typed, without the Trim applied to the fields above.
        My.Settings.receiver = TextBox9.Text
        My.Settings.bccemail = BccBox.Text


        If TrayBox.Checked = True Then
            My.Settings.totray = True
        Else : My.Settings.totray = False
        End If

        If AutoCB2.Checked = True Then
            My.Settings.mailsend = True
        Else : My.Settings.mailsend = False
        End If

        If ARSNRCB.Checked = True Then
            My.Settings.AutoRescan = True
        Else
            My.Settings.AutoRescan = False
        End If

        If RSNRCB.Checked = True Then
            My.Settings.Rescan = True
        Else
            My.Settings.Rescan = False
        End If

        My.Settings.Save()

        ' setcolours runs after Save so that Form1 picks up colours chosen while this form was
        ' open.
        Form1.setcolours()

        Me.Close()

    End Sub

    Private Sub AutoCB2_CheckedChanged(sender As Object, e As EventArgs) Handles AutoCB2.CheckedChanged
        ' Keeps Form1.AutoCB1 in step with this box and saves at once, and the send-time picker is
        ' locked while the box is checked. SaveBut writes mailsend again from the same box.
        If AutoCB2.Checked = True Then
            Form1.AutoCB1.Checked = True
            My.Settings.mailsend = True
            DateTimePicker1.Enabled = False
            My.Settings.Save()
        Else
            Form1.AutoCB1.Checked = False
            My.Settings.mailsend = False
            DateTimePicker1.Enabled = True
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' The key and IV both come from Form1.PassPhrase with a fixed salt. The 32 key bytes are
    ''' taken before the 16 IV bytes, and Decrypt must read them in the same order. If PassPhrase
    ''' changes, stored passwords no longer decrypt.
    ''' </summary>
    Shared Function Encrypt(ByVal plainText As String) As String
        Dim passphrase As String = Form1.PassPhrase
        ' Encoding.Unicode is UTF-16 with two bytes per character, and Decrypt must decode with
        ' the same encoding to get the text back.
        Dim plainBytes As Byte() = System.Text.Encoding.Unicode.GetBytes(plainText)
        Using aes = System.Security.Cryptography.Aes.Create()
            Dim rfc = New System.Security.Cryptography.Rfc2898DeriveBytes(passphrase,
    New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13})
            aes.Key = rfc.GetBytes(32)
            aes.IV = rfc.GetBytes(16)
            Using ms = New System.IO.MemoryStream()
                Using cs = New System.Security.Cryptography.CryptoStream(ms, aes.CreateEncryptor(),
    System.Security.Cryptography.CryptoStreamMode.Write)
                    cs.Write(plainBytes, 0, plainBytes.Length)
                    ' Closing the CryptoStream writes the final padded block into ms, so reading
                    ' ms before this would lose the last block.
                    cs.Close()
                End Using
                Return Convert.ToBase64String(ms.ToArray())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' cipherText must be Base64 text produced by Encrypt with the same Form1.PassPhrase. Other
    ''' input throws a FormatException or CryptographicException.
    ''' </summary>
    Shared Function Decrypt(ByVal cipherText As String) As String
        Dim passphrase As String = Form1.PassPhrase
        Dim cipherbytes As Byte() = Convert.FromBase64String(cipherText)
        Using aes = System.Security.Cryptography.Aes.Create()
            Dim rfc = New System.Security.Cryptography.Rfc2898DeriveBytes(passphrase,
    New Byte() {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13})
            aes.Key = rfc.GetBytes(32)
            aes.IV = rfc.GetBytes(16)
            Using ms = New System.IO.MemoryStream()
                Using cs = New System.Security.Cryptography.CryptoStream(ms, aes.CreateDecryptor(),
    System.Security.Cryptography.CryptoStreamMode.Write)
                    cs.Write(cipherbytes, 0, cipherbytes.Length)
                    ' Close processes the final block and strips the padding, so ms holds the
                    ' whole plaintext only after this call.
                    cs.Close()
                End Using
                Return System.Text.Encoding.Unicode.GetString(ms.ToArray())
            End Using
        End Using
    End Function

    Private Sub AMOp_CheckedChanged(sender As Object, e As EventArgs) Handles AMOp.CheckedChanged
        ' The option can be turned on only when bssqbexists is True, otherwise the box is forced
        ' off and disabled. Setting Checked from True to False raises this handler once more,
        ' which takes the same branch and finds nothing left to change.
        If My.Settings.bssqbexists = True Then
            If AMOp.Checked = True Then
                My.Settings.AMOp = True
            Else
                My.Settings.AMOp = False
            End If
        Else
            AMOp.Checked = False
            AMOp.Enabled = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub AMRoute_CheckedChanged(sender As Object, e As EventArgs) Handles AMRoute.CheckedChanged
        ' Saves on every change, so the choice persists without pressing Save.
        If AMRoute.Checked = True Then
            My.Settings.AMRoute = True
        Else
            My.Settings.AMRoute = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub IntColBut_Click(sender As Object, e As EventArgs)
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            IntBack.BackColor = ColorDialog1.Color
            My.Settings.intcolour = ColorDialog1.Color

            If Form1.HighLightInt.Checked = True Then
                Form1.HighLightInt.Checked = False
                Form1.HighLightInt.Checked = True
            End If

        End If
    End Sub

    Private Sub EmerColBut_Click(sender As Object, e As EventArgs)
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            EmerBack.BackColor = ColorDialog1.Color
            My.Settings.emercolour = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Saves on each change, and SaveBut later writes the same value from the same box.
    ''' </summary>
    Private Sub TrayBox_CheckedChanged(sender As Object, e As EventArgs) Handles TrayBox.CheckedChanged
        If TrayBox.Checked = True Then
            My.Settings.totray = True
        Else
            My.Settings.totray = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' SDCB and LDCB work as a pair in which unchecking one checks the other, so exactly one stays
    ''' checked. Checking LDCB, for example, unchecks SDCB, whose handler sets LDCB to True, already
    ''' its value, so the chain stops. Neither handler saves, and SaveBut persists the choice.
    ''' </summary>
    Private Sub SDCB_CheckedChanged(sender As Object, e As EventArgs) Handles SDCB.CheckedChanged
        If SDCB.Checked = True Then
            LDCB.Checked = False
            My.Settings.shorttime = True
            My.Settings.longtime = False
        Else
            LDCB.Checked = True
        End If

    End Sub

    Private Sub LDCB_CheckedChanged(sender As Object, e As EventArgs) Handles LDCB.CheckedChanged
        If LDCB.Checked = True Then
            SDCB.Checked = False
            My.Settings.shorttime = False
            My.Settings.longtime = True
        Else
            SDCB.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The chosen colour is kept in memory until the next My.Settings.Save, and Cancel leaves both
    ''' the swatch and the setting unchanged.
    ''' </summary>
    Private Sub IntText_Click(sender As Object, e As EventArgs) Handles IntText.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            IntText.BackColor = ColorDialog1.Color
            My.Settings.inttextcolour = ColorDialog1.Color

            ' Turning HighLightInt off and on raises its CheckedChanged event twice, so whatever
            ' Form1 does on that change runs again with the new colour. Nothing happens while the
            ' box is unchecked.
            If Form1.HighLightInt.Checked = True Then
                Form1.HighLightInt.Checked = False
                Form1.HighLightInt.Checked = True
            End If

        End If
    End Sub

    Private Sub IntBack_Click(sender As Object, e As EventArgs) Handles IntBack.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            IntBack.BackColor = ColorDialog1.Color
            My.Settings.intcolour = ColorDialog1.Color

            If Form1.HighLightInt.Checked = True Then
                Form1.HighLightInt.Checked = False
                Form1.HighLightInt.Checked = True
            End If

        End If
    End Sub

    Private Sub EmerBack_Click(sender As Object, e As EventArgs) Handles EmerBack.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            EmerBack.BackColor = ColorDialog1.Color
            My.Settings.emercolour = ColorDialog1.Color
        End If
    End Sub

    Private Sub EmerText_Click(sender As Object, e As EventArgs) Handles EmerText.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            EmerText.BackColor = ColorDialog1.Color
            My.Settings.emertextcolour = ColorDialog1.Color
        End If
    End Sub

    ''' <summary>
    ''' Saves immediately, like TrayBox and ARSNRCB, and it also saves when setup_Load changes this
    ''' box's state.
    ''' </summary>
    Private Sub FirstLastCB_CheckedChanged(sender As Object, e As EventArgs) Handles FirstLastCB.CheckedChanged
        If FirstLastCB.Checked = True Then
            My.Settings.FirstLastTimes = True
        Else
            My.Settings.FirstLastTimes = False
        End If
        My.Settings.Save()
    End Sub

    Private Sub ARSNRCB_CheckedChanged(sender As Object, e As EventArgs) Handles ARSNRCB.CheckedChanged
        If ARSNRCB.Checked = True Then
            My.Settings.AutoRescan = True
        Else
            My.Settings.AutoRescan = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The window colours stay in memory here, and SaveBut saves them before calling
    ''' Form1.setcolours.
    ''' </summary>
    Private Sub WinBack_Click(sender As Object, e As EventArgs) Handles WinBack.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            WinBack.BackColor = ColorDialog1.Color
            My.Settings.WinBack = ColorDialog1.Color
        End If
    End Sub

    Private Sub WinText_Click(sender As Object, e As EventArgs) Handles WinText.Click
        If ColorDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            WinText.BackColor = ColorDialog1.Color
            My.Settings.WinText = ColorDialog1.Color
        End If
    End Sub
End Class
