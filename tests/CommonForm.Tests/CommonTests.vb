Imports CommonForm

Public Class CommonTests

    <Fact>
    Public Sub SelectedOptionBytesAreTheCheckedRowsIds()
        Using grid As New DataGridView()
            Dim list As New CheckedListBox_DataGridView()
            list.Init(grid)
            list.AddItem(grid, 3, "three", True)
            list.AddItem(grid, 5, "five")
            list.AddItem(grid, 9, "nine", True)
            Assert.Equal(New Byte() {3, 9}, CommonFunctions.GetSelectedOptionBytes(grid))
        End Using
    End Sub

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
