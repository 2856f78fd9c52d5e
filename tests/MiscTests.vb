Public Class MiscTests

    <Fact>
    Public Sub GetPathGivesTheTextBeforeTheLastBackslash()
        Assert.Equal("C:\logs", Global.TXTEVTVWR.Misc.GetPath("C:\logs\app.csv"))
        Assert.Equal("", Global.TXTEVTVWR.Misc.GetPath("app.csv"))
        Assert.Equal("", Global.TXTEVTVWR.Misc.GetPath("\app.csv"))
    End Sub

End Class
