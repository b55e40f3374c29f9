Imports CommonLibrary

Public Class ValidationTests

    ''' <summary>
    ''' A 21-character value, an empty value and one with a space are all expected to fail; "user01"
    ''' passes.
    ''' </summary>
    <Theory>
    <InlineData("user01", True)>
    <InlineData("123456789012345678901", False)>
    <InlineData("", False)>
    <InlineData("user 01", False)>
    Public Sub UserIdRule(value As String, expected As Boolean)
        Assert.Equal(expected, Validation.IsUserId(value))
    End Sub

    ''' <summary>
    ''' Thirteen characters, empty text and an embedded space fail, while "p@ss#1" shows that
    ''' symbols are accepted.
    ''' </summary>
    <Theory>
    <InlineData("p@ss#1", True)>
    <InlineData("1234567890123", False)>
    <InlineData("", False)>
    <InlineData("pa ss", False)>
    Public Sub PasswordRule(value As String, expected As Boolean)
        Assert.Equal(expected, Validation.IsUserPassword(value))
    End Sub

    <Theory>
    <InlineData("1001", True)>
    <InlineData("Software", False)>
    Public Sub NumericRule(value As String, expected As Boolean)
        Assert.Equal(expected, Validation.IsNumeric(value))
    End Sub

    <Fact>
    Public Sub RunningProcessIsCountedByNameWithOrWithoutExe()
        Dim self As String = Process.GetCurrentProcess().ProcessName
        Dim exeName As String = ""
        ' The current process is always running, so the count is at least 1 even though
        ' ProcessName carries no ".exe". exeName comes back as the name with ".exe" added.
        Assert.True(Validation.IsProcessNameRunningEx(self & ".exe", "", exeName) >= 1)
        Assert.Equal(self & ".exe", exeName)
        Assert.Equal(0, Validation.IsProcessNameRunningEx("no-such-process-here", "", exeName))
    End Sub

End Class
