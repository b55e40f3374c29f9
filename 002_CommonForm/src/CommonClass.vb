''' <summary>
''' フォーム共通処理
''' </summary>
Public Class CommonClass

    ''' <summary>フォームのアイコン (起動しているアプリケーションのアイコン、取れなければ既定のアイコン)</summary>
    Public Shared Function SetFormIcon() As Icon
        Try
            ' ExtractAssociatedIcon can throw on a bad path. The empty Catch means any failure
            ' falls through to the default icon instead of reaching the caller.
            Dim appIcon As Icon = Icon.ExtractAssociatedIcon(Application.ExecutablePath)
            If appIcon IsNot Nothing Then Return appIcon
        Catch ex As Exception
        End Try
        Return SystemIcons.Application
    End Function

    ''' <summary>テキストファイルに1行書き込む</summary>
    ''' <param name="append">True:追記　False:上書き</param>
    Public Shared Sub SaveTxtFile(ByVal path As String, ByVal text As String, ByVal append As Boolean)
        ' GetDirectoryName returns "" for a bare file name and Nothing for a root path. VB string
        ' comparison treats Nothing as equal to "", so both cases skip directory creation.
        Dim folder As String = IO.Path.GetDirectoryName(path)
        If folder <> "" AndAlso Not IO.Directory.Exists(folder) Then
            IO.Directory.CreateDirectory(folder)
        End If
        ' Passing append as False replaces the file's contents. WriteLine ends the text with a
        ' newline, so each call writes one complete line.
        Using writer As New IO.StreamWriter(path, append)
            writer.WriteLine(text)
        End Using
    End Sub

End Class
