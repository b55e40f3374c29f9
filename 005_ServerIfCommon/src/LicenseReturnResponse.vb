''' <summary>
''' Plain data holder for the reply to a license return, with no serialization helpers of its own.
''' </summary>
Public Class LicenseReturnResponse
    ''' <summary>実行結果ステータス</summary>
    Public Status As Boolean
    ''' <summary>メッセージ</summary>
    Public ServerMsg As String

    ''' <summary>ユーザID</summary>
    Public UserID As String

    '←↓元のライセンスをキャンセルで変換してクライアントに返す場合に使う
    ''' <summary>ライセンスID</summary>
    Public LicenseID As Int32

    ''' <summary>
    ''' These fields have the same types as the matching LicenseCode fields.
    ''' </summary>
    Public ApplicationID As UInt16
    Public ApplicationVersion As Int16
    Public ApplicationRevision As Int16
    Public UsingLicenseID As Int32

End Class
