Partial Friend Class LicenseManager

    ''' <summary>ライセンス再取得の成功フラグ</summary>
    Private _licenseSuccess As Boolean = False

    ''' <summary>クライアントDllバージョン</summary>
    Friend Function GetDllVersion() As UShort
        Return AppState.wkDllVersion_
    End Function

    ''' <summary>ライセンスを取得できたか(ライセンス再取得の結果)</summary>
    Friend ReadOnly Property GetLicenseSuccessFlag() As Boolean
        Get
            Return _licenseSuccess
        End Get
    End Property

    ''' <summary>ライセンスを再取得する</summary>
    ''' <returns>この端末でライセンスを取得できたらTrue</returns>
    Friend Function OnlyYouFlag() As Boolean
        ' The flag records only whether RegetAdLicense returned ProgramStart. GetAD_Login reads it
        ' to decide whether to ask again.
        _licenseSuccess = (RegetAdLicense() = EndType.ProgramStart)
        Return _licenseSuccess
    End Function

    ''' <summary>ライセンス要求を送信する</summary>
    ''' <param name="SendData">暗号化したライセンス要求(RequestBuilder.Build)</param>
    ''' <returns>サーバーの応答、接続できなければNothing</returns>
    Friend Function SendLicenseRequest(ByVal SendData As String) As ServerIfCommon.ADLicenseResponse
        Dim response As ServerIfCommon.ADLicenseResponse

        ' It is cleared at the start of every request, so a success from an earlier re-fetch is
        ' never reused.
        _licenseSuccess = False '再取得の成功は、その後の要求を出すまで
        cs.ServerRetryinterval = 1 'リトライしない
        changed = cs.ServerConnect(False)
        If Not changed Then
            Return Nothing
        End If

        Do
            Dim recvData As String = ""
            ' Exceptions from the call or from decryption are swallowed. recvData stays empty and
            ' goes to the deserializer and the failure check below.
            Try
                recvData = cs.WebReferences.ADLicenseRequest(SendData)
                recvData = AppState.wkTempCC.DecryptText(recvData)
            Catch ex As Exception   'Webサービスエラーの場合
            End Try
            response = ServerIfCommon.ADLicenseResponse.XmlDeserialize(recvData)

            'サーバー接続失敗ならば
            If response Is Nothing OrElse (response.LoginResponse IsNot Nothing AndAlso response.LoginResponse.SQLServerConErr) Then
                If Not cs.LoginReconect() Then
                    Return response
                End If
            Else
                Return response
            End If
        Loop
    End Function

End Class
