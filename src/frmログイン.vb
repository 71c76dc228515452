' A login form that collects a user ID, password, acceptance place and mode and passes them to the
' Cログイン処理 object given to the constructor. Load binds the place list from that object, preselects
' a place from the ini value, and when the ini startup type is 1 or 2 fixes the mode, hides the
' mode panel and shifts the input rows. The login button validates the input, calls Login, warns
' according to the returned state and closes only on success. The outcome is kept in mDialogResult
' and copied onto DialogResult in FormClosing, so every close reports that field's value.
Option Explicit On
Option Strict On
Option Infer Off


Partial Public Class frmログイン
    Inherits frm受付系画面ベース
    ''' <summary>Cログイン処理 stores the mode chosen here: EXTRA for the first mode (optMode1), STANDARD for the second.</summary>
    Public Enum enuSystemMode
        EXTRA = 0
        STANDARD = 1
    End Enum
    ''' <summary>受付場所名</summary>
    Private d受付場所名() As String
    ''' <summary>受付場所コード</summary>
    Private d受付場所コード() As String

    ''' <summary>ユーザー情報構造体</summary>
    Friend ユーザー As Cユーザー管理.stユーザー
    ''' <summary>ログイン処理（クラス）</summary>
    Private mOperateLogin As Cログイン処理
    ''' <summary>ダイアログ結果（フォーム終了時）</summary>
    Private mDialogResult As System.Windows.Forms.DialogResult

