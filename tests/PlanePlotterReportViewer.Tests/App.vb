Imports System.Data.SQLite

''' <summary>
''' The program as a person starts it: the host's registry values pointing at a logs folder and an
''' aircraft database, then the main form's default instance shown on the forms' thread.
''' </summary>
Friend Module App
    Public ReadOnly Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "viewer-tests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Logs As String = IO.Path.Combine(Root, "logs") & IO.Path.DirectorySeparatorChar
    Public ReadOnly Sbs As String = IO.Path.Combine(Root, "sbs") & IO.Path.DirectorySeparatorChar
    ''' <summary>Yesterday (UTC) at noon, the report day of the report AutoMail reads.</summary>
    Public ReadOnly Noon As Date = Date.UtcNow.Date.AddDays(-1).AddHours(12)
    Public ReadOnly YesterdayReport As String = Logs & "pp_report" & Format(Now.AddDays(-1), "yyyyMMdd") & "00.sqb"
    Private started As Boolean

    ''' <summary>The main form's default instance; call it on the forms' thread.</summary>
    Public ReadOnly Property Main As Form1
        Get
            Return Global.PlanePlotter_Report_Viewer.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>The program's own settings.</summary>
    Public ReadOnly Property Settings As Global.PlanePlotter_Report_Viewer.My.MySettings
        Get
            Return Global.PlanePlotter_Report_Viewer.My.MySettings.Default
        End Get
    End Property

    ''' <summary>Drops a file on the main window's path box; call it on the forms' thread.</summary>
    Public Sub Drop(path As String)
        Dim args As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.DBPathBox, {args})
    End Sub

    ''' <summary>Drops the report on the main window and loads it with Full Log.</summary>
    Public Sub LoadReport(Optional path As String = Nothing)
        Start()
        Ui.Run(Sub() Drop(If(path, YesterdayReport)))
        Ui.Run(Sub() Main.FullLogBut.PerformClick())
        Ui.WaitUntil(Function() Not Main.BackgroundWorker1.IsBusy AndAlso Main.MainGB.Enabled)
    End Sub

    ''' <summary>The grid's rows as shown, each cell by column name.</summary>
    Public Function Rows() As List(Of Dictionary(Of String, String))
        Return Ui.Run(Function() Main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(
            Function(r) Main.DataGridView1.Columns.Cast(Of DataGridViewColumn)().ToDictionary(Function(c) c.Name, Function(c) r.Cells(c.Index).Value.ToString())).ToList())
    End Function

    ''' <summary>Waits until the program has handed target to the shell (the recording xdg-open).</summary>
    Public Sub WaitForShell(target As String)
        Dim log = Environment.GetEnvironmentVariable("SHELL_LOG")
        Ui.WaitUntil(Function() IO.File.Exists(log) AndAlso IO.File.ReadAllLines(log).Contains(target), 10)
    End Sub

    ''' <summary>The value of a setting as the program stored it in its user.config.</summary>
    Public Function Stored(name As String) As String
        Dim config = IO.Directory.GetFiles(Environment.GetEnvironmentVariable("HOME") & "/.local/share", "user.config", IO.SearchOption.AllDirectories).
            Single(Function(f) f.Contains("xunit.console"))
        Dim setting = Xml.Linq.XDocument.Load(config).Descendants("setting").SingleOrDefault(Function(e) e.Attribute("name").Value = name)
        Return setting?.Element("value").Value
    End Function

    ''' <summary>Calls a control's protected On... method, as the input it stands for would.</summary>
    Public Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    Public Function Unix(time As Date) As Long
        Return CLng((time - New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds)
    End Function

    ''' <summary>Writes a report with one row for each flight: flightid, type, interested, route,
    ''' firstalt, lastalt, firstsquawk, lastsquawk, firsttime, lasttime.</summary>
    Public Sub MakeReport(path As String, ParamArray flights As Object()())
        Using connection As New SQLiteConnection("Data Source=" & path & ";")
            connection.Open()
            Using create As New SQLiteCommand("CREATE TABLE PPreport (flightid TEXT, type TEXT, interested INTEGER, route TEXT, firstalt INTEGER, lastalt INTEGER, firstsquawk INTEGER, lastsquawk INTEGER, firsttime INTEGER, lasttime INTEGER)", connection)
                create.ExecuteNonQuery()
            End Using
            For Each flight In flights
                Using insert As New SQLiteCommand("INSERT INTO PPreport VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)", connection)
                    For i = 0 To 9
                        insert.Parameters.AddWithValue("@p" & i, flight(i))
                    Next
                    insert.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>The day's flights: interested, NO-REG, an emergency squawk, one seen once, one whose
    ''' last time falls on the day before, and ids the report leaves out.</summary>
    Public Function Flights() As Object()()
        Dim t = Unix(Noon)
        Return {
            New Object() {"4CA123;EIN12A;EI-ABC", "A320", 1, "EIDW-EGLL", 3000, 36000, 2101, 7700, t - 3600, t},
            New Object() {"400AAA;BAW1;G-ABCD", "B744", 0, "", 1000, 38000, 21, 21, t - 7200, t + 60},
            New Object() {"4CA999;RYR1;.NO-REG", "", 0, "", 2000, 2500, 7000, 7000, t - 50, t + 50},
            New Object() {"3C1234;;G-SEEN", "A321", 0, "EDDF-EGLL", 5000, 5000, 1000, 1000, t, t},
            New Object() {"AAAAAA;OLD1;G-OLDD", "C172", 0, "", 1000, 1000, 7000, 7000, t - 90000, t - 86400},
            New Object() {"4?????;X;Y", "", 0, "", 0, 0, 0, 0, t, t},
            New Object() {"XX0001;X;Y", "", 0, "", 0, 0, 0, 0, t, t}}
    End Function

    ''' <summary>Starts the program once: two reports and one log in the logs folder.</summary>
    Public Sub Start()
        If started Then Return
        IO.Directory.CreateDirectory(Logs)
        IO.Directory.CreateDirectory(Sbs)
        IO.Directory.CreateDirectory("Reports")
        MakeReport(YesterdayReport, Flights())
        MakeReport(Logs & "pp_report" & Format(Now.AddDays(-2), "yyyyMMdd") & "00.sqb", Flights())
        IO.File.WriteAllText(Logs & "pp_report" & Format(Now.AddDays(-2), "yyyyMMdd") & "00.log", "log")
        Using connection As New SQLiteConnection("Data Source=" & Sbs & "basestation.sqb;")
            connection.Open()
            Using create As New SQLiteCommand("CREATE TABLE Aircraft (ModeS TEXT, Registration TEXT, ICAOTypeCode TEXT, RegisteredOwners TEXT);" &
                                              "INSERT INTO Aircraft VALUES ('4CA123', 'EI-ABC', 'A320', 'Green Air');" &
                                              "INSERT INTO Aircraft VALUES ('4CA999', 'EI-XYZ', 'B738', 'Blue Air')", connection)
                create.ExecuteNonQuery()
            End Using
        End Using
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\COAA\PlanePlotter")
            key.SetValue("LogDirectory", Logs)
            key.SetValue("SBSDirectory", Sbs)
            key.Flush()
        End Using
        Ui.Run(Sub() Main.Show())
        started = True
    End Sub
End Module
