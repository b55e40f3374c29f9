' STAND-IN: start of the licence-server stand-in (see Server.vb): mono LicenseServer.exe [--port N] [--newest V]
' Port and newest client DLL version come from the arguments, else from LicenseServer.exe.config (Port 0: a free port).
Imports System.Configuration

Module Program
    Sub Main(ByVal args As String())
        Dim server As New Server()
        Dim port As Integer = CInt(ConfigurationManager.AppSettings("Port"))
        Dim newest As String = ConfigurationManager.AppSettings("NewestClientDllVersion")
        For i As Integer = 0 To args.Length - 2
            If args(i) = "--port" Then port = CInt(args(i + 1))
            If args(i) = "--newest" Then newest = args(i + 1)
        Next
        If newest <> "" Then server.NewestClientDllVersion = CShort(newest)
        Console.WriteLine("listening on " & server.Start(port))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
