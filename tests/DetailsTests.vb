''' <summary>
''' Loads two entries, double-clicks the second grid row and checks that the single details form it
''' opens shows every field of that entry.
''' </summary>
Public Class DetailsTests
    Inherits FormTest

    <Fact>
    Public Sub DoubleClickOpensDetailsWithEveryField()
        CallPrivate(f, "IdentifyCSV", TempFile(".csv",
            "17.03.2010,09:36:53,Service Control Manager,Information,None,7036,N/A,PC1,The service started.",
            "18.03.2010,10:00:00,Disk,Warning,Disk Cat,11,SYSTEM,PC2,The disk is slow."), False)
        f.grid.CurrentCell = f.grid.Rows(1).Cells(0)
        CallPrivate(f.grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 1))

        Dim d As frmDetails = Application.OpenForms.OfType(Of frmDetails)().Single()
        ' The expected time is formatted with CStr, so the comparison follows the current
        ' culture's date format.
        Assert.Equal(CStr(New Date(2010, 3, 18, 10, 0, 0)), d.txt_Time.Text)
        Assert.Equal("Warning", d.txt_Type.Text)
        Assert.Equal("11", d.txt_ID.Text)
        Assert.Equal("Disk", d.txt_Source.Text)
        Assert.Equal("Disk Cat", d.txt_Category.Text)
        Assert.Equal("SYSTEM", d.txt_User.Text)
        Assert.Equal("PC2", d.txt_Computer.Text)
        Assert.Equal("The disk is slow.", d.txt_Description.Text)
        Assert.Equal(16, d.Icon.ToBitmap().Width)

        ' The shared disposal closes only Form1, so the details form has to be closed here.
        d.Close()
    End Sub

End Class
