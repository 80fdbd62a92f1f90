''' <summary>
''' Lets the user remove old log and report files by type and age, and edit the day limits kept in
''' My.Settings. Each Del…But handler searches the top level of LogDirectory for one file pattern,
''' sends matching files older than its box's day count to the recycle bin, then calls getcounts.
''' The all-in-one button asks once and clears the mess flag so those handlers skip their own
''' dialogs. A BackgroundWorker then calls each checked handler in turn, and RunWorkerCompleted
''' restores the flag. Settings are read into the boxes on load and written back by the save
''' buttons, while Button1_Click cleans a separate relative Reports folder.
''' </summary>
Public Class deletereports

    ''' <summary>
    ''' When True, each single-type delete handler asks for confirmation and reports completion.
    ''' AllInOneBut_Click sets it False for a combined run so only one question and one final
    ''' message appear; RunWorkerCompleted or a declined dialog sets it back.
    ''' </summary>
    Dim mess As Boolean = True
    ''' <summary>
    ''' Returns every descendant of control at any depth, but not control itself.
    ''' </summary>
    Private Function GetAllControls(control As Control) As IEnumerable(Of Control)
        Dim controls = control.Controls.Cast(Of Control)

        ' Each child's own descendants come first, then the direct children, so a label inside a
        ' group box comes before that group box in the sequence.
        Return controls.SelectMany(Function(ctrl) GetAllControls(ctrl)).Concat(controls)

    End Function

    ''' <summary>
    ''' Applies the saved window colours across the whole form tree. Labels get only the text
    ''' colour, check boxes and group boxes get text and back colours, and buttons are reset to
    ''' black on the system default back colour.
    ''' </summary>
    Private Sub setcolours()
        Dim Labels = GetAllControls(Me).OfType(Of Label)().ToList()
        For Each label As Label In Labels
            label.ForeColor = My.Settings.WinText
        Next

        Dim Checkboxes = GetAllControls(Me).OfType(Of CheckBox)().ToList()
        For Each check As CheckBox In Checkboxes
            check.ForeColor = My.Settings.WinText
            check.BackColor = My.Settings.WinBack
        Next


        Dim GB = GetAllControls(Me).OfType(Of GroupBox)().ToList()
        For Each gb1 As GroupBox In GB
            If gb1.HasChildren Then
                ' This walks the whole form, not just gb1. So whenever at least one group box has
                ' child controls, every button on the form is reset, including buttons outside any
                ' group box, and the reset repeats once per such group box with the same result.
                Dim buttons = GetAllControls(Me).OfType(Of Button)().ToList()
                For Each but As Button In buttons
                    but.ForeColor = Color.Black
                    but.BackColor = Control.DefaultBackColor
                Next
            End If


            gb1.ForeColor = My.Settings.WinText
            gb1.BackColor = My.Settings.WinBack
        Next


        Me.BackColor = My.Settings.WinBack
    End Sub

    Private Sub deletereports_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A speed of 0 keeps the progress bar still until a combined run starts it.
        ProgressBar1.MarqueeAnimationSpeed = 0

        ' getcounts runs before the five labels below are filled from reportsqbcount and the other
        ' count values.
        getcounts()

        Label2.Text = reportsqbcount.ToString
        Label4.Text = reportlogcount.ToString
        Label8.Text = reportmulticount.ToString
        Label9.Text = reportgsmucount.ToString
        Label10.Text = reportalertcount.ToString

        ' The five day limits and the Reports limit are shown as text; the save handlers parse
        ' them back with CInt.
        RepTextBox.Text = My.Settings.delsqb.ToString
        LogTextBox.Text = My.Settings.dellog.ToString
        MultiTextBox.Text = My.Settings.delmulti.ToString
        GSTextBox.Text = My.Settings.delgsmu.ToString
        AlertTextBox.Text = My.Settings.delalert.ToString

        TextBox6.Text = My.Settings.pprvreportscount.ToString

        ' If this changes the box's current state, fileAlert_CheckedChanged fires during load,
        ' writing the same value back, calling getcounts and saving settings.
        If My.Settings.filealert = True Then
            fileAlert.Checked = True
        Else : fileAlert.Checked = False
        End If


        filealertdaysbox.Text = My.Settings.filealertdays.ToString

        ' Colours are applied last, after every control has its content.
        setcolours()

    End Sub

    Private Sub SaveBut_Click(sender As Object, e As EventArgs) Handles SaveBut.Click
        ' CInt throws on empty or non-numeric text, and nothing here catches it. Settings assigned
        ' before the bad box stay changed in memory, but Save is not reached. A value such as 7.5
        ' is accepted and rounded to 8.
        My.Settings.delsqb = CInt(RepTextBox.Text)
        My.Settings.dellog = CInt(LogTextBox.Text)
        My.Settings.delmulti = CInt(MultiTextBox.Text)
        My.Settings.delgsmu = CInt(GSTextBox.Text)
        My.Settings.delalert = CInt(AlertTextBox.Text)
        My.Settings.pprvreportscount = CInt(TextBox6.Text)

        If fileAlert.Checked = True Then My.Settings.filealert = True
        If fileAlert.Checked = False Then My.Settings.filealert = False
        My.Settings.filealertdays = CInt(filealertdaysbox.Text)

        My.Settings.Save()
    End Sub

    Private Sub DelSQBBut_Click(sender As Object, e As EventArgs) Handles DelSQBBut.Click

        ' With mess False, the same search runs in the Else branch without the confirm and
        ' completion dialogs, as in a combined run started by AllInOneBut_Click.
        If mess = True Then

            Dim result = MessageBox.Show("Remove all pp_report*.sqb files older than " & RepTextBox.Text & " Day(s)", "Delete Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Try
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "pp_report*.sqb")
                        ' Only the date part is kept, so every file counts as written at midnight
                        ' of its last write day.
                        Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                        ' The cutoff keeps the current time of day. With 7 in the box at 14:00 on
                        ' day 10, the cutoff is day 3 at 14:00. A file written at 20:00 on day 3
                        ' counts as day 3 at midnight and is removed, though it is under seven
                        ' full days old. With 0, files written today also go, since today's
                        ' midnight is earlier than now.
                        If modifiedDate < Now.AddDays(-CInt(RepTextBox.Text)) Then
                            ' AllDialogs lets the shell show its progress and error dialogs. If
                            ' the user cancels one, the call throws and the Catch below shows the
                            ' exception, which stops the loop.
                            My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    Next
                    ' getcounts runs after the whole loop and before the completion box.
                    getcounts()

                    MessageBox.Show("Files move to recycle bin", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                End Try
            End If
        Else

            ' This branch has no Try. A bad day count or a failed delete ends the loop and, in a
            ' combined run, skips the remaining checked types and reaches RunWorkerCompleted as
            ' its error.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "pp_report*.sqb")
                Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                If modifiedDate < Now.AddDays(-CInt(RepTextBox.Text)) Then
                    My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If
            Next
            getcounts()

        End If


    End Sub

    ''' <summary>
    ''' Same age rule as DelSQBBut_Click, applied to pp_report*.log in LogDirectory with the limit
    ''' from LogTextBox.
    ''' </summary>
    Private Sub DelLogBut_Click(sender As Object, e As EventArgs) Handles DelLogBut.Click
        If mess = True Then
            Dim result = MessageBox.Show("Remove all pp_report*.log files older than " & LogTextBox.Text & " Day(s)", "Delete Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Try
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "pp_report*.log")
                        Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                        If modifiedDate < Now.AddDays(-CInt(LogTextBox.Text)) Then
                            My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    Next
                    getcounts()
                    MessageBox.Show("Files move to recycle bin", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                End Try
            End If
        Else
            ' Here the silent branch catches its own errors and shows them, so a combined run goes
            ' on to the next checked type afterwards.
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "pp_report*.log")
                    Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                    If modifiedDate < Now.AddDays(-CInt(LogTextBox.Text)) Then
                        My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    End If
                Next
                getcounts()

            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same age rule, for multilat*.log in LogDirectory with the limit from MultiTextBox.
    ''' </summary>
    Private Sub DelMultiBut_Click(sender As Object, e As EventArgs) Handles DelMultiBut.Click
        If mess = True Then
            Dim result = MessageBox.Show("Remove all multilat*.log files older than " & MultiTextBox.Text & " Day(s)", "Delete Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Try
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "multilat*.log")
                        Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                        If modifiedDate < Now.AddDays(-CInt(MultiTextBox.Text)) Then
                            My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    Next
                    getcounts()

                    MessageBox.Show("Files move to recycle bin", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                End Try
            End If
        Else
            ' As in DelSQBBut_Click, this silent branch has no Try, so an error ends a combined
            ' run at this step and reaches RunWorkerCompleted.
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "multilat*.log")
                Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                If modifiedDate < Now.AddDays(-CInt(MultiTextBox.Text)) Then
                    My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If
            Next
            getcounts()

        End If
    End Sub

    ''' <summary>
    ''' Same age rule, for gstest*.txt, with its limit read from GSTextBox.
    ''' </summary>
    Private Sub DelGSBut_Click(sender As Object, e As EventArgs) Handles DelGSBut.Click

        If mess = True Then

            Dim result = MessageBox.Show("Remove all gstest*.txt files older than " & GSTextBox.Text & " Day(s)", "Delete Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Try
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "gstest*.txt")
                        Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                        If modifiedDate < Now.AddDays(-CInt(GSTextBox.Text)) Then
                            My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    Next
                    getcounts()

                    MessageBox.Show("Files move to recycle bin", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                End Try
            End If
        Else

            ' Errors are caught and shown here, letting a combined run continue with the alert
            ' files.
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "gstest*.txt")
                    Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                    If modifiedDate < Now.AddDays(-CInt(GSTextBox.Text)) Then
                        My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    End If
                Next
                getcounts()

            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Same age rule, for pp_alert_*.log, the last type a combined run handles.
    ''' </summary>
    Private Sub DelAlertBut_Click(sender As Object, e As EventArgs) Handles DelAlertBut.Click

        If mess = True Then
            Dim result = MessageBox.Show("Remove all pp_alert_*.log files older than " & AlertTextBox.Text & " Day(s)", "Delete Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = DialogResult.Yes Then
                Try
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "pp_alert_*.log")
                        Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                        If modifiedDate < Now.AddDays(-CInt(AlertTextBox.Text)) Then
                            My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                        End If
                    Next
                    getcounts()

                    MessageBox.Show("Files move to recycle bin", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Question)
                Catch ex As Exception
                    MessageBox.Show(ex.ToString)
                End Try
            End If
        Else
            ' Errors are caught and shown. Because nothing follows this step, a combined run then
            ' ends normally and RunWorkerCompleted shows its success message.
            Try
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(LogDirectory, FileIO.SearchOption.SearchTopLevelOnly, "pp_alert_*.log")
                    Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                    If modifiedDate < Now.AddDays(-CInt(AlertTextBox.Text)) Then
                        My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    End If
                Next
                getcounts()
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Builds one confirmation covering every checked file type, then hands the work to
    ''' BackgroundWorker1 with the per-type dialogs switched off.
    ''' </summary>
    Private Sub AllInOneBut_Click(sender As Object, e As EventArgs) Handles AllInOneBut.Click

        ' Cleared before any dialog so the handlers run from DoWork stay silent; the No answer and
        ' the nothing-checked path set it back below.
        mess = False
        Dim result As DialogResult

        ' With no type checked, the OK-only box returns OK, not Yes, which falls through to the
        ' branch that restores mess.
        If repCb.Checked = False And logcb.Checked = False And multiCB.Checked = False And gsCB.Checked = False And alertCB.Checked = False Then
            result = MessageBox.Show("Nothing to Delete?", "Delete Files?", MessageBoxButtons.OK, MessageBoxIcon.Question)

        Else
            ' The message lists one line per checked type with its day limit, in the order the
            ' worker will process them.
            Dim text As String = "Remove all below filesn" & vbNewLine & vbNewLine

            If repCb.Checked = True Then
                text = text & "pp_report*.sqb files older than " & RepTextBox.Text & " Day(s)" & vbNewLine
            End If

            If logcb.Checked = True Then
                text = text & "pp_report*.log files older than " & LogTextBox.Text & " Day(s)" & vbNewLine
            End If

            If multiCB.Checked = True Then
                text = text & "multilat*.log files older than " & MultiTextBox.Text & " Day(s)" & vbNewLine
            End If

            If gsCB.Checked = True Then
                text = text & "gstest*.txt files older than " & GSTextBox.Text & " Day(s)" & vbNewLine
            End If
            If alertCB.Checked = True Then
                text = text & "pp_alert_*.log files older than " & AlertTextBox.Text & " Day(s)" & vbNewLine & vbNewLine
            End If

            text = text & "Files will be moved to recycle bin"


            result = MessageBox.Show(text, "Delete Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        End If


        ' Only Yes starts the worker; RunWorkerCompleted later resets mess and the bar.
        If result = DialogResult.Yes Then

            'Progress bar in background
            Try
                ' A finished run left the bar Continuous, so the marquee is set again.
                ProgressBar1.Style = ProgressBarStyle.Marquee
                ProgressBar1.MarqueeAnimationSpeed = 50
                BackgroundWorker1.RunWorkerAsync()
            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try

        Else
            mess = True
        End If

    End Sub


    ''' <summary>
    ''' The handlers are called with Nothing for sender and e, which they never read. They run one
    ''' after another in this fixed order, on the dialog's thread, as they read its boxes and show
    ''' dialogs; what one throws ends the run and reaches RunWorkerCompleted as its error.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Invoke(New MethodInvoker(Sub()
                                     If repCb.Checked = True Then DelSQBBut_Click(Nothing, Nothing)
                                     If logcb.Checked = True Then DelLogBut_Click(Nothing, Nothing)
                                     If multiCB.Checked = True Then DelMultiBut_Click(Nothing, Nothing)
                                     If gsCB.Checked = True Then DelGSBut_Click(Nothing, Nothing)
                                     If alertCB.Checked = True Then DelAlertBut_Click(Nothing, Nothing)
                                 End Sub))

    End Sub

    ''' <summary>
    ''' Runs on the dialog's thread after DoWork returns or throws, whichever handlers it reached.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted


        getcounts()
        ' Restores the confirmation dialogs for later single-type deletes.
        mess = True
        ProgressBar1.Style = ProgressBarStyle.Continuous

        ProgressBar1.Value = 100

        ' Because the handlers ran silently, this is the single message for the run. An exception
        ' that escaped a handler is shown instead of the success text.
        If e.Error IsNot Nothing Then
            MessageBox.Show(e.Error.ToString)
        Else
            MessageBox.Show("Files have been removed", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub
    Private Sub OpenLogsBut_Click(sender As Object, e As EventArgs) Handles OpenLogsBut.Click
        ' Opens the folder in the shell.
        MonoShell.Open(LogDirectory)
    End Sub

    ''' <summary>
    ''' Stores and saves the alert option as soon as the box changes, independently of the save
    ''' buttons. The setting is updated before getcounts is called.
    ''' </summary>
    Private Sub fileAlert_CheckedChanged(sender As Object, e As EventArgs) Handles fileAlert.CheckedChanged
        If fileAlert.Checked = True Then My.Settings.filealert = True
        If fileAlert.Checked = False Then My.Settings.filealert = False
        getcounts()
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Same parsing and saving as SaveBut_Click, then closes the dialog; a non-numeric box throws
    ''' before Close is reached.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        'save
        My.Settings.delsqb = CInt(RepTextBox.Text)
        My.Settings.dellog = CInt(LogTextBox.Text)
        My.Settings.delmulti = CInt(MultiTextBox.Text)
        My.Settings.delgsmu = CInt(GSTextBox.Text)
        My.Settings.delalert = CInt(AlertTextBox.Text)
        My.Settings.pprvreportscount = CInt(TextBox6.Text)

        If fileAlert.Checked = True Then My.Settings.filealert = True
        If fileAlert.Checked = False Then My.Settings.filealert = False
        My.Settings.filealertdays = CInt(filealertdaysbox.Text)

        My.Settings.Save()
        ' Closing raises deletereports_FormClosing, which calls getcounts again.
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Passes the relative Reports folder, the same one Button1_Click cleans.
        MonoShell.Open("Reports")
    End Sub

    ''' <summary>
    ''' Cleans PPLog-*.txt and PPLVLog-*.txt in the relative Reports folder using the TextBox6
    ''' limit. It always asks first, since it does not look at mess and no combined run calls it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim result = MessageBox.Show("Remove all PPLVLog-*.txt and PPLog-*.txt files older than " & TextBox6.Text & " Day(s)", "Delete Files?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            Try
                ' A relative path, so Reports is looked up under the process's current directory.
                Dim path As String = "Reports"
                Dim diTop As New System.IO.DirectoryInfo(path)

                ' Get the files in the directory with a specific extension.
                Dim filesTop As System.IO.FileInfo() = diTop.GetFiles("PPLog-*.txt")

                ' Walk through each file in the directory
                For Each file As System.IO.FileInfo In filesTop
                    ' Get the difference of time between now and the date of the LastWriteTime of the current file
                    Dim timeDifference As TimeSpan = Now - file.LastWriteTime.Date
                    ' If the file is older than the limit then move it to the recycle bin
                    If timeDifference.TotalDays > CInt(TextBox6.Text) Then My.Computer.FileSystem.DeleteFile(file.FullName, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                Next
                ' This loop and the one above use the same midnight cutoff as the Remove handlers.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles("Reports", FileIO.SearchOption.SearchTopLevelOnly, "PPLVLog-*.txt")
                    ' PPLVLog files are found by name pattern through GetFiles, while the PPLog
                    ' files above came from DirectoryInfo. Both loops delete to the recycle bin
                    ' with shell dialogs.
                    Dim modifiedDate As Date = IO.File.GetLastWriteTime(foundFile).Date
                    If modifiedDate < Now.AddDays(-CInt(TextBox6.Text)) Then
                        My.Computer.FileSystem.DeleteFile(foundFile, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                    End If
                Next
                ' getcounts runs only if both loops finish; an error or a cancelled shell dialog
                ' skips straight to the Catch.
                getcounts()


            Catch ex As Exception
                MessageBox.Show(ex.ToString)
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Checking it ticks all five type boxes, and unchecking it clears all five, including any the
    ''' user ticked by hand.
    ''' </summary>
    Private Sub AIOCB_CheckedChanged(sender As Object, e As EventArgs) Handles AIOCB.CheckedChanged
        If AIOCB.Checked = True Then
            repCb.Checked = True
            logcb.Checked = True
            multiCB.Checked = True
            gsCB.Checked = True
            alertCB.Checked = True

        Else
            repCb.Checked = False
            logcb.Checked = False
            multiCB.Checked = False
            gsCB.Checked = False
            alertCB.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Runs on every close, including the one from Button9_Click. Form1 is the default form
    ''' instance, whose RepCountBut gets the saved window colours after getcounts runs.
    ''' </summary>
    Private Sub deletereports_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        getcounts()
        Form1.RepCountBut.BackColor = My.Settings.WinBack
        Form1.RepCountBut.ForeColor = My.Settings.WinText
    End Sub
End Class