#Region "コンストラクタ"
    ''' <summary>
    ''' The object is stored in mOperateLogin. Load uses it for the place list and the login button
    ''' uses it for Login. When it is Nothing, Load skips the list and the login button returns at
    ''' once.
    ''' </summary>
    Public Sub New(ByRef objOperateLogin As Cログイン処理)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        Me.InitializeComponent()

        ' ラジオボタンのテキストを表示
        optMode1.Text = GetModeTitleText(0)
        optMode2.Text = GetModeTitleText(1)
        mOperateLogin = objOperateLogin
    End Sub
#End Region

#Region "フォーム＞　フォームを閉じた時"
    ''' <summary>
    ''' フォームを閉じた時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Form_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Processクラスの解放
        mOperateLogin = Nothing
    End Sub
#End Region

#Region "フォーム＞　フォームが閉じられる時"
    ''' <summary>
    ''' フォームが閉じられる時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' 閉じた時のダイアログ情報をmeへ設定
        Me.DialogResult = mDialogResult
    End Sub
#End Region

#Region "フォーム＞　フォームロード時"
    ''' <summary>
    ''' フォームロード時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' -----------------------------------------------------------------------------
        '   フォームレベルのOpen処理
        ' -----------------------------------------------------------------------------
        lblVersion.Text = "Ver. " & Application.ProductVersion
        ' Cancel is the default outcome, so closing with the title bar or the Cancel button yields
        ' Cancel. Only a successful login replaces it with OK.
        mDialogResult = Windows.Forms.DialogResult.Cancel

        If mOperateLogin IsNot Nothing Then
            ' If ListAcceptPlace fails, a warning is shown and the combo stays unbound. The count
            ' check below then selects nothing, and login stops at the place check.
            Try
                ' 受付場所を表示
                cmb受付場所.DataSource = mOperateLogin.ListAcceptPlace
                ' Each list item must expose Text and Code properties. The login handler casts
                ' SelectedItem to ComboItemAttribute and reads Code.
                cmb受付場所.DisplayMember = "Text"
                cmb受付場所.ValueMember = "Code"
            Catch ex As Exception
                メッセージ表示_警告("受付場所情報が取得できません", "")
            End Try
        End If

        ' 画面項目初期化
        txtパスワード.Text = String.Empty
        txtユーザーID.Text = String.Empty
        cmb受付場所.SelectedIndex = -1
        optMode1.Checked = True
        optMode2.Checked = False

        ' The first place is the default. The ini value then overrides it only when it parses as
        ' an in-range, zero-based index.
        If cmb受付場所.Items.Count > 0 Then
            cmb受付場所.SelectedIndex = 0
            ' The ini entry is an index, not a place code. For example, "2" with five items
            ' selects the third item, while "7", "-1" or "abc" leave index 0.
            Dim vntNum As String = gobjIni情報.受付場所.Trim
            If Not String.IsNullOrEmpty(vntNum) Then
                Dim intNum As Integer = Integer.MinValue
                If Integer.TryParse(vntNum, intNum) Then
                    If intNum >= 0 And intNum < cmb受付場所.Items.Count Then
                        cmb受付場所.SelectedIndex = intNum
                    End If
                End If
            End If
        End If

        ' iniファイルの起動種別項目に従って画面初期表示項目を設定
        Dim isExistMode As Boolean = False
        ' Only startup types 1 and 2 are recognised. Any other value leaves the mode panel visible
        ' with optMode1 checked from the reset above.
        Select Case gobjIni情報.起動種別
            Case 1
                isExistMode = True
            Case 2
                isExistMode = True
            Case Else

        End Select

        ' With a fixed mode, the matching radio button is checked and the user cannot change it
        ' because the panel is hidden. The title and icon use index startup type minus one.
        If isExistMode Then
            ' iniファイルの起動種別項目に従って画面初期表示項目を設定する
            optMode1.Checked = (gobjIni情報.起動種別 = 1)
            optMode2.Checked = (gobjIni情報.起動種別 = 2)

            ' モードに合わせてタイトル、アイコン設定
            Select Case gobjIni情報.起動種別
                Case 1
                    ' タイトル設定
                    Me.Text = MODE_TITLE_TEXT(0) & " " & Me.Text
                    ' アイコン
                    Me.Icon = IMAGE_FORM_ICON(0)
                Case 2
                    Me.Text = MODE_TITLE_TEXT(1) & " " & Me.Text
                    Me.Icon = IMAGE_FORM_ICON(1)
                Case Else
            End Select

            ' ログインタイプ選択項目を非表示にする
            pnlMode.Visible = False

            ' y座標をずらす
            ' ラベル、コントロールの移動する座標
            Dim MoveY As Integer = pnlMode.Height \ 2

            ' ラベル、コントロールのy座標を移動
            lblユーザーID.Top += MoveY
            lblパスワード.Top += MoveY
            lbl受付場所.Top += MoveY
            txtパスワード.Top += MoveY
            txtユーザーID.Top += MoveY
            cmb受付場所.Top += MoveY
        End If

    End Sub
#End Region

#Region "キャンセルボタン押下時"
    ''' <summary>
    ''' キャンセルボタン押下時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdキャンセル.Click
        ' Close raises FormClosing, which copies this Cancel onto DialogResult.
        mDialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
#End Region

#Region "ログインボタンクリック時"
    ''' <summary>
    ''' ログインボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdログイン_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdログイン.Click

        ' Without the login object the click has no effect and the form stays open.
        If mOperateLogin Is Nothing Then
            ' 処理不正状態没入時、処理抜け
            Return
        End If

        ' ---------------------------------------------------------------------------------------------------------
        ' ログイン処理
        ' ---------------------------------------------------------------------------------------------------------
        Dim retLoginState As Cログイン処理.LoginState = Nothing
        ' ログイン情報
        Dim strユーザーID As String = String.Empty
        Dim strパスワード As String = String.Empty
        Dim strError As String = String.Empty
        Dim strLoginPlaceCode As String = String.Empty  ' 受付場所コード
        ' The value is overwritten in step 3 from optMode1 before it reaches Login.
        Dim IsStandardMode As Boolean = True            ' モード(標準モードはTrue/子育てモードはFalse)

        ' -------------------------------------------------------------------------------------------------
        ' 1.入力チェック
        ' -------------------------------------------------------------------------------------------------
        strError = 入力チェック(strユーザーID, strパスワード)
        If Not String.IsNullOrEmpty(strError) Then
            メッセージ表示_警告(strError, Me.Text)
            Exit Sub
        End If

        ' -------------------------------------------------------------------------------------------------
        ' 2.受付場所コード取得
        ' -------------------------------------------------------------------------------------------------
        If cmb受付場所.SelectedItem Is Nothing Then
            メッセージ表示_警告("", Me.Text)
            ' Focus returns to the combo so the user can pick a place and click again.
            cmb受付場所.Focus()
            Return
        Else
            strLoginPlaceCode = CType(cmb受付場所.SelectedItem, ComboItemAttribute).Code
        End If

        ' -------------------------------------------------------------------------------------------------
        ' 3.モードチェック
        ' -------------------------------------------------------------------------------------------------
        If optMode1.Checked = False And optMode2.Checked = False Then
            メッセージ表示_警告("", Me.Text)
            Exit Sub
        Else
            ' True is passed to Login exactly when the first mode button is checked.
            IsStandardMode = optMode1.Checked
        End If

        ' -------------------------------------------------------------------------------------------------
        ' 4.ログイン処理
        ' -------------------------------------------------------------------------------------------------
        retLoginState = Cログイン処理.LoginState.NONE
        Dim strMessage As String
        Try
            retLoginState = mOperateLogin.Login(strユーザーID, strパスワード, strLoginPlaceCode, IsStandardMode)
            strMessage = Nothing
            ' The known failure states are turned into warnings here. ログイン可 and any other state
            ' leave strMessage Nothing, so no warning is shown for them.
            Select Case retLoginState
                Case Cログイン処理.LoginState.ユーザーID未指定
                    strMessage = "ユーザーIDを入力してください。"
                Case Cログイン処理.LoginState.パスワード未指定
                    strMessage = "パスワードを入力してください。"

                Case Cログイン処理.LoginState.受付場所未指定
                    strMessage = "受付場所を選択してください。"
                Case Cログイン処理.LoginState.ユーザー未検出
                    strMessage = "入力されたユーザーID、パスワードのユーザーは登録されていません。"
                Case Cログイン処理.LoginState.受付場所未検出
                    strMessage = "指定された受付場所は登録されていません。"
                Case Else
            End Select
            If strMessage IsNot Nothing Then
                メッセージ表示_警告(strMessage, Me.Text)
            End If

        Catch ex As Exception
            メッセージ表示_エラー(ex.Message, Me.Text)
            ' ERROR_EXCEPTION makes the success test below fail, so the form stays open after the
            ' error message.
            retLoginState = Cログイン処理.LoginState.ERROR_EXCEPTION
        End Try

        ' --------------------------------------------------------------------------------
        ' 5.ログイン可の場合、画面を閉じる
        '   ※その他の結果の場合、Processクラスにてメッセージボックスの表示は実施済み。
        ' --------------------------------------------------------------------------------
        If retLoginState = Cログイン処理.LoginState.ログイン可 Then
            mDialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
            Exit Sub
        End If

    End Sub
#End Region

#Region "入力チェック"
    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <param name="strユーザーID"></param>
    ''' <param name="strパスワード"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 入力チェック(ByRef strユーザーID As String, ByRef strパスワード As String) As String
        ' The ID is checked before the password, so at most one message is returned and focus
        ' lands on the first empty field.
        Dim strError As String = String.Empty

        ' Trimming means an ID or password with surrounding spaces is passed to Login without
        ' them, and an all-space entry counts as empty.
        strユーザーID = Me.txtユーザーID.Text.Trim
        If String.IsNullOrEmpty(strユーザーID) Then
            strError = "ユーザーIDを入力してください。"
            ' フォーカスセット
            Me.txtユーザーID.Focus()
        End If

        ' -------------------------------------------------------------------------------------------------
        ' ログインパスワードチェック
        ' -------------------------------------------------------------------------------------------------
        If String.IsNullOrEmpty(strError) Then
            ' The password is read only when the ID passed. If the ID is empty, the caller's
            ' strパスワード keeps its initial empty value.
            strパスワード = Me.txtパスワード.Text.Trim
            If String.IsNullOrEmpty(strパスワード) Then
                strError = "パスワードを入力してください。"
                ' フォーカスセット
                Me.txtパスワード.Focus()
            End If
        End If
        Return strError
    End Function
#End Region

End Class
