''' <summary>
''' Starts the program in process and checks that the main window's title ends with its version and
''' that the file counts button shows the report and log counts.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowShowsVersionAndFileCounts()
        App.Start()
        Assert.EndsWith("Ver 2.6", Ui.Run(Function() Main.Text).TrimEnd())
        Assert.Equal("File counts: Sqb: 2 Logs: 1", Ui.Run(Function() Main.RepCountBut.Text))
    End Sub
End Class
