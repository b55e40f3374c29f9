' Constants for the client are layered in three classes. CoreConstants holds numeric limits, two
' fixed dates and the LogSaveType codes. ProductConstants inherits them and adds product text,
' file names and paths, and ExtendedConstants inherits both without adding anything. VB Const and
' Shared members are reachable through a derived class name, so every value can be read as
' ExtendedConstants.X. Const values are compiled into the code that uses them, while the Shared
' ReadOnly values are computed once, many from StringTable lookups, when ProductConstants' shared
' fields are first used.
Imports ServerIfCommon
Namespace Global.Resources2
    ''' <summary>
    ''' Declaring the namespace as Global.Resources2 places it at the root, so it is not prefixed by
    ''' the project's root namespace. Friend keeps these classes visible only inside this assembly.
    ''' </summary>
    Friend Class CoreConstants
        ''' <summary>
        ''' MaxShortValue and MaxIntValue alias the framework maxima, 32767 and 2147483647.
        ''' </summary>
        Friend Const MaxShortValue As Short = Short.MaxValue
        ''' <summary>
        ''' VB Date literals are written in month/day/year order whatever the current culture is, so
        ''' these two values do not change with regional settings.
        ''' </summary>
        Friend Const CeilingDate As Date = #12/31/2130#
        Friend Const CutoverDate As Date = #1/1/2011#
        ''' <summary>
        ''' Same value as ProductConstants.UnlimitedCount.
        ''' </summary>
        Friend Const MaxIntValue As Integer = Integer.MaxValue

        ''' <summary>
        ''' ｱｯﾌﾟ方法
        ''' </summary>
        ''' <remarks></remarks>
        Friend Enum LogSaveType As Integer
            ''' <summary>
            ''' ログイン
            ''' </summary>
            ''' <remarks></remarks>
            ALogin = 0

            ''' <summary>
            ''' ライセンス取得
            ''' </summary>
            ''' <remarks></remarks>
            ALiGet = 1

            ''' <summary>
            ''' ライセンス再取得
            ''' </summary>
            ''' <remarks></remarks>
            ALiReGet = 2

            ''' <summary>
            ''' ライセンス返却
            ''' </summary>
            ''' <remarks></remarks>
            AutoLicenseReturn = 3

            ''' <summary>
            ''' ベーシックライセンス取得
            ''' </summary>
            ''' <remarks></remarks>
            BLiGet = 4

            ''' <summary>
            ''' ベーシックライセンス再取得
            ''' </summary>
            ''' <remarks></remarks>
            BLiReGet = 5

            ''' <summary>
            ''' ベーシックライセンス返却
            ''' </summary>
            ''' <remarks></remarks>
            BatchLicenseReturn = 6

            ''' <summary>
            ''' 保守ライセンス取得
            ''' </summary>
            ''' <remarks></remarks>
            MLiGet = 7

            ''' <summary>
            ''' 保守ライセンス返却
            ''' </summary>
            ''' <remarks></remarks>
            ManualLicenseReturn = 8

            ''' <summary>
            ''' 保守ライセンス削除
            ''' </summary>
            ''' <remarks></remarks>
            MUseDel = 9

            ''' <summary>
            ''' ベーシックログイン
            ''' </summary>
            ''' <remarks></remarks>
            BLogin = 10

            ''' <summary>
            ''' パスワード更新
            ''' </summary>
            ''' <remarks></remarks>
            PassRenew = 11

            ''' <summary>
            ''' Eライセンス返却
            ''' </summary>
            ''' <remarks></remarks>
            EmergencyLicenseReturn = 12

            ''' <summary>
            ''' 操作ログ
            ''' </summary>
            ''' <remarks></remarks>
            Operation = 50

            ''' <summary>
            ''' 自動操作ログ
            ''' </summary>
            ''' <remarks></remarks>
            OpAuto = 70

            ''' <summary>
            ''' Err stands apart from the operation codes 0 to 12 and the log kinds 50 and 70. Every
            ''' member has an explicit number, so adding a member never renumbers the others, and
            ''' the gaps between these numbers belong to no member.
            ''' </summary>
            Err = 100
        End Enum
    End Class

    ''' <summary>
    ''' Inherits CoreConstants so that its limits, dates and LogSaveType are also reachable through
    ''' this class name, alongside the product texts and file locations declared here.
    ''' </summary>
    Friend Class ProductConstants
        Inherits CoreConstants

        ''' <summary>
        ''' Series and revision numbers are String constants, so any numeric comparison needs an
        ''' explicit conversion.
        ''' </summary>
        Friend Const ProductSeriesNumber As String = "28"
        Friend Const ProductRevisionNumber As String = "15"
        Friend Const CompanyShortNameWide As String = "ＡＢＣＤ"
        Friend Const CompanyFullName As String = "（株）サンプルソフト"
        Friend Const CompanyAbbreviation As String = "ＡＢ"
        Friend Const CopyrightNotice As String = "Copyright (C) （株）サンプルソフト 2010"
        Friend Const SupportPhone As String = "03-0000-0000"
        Friend Const FaxNumber As String = "03-0000-0001"
        Friend Const LicenseToolTitle As String = "ユーザライセンス管理ツール"
        Friend Const LicenseAdminExecutable As String = "UserLicenseAdminister.exe"
        Friend Const ClientName As String = "EvvavoClient"
        Friend Const ClientInstallerName As String = "EvvavoClient.msi"
        ''' <summary>
        ''' Environment.GetFolderPath returns a folder without a trailing separator, and the table
        ''' text is appended with plain &amp; rather than Path.Combine. Any separator between the
        ''' two therefore has to come from the table string. The same holds for the two
        ''' Personal-folder paths below.
        ''' </summary>
        Friend Shared ReadOnly ProgramFilesClientPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & StringTable.GetStringAt1184()
        Friend Const ClientUpdaterExecutable As String = "ClientDllLiveUpdate.exe"
        Friend Const ClientUpdateName As String = "EvvavoClientUpdate"
        Friend Const ClientUpdateInstallerName As String = "EvvavoClientUpdate.msi"
        Friend Const ClientUpdateUrl As String = "http://update.example/liveupdate/evvavo/EvvavoClientUpdate.msi"
        Friend Const ClientGuidOne As String = "d4cfdaec-48cc-4019-8b32-47dbc2524821"
        Friend Const ClientGuidTwo As String = "c8fa93d5-b9bb-469a-b688-71a6bd1d3a24"
        Friend Const ClientGuidThree As String = "aa6382a0-b181-4cfd-8a92-4d34505e8191"
        ''' <summary>
        ''' These Shared ReadOnly fields call StringTable during type initialization. If any call
        ''' throws, the failure surfaces as a TypeInitializationException when ProductConstants'
        ''' shared fields are first used.
        ''' </summary>
        Friend Shared ReadOnly ConfigFilePath As String = StringTable.GetStringAt568()
        Friend Shared ReadOnly ConfigFileName As String = StringTable.GetStringAt382()
        ''' <summary>
        ''' IsTestMode is Shared ReadOnly rather than Const, so conditions that test it are
        ''' evaluated at run time and not folded away by the compiler.
        ''' </summary>
        Friend Shared ReadOnly IsTestMode As Boolean = False
        Friend Const MarkerByte As Byte = 170
        Friend Shared ReadOnly ClientLogPath As String = StringTable.GetStringAt230()
        Friend Shared ReadOnly PersonalDataFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & StringTable.GetStringAt84()
        Friend Shared ReadOnly UpdateFilePath As String = StringTable.GetStringAt886()
        Friend Shared ReadOnly UpdateFileName As String = StringTable.GetStringAt524()
        Friend Shared ReadOnly ToolFilePath As String = StringTable.GetStringAt984()
        Friend Shared ReadOnly ToolFileName As String = StringTable.GetStringAt1070()
        Friend Const ActiveStatusCode As Integer = 2
        ''' <summary>
        ''' MaxRequestCount is a Const set to 10, the same number as the Shared ReadOnly
        ''' DefaultRetryLimit further down. They are separate members, so changing one leaves the
        ''' other at 10.
        ''' </summary>
        Friend Const MaxRequestCount As Integer = 10
        Friend Const DefaultStatusCode As Integer = 1
        Friend Shared ReadOnly ServiceFilePath As String = StringTable.GetStringAt1156()
        Friend Shared ReadOnly ServiceFileName As String = StringTable.GetStringAt780()
        Friend Shared ReadOnly CacheFilePath As String = StringTable.GetStringAt170()
        Friend Shared ReadOnly CacheFileName As String = StringTable.GetStringAt174()
        ''' <summary>
        ''' BackupFilePath reads the same StringTable entry as CacheFileName, so both always hold
        ''' the same text, and changing that entry changes both.
        ''' </summary>
        Friend Shared ReadOnly BackupFilePath As String = StringTable.GetStringAt174()
        Friend Shared ReadOnly PersonalBackupFolderPath As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & StringTable.GetStringAt626()
        Friend Shared ReadOnly SettingsFilePath As String = StringTable.GetStringAt808()
        Friend Shared ReadOnly SettingsFileName As String = StringTable.GetStringAt240()
        Friend Shared ReadOnly TempFilePath As String = StringTable.GetStringAt908()
        Friend Shared ReadOnly TempFileName As String = StringTable.GetStringAt1228()
        Friend Shared ReadOnly LogFilePath As String = StringTable.GetStringAt704()
        Friend Shared ReadOnly LogFileName As String = StringTable.GetStringAt860()
        Friend Shared ReadOnly DefaultRetryLimit As Integer = 10
        ''' <summary>
        ''' UnlimitedCount equals CoreConstants.MaxIntValue but is Shared ReadOnly. It therefore
        ''' cannot appear where a constant expression is required, such as another Const's
        ''' initializer or an attribute argument.
        ''' </summary>
        Friend Shared ReadOnly UnlimitedCount As Integer = Integer.MaxValue
    End Class

    ''' <summary>
    ''' Adds no members, so everything read through this class comes from CoreConstants and
    ''' ProductConstants.
    ''' </summary>
    Friend Class ExtendedConstants
        Inherits ProductConstants

    End Class
End Namespace
