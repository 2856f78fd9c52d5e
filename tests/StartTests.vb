''' <summary>
''' Checks a fresh start with no file, which shows blank rows and restores the saved search folder,
''' and loading a CSV, which parses dates in two formats and keeps the fields in order.
''' </summary>
Public Class StartTests
    Inherits FormTest

    ''' <summary>
    ''' The first date is day.month.year and the second month/day/year; the first description holds
    ''' commas, yet it comes back whole in one cell.
    ''' </summary>
    Private Const CSV As String = "17.03.2010,09:36:53,Service Control Manager,Information,None,7036,N/A,PC1,The service entered the running state (+1 retry, C++ runtime)." & vbCrLf &
                                  "3/18/2010,10:00:00,Disk,Error,None,11,SYSTEM,PC2,The driver detected a controller error."

    <Fact>
    Public Sub StartShowsEmptyGridAndReadsLastFolder()
        f.Close()
        Global.TXTEVTVWR.My.MySettings.Default.SUCHPFAD = "/var/log"
        Using g As Form1 = ShownForm1()
            Assert.Equal("/var/log", GetPrivate(g, "sLastPath"))
            Assert.False(GetPrivate(g, "bIsLoaded"))
            Assert.True(g.grid.Rows.Count > 0)
            For Each r As DataGridViewRow In g.grid.Rows
                Assert.Null(r.Cells(0).Value)
            Next
            g.Close()
        End Using
    End Sub

    <Fact>
    Public Sub CsvFromCommandLineFillsGrid()
        CallPrivate(f, "IdentifyCSV", TempFile(".csv", CSV), False)
        With f.grid
            Assert.Equal(New Date(2010, 3, 17, 9, 36, 53), .Rows(0).Cells(0).Value)
            Assert.Equal(New Date(2010, 3, 18, 10, 0, 0), .Rows(1).Cells(0).Value)
            Assert.Equal(7036, .Rows(0).Cells(3).Value)
            Assert.Equal(11, .Rows(1).Cells(3).Value)
            Assert.Equal("Service Control Manager", .Rows(0).Cells(4).Value)
            Assert.Equal("The service entered the running state (+1 retry, C++ runtime).", .Rows(0).Cells(7).Value)
            Assert.Equal("SYSTEM", .Rows(1).Cells(5).Value)
            Assert.Equal("PC2", .Rows(1).Cells(6).Value)
            Assert.Equal("The driver detected a controller error.", .Rows(1).Cells(7).Value)
            ' Rows past the last entry hold an empty string.
            Assert.Equal("", .Rows(2).Cells(0).Value)
        End With
        ' lines starts at index 1: Information parses to type 4 and Error to type 1, and maxlines
        ' counts the two entries.
        Dim lines As Form1.TEventEntry() = GetPrivate(f, "lines")
        Assert.Equal(4, CInt(lines(1).bType))
        Assert.Equal(1, CInt(lines(2).bType))
        Assert.Equal(2, GetPrivate(f, "maxlines"))
    End Sub

End Class
