''' <summary>手入力のライセンスコード (LicenseForm2.ManualLicenseCode)</summary>
Friend Class F
End Class

''' <summary>ライセンスコードウィザードの作業ファイル</summary>
Friend Class C
    ''' <summary>作業ファイルに記録された日数</summary>
    Friend Shared Function fv(ByVal path As String) As Integer
        ' Val takes the leading number, so "30x" gives 30 and non-numeric text gives 0.
        Return CInt(Val(System.IO.File.ReadAllText(path)))
    End Function
End Class
