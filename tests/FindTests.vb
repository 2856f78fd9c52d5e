''' <summary>
''' Checks Ctrl+F and F3 searching over forty entries: a case-insensitive hit is selected and
''' scrolled into view, and F3 continues after the current hit and wraps around to the first one.
''' </summary>
Public Class FindTests
    Inherits FormTest

    ''' <summary>
    ''' 40 entries, more than the grid shows; entries 3 and 40 hold the search text.
    ''' </summary>
    Private Sub LoadForty()
        Dim rows As New List(Of String)
        For i As Integer = 1 To 40
            rows.Add(String.Format("01.02.2010,10:00:{0:00},Src,Information,None,{1},N/A,PC,Entry {1}{2}", i, i,
                                   If(i = 3 Or i = 40, " Comma here", "")))
        Next
        CallPrivate(f, "LoadCSVFile", TempFile(".csv", rows.ToArray()), False)
    End Sub

    Private Sub PressF3()
        CallPrivate(f, "OnKeyDown", New KeyEventArgs(Keys.F3))
    End Sub

    <Fact>
    Public Sub FindSelectsHitsAndF3WrapsIncludingTheLastScreenful()
        LoadForty()
        Answer(Sub(d)
                   d.Controls.OfType(Of TextBox)().Single().Text = "COMMA"
                   d.DialogResult = DialogResult.OK
               End Sub)
        ' &H100 is WM_KEYDOWN, delivered to ProcessCmdKey as if Ctrl+F had been typed in the grid.
        CallPrivate(f, "ProcessCmdKey", Message.Create(f.grid.Handle, &H100, IntPtr.Zero, IntPtr.Zero), Keys.Control Or Keys.F)
        Assert.Equal("Entry 3 Comma here", f.txt_Description.Text)
        Assert.Equal(3, f.vsb.Value)

        PressF3()
        Assert.Equal("Entry 40 Comma here", f.grid.SelectedRows(0).Cells(7).Value)
        Assert.Equal("Entry 40 Comma here", f.txt_Description.Text)
        ' The last hit scrolls to the final screenful: with 20 rows shown the top is entry 21, so
        ' entry 40 sits on the bottom row.
        Assert.Equal(41 - f.grid.Rows.Count, f.vsb.Value)

        PressF3()
        Assert.Equal("Entry 3 Comma here", f.txt_Description.Text)
    End Sub

    <Fact>
    Public Sub FindWithoutHitSaysNotFoundAndKeepsSelection()
        LoadForty()
        SetPrivate(f, "searchtext", "needle")
        PressF3()
        Assert.Equal({"not found"}, messages)
        Assert.Equal("Entry 1", f.txt_Description.Text)

        ' With every entry filtered out there is nothing to find.
        CallPrivate(f, "ApplyFilters", {"*"}, {"*"})
        SetPrivate(f, "searchtext", "entry")
        PressF3()
        ' "entry" matches every entry, yet nothing is found, so only entries that pass the filters
        ' are searched.
        Assert.Equal({"not found", "not found"}, messages)
    End Sub

End Class
