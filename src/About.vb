''' <summary>
''' Shows the program's name, version and release date.
''' </summary>
Public Class About
    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "About " & Form1.progname
        NameLab.Text = Form1.progname
        VersionLab.Text = Form1.progver.Trim()
        DateLab.Text = "Released" & Form1.reldate
    End Sub

    Private Sub OKBut_Click(sender As Object, e As EventArgs) Handles OKBut.Click
        Close()
    End Sub
End Class
