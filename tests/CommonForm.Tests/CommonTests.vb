Imports CommonForm

Public Class CommonTests

    <Fact>
    Public Sub SaveTxtFileAppendsOrReplacesLines()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"), "log.csv")
        CommonClass.SaveTxtFile(path, "head", True)
        CommonClass.SaveTxtFile(path, "line", True)
        Assert.Equal(New String() {"head", "line"}, IO.File.ReadAllLines(path))
        CommonClass.SaveTxtFile(path, "new", False)
        Assert.Equal(New String() {"new"}, IO.File.ReadAllLines(path))
        IO.Directory.Delete(IO.Path.GetDirectoryName(path), True)
    End Sub

End Class
