''' <summary>
''' Checks the path and comparison helpers of Misc, including a bare file name and a name directly
''' under the root.
''' </summary>
Public Class MiscTests

    <Fact>
    Public Sub GetPathGivesTheTextBeforeTheLastSeparator()
        Dim folder As String = Path.Combine("logs", "app")
        Assert.Equal(folder, Global.TXTEVTVWR.Misc.GetPath(Path.Combine(folder, "app.csv")))
        Assert.Equal("", Global.TXTEVTVWR.Misc.GetPath("app.csv"))
        Assert.Equal("", Global.TXTEVTVWR.Misc.GetPath(Path.DirectorySeparatorChar & "app.csv"))
    End Sub

    <Fact>
    Public Sub MaximumAndMinimumReturnTheSecondOnATie()
        Assert.Equal(3, Global.TXTEVTVWR.Misc.Maximum(3, 2))
        Assert.Equal(2, Global.TXTEVTVWR.Misc.Minimum(3, 2))
        ' On the tie of 1 and 1.0 both helpers return a Double, the type of the second argument.
        Assert.IsType(Of Double)(Global.TXTEVTVWR.Misc.Maximum(1, 1.0))
        Assert.IsType(Of Double)(Global.TXTEVTVWR.Misc.Minimum(1, 1.0))
    End Sub

End Class
