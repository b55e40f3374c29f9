' Shows a license confirmation form whose buttons record a result in EndCode and hide the form
' rather than closing it, so the caller can still read EndCode afterwards. EndCode is 1 for the
' start button and 2 for the close button or for a successful license re-fetch. Text changes in
' the info, maintenance-date and expiration-date boxes refresh the browser view, the warning label
' and the remaining-day count. The re-fetch handler relies on AppState.LicenseManager for both its
' button state and its result.
Imports CommonForm

''' <summary>
''' ライセンス確認フォーム
''' </summary>
Friend Class LicenseForm
    ''' <summary>
    ''' Stays 0 unless one of the button handlers sets it.
    ''' </summary>
    Private EndCodeValue As Integer = 0
    ''' <summary>戻り値</summary>
    Public Property EndCode() As Integer
        Get
            Return Me.EndCodeValue
        End Get
        Set(ByVal value As Integer)
            Me.EndCodeValue = value
        End Set
    End Property


    ''' <summary>
    ''' 処理実行
    ''' </summary>
    Public Sub New()

        Me.InitializeComponent()

        ' The expiration handler has no Handles clause, so it is attached here, after
        ' InitializeComponent has created the text box.
        AddHandler Me.ExpirationDateTextBox.TextChanged, AddressOf Me.ExpirationDateTextBox_TextChanged
    End Sub

    ''' <summary>
    ''' 処理実行
    ''' </summary>
    Private Sub EditForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = CommonForm.CommonClass.SetFormIcon

        'アプリケーション起動ボタンにフォーカスを設定
        Me.AppStartButton.Select()

    End Sub

    '************************************************************************************
    'CloseButtonコントロールのイベント
    '************************************************************************************
    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click

        Me.EndCode = 2 '閉じるボタン押下
        Me.Hide()
    End Sub

    '************************************************************************************
    'AppStartButtonコントロールのイベント
    '************************************************************************************
    Private Sub AppStartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AppStartButton.Click

        Me.EndCode = 1 'はいボタン押下
        Me.Hide()
    End Sub


    '************************************************************************************
    'LicenseReGetButtonコントロールイベント
    '************************************************************************************
    Private Sub LicenseReGetButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseReGetButton.Click
        Dim wForm As Cursor = Cursor.Current
        Cursor.Current = Cursors.WaitCursor
        ' The button stays disabled afterwards unless OnlyYouFlag returns False.
        LicenseReGetButton.Enabled = False
        'アプリケーション起動ボタンにフォーカスを設定
        Me.AppStartButton.Focus()
        '利用しない端末の場合
        If Not AppState.LicenseManager.OnlyYouFlag() Then
            LicenseReGetButton.Enabled = True
            'ライセンス再取得ボタンにフォーカスを設定
            Me.LicenseReGetButton.Focus()
        End If
        ' The cursor is restored before the success check, so it is not left as a wait cursor when
        ' the form hides.
        Cursor.Current = wForm
        'ライセンスが取得できたか？
        If AppState.LicenseManager.GetLicenseSuccessFlag Then

            Me.EndCode = 2 'ライセンス取得フラグがTRUEの時
            Me.Hide()
        End If
    End Sub

    Private Sub InfoTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoTextBox.TextChanged
        ' The normalized text is assigned as HTML, so the browser renders it rather than showing
        ' it literally.
        InfoWebBrowser.DocumentText = TextHelpers.NormalizeText(Me.InfoTextBox.Text)
    End Sub

    Private Sub InfoWebBrowser_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles InfoWebBrowser.Navigating
        Dim Dummy As HtmlDocument = Me.InfoWebBrowser.Document

    End Sub

    Private Sub MaintenanceEndDateTextBox_TextChanged(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) Handles MaintenanceEndDateTextBox.TextChanged

        '保守期限日までの残りの有効日数
        Dim wMsg As String = ""
        '文字色
        Dim myColor As Color = Color.Blue
        Dim wDate As DateTime

        If DateTime.TryParse(Me.MaintenanceEndDateTextBox.Text, _
                                wDate) Then
            ' This is whole calendar days from today to the date, and it is negative once the date
            ' has passed.
            Dim wSpan As Long = DateDiff(DateInterval.Day, Today, wDate)
            ' A span over 90 days leaves the message empty, so the label shows nothing.
            If wSpan >= 0 And wSpan <= 90 Then
                '保守媒体の最終日まであと
                wMsg = String.Format("後 {0} 日で保守期限日です", wSpan)

            ElseIf wSpan < 0 Then
                wMsg = "保守期限日が過ぎています。"


            End If
            ' This also covers negative spans. For example, 5 days gives a red "5 days left"
            ' message, 45 gives blue, and -3 gives the red expired message. Unparseable text
            ' leaves the label empty and blue.
            If wSpan <= 10 Then
                myColor = Color.Red
            End If

        End If

        'フォントカラーを設定
        Me.LblMaintenanceLimit.ForeColor = myColor

        '文字設定
        Me.LblMaintenanceLimit.Text = wMsg

    End Sub

    Private Sub ExpirationDateTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'ライセンス期限日までの残りの日数
        Dim wDate As DateTime
        If DateTime.TryParse(Me.ExpirationDateTextBox.Text, wDate) Then
            ' For example, a date ten days ahead shows "10", and yesterday shows "-1".
            Me.TxtExpirationDateCnt.Text = CStr(DateDiff(DateInterval.Day, Today, wDate))
        Else
            Me.TxtExpirationDateCnt.Text = ""
        End If
    End Sub

    Private Sub InfoWebBrowser_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles InfoWebBrowser.NewWindow

    End Sub


End Class
