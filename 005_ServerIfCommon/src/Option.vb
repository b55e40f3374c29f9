''' <summary>
''' Describes one option of a license: a Byte ID, a name, whether it may be used, and a type code.
''' </summary>
Public Class [Option]
    ''' <summary>オプションID</summary>
    Public OptionID As Byte
    ''' <summary>オプション名称</summary>
    Public OptionName As String
    ''' <summary>使用可否</summary>
    Public Usable As Boolean


    ''' <summary>オプション種別</summary>
    ''' <remarks>TransferReTransfer=3時は、本メンバーでオプションタイプを設定</remarks>
    Public OptionType As Integer

    ''' <summary>メッセージコード</summary>
    Public ServerMsg As String

    ''' <summary>コンストラクタ(引数付き)</summary>
    Public Sub New(pOptionID As Byte, pOptionName As String, pUsable As Boolean, Optional pOptionType As Integer = 0)
        Me.OptionID = pOptionID
        Me.OptionName = pOptionName
        Me.Usable = pUsable
        Me.OptionType = pOptionType
    End Sub

    Public Sub New(pOptionID As Byte)
        Me.OptionID = pOptionID
        Me.OptionName = Nothing
        Me.Usable = False
        ' False converts to 0 here, which gives the same OptionType as the full constructor's
        ' default.
        Me.OptionType = False
    End Sub

    Public Sub New()
    End Sub
End Class
