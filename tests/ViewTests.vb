''' <summary>
''' Checks scrolling, sorting and copying over a grid that shows only one screenful. The scroll bar
''' value is the number of the entry in the top row, and keys, the wheel and the buttons move it.
''' Header clicks reorder the private index that maps rows to entries.
''' </summary>
Public Class ViewTests
    Inherits FormTest

    Private Function TopDescription() As String
        Return f.grid.Rows(0).Cells(7).Value
    End Function

    <Fact>
    Public Sub BrowseShowsTheEntriesAtTheScrollPosition()
        Dim rows As New List(Of String)
        For i As Integer = 1 To 100
            rows.Add(String.Format("01.02.2010,10:00:00,Src,Information,None,{0},N/A,PC,Entry {0}", i))
        Next
        CallPrivate(f, "LoadCSVFile", TempFile(".csv", rows.ToArray()), False)
        Dim shown As Integer = f.grid.Rows.Count

        f.vsb.Value = 5
        Assert.Equal("Entry 5", TopDescription())
        ' PageDown moves the top entry down by the number of rows shown, e.g. from 5 to 25 with 20
        ' rows.
        CallPrivate(f, "OnKeyDown", New KeyEventArgs(Keys.PageDown))
        Assert.Equal("Entry " & (5 + shown), TopDescription())
        ' One wheel notch away from the user (delta 120) moves back one entry.
        CallPrivate(f, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
        Assert.Equal("Entry " & (4 + shown), TopDescription())
        CallPrivate(f, "OnKeyDown", New KeyEventArgs(Keys.End))
        Assert.Equal("Entry 100", f.txt_Description.Text)
        f.btn_Top.PerformClick()
        Assert.Equal("Entry 1", TopDescription())
        Assert.Equal("Entry 1", f.txt_Description.Text)
        f.btn_End.PerformClick()
        Assert.Equal("Entry 100", f.grid.Rows(shown - 1).Cells(7).Value)
        ' The lowest value the user can drag or click the scroll bar to.
        f.vsb.Value = f.vsb.Maximum - f.vsb.LargeChange + 1
        Assert.Equal("Entry 100", f.grid.Rows(shown - 1).Cells(7).Value)

        f.Height -= 100
        Assert.Equal(shown - 5, f.grid.Rows.Count)
        ' Shrinking by 100 pixels loses five rows, and the scroll range shrinks to match, so the
        ' last screenful still ends at entry 100.
        Assert.Equal(101 - f.grid.Rows.Count, f.vsb.Maximum - f.vsb.LargeChange + 1)
    End Sub

    <Fact>
    Public Sub HeaderClicksSortAndReverse()
        CallPrivate(f, "LoadCSVFile", TempFile(".csv",
            "03.03.2010,10:00:00,B,Warning,None,5,N/A,PC,one",
            "01.03.2010,10:00:00,A,Error,None,7,N/A,PC,two",
            "02.03.2010,10:00:00,B,Warning,None,5,N/A,PC,three",
            "04.03.2010,10:00:00,A,Error,None,5,N/A,PC,four"), False)
        ' Ties fall back to ID and date; each click flips the direction, also on another column.
        Dim expected As New Dictionary(Of Integer, Integer()()) From {
            {0, {New Integer() {2, 3, 1, 4}, New Integer() {4, 1, 3, 2}}},
            {1, {New Integer() {2, 4, 3, 1}, New Integer() {1, 3, 4, 2}}},
            {3, {New Integer() {3, 1, 4, 2}, New Integer() {2, 4, 1, 3}}},
            {4, {New Integer() {4, 2, 3, 1}, New Integer() {1, 3, 2, 4}}}}
        For Each column As Integer In expected.Keys
            For Each order As Integer() In expected(column)
                ' On the ID column, entries 1, 3 and 4 tie on ID 5 and fall back to their dates
                ' 03.03, 02.03 and 04.03, so ascending gives 3, 1, 4, 2 and the next click gives
                ' the exact reverse.
                CallPrivate(f.grid, "OnColumnHeaderMouseClick", New DataGridViewCellMouseEventArgs(column, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
                ' Slot 0 of index is skipped, so entries are numbered from 1.
                Assert.Equal(order, CType(GetPrivate(f, "index"), Integer()).Skip(1))
            Next
        Next
        Assert.Equal("four", f.grid.Rows(3).Cells(7).Value)
    End Sub

    <Fact>
    Public Sub CopyPutsTheSelectedEntryOnTheClipboard()
        CallPrivate(f, "LoadCSVFile", TempFile(".csv",
            "17.03.2010,09:36:53,Src,Error,None,1,N/A,PC1,first",
            "18.03.2010,10:00:00,Disk,Audit Failure,None,11,N/A,PC1,second"), False)
        f.grid.CurrentCell = f.grid.Rows(1).Cells(0)
        f.CopyToolStripMenuItem.PerformClick()
        ' The copied text gives time, type, ID and source on one line each, then the description
        ' below its own label.
        Assert.Equal("Time: " & CStr(New Date(2010, 3, 18, 10, 0, 0)) & vbCrLf & "Event Type: Audit Failure" & vbCrLf &
                     "Event ID: 11" & vbCrLf & "Event Source: Disk" & vbCrLf & "Description:" & vbCrLf & "second", Clipboard.GetText())
    End Sub

End Class
