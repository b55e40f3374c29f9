Imports System.Text.RegularExpressions

Namespace CommonLibrary

    ''' <summary>
    ''' 入力値の検証
    ''' </summary>
    Public Class Validation

        ''' <summary>ユーザーID: 半角英数字と - _ . の1～20文字</summary>
        Public Shared Function IsUserId(ByVal value As String) As Boolean
            ' Nothing is rejected before the regex, which would throw on null. For example,
            ' "user.01" passes, "user 01" fails on the space, and 21 characters fail on length.
            Return value IsNot Nothing AndAlso Regex.IsMatch(value, "^[A-Za-z0-9_.\-]{1,20}$")
        End Function

        ''' <summary>パスワード: 空白を除く半角英数記号の1～12文字</summary>
        Public Shared Function IsUserPassword(ByVal value As String) As Boolean
            ' [!-~] is ASCII 0x21 to 0x7E, so spaces, tabs and non-ASCII letters fail.
            Return value IsNot Nothing AndAlso Regex.IsMatch(value, "^[!-~]{1,12}$")
        End Function

        ''' <summary>数値として読めるか</summary>
        Public Shared Function IsNumeric(ByVal value As String) As Boolean
            Dim number As Double
            ' With the invariant culture and Float style, "1.5" and "-2e3" pass. "1,5" and "1,000"
            ' fail because thousands separators are not allowed. Null returns False.
            Return Double.TryParse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, number)
        End Function

        ''' <summary>プロセス名(.exe有無を問わない)かシステム名のプロセスが動いている数</summary>
        ''' <param name="exeName">最初に見つかったプロセスの実行ファイル名</param>
        Public Shared Function IsProcessNameRunningEx(ByVal processName As String, ByVal systemName As String, ByRef exeName As String) As Integer
            Dim count As Integer = 0
            Dim names As New List(Of String)
            For Each name As String In New String() {processName, systemName}
                If Not String.IsNullOrEmpty(name) Then
                    ' A trailing ".exe" is stripped in any case and the name lowercased, because
                    ' Process.ProcessName has no extension; "App.EXE" becomes "app".
                    names.Add(Regex.Replace(name, "\.exe$", "", RegexOptions.IgnoreCase).ToLowerInvariant())
                End If
            Next
            For Each p As Process In Process.GetProcesses()
                ' Reading a process that has already exited can throw; such processes are skipped
                ' and not counted.
                Try
                    If names.Contains(p.ProcessName.ToLowerInvariant()) Then
                        ' exeName is set only on the first match; with no match it keeps the
                        ' caller's value.
                        If count = 0 Then exeName = p.ProcessName & ".exe"
                        count += 1
                    End If
                Catch ex As Exception
                End Try
            Next
            Return count
        End Function

    End Class

    ''' <summary>
    ''' バイト配列の操作
    ''' </summary>
    Public Class BytesTools

        ''' <summary>srcをdstのpos位置にコピーし、posをコピーした長さだけ進める</summary>
        Public Shared Sub ArrayCopy(ByVal src As Byte(), ByVal dst As Byte(), ByRef pos As Integer)
            ' This throws if dst has no room for src at pos. Calls can pack arrays end to end: 6
            ' bytes at 0, then 2 bytes land at 6, and pos ends at 8.
            Array.Copy(src, 0, dst, pos, src.Length)
            pos += src.Length
        End Sub

    End Class

End Namespace
