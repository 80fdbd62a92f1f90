''' <summary>The program run as its own process, as the README starts it, for the jobs that end or
''' restart it; xdotool clicks and types on its windows.</summary>
Public Class ProgramTests
    ''' <summary>
    ''' Starts the process without the shell so that HOME can be replaced, giving the program its
    ''' own settings folder. Standard output is redirected only when asked, so it can be read.
    ''' </summary>
    Private Shared Function Run(file As String, arguments As String, Optional home As String = Nothing, Optional output As Boolean = False) As Process
        Dim info As New ProcessStartInfo(file, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = output}
        If home IsNot Nothing Then info.EnvironmentVariables("HOME") = home
        Return Process.Start(info)
    End Function

    ''' <summary>Waits for a window whose title matches name and returns its id.</summary>
    Private Shared Function WindowNamed(name As String) As String
        ' timeout caps xdotool's --sync wait at 20 seconds. Only the first matching id is used, an
        ' empty id fails the test, and a 3 second pause follows before the id is returned.
        Dim search = Run("timeout", "20 xdotool search --sync --onlyvisible --name """ & name & """", output:=True)
        Dim id = search.StandardOutput.ReadToEnd().Split(ControlChars.Lf)(0).Trim()
        search.WaitForExit()
        Assert.NotEqual("", id)
        Threading.Thread.Sleep(3000)
        Return id
    End Function

    Private Shared Sub Xdotool(arguments As String)
        ' Each xdotool call comes after a 700 ms pause, and the method waits for xdotool to exit.
        Threading.Thread.Sleep(700)
        Run("xdotool", arguments).WaitForExit()
    End Sub

    Private Shared Function ProgramIds() As Integer()
        ' Keeps the /proc entries whose names are all digits, which are process ids, and whose
        ' command line names the program's executable. A process that ends during the scan makes
        ' the read throw and is skipped.
        Return IO.Directory.GetDirectories("/proc").Select(Function(d) IO.Path.GetFileName(d)).Where(Function(d) d.All(AddressOf Char.IsDigit)).
            Where(Function(d)
                      Try
                          Return IO.File.ReadAllText("/proc/" & d & "/cmdline").Contains("PlanePlotterReportViewer.exe")
                      Catch
                          Return False
                      End Try
                  End Function).Select(Function(d) CInt(d)).ToArray()
    End Function

    ''' <summary>Clicks at x, y on window until condition holds, again if a click is lost.</summary>
    Private Shared Sub ClickUntil(window As String, x As Integer, y As Integer, condition As Func(Of Boolean))
        ' Makes at most three clicks, each followed by up to 10 seconds of polling every 200 ms.
        ' No click is sent once the condition holds, and if all three are lost the final assert
        ' fails.
        For attempt = 1 To 3
            If condition() Then Exit For
            Xdotool("mousemove --window " & window & " " & x & " " & y & " click 1")
            Dim deadline = Date.Now.AddSeconds(10)
            While Not condition() AndAlso Date.Now < deadline
                Threading.Thread.Sleep(200)
            End While
        Next
        Assert.True(condition())
    End Sub

    ''' <summary>The program's one settings file under home, "" before its first save.</summary>
    Private Shared Function Config(home As String) As String
        ' A home with no settings folder gives "". The search for user.config goes to any depth,
        ' and SingleOrDefault throws if more than one file is found.
        Dim folder = home & "/.local/share/PlanePlotterReportViewer"
        If Not IO.Directory.Exists(folder) Then Return ""
        Dim file = IO.Directory.GetFiles(folder, "user.config", IO.SearchOption.AllDirectories).SingleOrDefault()
        Return If(file Is Nothing, "", IO.File.ReadAllText(file))
    End Function

    <Fact>
    Public Sub WithoutALogsFolderItSaysSoAndClosesWithoutAsking()
        ' A home with no logs folder makes the program show an Error box at start. Clicking its
        ' button must end the program within 20 seconds with no exception text in its output.
        Dim home = IO.Path.Combine(Root, "no-logs-home")
        IO.Directory.CreateDirectory(home)
        Using program = Run("mono", "PlanePlotterReportViewer.exe", home, output:=True)
            Xdotool("mousemove --window " & WindowNamed("^Error$") & " 193 80 click 1")
            Assert.True(program.WaitForExit(20000), "the program did not close")
            Assert.DoesNotContain("Exception", program.StandardOutput.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub ResetPutsEverySettingBackAndStartsTheProgramAgain()
        App.Start()
        ' The in-process main window has the same title, so it is hidden and xdotool finds only
        ' the separate program. Finally shows it again even if the reset fails.
        Ui.Run(Sub() Main.Hide())
        Try
            ResetAndRestart()
        Finally
            Ui.Run(Sub() Main.Show())
        End Try
    End Sub

    <Fact>
    Public Sub SetupOpensWholeAfterATickHasSavedTheSettings()
        App.Start()
        Dim home = IO.Path.Combine(Root, "saved-home")
        ' Only the .mono folder is copied into the new home, so the program's settings folder
        ' starts empty there.
        Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(Environment.GetEnvironmentVariable("HOME") & "/.mono", home & "/.mono")
        Ui.Run(Sub() Main.Hide())
        Using program = Run("mono", "PlanePlotterReportViewer.exe", home)
            Try
                Dim window = WindowNamed("Report Viewer Ver 2.6")
                ' The click is retried until the saved file holds incops, which shows that a tick
                ' is saved at once.
                ClickUntil(window, 230, 87, Function() Config(home).Contains("incops"))
                ' Only what the program set is stored: no setting it never set is written empty.
                Assert.DoesNotContain("<value>" & vbLf, Config(home))
                ' These two clicks go through File to Setup, and the test passes once a window
                ' whose title ends in Setup appears.
                Xdotool("mousemove --window " & window & " 19 12 click 1")
                Xdotool("mousemove --window " & window & " 63 36 click 1")
                WindowNamed("Setup$")
            Finally
                program.Kill()
                Ui.Run(Sub() Main.Show())
            End Try
        End Using
    End Sub

    Private Sub ResetAndRestart()
        ' Program processes that are already running are noted so the restarted one can be told
        ' apart.
        Dim others = ProgramIds()
        Using program = Run("mono", "PlanePlotterReportViewer.exe")
            Dim window = WindowNamed("Report Viewer Ver 2.6")
            Dim home = Environment.GetEnvironmentVariable("HOME")
            ' Routes is saved as soon as it is ticked.
            ClickUntil(window, 308, 87, Function() Config(home).Contains("<setting name=""incroutes"" serializeAs=""String"">" & vbLf & "    <value>True"))
            ' The three clicks and the answer in the Reset to Defaults? box must make the program
            ' exit. Exactly one new program process must then appear.
            Xdotool("mousemove --window " & window & " 19 12 click 1")
            Xdotool("mousemove --window " & window & " 63 65 click 1")
            Xdotool("mousemove --window " & window & " 234 67 click 1")
            Xdotool("mousemove --window " & WindowNamed("^Reset to Defaults\?$") & " 111 69 click 1")
            Assert.True(program.WaitForExit(20000), "the program did not close")
            Dim restarted = Function() ProgramIds().Except(others).ToArray()
            Ui.WaitUntil(Function() restarted().Length = 1)
            Try
                ' The text between incroutes and the next </setting> must no longer hold True. The
                ' restarted process is killed in Finally either way.
                Assert.DoesNotContain("<value>True", Config(home).Split({"incroutes"}, StringSplitOptions.None)(1).Split({"</setting>"}, StringSplitOptions.None)(0))
            Finally
                Process.GetProcessById(restarted().Single()).Kill()
            End Try
        End Using
    End Sub
End Class
