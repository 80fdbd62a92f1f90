' Loads one daily report database, chosen by the open dialog or by drag-and-drop.
' BackgroundWorker1 reads its PPreport rows into the DataTable dt and keeps only rows whose last
' sighting falls on the report's newest day; the grid shows them through the BindingSource PPData,
' whose Filter every checkbox and the text filter drive. When the clock label reaches the
' configured send time, AutoMailBG repeats the same row building into dtauto for yesterday's
' report in the logs folder and passes a plain-text body to comms.sendmail. Owner, registration
' and type lookups open a second SQLite database at sqbloc afresh on every call. Form1_Load must
' set pplogs and sqbloc and build the table columns before any read, dbcheck must set reportTime
' before a load starts, and gridcolour must rerun after every rebinding or filter change, because
' row colours live on the grid rows.
Imports System
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.IO
Imports System.Text
Imports System.Net.Mail
Imports DataGridViewAutoFilter

Public Class Form1
    ''' <summary>
    ''' Path of the loaded report database. The drag-drop and open-dialog handlers set it to the
    ''' same text as DBPathBox before calling dbcheck, which tests DBPathBox but reads LogDB. Both
    ''' are emptied when the chosen name fails the check.
    ''' </summary>
    Private LogDB As String
    ''' <summary>
    ''' Creation time of LogDB as text, refreshed by dbcheck and by the export handler.
    ''' </summary>
    Private LogDate As String
    Public intTotalRec As Integer
    ''' <summary>
    ''' Date part of the newest lasttime in LogDB, as produced by comms.UnixToDate.
    ''' BackgroundWorker1_DoWork keeps a row only when the date part of its formatted last time
    ''' equals this text, and the export and mail headers print it.
    ''' </summary>
    Public reportTime As String
    ''' <summary>
    ''' Same value for the scheduled mail's file. Keeping it apart from reportTime lets an automatic
    ''' run happen while another report is open, without changing the day that report is filtered
    ''' and labelled by.
    ''' </summary>
    Dim autoreportTime As String
    ''' <summary>
    ''' Set to "Yes" only just before a settings reset restarts the application, so
    ''' Form1_FormClosing lets that close through without asking.
    ''' </summary>
    Dim reset As String
    ''' <summary>
    ''' Shared fields are reachable as Form1.progname and so on without a form instance; progname
    ''' builds the title bar and the busy message.
    ''' </summary>
    Public Shared progname As String = "PlanePlotter Report Viewer"
    Public Shared progver As String = "Ver 2.6 "
    Public Shared reldate As String = " 22nd June 2020"
    ''' <summary>
    ''' Record total from comms.GetTotalRecord, used as the progress bar maximum for a full load.
    ''' </summary>
    Dim count As Integer
    ''' <summary>
    ''' emer shows its alert boxes only while this holds "YES"; FullLogBut_Click sets it back to
    ''' "YES" before every load.
    ''' </summary>
    Dim emermessage As String = "YES"
    ''' <summary>
    ''' Mirror of My.Settings.bssqbexists, written by bssqbcheck.
    ''' </summary>
    Public bssqb As Boolean
    ''' <summary>
    ''' Logs folder read from the registry in Form1_Load, or Nothing when the value is missing.
    ''' Form1_Load and Form1_FormClosing both test for Nothing.
    ''' </summary>
    Public Shared pplogs As String
    ''' <summary>
    ''' Aircraft database path: the registry directory with "basestation.sqb" appended. A missing
    ''' directory value concatenates as empty and leaves only the bare file name, which Form1_Load
    ''' tests for. GetOp, GetReg and GetICAOType open this path.
    ''' </summary>
    Public Shared sqbloc As String
    Public Shared PassPhrase As String
    Dim NORegCount As Integer
    ''' <summary>
    ''' Rows for the grid. Columns.Add with only a name makes String columns, so altitudes and
    ''' squawks are stored as text. That is why the prefix LIKE filters work on them and why squawks
    ''' are compared as four-character strings.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Same column layout as dt. Only AutoMailBG_DoWork fills it, for the scheduled mail, and it is
    ''' never bound to the grid.
    ''' </summary>
    Dim dtauto As New DataTable
    ''' <summary>
    ''' Sits between dt and DataGridView1. Setting its Filter rebuilds the grid rows and raises
    ''' DataBindingComplete.
    ''' </summary>
    Private PPData As New BindingSource

    ''' <summary>
    ''' Returns the controls nested under control, not control itself. For each direct child it
    ''' first yields that child's own descendants, and the direct children follow at the end, so a
    ''' panel's contents come before the panel.
    ''' </summary>
    Private Function GetAllControls(ByVal control As Control) As IEnumerable(Of Control)
        ' This function, recursively and lazily returns
        ' all controls on a form
        Dim controls = control.Controls.Cast(Of Control)()
        Return controls.SelectMany(Function(ctrl) GetAllControls(ctrl)).Concat(controls)
    End Function

    ''' <summary>
    ''' Applies the colour settings to the form. Toolstrips and group boxes get WinText and WinBack,
    ''' and buttons go back to system defaults. An unchecked normal checkbox gets the window colours
    ''' and an unchecked button-style one the defaults. Checked boxes are left alone, so the
    ''' highlight colours their own handlers set stay visible.
    ''' </summary>
    Public Sub setcolours()
        ' First set the backcolour and forecolour for ALL toolstrips
        Dim ToolStrips = GetAllControls(Me).OfType(Of ToolStrip)().ToList()
        For Each ts In ToolStrips
            ts.ForeColor = My.Settings.WinText
            ts.BackColor = My.Settings.WinBack
        Next
        ' Next get the backcolour and forecolour for ALL checkboxes 
        ' Then set the backcolour and forecolour for ALL groupboxes
        Dim GroupBoxes = GetAllControls(Me).OfType(Of GroupBox)().ToList
        For Each gb In GroupBoxes
            ' The inner passes cover every button and checkbox on the whole form, not only those
            ' inside gb, and repeat once per group box that has children. With no such group box,
            ' buttons and checkboxes are not touched.
            If gb.HasChildren Then

                Dim Buttons = GetAllControls(Me).OfType(Of Button)().ToList
                For Each bt In Buttons
                    bt.ForeColor = DefaultForeColor
                    bt.BackColor = DefaultBackColor
                Next

                Dim Checkboxes = GetAllControls(Me).OfType(Of CheckBox)().ToList
                For Each cb In Checkboxes
                    If cb.Checked = False Then
                        If cb.Appearance = Appearance.Normal Then
                            cb.ForeColor = My.Settings.WinText
                            cb.BackColor = My.Settings.WinBack
                        End If

                        If cb.Appearance = Appearance.Button Then
                            cb.ForeColor = DefaultForeColor
                            cb.BackColor = DefaultBackColor
                        End If

                    End If
                Next

            End If
            gb.ForeColor = My.Settings.WinText
            gb.BackColor = My.Settings.WinBack
        Next
        BackColor = My.Settings.WinBack
        ' The reports button takes the interest colours when file alerts are on and either report
        ' count held by comms is above filealertdays. For example, counts of 12 and 3 with a limit
        ' of 10 flag it. Form1_Load calls comms.getcounts just before setcolours.
        If My.Settings.filealert = True And (comms.reportsqbcount > My.Settings.filealertdays Or comms.reportlogcount > My.Settings.filealertdays) Then
            RepCountBut.BackColor = My.Settings.intcolour
            RepCountBut.ForeColor = My.Settings.inttextcolour
        Else : RepCountBut.BackColor = My.Settings.WinBack
            RepCountBut.ForeColor = My.Settings.WinText
        End If

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Text = progname & " " & progver
        FilterBox.Visible = False
        ' GetValue returns the given default, Nothing here, when the key or the value is absent;
        ' the Nothing check below relies on that.
        pplogs = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\COAA\PlanePlotter", "LogDirectory", Nothing)
        sqbloc = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\COAA\Planeplotter", "SBSDirectory", Nothing) & "basestation.sqb"

        ' With no aircraft database location, operators cannot be looked up. The options are
        ' switched off on this form, on setup and in the saved settings, which keeps the loaders
        ' from calling GetOp.
        If sqbloc = "basestation.sqb" Then
            IncOps.Checked = False
            IncOps.Enabled = False
            setup.AMOp.Enabled = False
            My.Settings.incops = False
            My.Settings.AMOp = False
            setup.AMOp.Checked = False
        End If
        ' check if logs can be accessed 
        If pplogs Is Nothing Then
            MsgBox("PlanePlotter Logs folder not found" & vbNewLine & "Please check Logs Folder is setup in PlanePlotter Options" & vbNewLine & "PlanePlotter Report Viewer will now exit", MsgBoxStyle.Exclamation, "Error")
            ' Form1_FormClosing asks nothing while pplogs is Nothing, so this exit goes through
            ' without a prompt. The rest of the load is skipped, as the form is already closed.
            Application.Exit()
            Exit Sub
        End If
        ' Order matters: bssqbcheck records whether the aircraft database exists, and dbcheck and
        ' SetViews both read that setting. On a fresh start DBPathBox is empty, so dbcheck only
        ' disables the report buttons.
        bssqbcheck()
        dbcheck()
        SetViews()
        PassPhrase = "PlanePlotter Report Viewer"
        ' comms.LogDirectory is later joined directly with a file name (comms.LogDirectory &
        ' autorepname), so the registry value needs a trailing separator for the scheduled mail to
        ' find its file.
        comms.LogDirectory = pplogs
        ' Setting AutoCB1.Checked raises AutoCB1_CheckedChanged when the state changes, which also
        ' locks the Setup and Reset menus while automatic mail is on.
        If My.Settings.mailsend = True Then
            setup.AutoCB2.Checked = True
            AutoCB1.Checked = True
            AutoCB1.BackColor = System.Drawing.Color.LawnGreen
        Else : setup.AutoCB2.Checked = False
            AutoCB1.Checked = False
            AutoCB1.BackColor = DefaultBackColor
        End If

        If My.Settings.AMOp = True Then
            setup.AMOp.Checked = True
        Else : setup.AMOp.Checked = False
        End If

        If My.Settings.AMRoute = True Then
            setup.AMRoute.Checked = True
        Else : setup.AMRoute.Checked = False
        End If

        ' The grid stays disabled until a load completes. With AutoGenerateColumns off, only the
        ' columns already defined on the grid are shown, each bound by DataPropertyName to the dt
        ' column of the same name.
        DataGridView1.Enabled = False
        DataGridView1.AutoGenerateColumns = False
        ' dtbuild must run exactly once, because adding a column name twice throws.
        dtbuild()
        comms.getcounts()
        ' Timer1 drives the clock label, whose changes trigger the scheduled mail check in
        ' Label4_TextChanged.
        Timer1.Start()
        ' KeyPreview sends Shift presses to Form1_KeyDown even while a child control has focus.
        KeyPreview = True
        setcolours()
    End Sub

    ''' <summary>
    ''' Checks the aircraft database file afresh at each start and stores the result in both the
    ''' setting and bssqb. The setting is what dbcheck and SetViews test.
    ''' </summary>
    Private Sub bssqbcheck()
        bssqb = My.Settings.bssqbexists
        If File.Exists(sqbloc) Then
            My.Settings.bssqbexists = True
            bssqb = True
        Else
            My.Settings.bssqbexists = False
            bssqb = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the same thirteen-column layout for dt and dtauto. The names must match the grid
    ''' columns' DataPropertyName, the filter expressions and the row fields both workers write.
    ''' ReScan writes Reg by index 2, so Reg must stay the third column.
    ''' </summary>
    Private Sub dtbuild()
        dt.Columns.Add("HexCode")
        dt.Columns.Add("Callsign")
        dt.Columns.Add("Reg")
        dt.Columns.Add("Type")
        dt.Columns.Add("Op")
        dt.Columns.Add("Int")
        dt.Columns.Add("Route")
        dt.Columns.Add("FirstAlt")
        dt.Columns.Add("LastAlt")
        dt.Columns.Add("FirstSquawk")
        dt.Columns.Add("LastSquawk")
        dt.Columns.Add("FirstTime")
        dt.Columns.Add("LastTime")

        dtauto.Columns.Add("HexCode")
        dtauto.Columns.Add("Callsign")
        dtauto.Columns.Add("Reg")
        dtauto.Columns.Add("Type")
        dtauto.Columns.Add("Op")
        dtauto.Columns.Add("Int")
        dtauto.Columns.Add("Route")
        dtauto.Columns.Add("FirstAlt")
        dtauto.Columns.Add("LastAlt")
        dtauto.Columns.Add("FirstSquawk")
        dtauto.Columns.Add("LastSquawk")
        dtauto.Columns.Add("FirstTime")
        dtauto.Columns.Add("LastTime")
    End Sub

    ''' <summary>
    ''' Sets the button state for the path in DBPathBox. An empty path turns the report buttons off.
    ''' An existing file with "pp_report" in its path turns them on, restores the column checkboxes
    ''' from settings and reads reportTime. An existing file with another name only gets a prompt,
    ''' and a non-empty path to a missing file changes nothing.
    ''' </summary>
    Private Sub dbcheck()
        If DBPathBox.Text.Length = 0 Then
            sendMailBut.Enabled = False
            FullLogBut.Enabled = False
            ExportBut.Enabled = False
            IntCB.Enabled = False
            NORegCB.Enabled = False
            EmerCB.Enabled = False
            ExportBut.Enabled = False
        ElseIf File.Exists(DBPathBox.Text) Then
            If DBPathBox.Text.Contains("pp_report") Then
                sendMailBut.Enabled = True
                FullLogBut.Enabled = True
                ExportBut.Enabled = True
                IntCB.Enabled = True
                NORegCB.Enabled = True
                EmerCB.Enabled = True
                ExportBut.Enabled = True

                ' Check bssqb exists before setting views
                If My.Settings.bssqbexists = True Then
                    If My.Settings.incops = True Then
                        IncOps.Checked = True
                    Else : IncOps.Checked = False
                    End If
                Else : IncOps.Checked = False
                End If
                If My.Settings.incroutes = True Then
                    IncRoutes.Checked = True
                Else : IncRoutes.Checked = False
                End If
                ' LogDate and reportTime come from LogDB, so callers must set LogDB to the same
                ' path as DBPathBox first.
                LogDate = File.GetCreationTime(LogDB)
                ' The newest lasttime decides the report day. An empty table gives 0 from GetDate,
                ' which is passed to comms.UnixToDate as it is.
                reportTime = comms.UnixToDate(GetDate("SELECT lasttime FROM PPreport order by lasttime desc limit 1", LogDB))
            Else : MsgBox("Please select a PlanePlotter Report File", MsgBoxStyle.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes LogDB's size to Label1 in the largest binary unit below it, rounded to two places.
    ''' For example, 3,500,000 bytes is at least 1,048,576 and below 1,073,741,824, so it shows
    ''' 3500000 / 1048576 = 3.34 MB; 900 bytes shows as 900 B.
    ''' </summary>
    Sub GetSize()
        Dim size As Decimal
        Dim unit As String

        Try
            Dim bytes As Long = My.Computer.FileSystem.GetFileInfo(LogDB).Length

            unit = "B"
            If bytes < 1024 Then
                size = bytes

            ElseIf bytes >= 1024 AndAlso bytes < 1048576 Then
                size = Math.Round(bytes / 1024, 2)
                unit = "KB"
            ElseIf bytes >= 1048576 AndAlso bytes < 1073741824 Then
                size = Math.Round(bytes / 1048576, 2)
                unit = "MB"
            ElseIf bytes >= 1073741824 AndAlso bytes < 1099511627776 Then
                size = Math.Round(bytes / 1073741824, 2)
                unit = "GB"
            ElseIf bytes >= 1099511627776 Then
                size = Math.Round(bytes / 1099511627776, 2)
                unit = "TB"
            End If
            Label1.Text = "Size: " & size.ToString & " " & unit
        Catch ex As Exception
            ' Any failure, such as a missing file, is shown in a message and leaves Label1
            ' unchanged.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs query against the database at path and returns the lasttime column of its first row.
    ''' The text is converted to Integer on return, so the value must be numeric and within Integer
    ''' range. Opening the connection sits outside the Try, so a failure there reaches the caller.
    ''' </summary>
    Private Function GetDate(ByVal query As String, ByVal path As String) As Integer
        Dim result As String = "0"
        Using sqliteConn As New SQLiteConnection("Data Source=" & path & ";")
            Using sqliteCmd As New SQLiteCommand(query, sqliteConn)
                sqliteConn.Open()
                Try
                    Dim myReader As SQLiteDataReader = sqliteCmd.ExecuteReader()
                    ' The query must return a column named lasttime, because the value is read by
                    ' that name. An empty table or a failed query leaves 0.
                    If myReader.Read() Then result = myReader("lasttime").ToString()
                Catch ex As SQLiteException
                    MessageBox.Show("There was an error accessing your data. " & "DETAIL: " & ex.ToString)
                End Try
                sqliteConn.Close()
            End Using
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Restores the Operator and Route column visibility from settings. Setting a checkbox's
    ''' Checked here raises its CheckedChanged handler when the state changes, which repeats the
    ''' visibility change and saves the setting. Without the aircraft database the Operator box is
    ''' also disabled.
    ''' </summary>
    Private Sub SetViews()
        ' Check bssqb exists before setting views
        If My.Settings.bssqbexists = True Then
            If My.Settings.incops = True Then
                IncOps.Checked = True
                DataGridView1.Columns("Op").Visible = True
            Else : IncOps.Checked = False
                DataGridView1.Columns("Op").Visible = False
            End If
        Else
            IncOps.Checked = False
            IncOps.Enabled = False
        End If
        If My.Settings.incroutes = True Then
            IncRoutes.Checked = True
            DataGridView1.Columns("Route").Visible = True
        Else : IncRoutes.Checked = False
            DataGridView1.Columns("Route").Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns RegisteredOwners for a Mode S hex code from the aircraft database. A SQLiteException
    ''' is reported through Invoke, because both workers call GetOp from their own threads, and it
    ''' leaves an empty result. Any other exception yields "--------".
    ''' </summary>
    Function GetOp(ByVal hexcode As String) As String
        Dim result As String = ""

        Try
            Using sqliteConn As New SQLiteConnection("Data Source=" & sqbloc & ";")
                Using sqliteCmd As New SQLiteCommand("SELECT RegisteredOwners from Aircraft where ModeS = @ModeS", sqliteConn)
                    sqliteCmd.Parameters.AddWithValue("@ModeS", hexcode)
                    sqliteConn.Open()
                    Try
                        Dim myReader As SQLiteDataReader = sqliteCmd.ExecuteReader()
                        myReader.Read()
                        result = myReader("RegisteredOwners").ToString()
                        ' An empty owner becomes eight dashes, the same text a failed lookup
                        ' gives, so callers cannot tell the two apart.
                        If result = "" Then : result = "--------" : End If
                        myReader.Dispose()
                    Catch ex As SQLiteException
                        Invoke(New MethodInvoker(Sub() MessageBox.Show("There was an error accessing your data. " & "DETAIL: " & ex.ToString)))
                    End Try
                End Using
                sqliteConn.Close()
                Return result
            End Using
        Catch
            Return "--------"
        End Try
    End Function

    ''' <summary>
    ''' Returns the aircraft database's Registration for a hex code. An empty registration becomes
    ''' ".NO-REG", the report's own marker, so ReScan leaves such rows as unknowns. "--------" means
    ''' the lookup failed, and ReScan treats only that value as no answer.
    ''' </summary>
    Function GetReg(ByVal hexcode As String) As String
        Dim result As String = ""
        Try
            Using sqliteConn As New SQLiteConnection("Data Source=" & sqbloc & ";")
                Using sqliteCmd As New SQLiteCommand("SELECT Registration from Aircraft where ModeS = @ModeS", sqliteConn)
                    sqliteCmd.Parameters.AddWithValue("@ModeS", hexcode)
                    sqliteConn.Open()
                    Try
                        Dim myReader As SQLiteDataReader = sqliteCmd.ExecuteReader()
                        myReader.Read()
                        result = myReader("Registration").ToString()
                        If result = "" Or result = ".NO-REG" Then : result = ".NO-REG" : End If
                        myReader.Dispose()
                    Catch ex As SQLiteException
                        MessageBox.Show("There was an error accessing your data. " & "DETAIL: " & ex.ToString)
                        result = "--------"
                    End Try
                End Using
                sqliteConn.Close()
                Return result
            End Using
        Catch
            Return "--------"
        End Try
    End Function

    ''' <summary>
    ''' Returns ICAOTypeCode for a hex code, or "----" when it is empty or the lookup throws
    ''' anything but SQLiteException. A SQLiteException leaves an empty string.
    ''' </summary>
    Function GetICAOType(ByVal hexcode As String) As String
        Dim result As String = ""
        Try
            Using sqliteConn As New SQLiteConnection("Data Source=" & sqbloc & ";")
                Using sqliteCmd As New SQLiteCommand("SELECT ICAOTypeCode from Aircraft where ModeS = @ModeS", sqliteConn)
                    sqliteCmd.Parameters.AddWithValue("@ModeS", hexcode)
                    sqliteConn.Open()
                    Try
                        Dim myReader As SQLiteDataReader = sqliteCmd.ExecuteReader()
                        myReader.Read()
                        result = myReader("ICAOTypeCode").ToString()
                        If result = "" Then : result = "----" : End If
                        myReader.Dispose()
                    Catch ex As SQLiteException
                        MessageBox.Show("There was an error accessing your data. " & "DETAIL: " & ex.ToString)
                    End Try

                End Using
                sqliteConn.Close()
                Return result
            End Using
        Catch
            Return "----"
        End Try
    End Function

    ''' <summary>
    ''' Shows one modal alert per grid row whose first or last squawk is 7700, 7600 or 7500, and
    ''' only while ShowAlert is ticked. It walks the grid rows, not dt, so an active PPData filter
    ''' limits which rows can alert. The operator is looked up fresh with GetOp, so it appears even
    ''' when the Op column was not filled.
    ''' </summary>
    Private Sub emer()
        If DataGridView1.Rows.Count > 0 Then
            Dim n As Integer
            Dim i As Integer = DataGridView1.Rows.Count - 1
            For n = 0 To i
                If emermessage = "YES" AndAlso (DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7700" Or
                        DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7700" Or
                        DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7600" Or
                             DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7600" Or
                             DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7500" Or
                             DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7500") AndAlso ShowAlert.Checked = True Then
                    Dim emerop As String = GetOp(DataGridView1.Rows(n).Cells("HexCode").Value.ToString)
                    MsgBox("Aircraft Has Squawked Emergency" & vbNewLine & vbNewLine & "Reg: " & DataGridView1.Rows(n).Cells("Reg").Value.ToString _
                           & vbNewLine & "Callsign: " & DataGridView1.Rows(n).Cells("Callsign").Value.ToString _
                           & vbNewLine & "Operator: " & emerop _
                               & vbNewLine & "Type: " & DataGridView1.Rows(n).Cells("Type").Value.ToString _
                               & vbNewLine & "Last Contact: " & DataGridView1.Rows(n).Cells("LastTime").Value.ToString, MsgBoxStyle.Exclamation, "Squawk Emergency")
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Counts distinct hex codes in dt: ToTable with distinct True keeps one row per value, so hex
    ''' codes A, B, A give 2.
    ''' </summary>
    Private Function uniquehex() As Integer
        Return dt.DefaultView.ToTable(True, "Hexcode").Rows.Count
    End Function

    ''' <summary>
    ''' Accepts files dropped on the path box. Inside the loop, File is the dropped path string and
    ''' hides System.IO.File. Each name containing both "pp_report" and ".sqb" replaces the previous
    ''' one, so the last valid file wins. The first name that fails clears the path and stops the
    ''' loop, even after an earlier file was taken.
    ''' </summary>
    Private Sub DBPathBox_DragDrop(sender As Object, e As DragEventArgs) Handles DBPathBox.DragDrop
        Dim myFiles() As String

        myFiles = e.Data.GetData(DataFormats.FileDrop)
        For Each File As String In myFiles

            If File.Contains("pp_report") And File.Contains(".sqb") Then
                DBPathBox.Text = File
                ' LogDB is set before dbcheck because dbcheck reads reportTime from LogDB.
                LogDB = File : dbcheck() : GetSize()
                statuslab.Text = "Press 'Full Log' or 'Int Only' or 'NO-REG' button"
            Else : MsgBox("Please select a pp_report.sqb", MsgBoxStyle.Exclamation, "Select Correct File")
                DBPathBox.Text = "" : LogDB = DBPathBox.Text : Exit For
            End If
        Next File
    End Sub

    Private Sub DBPathBox_DragEnter(sender As Object, e As DragEventArgs) Handles DBPathBox.DragEnter
        ' Only file drops get the Copy effect. Other data keeps the default of no drop, so
        ' DragDrop is not raised for it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If

    End Sub

    ''' <summary>
    ''' Opens the logs folder and proposes yesterday's report name: pp_report, then yesterday as
    ''' yyyyMMdd, then "00.sqb". This is the same pattern the scheduled mail looks for.
    ''' </summary>
    Private Sub GetLogBut_Click(sender As Object, e As EventArgs) Handles GetLogBut.Click
        OpenFileDialog1.InitialDirectory = comms.LogDirectory
        OpenFileDialog1.Title = "Select a pp_report File"
        OpenFileDialog1.FileName = "pp_report" & Format(Now.AddDays(-1), "yyyyMMdd") & "00.sqb"

        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            DBPathBox.Text = OpenFileDialog1.FileName

            ' Uses the same name test as drag-drop. A rejected name exits before dbcheck, so the
            ' report buttons keep their previous state.
            If OpenFileDialog1.FileName.Contains("pp_report") And OpenFileDialog1.FileName.Contains(".sqb") Then
                LogDB = DBPathBox.Text
                GetSize()
                statuslab.Text = "Press 'Full Log' or 'Int Only' or 'NO-REG' button"
            Else : MsgBox("Please select a pp_report.sqb", MsgBoxStyle.Exclamation, "Select Correct File")
                DBPathBox.Text = "" : LogDB = DBPathBox.Text
                Exit Sub
            End If

        End If
        ' Also reached when the dialog is cancelled, rechecking whatever path the box already
        ' holds.
        dbcheck()
    End Sub

    ''' <summary>
    ''' Switches the grid between emergency-only colouring and interested-row colouring; gridcolour
    ''' reads HighLightInt.Checked to pick the mode.
    ''' </summary>
    Private Sub HighLightInt_CheckedChanged(sender As Object, e As EventArgs) Handles HighLightInt.CheckedChanged
        If HighLightInt.Checked = True Then
            HighLightInt.BackColor = My.Settings.intcolour
            HighLightInt.ForeColor = My.Settings.inttextcolour
            gridcolour()
        End If
        If HighLightInt.Checked = False Then : HighLightInt.BackColor = My.Settings.WinBack
            HighLightInt.ForeColor = My.Settings.WinText

            gridcolour()
        End If
    End Sub

    ''' <summary>
    ''' Colours each grid row. The styles live on the DataGridViewRow objects, so this must run
    ''' again after every rebinding or filter change. With HighLightInt off, an emergency squawk in
    ''' either position colours the whole row and every other row gets window colours. With it on,
    ''' an interested row takes the interest colours and an emergency squawk colours only that cell,
    ''' the first squawk winning over the last. A row marked No is coloured as in the off mode.
    ''' </summary>
    Private Sub gridcolour()
        If DataGridView1.Rows.Count > 0 Then
            Dim n As Integer
            Dim i As Integer = DataGridView1.Rows.Count - 1
            For n = 0 To i
                If HighLightInt.Checked = False Then
                    If DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7700" Or
                            DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7700" Or
                            DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7600" Or
                            DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7600" Or
                            DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7500" Or
                            DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7500" Then
                        DataGridView1.Rows(n).DefaultCellStyle.BackColor = My.Settings.emercolour
                        DataGridView1.Rows(n).DefaultCellStyle.ForeColor = My.Settings.emertextcolour
                        ' EmerCB takes the emergency colours whenever any emergency row is seen;
                        ' nothing in this method sets it back.
                        EmerCB.BackColor = My.Settings.emercolour
                        EmerCB.ForeColor = My.Settings.emertextcolour
                    Else
                        DataGridView1.Rows(n).DefaultCellStyle.BackColor = SystemColors.Window
                        DataGridView1.Rows(n).DefaultCellStyle.ForeColor = SystemColors.ControlText
                    End If

                End If

                If HighLightInt.Checked = True Then
                    If DataGridView1.Rows(n).Cells("Int").Value.ToString = "Yes" Then
                        DataGridView1.Rows(n).DefaultCellStyle.BackColor = My.Settings.intcolour
                        DataGridView1.Rows(n).DefaultCellStyle.ForeColor = My.Settings.inttextcolour

                        ' Example: an interested row with squawks 2000 then 7600 keeps the
                        ' interest colours, and only its LastSquawk cell turns emergency-coloured.
                        If DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7700" Or
                           DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7600" Or
                           DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7500" Then
                            DataGridView1.Rows(n).Cells("FirstSquawk").Style.BackColor = My.Settings.emercolour
                            DataGridView1.Rows(n).Cells("FirstSquawk").Style.ForeColor = My.Settings.emertextcolour
                            EmerCB.BackColor = My.Settings.emercolour
                            EmerCB.ForeColor = My.Settings.emertextcolour
                        ElseIf DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7700" Or
                            DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7600" Or
                            DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7500" Then
                            DataGridView1.Rows(n).Cells("LastSquawk").Style.BackColor = My.Settings.emercolour
                            DataGridView1.Rows(n).Cells("LastSquawk").Style.ForeColor = My.Settings.emertextcolour
                            EmerCB.BackColor = My.Settings.emercolour
                            EmerCB.ForeColor = My.Settings.emertextcolour
                        End If

                    ElseIf DataGridView1.Rows(n).Cells("Int").Value.ToString = "No" Then
                        DataGridView1.Rows(n).DefaultCellStyle.BackColor = SystemColors.Window
                        DataGridView1.Rows(n).DefaultCellStyle.ForeColor = SystemColors.ControlText

                        If DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7700" Or
                           DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7600" Or
                           DataGridView1.Rows(n).Cells("FirstSquawk").Value.ToString = "7500" Then
                            DataGridView1.Rows(n).DefaultCellStyle.BackColor = My.Settings.emercolour
                            DataGridView1.Rows(n).DefaultCellStyle.ForeColor = My.Settings.emertextcolour
                            EmerCB.BackColor = My.Settings.emercolour
                            EmerCB.ForeColor = My.Settings.emertextcolour
                        ElseIf DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7700" Or
                            DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7600" Or
                            DataGridView1.Rows(n).Cells("LastSquawk").Value.ToString = "7500" Then
                            DataGridView1.Rows(n).DefaultCellStyle.BackColor = My.Settings.emercolour
                            DataGridView1.Rows(n).DefaultCellStyle.ForeColor = My.Settings.emertextcolour
                            EmerCB.BackColor = My.Settings.emercolour
                            EmerCB.ForeColor = My.Settings.emertextcolour
                        End If

                    End If
                End If

            Next
            ' Clearing the selection keeps the selection highlight from hiding the colour of the
            ' current row.
            DataGridView1.ClearSelection()
        End If
    End Sub


    ''' <summary>
    ''' Only recolours the box; emer reads ShowAlert.Checked itself when deciding whether to alert.
    ''' </summary>
    Private Sub ShowAlert_CheckedChanged(sender As Object, e As EventArgs) Handles ShowAlert.CheckedChanged
        If ShowAlert.Checked = True Then
            ShowAlert.BackColor = My.Settings.emercolour
            ShowAlert.ForeColor = My.Settings.emertextcolour
        End If
        If ShowAlert.Checked = False Then : ShowAlert.BackColor = My.Settings.WinBack
            ShowAlert.ForeColor = My.Settings.WinText
        End If
    End Sub

    ''' <summary>
    ''' Reads LogDB on the worker thread into dt. An argument of "All" becomes the standard query;
    ''' any other argument runs as SQL as given.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' This runs once FullLogBut_Click has ended, after its own Cursors.Default, so the wait
            ' cursor shows until RunWorkerCompleted.
            Invoke(New MethodInvoker(Sub() Me.Cursor = Cursors.WaitCursor))
            Dim arg As String = e.Argument.ToString()
            Dim read As Integer = 0
            ' The standard query drops flight ids containing "?" or starting with "XX". When
            ' FirstLastTimes is set, it also drops rows whose first and last times are equal.
            ' Newest last time comes first. FullLogBut_Click counts with the same WHERE clause,
            ' which keeps the progress value within the bar's maximum.
            If arg = "All" Then
                If My.Settings.FirstLastTimes = True Then
                    arg = "select * from PPreport WHERE flightid NOT LIKE '%?%' and flightid NOT LIKE 'XX%' and firsttime <> lasttime order by lasttime desc"
                Else
                    arg = "select * from PPreport WHERE flightid NOT LIKE '%?%' and flightid NOT LIKE 'XX%' order by lasttime desc"
                End If
            End If
            Using sqliteConn As New SQLiteConnection("Data Source=" & LogDB & ";")
                Using sqliteCmd As New SQLiteCommand(arg, sqliteConn)
                    sqliteConn.Open()

                    Try
                        Dim myReader As SQLiteDataReader = sqliteCmd.ExecuteReader()
                        While myReader.Read()
                            If BackgroundWorker1.CancellationPending Then
                                e.Cancel = True
                                Exit While
                            End If
                            ' flightid holds fields separated by ";": hex code, callsign,
                            ' registration. For example "AAAAAA;CALL1;REG1" gives fields(0)
                            ' "AAAAAA" and fields(2) "REG1". A value with fewer than three fields
                            ' makes fields(2) throw, and the outer Catch handles it.
                            Dim fields() As String = myReader("flightid").ToString.Split(";"c)
                            Dim hexcode As String = fields(0)
                            ' Squawks are padded to four digits: a stored 7700 gives "00007700"
                            ' and Right keeps "7700", and a stored 21 gives "0021". An empty
                            ' squawk makes CInt throw, and the outer Catch empties dt.
                            Dim flsq = CInt(myReader("firstsquawk").ToString())
                            Dim firstsquawk As String = Microsoft.VisualBasic.Right("0000" & flsq.ToString, 4)
                            Dim llsq = CInt(myReader("lastsquawk").ToString())
                            Dim lastsquawk As String = Microsoft.VisualBasic.Right("0000" & llsq.ToString, 4)

                            Dim callsign As String
                            ' An empty callsign or the placeholder "@@@@@@@@" is shown as dashes.
                            If fields(1).Length = 0 Or fields(1) = "@@@@@@@@" Then : callsign = "--------"
                            Else
                                callsign = fields(1)
                            End If
                            Dim Reg As String
                            Dim Op As String = ""
                            ' The operator is fetched only for rows with a registration, and only
                            ' when IncOps is ticked at load time. Ticking it later leaves the Op
                            ' cells empty until the next load.
                            If fields(2).Length = 0 Then : Reg = "--------"
                            Else : Reg = fields(2)
                                If IncOps.Checked = True Then : Op = GetOp(hexcode) : End If
                            End If
                            Dim type As String
                            If myReader("type").ToString.Length = 0 Then : type = "----"
                            Else : type = myReader("type").ToString
                            End If
                            Dim firstalt As Integer
                            Dim lastalt As Integer
                            ' An empty altitude becomes 0. Otherwise the value is converted to
                            ' Integer and then stored as text in the String column.
                            If myReader("firstalt").ToString.Length = 0 Then : firstalt = 0
                            Else : firstalt = myReader("firstalt")
                            End If
                            If myReader("lastalt").ToString.Length = 0 Then : lastalt = 0
                            Else : lastalt = myReader("lastalt")
                            End If
                            ' Only 1 counts as interested. Any other number gives No, and an empty
                            ' value throws.
                            Dim intval As Integer = CInt(myReader("interested").ToString())
                            Dim Interested As String
                            If intval = 1 Then
                                Interested = "Yes"
                            Else
                                Interested = "No"
                            End If
                            Dim route As String
                            If myReader("route").ToString.Length = 0 Then : route = "--------"
                            Else
                                route = myReader("route").ToString
                            End If
                            ' comms.UnixToTime's "Long" text must be a date, a space, then the
                            ' time. Element 0 is compared with reportTime and element 1 is the
                            ' short time. For example, with long text "DATE TIME", the row is kept
                            ' only when DATE equals reportTime, and shorttime stores just TIME.
                            Dim listedfirsttime = comms.UnixToTime(myReader("firsttime").ToString, "Long")
                            Dim lastlistedtime = comms.UnixToTime(myReader("lasttime").ToString, "Long")
                            Dim firsttimestring() As String = listedfirsttime.Split(" "c)
                            Dim lasttimestring() As String = lastlistedtime.Split(" "c)

                            'People dont want records showing that didn't last the day out!
                            'So add rows that the lastime = reportday!
                            If lasttimestring(0) = reportTime Then
                                Dim row As DataRow
                                row = dt.NewRow()

                                row("HexCode") = hexcode
                                row("Callsign") = callsign
                                row("Reg") = Reg
                                row("Type") = type
                                row("Op") = Op
                                row("Int") = Interested
                                row("Route") = route
                                row("FirstAlt") = firstalt
                                row("LastAlt") = lastalt
                                row("FirstSquawk") = firstsquawk
                                row("LastSquawk") = lastsquawk

                                If My.Settings.shorttime = True Then
                                    row("FirstTime") = firsttimestring(1)
                                    row("LastTime") = lasttimestring(1)
                                Else
                                    row("FirstTime") = listedfirsttime
                                    row("LastTime") = lastlistedtime
                                End If

                                ' dt is filled while the grid is unbound, because FullLogBut_Click
                                ' set DataSource to Nothing before starting, so no binding events
                                ' run during the fill.
                                dt.Rows.Add(row)
                            End If
                            read += 1
                            ' read counts every row read, kept or not, and ProgressChanged writes
                            ' it straight into the bar's Value.
                            BackgroundWorker1.ReportProgress(read)
                        End While
                        myReader.Dispose()
                        sqliteConn.Close()

                    Catch ex As SQLiteException
                        ' Rows added before a SQLite error stay in dt, unlike in the outer Catch.
                        Invoke(New MethodInvoker(Sub() MessageBox.Show("There was an error accessing your data. " & "DETAIL: " & ex.ToString)))
                    End Try

                End Using
            End Using

        Catch ex As Exception
            ' The rows read before the error are dropped, so no part of the report is shown as if whole.
            dt.Rows.Clear()
            Invoke(New MethodInvoker(Sub() MsgBox(ex.ToString)))

        End Try
    End Sub

    ''' <summary>
    ''' The reported number is used as a raw bar value, not a percentage, which matches a Maximum
    ''' set to the row count.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after every load, including one whose rows an error cleared. Binding
    ''' PPData raises DataBindingComplete, which recolours the rows. The optional Rescan then fills
    ''' unknown registrations before Setlables counts them and emer alerts.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        PPData.DataSource = dt
        DataGridView1.DataSource = PPData

        DataGridView1.Enabled = True
        If My.Settings.Rescan = True Then
            ReScan("Man")
        End If
        MainGB.Enabled = True
        EmerCB.Enabled = True
        IntCB.Enabled = True
        NORegCB.Enabled = True
        Me.Cursor = Cursors.Default
        Setlables()
        emer()
        Beep()

    End Sub

    ''' <summary>
    ''' Recomputes the labels from dt, so they describe the whole load, not the filtered view.
    ''' Example: rows with hex A, A, B whose Reg is .NO-REG, REG1, .NO-REG give Total:3, Unique
    ''' Hex:2, NO-REG:2. reportTime is read from LogDB again here.
    ''' </summary>
    Private Sub Setlables()
        CountLab.Text = "Total:" & dt.Rows.Count
        reportTime = comms.UnixToDate(GetDate("SELECT lasttime FROM PPreport order by lasttime desc limit 1", LogDB))
        statuslab.Text = " --- Aircraft Log Date: " & reportTime
        UniqueLab.Text = "Unique Hex:" & dt.DefaultView.ToTable(True, "HexCode").Rows.Count
        Dim NORegCount As Integer = dt.Select("Reg = '.NO-REG'").Length
        NoReglab.Text = "NO-REG:" & NORegCount
        gridcolour()
    End Sub


    ''' <summary>
    ''' Saves at once, so the choice survives a restart and SetViews restores it. Only visibility
    ''' changes here; Op values exist only for loads run while the box was ticked.
    ''' </summary>
    Private Sub IncOps_CheckedChanged(sender As Object, e As EventArgs) Handles IncOps.CheckedChanged
        If IncOps.Checked Then
            DataGridView1.Columns("Op").Visible = True
            My.Settings.incops = True
        Else
            DataGridView1.Columns("Op").Visible = False
            My.Settings.incops = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' The loaders always fill Route, so this only shows or hides the column and saves the choice.
    ''' </summary>
    Private Sub IncRoutes_CheckedChanged(sender As Object, e As EventArgs) Handles IncRoutes.CheckedChanged
        If IncRoutes.Checked Then
            DataGridView1.Columns("Route").Visible = True
            My.Settings.incroutes = True
        Else
            DataGridView1.Columns("Route").Visible = False
            My.Settings.incroutes = False
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Starts a full load. The IsBusy guard is needed because RunWorkerAsync throws while the
    ''' worker is still running.
    ''' </summary>
    Private Sub FullLogBut_Click(sender As Object, e As EventArgs) Handles FullLogBut.Click
        If BackgroundWorker1.IsBusy Then : MsgBox(progname & "is busy please wait for current process to finish.", MsgBoxStyle.Information) : Exit Sub
        End If
        ' Re-arms emergency alerts for the coming load. MainGB stays disabled until
        ' RunWorkerCompleted enables it again.
        emermessage = "YES"
        MainGB.Enabled = False
        Try
            statuslab.Text = " --- Please Wait loading Full Report"
            CountLab.Text = "Total: 0"
            NoReglab.Text = "NO-REG: 0"
            UniqueLab.Text = "Unique Hex: 0"
            EmerCB.BackColor = DefaultBackColor
            If My.Settings.FirstLastTimes = True Then
                count = comms.GetTotalRecord("SELECT COUNT (*) FROM PPreport WHERE flightid NOT LIKE '%?%' and flightid NOT LIKE 'XX%' and firsttime <> lasttime", LogDB)
            Else
                count = comms.GetTotalRecord("SELECT COUNT (*) FROM PPreport WHERE flightid NOT LIKE '%?%' and flightid NOT LIKE 'XX%'", LogDB)
            End If
            ' dt is emptied and the grid unbound before the worker starts adding rows.
            dt.Rows.Clear()
            DataGridView1.DataSource = Nothing
            ProgressBar1.Value = 0
            ' The bar advances once per row read, not once per row kept.
            ProgressBar1.Maximum = count
            BackgroundWorker1.RunWorkerAsync("All")
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the form to its no-data state. Unchecking the three filter boxes raises their
    ''' handlers, which also reset PPData.Filter.
    ''' </summary>
    Private Sub ResetBut_Click(sender As Object, e As EventArgs) Handles ResetBut.Click
        PPData.Filter = ""
        dt.Dispose()
        DataGridView1.DataSource = Nothing
        DataGridView1.Enabled = False
        FullLogBut.BackColor = DefaultBackColor
        ProgressBar1.Value = 0
        EmerCB.Checked = False
        IntCB.Checked = False
        NORegCB.Checked = False
        EmerCB.Enabled = False
        IntCB.Enabled = False
        NORegCB.Enabled = False

        IntCB.BackColor = DefaultBackColor
        IntCB.ForeColor = DefaultForeColor
        NORegCB.BackColor = DefaultBackColor
        NORegCB.ForeColor = DefaultForeColor
        EmerCB.BackColor = DefaultBackColor
        EmerCB.ForeColor = DefaultForeColor

        statuslab.Text = "Please select a report database"
        CountLab.Text = "Total: 0"
        NoReglab.Text = "NO-REG: 0"
        UniqueLab.Text = "Unique Hex: 0"

    End Sub
    ''' <summary>
    ''' Writes the grid as it stands, current filter included, to a timestamped text file and opens
    ''' it. The name uses local time as PPLVLog-yyyy-MM-dd_HHmmss.txt in a Reports folder relative
    ''' to the working directory. That folder must already exist, because StreamWriter does not
    ''' create folders.
    ''' </summary>
    Private Sub ExportBut_Click(sender As Object, e As EventArgs) Handles ExportBut.Click
        Dim datetimestring As String
        Dim savedate As String
        savedate = DateTime.Now.ToString("yyyy-MM-dd")
        Dim Seperator As String = "_"
        datetimestring = savedate & Seperator & DateTime.Now.ToString("HHmmss")
        LogDate = File.GetCreationTime(LogDB)
        Dim colCount As Integer = DataGridView1.ColumnCount
        Dim rowCount As Integer = DataGridView1.RowCount - 1

        ' Write to a file 

        Dim writer As TextWriter = New StreamWriter("Reports\PPLVLog-" & datetimestring & ".txt")
        writer.WriteLine("PlanePlotter Log from " & My.Settings.maillocation & " for " & reportTime & " Times are UTC")
        writer.WriteLine("Author: " & My.Settings.mailname & ", Location: " & My.Settings.maillocation & ", Receiver: " & My.Settings.receiver)
        writer.WriteLine("Created with Alex Samples PlanePlotter Report Viewer " & progver)
        writer.WriteLine()
        writer.WriteLine("-------------------------------------------")
        writer.WriteLine()
        ' The header and each row add Operator and Route only when those boxes are ticked, so
        ' header and data columns stay aligned. Int is always written.
        Dim reportheader As String = String.Empty
        reportheader = reportheader + "HexCode  Callsign  Reg  Type  "
        If IncOps.Checked = True Then
            reportheader = reportheader + "Operator  "
        End If
        reportheader = reportheader + "Int  "
        If IncRoutes.Checked = True Then
            reportheader = reportheader + "Route  "
        End If
        reportheader = reportheader + "F\Alt  L\Alt  F\Sqk  L\Sqk  F\Time  L\Time"
        writer.WriteLine(reportheader)

        For Each r As DataGridViewRow In DataGridView1.Rows

            ' IsNewRow skips the grid's blank entry row.
            If Not r.IsNewRow Then

                Dim reportexport As String = String.Empty
                reportexport = reportexport + (r.Cells("HexCode").Value.ToString + " " +
                                               r.Cells("Callsign").Value.ToString + " " + r.Cells("Reg").Value.ToString + " " +
                                                   r.Cells("Type").Value.ToString + " ")
                If IncOps.Checked = True Then
                    reportexport = reportexport + (r.Cells("Op").Value.ToString + " ")
                End If
                reportexport = reportexport + (r.Cells("Int").Value.ToString + " ")
                If IncRoutes.Checked = True Then
                    reportexport = reportexport + (r.Cells("route").Value.ToString + " ")
                End If
                reportexport = reportexport + (r.Cells("FirstAlt").Value.ToString + " " + r.Cells("Lastalt").Value.ToString + " " +
                                               r.Cells("FirstSquawk").Value.ToString + " " + r.Cells("LastSquawk").Value.ToString + " " +
                                                    r.Cells("firsttime").Value.ToString + " " + r.Cells("lastTime").Value.ToString)
                writer.WriteLine(reportexport)
            End If
        Next r
        writer.Close()

        MonoShell.Open("Reports\PPLVLog-" & datetimestring & ".txt")

    End Sub

    ''' <summary>
    ''' Mails the grid's current rows at once. The body follows the export layout without the Int
    ''' column, with a tab ending each row. comms.sendmail gets "Yes" here, where the scheduled mail
    ''' passes "No".
    ''' </summary>
    Private Sub sendMailBut_Click(sender As Object, e As EventArgs) Handles sendMailBut.Click

        If DataGridView1.RowCount < 1 Then
            MsgBox("Please select a Report Database." & vbNewLine & "Then select either Full Log or Int Log", MsgBoxStyle.Question)
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            Dim sb As New StringBuilder
            sb.AppendLine("PlanePlotter Log from " & My.Settings.maillocation & " for " & reportTime & " Times are UTC")
            sb.AppendLine("Location: " & My.Settings.maillocation & ", Author " & My.Settings.mailname & ", Receiver:  " & My.Settings.receiver)
            sb.AppendLine()
            sb.AppendLine("Created with Alex Samples PlanePlotter Report Viewer " & progver)
            sb.AppendLine("Download From: http://www.viewer-author.example/planeplotter/ppreportviewer.php")
            sb.AppendLine()
            ' The totals come from the labels Setlables filled, so they count all of dt even when
            ' the grid is filtered.
            sb.AppendLine(CountLab.Text & ", " & UniqueLab.Text)
            sb.AppendLine("-------------------------------------------")
            sb.AppendLine()
            Dim reportheader As String = String.Empty
            reportheader = reportheader + "HexCode  Callsign  Reg  Type  "
            If IncOps.Checked = True Then
                reportheader = reportheader + "Operator  "
            End If
            If IncRoutes.Checked = True Then
                reportheader = reportheader + "Route  "
            End If
            reportheader = reportheader + "F\Alt  L\Alt  F\Sqk  L\Sqk  F\Time  L\Time"
            sb.AppendLine(reportheader)
            sb.AppendLine()

            For Each r As DataGridViewRow In DataGridView1.Rows

                If Not r.IsNewRow Then
                    Dim reportexport As String = String.Empty
                    reportexport = reportexport + (r.Cells("HexCode").Value.ToString + " " +
                                                   r.Cells("Callsign").Value.ToString + " " + r.Cells("Reg").Value.ToString + " " +
                                                       r.Cells("Type").Value.ToString + " ")
                    If IncOps.Checked = True Then
                        reportexport = reportexport + (r.Cells("Op").Value.ToString + " ")
                    End If
                    If IncRoutes.Checked = True Then
                        reportexport = reportexport + (r.Cells("route").Value.ToString + " ")
                    End If
                    reportexport = reportexport + (r.Cells("FirstAlt").Value.ToString + " " + r.Cells("Lastalt").Value.ToString + " " +
                                                   r.Cells("FirstSquawk").Value.ToString + " " + r.Cells("LastSquawk").Value.ToString + " " +
                                                        r.Cells("firsttime").Value.ToString + " " + r.Cells("lastTime").Value.ToString + vbTab)

                    sb.AppendLine(reportexport)
                End If
            Next r
            comms.sendmail(sb.ToString, "Yes")
            Me.Cursor = Cursors.Default
            sb = Nothing
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Looks for the help file in the working directory only.
    ''' </summary>
    Private Sub HelpFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HelpFileToolStripMenuItem.Click
        If File.Exists("PlanePlotter Report Viewer.chm") Then
            MonoShell.Open("PlanePlotter Report Viewer.chm")
        Else : MsgBox("PlanePlotter Report Viewer.chm can not be found", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub WebsiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WebsiteToolStripMenuItem.Click
        MonoShell.Open("http://www.viewer-author.example/planeplotter/ppreportviewer.php")

    End Sub

    ''' <summary>
    ''' setup is shown modally through its default instance, the same one whose checkboxes
    ''' Form1_Load and AutoCB1 set.
    ''' </summary>
    Private Sub SetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetupToolStripMenuItem.Click
        setup.ShowDialog()

    End Sub

    ''' <summary>
    ''' reset is set before restarting, so Form1_FormClosing skips its prompt when
    ''' Application.Restart closes the form.
    ''' </summary>
    Private Sub ResetToDefaultsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetToDefaultsToolStripMenuItem.Click

        Dim result As DialogResult = MessageBox.Show("Are you sure you want to reset all settings?" & vbNewLine & "This will reset 'ALL' setting to default.", "Reset to Defaults?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If result = DialogResult.Yes Then
            reset = "Yes"
            My.Settings.Reset()
            Application.Restart()
        End If
    End Sub

    Private Sub RepCountBut_Click(sender As Object, e As EventArgs) Handles RepCountBut.Click
        deletereports.ShowDialog()
    End Sub


    ''' <summary>
    ''' Mirrors automatic mail into setup.AutoCB2 and locks the Setup and Reset menus while it is
    ''' on. This handler does not write My.Settings.mailsend, which the scheduler and the close
    ''' prompt read.
    ''' </summary>
    Private Sub AutoCB1_CheckedChanged(sender As Object, e As EventArgs) Handles AutoCB1.CheckedChanged
        If AutoCB1.Checked = True Then
            setup.AutoCB2.Checked = True
            AutoCB1.BackColor = System.Drawing.Color.LawnGreen
            AutoCB1.ForeColor = System.Drawing.Color.Black
            SetupToolStripMenuItem.Enabled = False
            SetupToolStripMenuItem.Text = "Setup - Disabled while AutoMail is selected."
            ResetToolStripMenuItem.Enabled = False
        Else
            setup.AutoCB2.Checked = False
            AutoCB1.BackColor = My.Settings.WinBack
            AutoCB1.ForeColor = My.Settings.WinText
            SetupToolStripMenuItem.Enabled = True
            SetupToolStripMenuItem.Text = "Setup"
            ResetToolStripMenuItem.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks before closing unless a settings reset or a missing logs folder is the reason. With
    ''' automatic mail on, the question warns that no mail will go out. Answering No cancels the
    ''' close.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If reset <> "Yes" Then
            If pplogs Is Nothing Then
            ElseIf My.Settings.mailsend = True Then
                Dim result1 As DialogResult = MessageBox.Show("You have Auto Mail enabled, if you exit no emails will be sent?", "Exit PlanePlotter Report Viewer?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result1 = DialogResult.Yes Then
                ElseIf result1 = DialogResult.No Then
                    e.Cancel = True
                End If
            Else
                Dim result As DialogResult = MessageBox.Show("Are you sure you want to close PlanePlotter Report Viewer?", "Exit PlanePlotter Report Viewer?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = DialogResult.Yes Then
                ElseIf result = DialogResult.No Then
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' With totray set, minimising hides the form; the tray icon's double-click restores it.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        If My.Settings.totray Then
            If Me.WindowState = FormWindowState.Minimized Then
                Me.Hide()
            End If
        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(ByVal Sender As Object, ByVal e As EventArgs) Handles NotifyIcon1.DoubleClick
        Me.Show()
        WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Checks the scheduled mail each time the clock text changes. The HH:mm:ss text must match
    ''' sendtime exactly: a sendtime of 07:30:00 fires only while the label shows "07:30:00".
    ''' Yesterday's report must also exist under comms.LogDirectory; otherwise the status bar names
    ''' the missing file.
    ''' </summary>
    Private Sub Label4_TextChanged(sender As Object, e As EventArgs) Handles Label4.TextChanged
        If My.Settings.mailsend = True Then
            Dim autorepname As String = "pp_report" & Format(Now.AddDays(-1), "yyyyMMdd") & "00.sqb"
            If Label4.Text = My.Settings.sendtime.ToString("HH:mm:ss") Then
                If System.IO.File.Exists(comms.LogDirectory & autorepname) Then
                    AutoMailBG.RunWorkerAsync("All")
                    Exit Sub
                Else : statuslab.Text = autorepname & " Not Found"
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' TimeOfDay is formatted to the same HH:mm:ss pattern that Label4_TextChanged compares with.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Label4.Text = TimeOfDay.ToString("HH:mm:ss")
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens a donation page in the browser through MonoShell.Open.
    ''' </summary>
    Private Sub DonateBut_Click(sender As Object, e As EventArgs) Handles DonateBut.Click
        MonoShell.Open("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=PAYPAL_BUSINESS_ID&lc=GB&item_name=PlanePlotter%20Log%20Viewer&item_number=PlanePlotter%20Log%20Viewer&currency_code=GBP&bn=PP%2dDonationsBF%3abtn_donate_SM%2egif%3aNonHosted")
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        About.ShowDialog()

    End Sub

    ''' <summary>
    ''' Builds a prefix match on the column chosen in ComboBox1: "Registration" with text AB gives
    ''' "Reg Like'AB%'". Because every dt column is text, "First Alt" with 35 matches both 35000 and
    ''' 350. With "Select" or any unlisted choice, the filter is left as it was.
    ''' </summary>
    Private Sub Filter1_TextChanged(sender As Object, e As EventArgs) Handles Filter1.TextChanged
        ' An apostrophe is doubled, so the text stays one quoted value in the filter expression.
        Dim filtertext As String = Filter1.Text.Replace("'", "''")

        If ComboBox1.Text = "HexCode" Then
            PPData.Filter = "HexCode Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Callsign" Then
            PPData.Filter = "Callsign Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Registration" Then
            PPData.Filter = "Reg Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Type" Then
            PPData.Filter = "Type Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Operator" Then
            PPData.Filter = "Op Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Route" Then
            PPData.Filter = "Route Like'" & filtertext & "%'"

        ElseIf ComboBox1.Text = "First Alt" Then
            PPData.Filter = "FirstAlt Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Last Alt" Then
            PPData.Filter = "LastAlt Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "First Squawk" Then
            PPData.Filter = "FirstSquawk Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Last Squawk" Then
            PPData.Filter = "LastSquawk Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "First Time" Then
            PPData.Filter = "FirstTime Like'" & filtertext & "%'"
        ElseIf ComboBox1.Text = "Last Time" Then
            PPData.Filter = "LastTime Like'" & filtertext & "%'"
        End If
        ' Setting Filter has already raised DataBindingComplete, which coloured FilterBut by row
        ' count. These lines then recolour it by whether any text is typed.
        If Filter1.Text.Length > 0 Then
            FilterBut.BackColor = My.Settings.intcolour
            FilterBut.ForeColor = My.Settings.inttextcolour
        Else : FilterBut.ForeColor = My.Settings.WinText
            FilterBut.BackColor = My.Settings.WinBack
        End If
        gridcolour()
    End Sub

    ''' <summary>
    ''' Operator filtering needs the Op column, which is filled only when IncOps is ticked.
    ''' Resetting the text to "Select" raises this handler again, which then passes.
    ''' </summary>
    Private Sub ComboBox1_TextChanged(sender As Object, e As EventArgs) Handles ComboBox1.TextChanged
        If ComboBox1.Text = "Operator" And IncOps.Checked = False Then
            MsgBox("Operator not ticked", MsgBoxStyle.Critical)
            ComboBox1.Text = "Select"
        End If
    End Sub

    ''' <summary>
    ''' Hex codes, registrations and types are typed in upper case, so typing is forced to upper
    ''' case for them.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        If ComboBox1.Text = "HexCode" Or ComboBox1.Text = "Registration" Or ComboBox1.Text = "Type" Then : Filter1.CharacterCasing = CharacterCasing.Upper
        Else : Filter1.CharacterCasing = CharacterCasing.Normal
        End If

    End Sub

    ''' <summary>
    ''' Shows or hides the filter panel, inverting FilterBut's colours while it is open.
    ''' </summary>
    Private Sub FilterBut_Click(sender As Object, e As EventArgs) Handles FilterBut.Click
        If FilterBox.Visible Then
            FilterBox.Visible = False
            FilterBut.BackColor = My.Settings.WinBack
            FilterBut.ForeColor = My.Settings.WinText
        Else
            FilterBox.Visible = True
            FilterBut.BackColor = My.Settings.WinText
            FilterBut.ForeColor = My.Settings.WinBack
        End If
    End Sub

    ''' <summary>
    ''' Clears every filter. The combo box is reset before the text, so the Filter1_TextChanged
    ''' raised by clearing the text builds no LIKE filter. Unchecking the three boxes raises their
    ''' handlers too.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ComboBox1.Text = "Select"
        Filter1.Text = ""
        PPData.Filter = ""
        EmerCB.Checked = False
        IntCB.Checked = False
        IntCB.BackColor = DefaultBackColor
        IntCB.ForeColor = DefaultForeColor
        NORegCB.Checked = False
        NORegCB.BackColor = DefaultBackColor
        NORegCB.ForeColor = DefaultForeColor
        EmerCB.BackColor = DefaultBackColor
        EmerCB.ForeColor = DefaultForeColor
    End Sub

    ''' <summary>
    ''' Same reset as Button1_Click, except that IntCB and NORegCB keep their text colours and
    ''' EmerCB's text takes SystemColors.ControlText.
    ''' </summary>
    Private Sub ClearFilter_Click(sender As Object, e As EventArgs) Handles ClearFilter.Click
        ComboBox1.Text = "Select"
        Filter1.Text = ""
        PPData.Filter = ""
        EmerCB.Checked = False
        IntCB.Checked = False
        IntCB.BackColor = DefaultBackColor
        NORegCB.Checked = False
        NORegCB.BackColor = DefaultBackColor

        EmerCB.BackColor = DefaultBackColor
        EmerCB.ForeColor = SystemColors.ControlText
    End Sub

    ''' <summary>
    ''' Rebinding recreates the grid rows, so gridcolour runs here. FilterBut shows the interest
    ''' colours whenever the grid row count differs from dt: 120 rows in dt with 8 visible counts as
    ''' filtered.
    ''' </summary>
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete

        If DataGridView1.RowCount = dt.Rows.Count Then  ' data unfiltered
            FilterBut.ForeColor = My.Settings.WinText
            FilterBut.BackColor = My.Settings.WinBack
        Else
            FilterBut.ForeColor = My.Settings.inttextcolour
            FilterBut.BackColor = My.Settings.intcolour
        End If
        gridcolour()
    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        If DataGridView1.DataSource Is Nothing Then
            ' Don't let the user try to filter if there is no data.
            ' Also, reset the filter indicator on the column
            ' if there is no data.
            DataGridViewAutoFilterColumnHeaderCell.RemoveFilter(DataGridView1)
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row as labelled lines. The operator is looked up again with GetOp, so it
    ''' is present even when the Op column was not filled.
    ''' </summary>
    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        If IsNothing(DataGridView1.CurrentRow) Then Exit Sub
        Dim hex As String = DataGridView1.CurrentRow.Cells("HexCode").Value.ToString
        My.Computer.Clipboard.SetText("Hex: " & hex & vbNewLine & "Reg: " & DataGridView1.CurrentRow.Cells("Reg").Value.ToString & vbNewLine &
"Type: " & DataGridView1.CurrentRow.Cells("Type").Value.ToString & vbNewLine & "Callsign: " &
DataGridView1.CurrentRow.Cells("Callsign").Value.ToString & vbNewLine & "Operator: " & GetOp(hex) &
vbNewLine & "First Alt: " & DataGridView1.CurrentRow.Cells("FirstAlt").Value.ToString & " Last Alt: " & DataGridView1.CurrentRow.Cells("LastAlt").Value.ToString & vbNewLine &
"First Squawk: " & DataGridView1.CurrentRow.Cells("FirstSquawk").Value.ToString & " Last Squawk: " & DataGridView1.CurrentRow.Cells("LastSquawk").Value.ToString &
vbNewLine & "First Time: " & DataGridView1.CurrentRow.Cells("FirstTime").Value.ToString & " Last Time: " & DataGridView1.CurrentRow.Cells("LastTime").Value.ToString)

    End Sub

    ''' <summary>
    ''' Builds dtauto from yesterday's report for the scheduled mail, using the same query choice
    ''' and row conversion as BackgroundWorker1_DoWork. It differs in always storing long times,
    ''' reporting no progress and choosing the operator by AMOp. The file name is pp_report,
    ''' yesterday as yyyyMMdd, then "00.sqb", matching what Label4_TextChanged checked for.
    ''' </summary>
    Private Sub AutoMailBG_DoWork(sender As Object, e As DoWorkEventArgs) Handles AutoMailBG.DoWork
        Try
            Dim autorepname As String = "pp_report" & Format(Now.AddDays(-1), "yyyyMMdd") & "00.sqb"
            ' dtauto is emptied first, so rows from a previous run never reach this mail.
            dtauto.Rows.Clear()
            Dim arg As String = e.Argument.ToString()

            If arg = "All" Then
                If My.Settings.FirstLastTimes = True Then
                    arg = "select * from PPreport WHERE flightid NOT LIKE '%?%' and flightid NOT LIKE 'XX%' and firsttime <> lasttime order by lasttime desc"
                Else
                    arg = "select * from PPreport WHERE flightid NOT LIKE '%?%' and flightid NOT LIKE 'XX%' order by lasttime desc"
                End If
            End If
            autorepname = "pp_report" & Format(Now.AddDays(-1), "yyyyMMdd") & "00.sqb"
            ' The scheduled mail always reads yesterday's report from the logs folder, independent
            ' of whatever file is loaded in the grid, and keeps its day apart from reportTime.
            autoreportTime = comms.UnixToDate(GetDate("SELECT lasttime FROM PPreport order by lasttime desc limit 1", comms.LogDirectory & autorepname))

            ' The path joins comms.LogDirectory and the file name directly, as the existence check
            ' in Label4_TextChanged does.
            Using sqliteConn As New SQLiteConnection("Data Source=" & comms.LogDirectory & autorepname & ";")
                Using sqliteCmd As New SQLiteCommand(arg, sqliteConn)
                    sqliteConn.Open()
                    Try
                        Dim myReader As SQLiteDataReader = sqliteCmd.ExecuteReader()
                        While myReader.Read()

                            If AutoMailBG.CancellationPending Then
                                e.Cancel = True
                                Exit While
                            End If

                            Dim fields() As String = myReader("flightid").ToString.Split(";"c)
                            Dim hexcode As String = fields(0)
                            Dim flsq = CInt(myReader("firstsquawk").ToString())
                            Dim firstsquawk As String = Microsoft.VisualBasic.Right("0000" & flsq.ToString, 4)
                            Dim llsq = CInt(myReader("lastsquawk").ToString())
                            Dim lastsquawk As String = Microsoft.VisualBasic.Right("0000" & llsq.ToString, 4)

                            Dim callsign As String
                            If fields(1).Length = 0 Or fields(1) = "@@@@@@@@" Then : callsign = "--------"
                            Else
                                callsign = fields(1)
                            End If
                            Dim Reg As String
                            Dim Op As String = ""
                            If fields(2).Length = 0 Then : Reg = "--------"
                            Else : Reg = fields(2)
                                ' Op is filled only when AMOp is set, as the mailed Operator column
                                ' follows AMOp.
                                If My.Settings.AMOp = True Then : Op = GetOp(hexcode) : End If
                            End If
                            Dim type As String
                            If myReader("type").ToString.Length = 0 Then : type = "----"
                            Else : type = myReader("type").ToString
                            End If
                            Dim firstalt As Integer
                            Dim lastalt As Integer
                            If myReader("firstalt").ToString.Length = 0 Then : firstalt = 0
                            Else : firstalt = myReader("firstalt")
                            End If
                            If myReader("lastalt").ToString.Length = 0 Then : lastalt = 0
                            Else : lastalt = myReader("lastalt")
                            End If
                            Dim intval As Integer = CInt(myReader("interested").ToString())
                            Dim Interested As String
                            If intval = 1 Then
                                Interested = "Yes"
                            Else
                                Interested = "No"
                            End If
                            Dim route As String
                            If myReader("route").ToString.Length = 0 Then : route = "--------"
                            Else
                                route = myReader("route").ToString
                            End If
                            Dim listedfirsttime = comms.UnixToTime(myReader("firsttime").ToString, "Long")
                            Dim lastlistedtime = comms.UnixToTime(myReader("lasttime").ToString, "Long")

                            Dim lasttimestring() As String = lastlistedtime.Split(" "c)

                            'People dont want records showing that didn't last the day out!
                            ' So add rows that the lastime = reportday!
                            If lasttimestring(0) = autoreportTime Then
                                Dim row As DataRow
                                row = dtauto.NewRow()

                                row("HexCode") = hexcode
                                row("Callsign") = callsign
                                row("Reg") = Reg
                                row("Type") = type
                                row("Op") = Op
                                row("Int") = Interested
                                row("Route") = route
                                row("FirstAlt") = firstalt
                                row("LastAlt") = lastalt
                                row("FirstSquawk") = firstsquawk
                                row("LastSquawk") = lastsquawk
                                ' Long times are always stored here; the shorttime setting applies
                                ' only to the grid.
                                row("FirstTime") = listedfirsttime
                                row("LastTime") = lastlistedtime

                                dtauto.Rows.Add(row)
                            End If
                        End While
                        myReader.Dispose()
                        sqliteConn.Close()

                    Catch ex As SQLiteException
                        MessageBox.Show("There was an error accessing your data. " & "DETAIL: " & ex.ToString)
                    End Try

                End Using
            End Using
            ' With AutoRescan set, unknown registrations are looked up again before the mail
            ' counts them.
            If My.Settings.AutoRescan = True Then
                ReScan("Auto")
            End If
        Catch ex As Exception
            ' The rows read before the error are dropped, so no part of the report is mailed as if whole.
            dtauto.Rows.Clear()
            Invoke(New MethodInvoker(Sub() MsgBox(ex.ToString)))
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the scheduled read. An empty dtauto, whether from an empty day or an error, sends
    ''' nothing. Otherwise it composes the body from dtauto and hands it to comms.sendmail with
    ''' "No".
    ''' </summary>
    Private Sub AutoMailBG_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles AutoMailBG.RunWorkerCompleted

        If dtauto.Rows.Count > 0 Then
            Dim autocount As Integer = dtauto.Rows.Count
            'calculate the unique hexcodes
            Dim autohex As Integer = dtauto.DefaultView.ToTable(True, "HexCode").Rows.Count
            ' Example: dtauto rows with hex A, A, B and Reg .NO-REG, REG1, .NO-REG give Total
            ' Flights 3, Unique Hex 2, Unknowns 2.
            Dim autonoreg As Integer = dtauto.Select("Reg = '.NO-REG'").Length
            Dim sb As New StringBuilder
            sb.AppendLine("PlanePlotter Log from " & My.Settings.maillocation & " for " & autoreportTime & " Times are UTC")
            sb.AppendLine("Location: " & My.Settings.maillocation & ", Author: " & My.Settings.mailname & ", Receiver:  " & My.Settings.receiver)
            sb.AppendLine()
            sb.AppendLine("Created with Alex Samples PlanePlotter Report Viewer " & progver)
            sb.AppendLine("Download From: http://www.viewer-author.example/planeplotter/ppreportviewer.php")
            sb.AppendLine()
            sb.AppendLine("Total Flights: " & autocount & " Unique Hex: " & autohex & " Unknowns: " & autonoreg)
            sb.AppendLine("-----------------------------------")
            sb.AppendLine()
            ' The Operator and Route columns follow the AMOp and AMRoute settings, not the grid's
            ' checkboxes. The header and the rows test the same settings, so they stay aligned.
            sb.Append("HexCode  Callsign  Reg  Type  ")
            If My.Settings.AMOp = True Then
                sb.Append("Operator  ")
            End If
            If My.Settings.AMRoute = True Then
                sb.Append("Route  ")
            End If
            sb.Append("F\Alt  L\Alt  F\Sqk  L\Sqk  F\Time  L\Time")
            sb.AppendLine()
            Dim x As Integer
            Dim i As Integer = dtauto.Rows.Count - 1
            ' Each row's fields are joined with single spaces and end in a tab, as in the manual
            ' mail.
            For x = 0 To i
                Dim reportsend As String
                reportsend = (dtauto.Rows(x)("HexCode").ToString + " " +
                                           dtauto.Rows(x)("Callsign").ToString + " " + dtauto.Rows(x)("Reg").ToString + " " +
                                           dtauto.Rows(x)("Type").ToString + " ")
                If My.Settings.AMOp = True Then
                    reportsend = reportsend + (dtauto.Rows(x)("Op").ToString + " ")
                End If
                If My.Settings.AMRoute = True Then
                    reportsend = reportsend + (dtauto.Rows(x)("Route").ToString + " ")
                End If
                reportsend = reportsend + (dtauto.Rows(x)("FirstAlt").ToString + " " +
                               dtauto.Rows(x)("LastAlt").ToString + " " + dtauto.Rows(x)("FirstSquawk").ToString + " " + dtauto.Rows(x)("LastSquawk").ToString + " " + dtauto.Rows(x)("FirstTime").ToString + " " + dtauto.Rows(x)("LastTime").ToString + vbTab)

                sb.AppendLine(reportsend)
            Next

            comms.sendmail(sb.ToString, "No")
            Me.Cursor = Cursors.Default
            sb = Nothing
        End If
        dtauto.Dispose()
    End Sub

    ''' <summary>
    ''' Shows only interested rows. The other two boxes are unchecked first, and their handlers set
    ''' the filter to empty. This handler sets its own filter last, so it is the one that holds, and
    ''' it replaces any text filter.
    ''' </summary>
    Private Sub IntCB_CheckedChanged(sender As Object, e As EventArgs) Handles IntCB.CheckedChanged
        If IntCB.Checked = True Then
            NORegCB.Checked = False
            EmerCB.Checked = False
            IntCB.BackColor = My.Settings.intcolour
            IntCB.ForeColor = My.Settings.inttextcolour
            Me.Cursor = Cursors.WaitCursor
            PPData.Filter = "Int ='Yes'"
            Me.Cursor = Cursors.Default
        Else : Me.Cursor = Cursors.WaitCursor
            PPData.Filter = ""
            Me.Cursor = Cursors.Default

            IntCB.ForeColor = DefaultForeColor

            IntCB.BackColor = DefaultBackColor
        End If

    End Sub

    ''' <summary>
    ''' After Shift has switched the caption to "Rescan", a click reruns ReScan on dt and restores
    ''' the caption instead of filtering; the Checked state still flips. Otherwise it filters to
    ''' .NO-REG rows, in the same order of steps as IntCB.
    ''' </summary>
    Private Sub NORegCB_CheckedChanged(sender As Object, e As EventArgs) Handles NORegCB.CheckedChanged
        If NORegCB.Text = "Rescan" Then
            ReScan("Man")
            NORegCB.Text = "No-Reg"
        Else
            If NORegCB.Checked = True Then
                IntCB.Checked = False
                EmerCB.Checked = False
                NORegCB.BackColor = My.Settings.intcolour
                NORegCB.ForeColor = My.Settings.inttextcolour
                Me.Cursor = Cursors.WaitCursor
                PPData.Filter = "Reg ='.NO-REG'"
                Me.Cursor = Cursors.Default
            Else : Me.Cursor = Cursors.WaitCursor
                PPData.Filter = ""
                Me.Cursor = Cursors.Default
                NORegCB.ForeColor = DefaultForeColor
                NORegCB.BackColor = DefaultBackColor
            End If
        End If


    End Sub

    ''' <summary>
    ''' Shows rows with an emergency squawk in either position, matching the four-digit text the
    ''' loaders store. The other boxes are unchecked in the same order as in IntCB.
    ''' </summary>
    Private Sub EmerCB_CheckedChanged(sender As Object, e As EventArgs) Handles EmerCB.CheckedChanged
        If EmerCB.Checked = True Then
            IntCB.Checked = False
            NORegCB.Checked = False
            EmerCB.BackColor = My.Settings.emercolour
            EmerCB.ForeColor = My.Settings.emertextcolour
            Me.Cursor = Cursors.WaitCursor
            PPData.Filter = "FirstSquawk ='7700' or lastsquawk = '7700' or firstsquawk = '7600' or lastsquawk = '7600' or firstsquawk = '7500' or lastsquawk = '7500'"
            Me.Cursor = Cursors.Default
        Else : Me.Cursor = Cursors.WaitCursor
            PPData.Filter = ""
            Me.Cursor = Cursors.Default
            EmerCB.BackColor = DefaultBackColor
            EmerCB.ForeColor = DefaultForeColor
        End If

    End Sub

    ''' <summary>
    ''' Filters the grid to rows equal to the current cell. It uses the column's DataPropertyName,
    ''' which is the dt column the filter must name: a current cell of B738 under Type gives "Type =
    ''' 'B738'". Apostrophes are doubled so the value stays one quoted string.
    ''' </summary>
    Private Sub GetDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GetDataToolStripMenuItem.Click

        'This is how you can return a value of the current row of the selected column
        If IsNothing(DataGridView1.CurrentRow) Then
            GetDataToolStripMenuItem.Text = "Nor Row Selected"
            Exit Sub

        End If

        Dim col As String = DataGridView1.Columns(DataGridView1.CurrentCell.ColumnIndex).DataPropertyName
        Dim val As String = DataGridView1.CurrentCell.Value.ToString
        PPData.Filter = col & " = '" & val.Replace("'", "''") & "'"
    End Sub

    ''' <summary>
    ''' Keeps the context menu caption in step with the clicked cell, building for example "Display
    ''' all B738 Type" from the value and the header text.
    ''' </summary>
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        If DataGridView1.RowCount > 0 Then
            Dim col As String = DataGridView1.Columns(DataGridView1.CurrentCell.ColumnIndex).HeaderText
            Dim val As String = DataGridView1.CurrentCell.Value.ToString
            If DataGridView1.CurrentRow.Index >= 0 Then
                GetDataToolStripMenuItem.Text = "Display all " & val & " " & col
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If e.RowIndex - 1 = 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Looks up registrations again for rows still marked .NO-REG. "Man" works on dt and refreshes
    ''' the labels, "Auto" works on dtauto and touches no controls, and any other value does
    ''' nothing. Each lookup opens its own aircraft database connection.
    ''' </summary>
    Private Sub ReScan(ByVal dtTab As String)
        If dtTab = "Man" Then
            If dt.Rows.Count >= 0 Then
                Dim n As Integer = 0
                Dim i As Integer = dt.Rows.Count - 1
                While n <= i
                    Dim reg As String
                    Dim type As String
                    Dim hexcode As String
                    If dt.Rows(n)("Reg").ToString = ".NO-REG" Then
                        hexcode = dt.Rows(n)("HexCode").ToString

                        ' Any answer but "--------" is written into Reg at index 2, and the type
                        ' is refreshed. GetReg's ".NO-REG" for an empty registration is written
                        ' back unchanged, so the row stays an unknown. Example: a row whose hex
                        ' has registration REG1 in the aircraft database becomes REG1 with that
                        ' database's type code.
                        reg = GetReg(hexcode)
                        If reg <> "--------" Then
                            dt.Rows(n).Item(2) = reg
                            type = GetICAOType(hexcode)
                            dt.Rows(n)("Type") = type
                        Else : dt.Rows(n).Item(2) = ".NO-REG"
                        End If
                    End If
                    n = n + 1
                End While
                Setlables()
            End If
        ElseIf dtTab = "Auto" Then
            If dtauto.Rows.Count >= 0 Then
                Dim n As Integer = 0
                Dim i As Integer = dtauto.Rows.Count - 1
                While n <= i
                    Dim reg As String
                    Dim type As String
                    Dim hexcode As String
                    If dtauto.Rows(n)("Reg").ToString = ".NO-REG" Then
                        hexcode = dtauto.Rows(n)("HexCode").ToString

                        reg = GetReg(hexcode)
                        If reg <> "--------" Then
                            dtauto.Rows(n).Item(2) = reg
                            type = GetICAOType(hexcode)
                            dtauto.Rows(n)("Type") = type
                        Else : dtauto.Rows(n).Item(2) = ".NO-REG"
                        End If
                    End If
                    n = n + 1
                End While
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shift flips NORegCB between its filter caption and "Rescan". Holding Shift repeats KeyDown,
    ''' which flips the caption again on each repeat.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ShiftKey Then
            If NORegCB.Text = "No-Reg" Then
                NORegCB.Text = "Rescan"
            Else
                NORegCB.Text = "No-Reg"
            End If
        End If
    End Sub

End Class
