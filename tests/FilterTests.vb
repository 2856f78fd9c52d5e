''' <summary>
''' Checks how include, exclude and mark terms and the type mask pick and colour the rows, whether
''' they are set through the filter dialog, the context menu or the private fields directly. Every
''' test starts from the same four entries with IDs 100 to 400, sources Disk, Net, Disk and App, and
''' types Error, Warning, Information and Information.
''' </summary>
Public Class FilterTests
    Inherits FormTest

    Public Sub New()
        CallPrivate(f, "LoadCSVFile", TempFile(".csv",
            "01.03.2010,10:00:00,Disk,Error,None,100,N/A,PC,disk failure",
            "02.03.2010,10:00:00,Net,Warning,None,200,N/A,PC,slow link",
            "03.03.2010,10:00:00,Disk,Information,None,300,N/A,PC,disk ok",
            "04.03.2010,10:00:00,App,Information,None,400,N/A,PC,started"), False)
    End Sub

    ''' <summary>
    ''' The shown entries' IDs in grid order.
    ''' </summary>
    Private Function ShownIDs() As Integer()
        ' Blank filler rows below the last entry hold no Integer ID and are skipped.
        Return (From r In f.grid.Rows.Cast(Of DataGridViewRow)() Where TypeOf r.Cells(3).Value Is Integer Select CInt(r.Cells(3).Value)).ToArray()
    End Function

    Private Function RowColour(ByVal row As Integer) As Color
        Return f.grid.Rows(row).Cells(0).Style.BackColor
    End Function

    <Fact>
    Public Sub FilterDialogHidesTypesAndTermsAndMarks()
        Dim dialog As Dialog1 = Nothing
        Answer(Sub(d)
                   dialog = d
                   dialog.rdo_ON.Checked = True
                   dialog.chk_Warning.Checked = False
                   dialog.txt_Include.Text = "disk;App"
                   dialog.txt_Exclude.Text = "ok"
                   dialog.txt_Mark.Text = "400"
                   dialog.OK_Button.PerformClick()
               End Sub)
        f.FilterToolStripMenuItem.PerformClick()
        ' All types together give 31 and unchecking Warning gives 29, so Warning carries bit value
        ' 2.
        Assert.Equal(29, dialog.iFiltertype)
        Assert.True(dialog.somethingchanged)
        ' Include keeps 100, 300 and 400, exclude 'ok' drops 300 ('disk ok') and the type mask
        ' drops 200; the marked entry 400 is the green one.
        Assert.Equal({400, 100}, ShownIDs())
        Assert.Equal(Color.LightGreen, RowColour(0))
        Assert.Equal(Color.White, RowColour(1))
    End Sub

    ''' <summary>
    ''' Empty and '*' include everything, a '*' exclude hides everything, exclusion ignores case
    ''' ('OK' hides 'disk ok'), and mask 5 keeps Error and Information but drops the Warning entry
    ''' 200.
    ''' </summary>
    <Theory>
    <InlineData("*", "", 31, New Integer() {400, 300, 200, 100})>
    <InlineData("", "", 31, New Integer() {400, 300, 200, 100})>
    <InlineData("*", "*", 31, New Integer() {})>
    <InlineData("disk", "OK", 31, New Integer() {100})>
    <InlineData("*", "", 5, New Integer() {400, 300, 100})>
    Public Sub ApplyFiltersKeepsTypeAndIncludeUnlessExcluded(ByVal include As String, ByVal exclude As String, ByVal types As Integer, ByVal ids As Integer())
        SetPrivate(f, "filtertype", types)
        CallPrivate(f, "ApplyFilters", include.Split(";"c), exclude.Split(";"c))
        CallPrivate(f, "ShowFrame")
        Assert.Equal(ids, ShownIDs())
    End Sub

    <Fact>
    Public Sub ContextMenuAddsTermsAndToggles()
        ' A blank row below the last entry has nothing to toggle.
        f.grid.CurrentCell = f.grid.Rows(5).Cells(0)
        f.ThisLineToolStripMenuItem.PerformClick()
        Assert.Empty(CType(GetPrivate(f, "arrtoggle"), Collections.ArrayList))

        f.grid.CurrentCell = f.grid.Rows(1).Cells(0)
        ' Row 1 holds entry 200 here, and its ID becomes the only include term.
        f.IncludeIDToolStripMenuItem.PerformClick()
        Assert.Equal({200}, ShownIDs())

        CallPrivate(f, "RemoveFilters")
        SetPrivate(f, "filterinclude", "*")
        CallPrivate(f, "ShowFrame")
        f.grid.CurrentCell = f.grid.Rows(0).Cells(0)
        f.ExcludeSourceToolStripMenuItem.PerformClick()
        Assert.Equal({300, 200, 100}, ShownIDs())

        f.grid.CurrentCell = f.grid.Rows(1).Cells(0)
        f.MarkSourceToolStripMenuItem.PerformClick()
        Assert.Equal(Color.LightGreen, RowColour(1))
        f.MarkIDToolStripMenuItem.PerformClick()
        f.ExcludeIDToolStripMenuItem.PerformClick()
        Assert.Equal({300, 100}, ShownIDs())
        ' Include replaces the '*' term, while marks and excludes are appended with ';' in the
        ' order they were clicked.
        f.IncludeSourceToolStripMenuItem.PerformClick()
        Assert.Equal("Net;200", GetPrivate(f, "filtermark"))
        Assert.Equal("App;200", GetPrivate(f, "filterexclude"))
        Assert.Equal("Disk", GetPrivate(f, "filterinclude"))

        f.ThisLineToolStripMenuItem.PerformClick()
        ' A toggled line turns orange, and a second toggle restores white.
        Assert.Equal(Color.Orange, RowColour(1))
        f.ThisLineToolStripMenuItem.PerformClick()
        Assert.Equal(Color.White, RowColour(1))
    End Sub

End Class
