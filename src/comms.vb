Imports System.Data.SQLite
Imports System.Globalization
Imports System.Net.Mail

''' <summary>
''' Shared by the forms: the logs folder and its file counts, Unix time conversion, record counts and
''' mail.
''' </summary>
Module comms
    ''' <summary>The logs folder. It ends with a path separator, so a file name is joined to it as is.</summary>
    Public LogDirectory As String
    Public reportsqbcount As Integer
    Public reportlogcount As Integer
    Public reportmulticount As Integer
    Public reportgsmucount As Integer
    Public reportalertcount As Integer

    ''' <summary>
    ''' Counts the files at the top of folder that match pattern; 0 when the folder is unset or missing.
    ''' </summary>
    Private Function CountFiles(folder As String, pattern As String) As Integer
        If String.IsNullOrEmpty(folder) OrElse Not IO.Directory.Exists(folder) Then Return 0
        Return IO.Directory.GetFiles(folder, pattern, IO.SearchOption.TopDirectoryOnly).Length
    End Function

    ''' <summary>
    ''' Counts each kind of file in the logs folder, shows the report and log counts on the main
    ''' window's button and refreshes the Reports Delete dialog's labels while it is open.
    ''' </summary>
    Public Sub getcounts()
        reportsqbcount = CountFiles(LogDirectory, "pp_report*.sqb")
        reportlogcount = CountFiles(LogDirectory, "pp_report*.log")
        reportmulticount = CountFiles(LogDirectory, "multilat*.log")
        reportgsmucount = CountFiles(LogDirectory, "gstest*.txt")
        reportalertcount = CountFiles(LogDirectory, "pp_alert_*.log")

        ' The open windows are refreshed only from their own thread. All in One removes files on a
        ' worker thread and counts again when it completes.
        For Each openForm As Form In Application.OpenForms
            If openForm.InvokeRequired Then Continue For
            Dim main = TryCast(openForm, Form1)
            If main IsNot Nothing Then main.RepCountBut.Text = "File counts: Sqb: " & reportsqbcount & " Logs: " & reportlogcount
            Dim dialog = TryCast(openForm, deletereports)
            If dialog IsNot Nothing Then
                dialog.Label2.Text = reportsqbcount.ToString
                dialog.Label4.Text = reportlogcount.ToString
                dialog.Label8.Text = reportmulticount.ToString
                dialog.Label9.Text = reportgsmucount.ToString
                dialog.Label10.Text = reportalertcount.ToString
                dialog.Label15.Text = CountFiles("Reports", "PPLVLog-*.txt").ToString
            End If
        Next
    End Sub

    Private Function UnixToUtc(seconds As Long) As Date
        Return New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddSeconds(seconds)
    End Function

    ''' <summary>
    ''' The UTC time of a Unix second: "dd/MM/yyyy HH:mm:ss" for "Long", "HH:mm:ss" for "Short".
    ''' </summary>
    Public Function UnixToTime(seconds As String, format As String) As String
        Dim pattern = If(format = "Short", "HH:mm:ss", "dd/MM/yyyy HH:mm:ss")
        Return UnixToUtc(Long.Parse(seconds, CultureInfo.InvariantCulture)).ToString(pattern, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The UTC date "dd/MM/yyyy" of a Unix second, whatever the machine's culture.</summary>
    Public Function UnixToDate(seconds As Integer) As String
        Return UnixToUtc(seconds).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>Runs a COUNT query on the SQLite file at path.</summary>
    Public Function GetTotalRecord(query As String, path As String) As Integer
        Using connection As New SQLiteConnection("Data Source=" & path & ";")
            Using command As New SQLiteCommand(query, connection)
                connection.Open()
                Return CInt(command.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Mails body as plain text with the saved mail settings; the subject is the body's first line.
    ''' manual "Yes" (the Send Mail button) reports in a box; "No" (AutoMail, unattended) reports on
    ''' the main window's status label.
    ''' </summary>
    Public Sub sendmail(body As String, manual As String)
        Dim outcome As String
        Try
            Using server As New SmtpClient(My.Settings.mailserver, CInt(My.Settings.mailport))
                server.UseDefaultCredentials = False
                server.Credentials = New Net.NetworkCredential(My.Settings.mailuser, setup.Decrypt(My.Settings.mailpass))
                server.EnableSsl = My.Settings.mailssl = "SSL" Or My.Settings.mailssl = "TLS"
                Using mail As New MailMessage()
                    mail.From = New MailAddress(My.Settings.mailname & " <" & My.Settings.mailfrom & ">")
                    mail.To.Add(My.Settings.mailto)
                    If Not String.IsNullOrEmpty(My.Settings.bccemail) Then mail.Bcc.Add(My.Settings.bccemail)
                    mail.Subject = body.Split(ControlChars.Lf)(0).TrimEnd(ControlChars.Cr)
                    mail.IsBodyHtml = False
                    mail.Body = body
                    server.Send(mail)
                End Using
            End Using
            outcome = "Mail Sent"
        Catch ex As Exception
            outcome = "Mail not sent: " & ex.Message
        End Try
        If manual = "Yes" Then
            MsgBox(outcome, If(outcome = "Mail Sent", MsgBoxStyle.Information, MsgBoxStyle.Exclamation))
        Else
            Form1.statuslab.Text = outcome & " " & Now.ToString("HH:mm:ss")
        End If
    End Sub
End Module
