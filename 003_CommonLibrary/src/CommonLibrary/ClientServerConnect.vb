Imports System.Net

Namespace CommonLibrary

    ''' <summary>
    ''' Clientサーバ間の通信オブジェクト
    ''' </summary>
    ''' <remarks>
    ''' ServerConnect tries ServerUrl1, then ServerUrl2, up to ServerRetryinterval rounds (1 = no retry), and binds
    ''' WebReferences to the first URL whose server answers. LoginReconect connects again after a refused call and
    ''' gives up (False) once ServerRetryinterval tries have been used since the last ServerConnect.
    ''' </remarks>
    Public Class ClientServerConnect

        ''' <summary>待ち時間(ms): 試行の間、応答待ち</summary>
        Private Const RetryWait As Integer = 1000
        ''' <summary>
        ''' ConnectTimeout is used as the probe timeout in Answers (5000 ms). Multiplied by six, it
        ''' is also the bound web service's call timeout (30000 ms), so changing it scales both.
        ''' </summary>
        Private Const ConnectTimeout As Integer = 5000

        Public ServerUrl1 As String = ""
        Public ServerUrl2 As String = ""
        ''' <summary>試行回数 (1:リトライしない)</summary>
        Public ServerRetryinterval As Integer = 1

        ''' <summary>
        ''' This stays Nothing until Connect finds a server, and Connect sets it back to Nothing
        ''' when neither URL answers. A non-Nothing value therefore means the latest Connect
        ''' succeeded.
        ''' </summary>
        Private _webReferences As SCNetworkProtect.SCNetworkProtectService = Nothing
        ''' <summary>
        ''' This counts the attempts charged against ServerRetryinterval since the last
        ''' ServerConnect. ServerConnect sets it to 1 and each LoginReconect adds 1.
        ''' </summary>
        Private _tries As Integer = 0

        ''' <summary>応答したサーバーのURLに接続したWebサービス</summary>
        Public ReadOnly Property WebReferences() As SCNetworkProtect.SCNetworkProtectService
            Get
                Return _webReferences
            End Get
        End Property

        ''' <summary>サーバー接続</summary>
        ''' <param name="pReconnect">True:接続済みでも再確認する　False:接続済みならそのまま使う</param>
        ''' <returns>サーバーが応答したらTrue</returns>
        Public Function ServerConnect(ByVal pReconnect As Boolean) As Boolean
            ' The counter is reset before the early return, so even reusing an existing connection
            ' restores LoginReconect's allowance. With ServerRetryinterval 3, two reconnects are
            ' then allowed (_tries goes 1 to 2 to 3).
            _tries = 1
            If Not pReconnect AndAlso _webReferences IsNot Nothing Then
                Return True
            End If
            Dim round As Integer
            ' Math.Max makes a zero or negative setting still try once. Round 1 runs at once and
            ' later rounds wait RetryWait first, so 3 rounds add at most two one-second waits to
            ' the probe time.
            For round = 1 To Math.Max(ServerRetryinterval, 1)
                If round > 1 Then System.Threading.Thread.Sleep(RetryWait)
                If Connect() Then Return True
            Next
            Return False
        End Function

        ''' <summary>サーバー再接続 (サーバーが拒否した後)</summary>
        ''' <returns>再接続したらTrue、試行回数を使い切ったらFalse</returns>
        Public Function LoginReconect() As Boolean
            ' With the default ServerRetryinterval of 1, this is already true right after
            ' ServerConnect, so no reconnect is tried.
            If _tries >= ServerRetryinterval Then
                Return False
            End If
            _tries += 1
            System.Threading.Thread.Sleep(RetryWait)
            Return Connect()
        End Function

        ''' <summary>ServerUrl1、ServerUrl2の順に応答を確かめ、応答したURLにWebサービスを接続する</summary>
        Private Function Connect() As Boolean
            ' ServerUrl1 always gets the first probe, and ServerUrl2 is only tried when ServerUrl1
            ' does not answer. An empty URL is rejected by Answers without a request.
            For Each url As String In New String() {ServerUrl1, ServerUrl2}
                If Answers(url) Then
                    ' A new service object is made on each success and replaces any earlier one.
                    _webReferences = New SCNetworkProtect.SCNetworkProtectService()
                    _webReferences.Url = url
                    _webReferences.Timeout = ConnectTimeout * 6
                    Return True
                End If
            Next
            _webReferences = Nothing
            Return False
        End Function

        ''' <summary>URLのサーバーが応答するか (HTTPの応答があればエラー応答でもTrue)</summary>
        Private Shared Function Answers(ByVal url As String) As Boolean
            If String.IsNullOrEmpty(url) Then Return False
            Try
                Dim req As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                req.Method = "GET"
                req.Timeout = ConnectTimeout
                Using res As WebResponse = req.GetResponse()
                End Using
                Return True
            Catch ex As WebException
                ' An HTTP error status arrives as a WebException that still carries a response, so
                ' the server counts as answering. Timeouts and name or socket failures have no
                ' response and count as not answering.
                If ex.Response IsNot Nothing Then
                    ex.Response.Close()
                    Return True
                End If
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Function

    End Class

End Namespace
