''' <summary>The quick filters, the filter box, the grid's menu, the header drop-downs and Reset.</summary>
Public Class FilterTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a freshly loaded
    ''' report. TakeBoxes drops any box texts raised while loading, so later checks see only their
    ''' own boxes.
    ''' </summary>
    Public Sub New()
        LoadReport()
        Ui.TakeBoxes()
    End Sub

    ''' <summary>
    ''' Sorts the visible rows' HexCode values so that asserts compare sets whatever the grid's
    ''' order. A filter that hides every row gives an empty array.
    ''' </summary>
    Private Shared Function Hexes() As String()
        Return App.Rows().Select(Function(r) r("HexCode")).OrderBy(Function(h) h).ToArray()
    End Function

    <Fact>
    Public Sub QuickFiltersShowOnlyTheirRowsAndClearTheOthers()
        Ui.Run(Sub() Main.IntCB.Checked = True)
        Assert.Equal({"4CA123"}, Hexes())
        ' Ticking a second quick filter unticks the first and replaces the visible rows instead of
        ' narrowing them.
        Ui.Run(Sub() Main.NORegCB.Checked = True)
        Assert.Equal({"4CA999"}, Hexes())
        Assert.False(Ui.Run(Function() Main.IntCB.Checked))
        Ui.Run(Sub() Main.EmerCB.Checked = True)
        Assert.Equal({"4CA123"}, Hexes())
        Assert.False(Ui.Run(Function() Main.NORegCB.Checked))
        ' Unticking the last ticked quick filter brings back all four rows of the report.
        Ui.Run(Sub() Main.EmerCB.Checked = False)
        Assert.Equal(4, Hexes().Length)
    End Sub

    <Fact>
    Public Sub ShiftTurnsNoRegIntoRescan()
        ' The key event is raised on the form itself. A Shift press relabels the No-Reg box as
        ' Rescan.
        Ui.Run(Sub() Raise(Main, "OnKeyDown", New KeyEventArgs(Keys.ShiftKey)))
        Assert.Equal("Rescan", Ui.Run(Function() Main.NORegCB.Text))
        ' Ticked while it reads Rescan, the box goes back to No-Reg and 4CA999 gains a
        ' registration, which leaves no NO-REG rows. It is unticked at the end so the next test
        ' starts clear.
        Ui.Run(Sub() Main.NORegCB.Checked = True)
        Assert.Equal("No-Reg", Ui.Run(Function() Main.NORegCB.Text))
        Assert.Equal("EI-XYZ", App.Rows().Single(Function(r) r("HexCode") = "4CA999")("Reg"))
        Assert.Equal("NO-REG:0", Ui.Run(Function() Main.NoReglab.Text))
        Ui.Run(Sub() Main.NORegCB.Checked = False)
    End Sub

    <Fact>
    Public Sub FilterBoxMatchesTheColumnsPrefixUntilCleared()
        Ui.Run(Sub()
                   ' The column picked in ComboBox1 and the text in Filter1 act on the grid at
                   ' once. The prefix "EI" keeps only the EI-ABC row, 4CA123.
                   Main.FilterBut.PerformClick()
                   Main.ComboBox1.Text = "Registration"
                   Main.Filter1.Text = "EI"
               End Sub)
        Assert.Equal({"4CA123"}, Hexes())
        ' Button1 clears the filter text and all four rows return. FilterBut is pressed a second
        ' time afterwards.
        Ui.Run(Sub() Main.Button1.PerformClick())
        Assert.Equal(4, Hexes().Length)
        Ui.Run(Sub() Main.FilterBut.PerformClick())
    End Sub

    <Fact>
    Public Sub GridMenuDisplaysAllOfAValueCopiesAndClears()
        Ui.Run(Sub()
                   ' The grid click reads the current cell. The menu's first item then names that
                   ' cell's value and column, here B744 Type from row 400AAA.
                   Dim row = Main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Single(Function(r) r.Cells("HexCode").Value.ToString() = "400AAA")
                   Main.DataGridView1.CurrentCell = row.Cells("Type")
                   Raise(Main.DataGridView1, "OnClick", EventArgs.Empty)
               End Sub)
        Assert.Equal("Display all B744 Type", Ui.Run(Function() Main.GetDataToolStripMenuItem.Text))
        Ui.Run(Sub() Main.GetDataToolStripMenuItem.PerformClick())
        Assert.Equal({"400AAA"}, Hexes())
        ' Copy puts the current row on the clipboard as label and value lines, Hex first and then
        ' Reg. Only that start is checked.
        Ui.Run(Sub() Main.CopyToClipboardToolStripMenuItem.PerformClick())
        Assert.StartsWith("Hex: 400AAA" & vbNewLine & "Reg: G-ABCD", Ui.Run(Function() Clipboard.GetText()))
        Ui.Run(Sub() Main.ClearFilter.PerformClick())
        Assert.Equal(4, Hexes().Length)
    End Sub

    <Fact>
    Public Sub HeaderDropDownFiltersOnAValueAndHeaderClickSorts()
        ' Row index -1 gives the header cell's rectangle. A point 8 pixels inside its right edge
        ' hits the drop-down button, and one 4 pixels in from the left hits the header text. Down,
        ' up and click are raised in the order a real click makes them.
        Dim clickHeader = Sub(column As String, onButton As Boolean)
                              Dim grid = Main.DataGridView1
                              Dim bounds = grid.GetCellDisplayRectangle(grid.Columns(column).Index, -1, False)
                              Dim x = If(onButton, bounds.Right - 8, bounds.Left + 4)
                              Dim args As New MouseEventArgs(MouseButtons.Left, 1, x, bounds.Top + bounds.Height \ 2, 0)
                              Raise(grid, "OnMouseDown", args)
                              Raise(grid, "OnMouseUp", args)
                              Raise(grid, "OnMouseClick", args)
                          End Sub
        Ui.Run(Sub() clickHeader("Type", True))
        ' The drop-down is a ListBox placed among the grid's controls. It holds (All), each
        ' distinct Type and the ---- placeholder, and both lists are compared sorted.
        Dim list = Ui.Run(Function() Main.DataGridView1.Controls.OfType(Of ListBox)().Single())
        Assert.Equal({"(All)", "A320", "A321", "B744", "----"}.OrderBy(Function(v) v), Ui.Run(Function() list.Items.Cast(Of String)().OrderBy(Function(v) v).ToArray()))
        Ui.Run(Sub()
                   list.SelectedItem = "A321"
                   ' Selecting A321 and clicking the list keeps only the single A321 flight,
                   ' 3C1234.
                   Raise(list, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
               End Sub)
        Assert.Equal({"3C1234"}, Hexes())
        Ui.Run(Sub() Main.ClearFilter.PerformClick())
        ' A click on the Reg header away from the button sorts the rows, with .NO-REG ahead of the
        ' EI and G registrations.
        Ui.Run(Sub() clickHeader("Reg", False))
        Assert.Equal({".NO-REG", "EI-ABC", "G-ABCD", "G-SEEN"}, App.Rows().Select(Function(r) r("Reg")).ToArray())
    End Sub

    <Fact>
    Public Sub ResetEmptiesTheGrid()
        Ui.Run(Sub() Main.ResetBut.PerformClick())
        Assert.Empty(App.Rows())
        Assert.Equal("Please select a report database", Ui.Run(Function() Main.statuslab.Text))
    End Sub
End Class
