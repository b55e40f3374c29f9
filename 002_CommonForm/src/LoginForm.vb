' A login dialog that collects a user ID, a password and, optionally, a new password, checks them,
' and reports the result through its properties. The caller sets AppName, UserId, PassWord and
' optionally PassWordChangeChkDispFlag before showing it. Load copies those values into the text
' boxes, and Shown then picks the focused field. Both buttons only hide the form, so Login,
' UserId, PassWord and NewPassWord can still be read after the dialog goes away.
Imports CommonLibrary

Public Class LoginForm

    '-------------------------------------
    '定数．変数
    '-------------------------------------
    Public UPNullOk As Boolean = False                       'False:未入力チェック有り　True:未入力扱いOK
    ''' <summary>
    ''' Keeps the password text while the change checkbox is ticked, so unticking can put it back.
    ''' </summary>
    Private oldPassWord As String = ""
    Private wkUserId As String                                'ユーザID
    Private wkPassWord As String                              'パスワード
    Private wkNewPassWord As String                           '新パスワード
    Private wkLogin As Boolean                                'ログイン状態　True:ログインOK　False:失敗
    Private wkAppName As String
    Private wkErrorMsg As String
    ''' <summary>
    ''' Only PassWordChangeChkDispFlag sets this flag, and the new-password checks need it to be
    ''' True, so a ticked box is ignored while the flag is False.
    ''' </summary>
    Private PassWordChange As Boolean                         'パスワードリセット時に表示

    Public Sub New()
        InitializeComponent()
        ' Shown runs after Load, so the text boxes are already filled when this handler chooses
        ' the focus.
        AddHandler Shown, AddressOf LoginForm_Shown
    End Sub

    '-------------------------------------
    'プロパティ
    '-------------------------------------
    'ユーザID
    Public Property UserId() As String
        Get
            Return wkUserId
        End Get
        Set(ByVal Value As String)
            wkUserId = Value
        End Set
    End Property

    'パスワード
    Public Property PassWord() As String
        Get
            Return wkPassWord
        End Get
        Set(ByVal Value As String)
            wkPassWord = Value
        End Set
    End Property


    '新パスワード
    Public Property NewPassWord() As String
        Get
            Return wkNewPassWord
        End Get
        Set(ByVal Value As String)
            wkNewPassWord = Value
        End Set
    End Property

    'ログイン状態
    Public ReadOnly Property Login() As Boolean
        Get
            Return wkLogin
        End Get
    End Property

    'アプリケーション名
    Public Property AppName() As String
        Get
            Return wkAppName
        End Get
        Set(ByVal Value As String)
            wkAppName = Value
        End Set
    End Property

    'エラーメッセージ
    Public Property ErrorMsg() As String
        Get
            Return wkErrorMsg
        End Get
        Set(ByVal Value As String)
            wkErrorMsg = Value
        End Set
    End Property

    'パスワード変更をチェックするコントロールを表示する
    Public WriteOnly Property PassWordChangeChkDispFlag() As Boolean
        Set(ByVal Value As Boolean)
            PassWordChange = Value
            ' Setting False hides the checkbox but leaves its Text as it was, while setting True
            ' also sets its caption.
            CheckBox.Visible = Value

            If Value Then
                CheckBox.Text = My.Resources.String5
            End If

        End Set
    End Property


    'フォームの表示
    Private Sub LoginForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '-------------------------------------
        '画面表示
        '-------------------------------------
        'タイトルのアイコンを設定
        Me.Icon = CommonClass.SetFormIcon()

        'Textプロパティ
        TxtAppName.Text = AppName
        UserIdTextBox.Text = UserId
        PasswordTextBox.Text = PassWord

        ' The form always opens with the new-password fields hidden and empty, whatever state the
        ' checkbox is in.
        SetEnablePassWordChange(False)

    End Sub

    'ログインボタン押下
    Private Sub LoginButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoginButton.Click

        ' Resetting this first means that any warning below that ends with Exit Sub leaves Login
        ' False.
        wkLogin = False

        '未入力を認める場合
        If UPNullOk = True AndAlso UserIdTextBox.Text.Length = 0 And PasswordTextBox.Text.Length = 0 Then
            ' With UPNullOk True and both boxes empty, login succeeds with an empty ID and
            ' password. If only one box is empty, control falls through to the missing-input
            ' warnings below.
            UserId = ""
            PassWord = ""
            wkLogin = True
            Hide()
            Exit Sub
        End If

        'ユーザID未入力チェック
        If UserIdTextBox.Text.Length = 0 Then
            MessageBox.Show(Me, My.Resources.String13, My.Resources.String3, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'パスワード未入力チェック
        If PasswordTextBox.Text.Length = 0 Then
            MessageBox.Show(Me, My.Resources.String14, My.Resources.String3, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        'ユーザID形式チェック
        If Validation.IsUserId(UserIdTextBox.Text) = False Then
            MessageBox.Show(Me, My.Resources.String15, My.Resources.String3, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' UserId is stored as soon as the ID format passes, so a later password failure leaves it
        ' updated while Login stays False.
        UserId = UserIdTextBox.Text

        'パスワード形式チェック
        If Validation.IsUserPassword(PasswordTextBox.Text) = False Then
            MessageBox.Show(Me, My.Resources.String16, My.Resources.String3, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        PassWord = PasswordTextBox.Text


        'パスワードチェンジが表示されている場合のみ検証
        If PassWordChange = True And CheckBox.Checked = True Then
            '新パスワード形式チェック
            If Validation.IsUserPassword(NewPasswordTextBox.Text) = False Then
                MessageBox.Show(Me, My.Resources.String17, My.Resources.String3, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            '新パスワード一致チェック
            If NewPasswordTextBox.Text <> NewPasswordTextBox2.Text Then
                MessageBox.Show(Me, My.Resources.String18, My.Resources.String3, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            ' NewPassWord is filled only when the new value passes the format check and both
            ' entries match.
            wkNewPassWord = NewPasswordTextBox.Text
        Else
            ' Clearing it here keeps a value from an earlier attempt from being reported when no
            ' change was requested.
            wkNewPassWord = ""
        End If

        wkLogin = True
        Hide()
    End Sub

    'キャンセルボタン押下
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' Cancel reports failure but keeps any UserId and PassWord values stored by earlier
        ' attempts.
        wkLogin = False

        Hide()
    End Sub

    'パスワードを変更する場合
    Private Sub CheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox.CheckedChanged
        If CheckBox.Checked Then
            ' Ticking empties the password box. For example, with "abc" typed, ticking gives ""
            ' and unticking gives "abc" back, dropping anything typed while ticked.
            oldPassWord = PasswordTextBox.Text
            PasswordTextBox.Text = ""
        Else
            PasswordTextBox.Text = oldPassWord
        End If

        SetEnablePassWordChange(CheckBox.Checked)
    End Sub

    'フォーム表示後: 入力位置を決める
    Private Sub LoginForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty ID box gets the focus first; otherwise the ID was filled in from UserId, so the
        ' cursor goes straight to the password.
        If UserIdTextBox.Text = "" Then
            UserIdTextBox.Focus()
        Else
            PasswordTextBox.Focus()
        End If
    End Sub

    '新パスワード入力欄の表示切替
    Private Sub SetEnablePassWordChange(ByVal Value As Boolean)
        NewPasswordLabel.Visible = Value
        NewPasswordTextBox.Visible = Value
        NewPasswordLabel2.Visible = Value
        NewPasswordTextBox2.Visible = Value
        ' Clearing the fields whenever they are hidden stops old entries from coming back when
        ' they are shown again.
        If Not Value Then
            NewPasswordTextBox.Text = ""
            NewPasswordTextBox2.Text = ""
        End If
    End Sub

End Class
