''' <summary>
''' Groups the Byte-backed enumerations for license form and transfer mode that LicenseCode uses.
''' </summary>
Public Class Enums
    Public Enum LicenseFormEnum As Byte
        ''' <summary>保守有</summary>
        Maintenance = 0
        ''' <summary>無保守</summary>
        NoMaintenance = 1
        ''' <summary>デモ</summary>
        Demo = 2
        ''' <summary>代理店</summary>
        Agency = 3
        ''' <summary>Limited</summary>
        Limited = 4
        ''' <summary>ネットワーク</summary>
        Network = 5
    End Enum
    ''' <summary>
    ''' Only 0, 1 and 3 are named here, and LicenseCode stores any Byte it receives into this type
    ''' without checking it against these values.
    ''' </summary>
    Public Enum TransferEnum As Byte
        NoTransfer = 0
        Transfer = 1

        '1だけならSQLでTransfer行を取得、
        ' 1,2でBindライセンスとTransferひも付けライセンスを取得＆
        'BindライセンスのExpire比較、bind側ライセンスのTransferフラグを1で取得
        TransferReTransfer = 3
    End Enum
End Class
