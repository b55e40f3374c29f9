''' <summary>
''' Modal dialog that shows an update message as HTML and returns the user's choice. Show loads the
''' message into the web browser control and blocks on ShowDialog. The shared click handler maps the
''' clicked button to Yes, No or Cancel and hides the form, which ends the dialog and hands that
''' result back to Show's caller.
''' </summary>
Public Class LiveUpdateInfoForm

    Private _infotype As Integer ' フォームタイプを設定する
    Public Property InfoType() As Integer
        Get
            Return _infotype
        End Get

        Set(ByVal value As Integer)
            _infotype = value
        End Set
    End Property

    Private _formtype As Integer ' フォームタイプを設定する
    Public Property FormType() As Integer
        Get
            Return _formtype
        End Get

        Set(ByVal value As Integer)
            _formtype = value
        End Set
    End Property

    ''' <summary>
    ''' このフォームのShowメソッドのオーバーライド
    ''' </summary>
    ''' <param name="DispMsg">表示するメッセージ</param>
    Public Overloads Function Show(ByVal DispMsg As String)
        BtnActUpdate.Focus()                ' とりあえず最初のフォーカスをアクティベートボタンに設定
        InfoWebBrowser.DocumentText = DispMsg ' 情報表示はwebブラウザーコントロールを使う
        ' Returns the DialogResult set in btn_Click. The function has no declared return type, so
        ' callers receive it as Object.
        Return ShowDialog()
    End Function

    'アプリケーションアイコンとタイトル設定
    Private Sub LiveUpdateInfoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = CommonClass.SetFormIcon()
        Me.Text = My.Resources.LUIF_STRCAP1

        BtnActUpdate.Focus()
    End Sub

    ''' <summary>
    ''' ボタンのクリックイベント
    ''' </summary>
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnActUpdate.Click, BtnNotUpdate.Click, BtnCancel.Click
        ' Buttons are told apart by caption text, read late-bound through sender. If two captions
        ' matched, the first Case would win.
        Dim btn As Object = sender.Text
        Select Case btn
            Case BtnActUpdate.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.Yes
            Case BtnNotUpdate.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.No
            Case BtnCancel.Text
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
        Me.Hide()
    End Sub

    ''' <summary>WebBrowserリンク制御</summary>
    ''' <remarks>LiveUpadateメッセージのリンクをコントロールする</remarks>
    Private Sub InfoWebBrowser_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles InfoWebBrowser.Navigating
        Dim htmlDoc As HtmlDocument = InfoWebBrowser.Document
    End Sub
End Class
