''' <summary>ライセンス要求データ(ADLicenseRequest)を作成して暗号化する</summary>
Friend Class RequestBuilder

    ''' <summary>
    ''' Holds the TripleDES cipher set up once in the constructor, so every Build call encrypts with
    ''' the same IV and Key.
    ''' </summary>
    Private _cipher As RegistryCipher

    ''' <summary>
    ''' UserId and Password start as empty strings, so Build passes "" rather than Nothing unless a
    ''' caller assigns Nothing.
    ''' </summary>
    Friend UserId As String = ""
    Friend Password As String = ""
    Friend AppCN As UShort
    Friend Company As Short
    Friend UnitCN As Short
    ''' <summary>
    ''' Left as Nothing until a caller assigns it, and Build passes it on unchecked.
    ''' </summary>
    Friend PcUniqueCode As Byte()
    Friend Options As New List(Of ServerIfCommon.Option)

    ''' <param name="IV">暗号初期値</param>
    ''' <param name="Key">暗号キー</param>
    Friend Sub New(ByVal IV As String, ByVal Key As String)
        _cipher = New RegistryCipher(RegistryCipher.CryptoConfigEnum.TripleDES)
        ' IV and Key are set here before any Build call, so EncryptText always runs with both
        ' values already in place.
        _cipher.IV = IV
        _cipher.Key = Key
    End Sub

    ''' <summary>暗号化したライセンス要求データ</summary>
    Friend Function Build() As String
        Dim request As New ServerIfCommon.ADLicenseRequest(UserId, Password, AppCN, Company, UnitCN, PcUniqueCode)
        ' The version is read from the shared AppState each time Build runs, not when the builder
        ' is created.
        request.LoginRequest.ClientDLLVersion = AppState.wkDllVersion_
        request.Options = Options
        ' The request is first turned into XML text, and that whole text is then encrypted into
        ' the returned string.
        Return _cipher.EncryptText(request.XmlSerialize())
    End Function

End Class
