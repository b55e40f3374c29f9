Imports System.Configuration
Imports System.IO

''' <summary>設定値</summary>
''' <remarks>The licence server's URLs come from the host's configuration (appSettings keys
''' Licensing.URL_OFFICE / Licensing.URL_OTHER) and may be set by the caller before the check runs.</remarks>
Public Class AppSettings
    ''' <summary>ライセンスサーバーURL</summary>
    Public Shared URL_OFFICE As String = If(ConfigurationManager.AppSettings("Licensing.URL_OFFICE"), "http://127.0.0.1:8080/SCNetworkProtect.asmx")
    ''' <summary>ライセンスサーバーURL(予備)</summary>
    Public Shared URL_OTHER As String = If(ConfigurationManager.AppSettings("Licensing.URL_OTHER"), URL_OFFICE)
    ''' <summary>暗号初期値 (TripleDES, 8 bytes): a self-chosen stand-in value</summary>
    Public Shared ReadOnly IV As String = "B9-3A-43-F0-71-ED-92-7B"
    ''' <summary>暗号キー (TripleDES, 24 bytes): a self-chosen stand-in value</summary>
    Public Shared ReadOnly Key As String = "48-E0-2A-B3-DD-1D-F6-FF-72-37-99-9E-FC-F0-0F-15-D6-25-5E-B5-79-CE-44-72"
    ''' <summary>更新・ログ用フォルダ(末尾に区切り文字)</summary>
    Public Shared UpdateDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Licensing", "Update") & Path.DirectorySeparatorChar
    ''' <summary>ライセンス情報のレジストリキー(HKCU)</summary>
    Public Shared RegistryKey As String = "Software\Licensing"
    ''' <summary>スタートアップ情報のレジストリキー(HKCU)</summary>
    Public Shared RegistryKeyName As String = RegistryKey
    ''' <summary>更新プログラムのフォルダを既定値に持つレジストリキー</summary>
    Public Shared M As String = "Software\Licensing\Setup"
    ''' <summary>アプリケーションのフォルダ</summary>
    Public Shared b As String = Path.GetDirectoryName(GetType(AppSettings).Assembly.Location)
    ''' <summary>ライセンスコードウィザードの作業フォルダ</summary>
    Public Shared G As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Licensing")
    ''' <summary>ライセンスコードウィザードの作業ファイルの拡張子</summary>
    Public Shared GExt As String = ".dat"
End Class
