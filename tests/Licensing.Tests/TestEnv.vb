Imports System.IO
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Per-test setting: temp registry and update folder, the licence-server stand-in on a free port, a fresh AppState.</summary>
Public MustInherit Class LicensingTestBase
    Implements IDisposable

    Private Shared _server As LicenseServer.Server
    Private Shared _log As New StringWriter()
    Protected Const AppId As Integer = 7
    Protected Const AppVersion As Integer = 3

    Protected Sub New()
        If _server Is Nothing Then
            Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "licensing-tests-registry"))
            Console.SetOut(TextWriter.Synchronized(_log))
            _server = New LicenseServer.Server()
            AppSettings.URL_OFFICE = _server.Start(0)
        End If
        AppSettings.URL_OTHER = AppSettings.URL_OFFICE
        _server.NewestClientDllVersion = 1000
        _log.GetStringBuilder().Clear()
        AppSettings.RegistryKey = "Software\LicensingTests\" & Guid.NewGuid().ToString("N")
        AppSettings.RegistryKeyName = AppSettings.RegistryKey
        AppSettings.UpdateDir = Path.Combine(Path.GetTempPath(), "licensing-tests-update") & Path.DirectorySeparatorChar
        AppState.wkLogin = Nothing
        AppState.wkLoginUser_Ap = ""
        AppState.wkLoginPassword = ""
    End Sub

    Protected ReadOnly Property Server As LicenseServer.Server
        Get
            Return _server
        End Get
    End Property

    ''' <summary>The calls the stand-in answered since the test began.</summary>
    Protected ReadOnly Property ServerCalls As String
        Get
            Return _log.ToString()
        End Get
    End Property

    ''' <summary>Credentials saved as a previous login would have left them.</summary>
    Protected Shared Sub StoreCredentials()
        Dim reg As New LicenseRegistry(AppSettings.IV, AppSettings.Key)
        reg.UserID = "USER0001"
        reg.Password = "secret"
        reg.PcUniqueCode = New Byte() {1, 2, 3, 4, 5, 6}
        reg.SaveUserCredentials(AppId)
    End Sub

    Protected Shared Function Find(Of T As Control)(ByVal f As Form, ByVal name As String) As T
        Return CType(f.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.CurrentUser.DeleteSubKeyTree(AppSettings.RegistryKey, False)
    End Sub
End Class

''' <summary>Answers the modal dialogs a test opens: each new visible form is handed once to the test's answer
''' (posted, so nested dialogs are answered too); after 60 s every open form is closed so no test waits for ever.</summary>
Friend Class DialogAnswerer
    Implements IDisposable

    Private WithEvents _timer As New Timer() With {.Interval = 100}
    Private ReadOnly _answer As Action(Of Form)
    Private ReadOnly _done As New HashSet(Of Form)
    Private ReadOnly _clock As Stopwatch = Stopwatch.StartNew()
    Friend ReadOnly Seen As New List(Of String)

    Friend Sub New(ByVal answer As Action(Of Form))
        _answer = answer
        _timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If _clock.Elapsed.TotalSeconds > 60 Then
                f.Close()
            ElseIf f.Visible AndAlso _done.Add(f) Then
                Seen.Add(f.GetType().Name)
                f.BeginInvoke(_answer, f)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _timer.Dispose()
    End Sub
End Class
