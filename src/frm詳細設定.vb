''' <summary>
''' Shows the detail settings held by a C詳細設定管理 object and lets the user edit them and register them
''' again. On load, every option button is cleared, the manager object is created and its settings
''' are fetched. Each setting's "0"/"1" code then checks one button of a pair, and the log-time
''' value fills a text box. The 登録 button maps the controls back onto the same manager, calls its
''' register method and reports the outcome. The manager field is only created in Load, so
''' registration depends on Load having run first; two numeric text boxes are filtered on each key
''' press and checked on leaving.
''' </summary>
Public Class frm詳細設定
    Inherits frmベース

#Region "定数定義==================================================================================================="

#End Region
    '--------------------------------------------------------------------------
    '  変数定義
    '--------------------------------------------------------------------------
    Private mobj詳細設定管理 As C詳細設定管理

#Region "コンストラクタ==========================================================================================="
    Friend Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

#End Region


    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        '前の画面を呼び出す
        Me.Close()
    End Sub


    '----------------------------------------------------------------------
    '   フォームロード
    '----------------------------------------------------------------------
    Private Sub frm詳細設定_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strメッセージ As String = ""
        Dim ret As Boolean
        ' The wait cursor covers the fetch, and it is reset before any message box appears.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor    '砂時計カーソル

        ' Clearing first means that a setting whose code is neither "0" nor "1" leaves both of its
        ' option buttons unchecked.
        Call 画面クリア()

        ' This is the only place the manager is created; 詳細設定登録 later reuses the same instance,
        ' including the values loaded here.
        mobj詳細設定管理 = New C詳細設定管理

        '詳細設定を表示
        ret = 詳細設定表示(strメッセージ)

        Me.Cursor = Windows.Forms.Cursors.Default       'カーソルを元に戻す

        ' The 登録 button is enabled only here, and only when the fetch succeeded and the user has
        ' update permission, so a failed load never offers registration.
        If ret = True Then
            '権限があれば、登録ボタンを使用可能にする
            If gobjユーザー.IsＤＢ更新可 Then cmd登録.Enabled = True

        Else
            ' On failure, strメッセージ holds the fixed text already combined with the manager's error
            ' content.
            Call メッセージ表示_エラー(strメッセージ, "")

        End If
    End Sub

    '------------------------------------------
    '   画面クリア：
    '------------------------------------------
    Private Sub 画面クリア()
        With Me
            .opt審査NG使用しない.Checked = False
            .opt審査NG使用する.Checked = False
            .opt審査OK使用しない.Checked = False
            .opt審査OK使用する.Checked = False
            .opt受付使用しない.Checked = False
            .opt受付使用する.Checked = False
            .opt支給区分選択必須.Checked = False
            .opt支給区分選択任意.Checked = False
            .opt検索表示履歴使用する.Checked = False
            .opt検索表示履歴使用しない.Checked = False
        End With
    End Sub
    '----------------------------------------------------------------------
    '説明  ：詳細設定を画面に表示する
    '引数  ：strメッセージ 　…　エラー発生時に設定されるエラーメッセージ
    '戻り値：True:表示成功/False:表示失敗
    '----------------------------------------------------------------------
    Private Function 詳細設定表示(ByRef strメッセージ As String) As Boolean
        詳細設定表示 = False

        With mobj詳細設定管理
            ' If the fetch fails, the function returns False before any control is touched.
            If .詳細設定検索 = False Then
                strメッセージ = "詳細設定情報の取得でエラーが発生しました。"
                ' メッセージ編集 merges the fixed text with the manager's エラー内容 into the message shown by
                ' the Load handler.
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
                Exit Function
            End If

            詳細設定表示 = True

            '機能使用_受付
            Select Case .機能使用_受付
                Case "0" : opt受付使用しない.Checked = True
                Case "1" : opt受付使用する.Checked = True
            End Select

            '機能使用_審査ＯＫ
            Select Case .機能使用_審査ＯＫ
                Case "0" : opt審査OK使用しない.Checked = True
                Case "1" : opt審査OK使用する.Checked = True
            End Select

            '機能使用_審査ＮＧ
            Select Case .機能使用_審査ＮＧ
                Case "0" : opt審査NG使用しない.Checked = True
                Case "1" : opt審査NG使用する.Checked = True
            End Select

            '機能使用_支給区分選択
            Select Case .機能使用_支給区分選択
                ' Unlike the other pairs, this one maps "1" to 必須 (required) and "0" to 任意
                ' (optional).
                Case "1" : opt支給区分選択必須.Checked = True
                Case "0"
                    opt支給区分選択任意.Checked = True
            End Select

            '使用者ログ時間
            txt使用者ログ時間.Text = .使用者ログ時間

            '機能使用_検索表示履歴
            Select Case .機能使用_検索表示履歴
                Case "1" : opt検索表示履歴使用する.Checked = True
                Case "0" : opt検索表示履歴使用しない.Checked = True
            End Select
        End With

    End Function
    '----------------------------------------------------------------------
    '   登録ボタン
    '----------------------------------------------------------------------
    Private Sub cmd登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd登録.Click

        Dim strメッセージ As String = ""
        Dim ret As Boolean

        ret = 詳細設定登録(strメッセージ)

        ' Both branches show strメッセージ, which 詳細設定登録 has already set to either the error text or
        ' the completion text.
        If ret = False Then
            Call メッセージ表示_エラー(strメッセージ, "")
            Exit Sub
        Else
            Call メッセージ表示_情報(strメッセージ, "")     '登録完了メッセージ
        End If


    End Sub
    '---------------------------------------------------------
    '説明  ：詳細設定をデータベースに登録する
    '引数  ：strメッセージ - 処理中に発生したメッセージを格納
    '戻り値：True  - 登録成功
    '        False - 登録失敗
    '---------------------------------------------------------
    Private Function 詳細設定登録(ByRef strメッセージ As String) As Boolean
        Dim ret As Boolean = False
        Dim strErr As String = ""

        ' When neither button of a pair is checked, that property is not assigned, so it keeps the
        ' value fetched at load time.
        With mobj詳細設定管理
            '機能使用_受付
            If opt受付使用しない.Checked = True Then
                .機能使用_受付 = "0"
            ElseIf opt受付使用する.Checked = True Then
                .機能使用_受付 = "1"
            End If
            '機能使用_審査ＯＫ
            If opt審査OK使用しない.Checked = True Then
                .機能使用_審査ＯＫ = "0"
            ElseIf opt審査OK使用する.Checked = True Then
                .機能使用_審査ＯＫ = "1"
            End If
            '機能使用_審査ＮＧ
            If opt審査NG使用しない.Checked = True Then
                .機能使用_審査ＮＧ = "0"
            ElseIf opt審査NG使用する.Checked = True Then
                .機能使用_審査ＮＧ = "1"
            End If
            '機能使用_支給区分選択
            If opt支給区分選択任意.Checked = True Then
                .機能使用_支給区分選択 = "0"
            ElseIf opt支給区分選択必須.Checked = True Then
                .機能使用_支給区分選択 = "1"
            End If
            '使用者ログ時間
            .使用者ログ時間 = txt使用者ログ時間.Text
            '機能使用_検索表示履歴
            If opt検索表示履歴使用しない.Checked = True Then
                .機能使用_検索表示履歴 = "0"
            ElseIf opt検索表示履歴使用する.Checked = True Then
                .機能使用_検索表示履歴 = "1"
            End If

            ' Every property above is set on the manager before this single register call.
            ret = .詳細設定登録()
            If ret = False Then
                strメッセージ = "詳細設定データのデータベースへの登録でエラーが発生しました。"
                ' The manager's error content is appended on a new line in parentheses, e.g. the
                ' fixed text, then "(" & エラー内容 & ")".
                strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
            End If

        End With

        If ret = True Then
            ' On success, the completion text replaces whatever strメッセージ held.
            strメッセージ = "詳細設定データを登録しました。"
        End If

        Return ret
    End Function

    '---------------------------------------------------------
    '   説明:数値フィールドに入力できる文字を制限する
    '---------------------------------------------------------
    Private Sub 数値フィールド_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt閲覧画面一覧件数.KeyPress, txt使用者ログ時間.KeyPress
        ' Setting Handled to True drops the key, so the character never reaches the text box.
        If Not 数字フィールド入力チェック(e.KeyChar) Then e.Handled = True    '数値以外入力キャンセル
    End Sub
    '---------------------------------------------------------
    '   説明:入力された内容を検証する
    '---------------------------------------------------------
    Private Sub 数値フィールド_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt閲覧画面一覧件数.Validating, txt使用者ログ時間.Validating
        Dim txtBox As System.Windows.Forms.TextBox
        txtBox = CType(sender, TextBox)

        ' Empty or blank text passes without a check.
        If txtBox.Text.Trim.Length <> 0 Then
            If Not To半角整数値(txtBox.Text) Then
                Call メッセージ表示_警告("数字を入力してください。", "")
                ' Cancelling keeps focus in the text box until it holds valid input or is cleared.
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the chosen path back through strフォルダ and returns True only when the dialog ends with
    ''' OK; on cancel it returns False and leaves strフォルダ unchanged.
    ''' </summary>
    Private Function フォルダ参照(ByRef strフォルダ As String, Optional ByVal strメッセージ As String = "フォルダを指定してください。") As Boolean
        フォルダ参照 = False

        Using fbd As New FolderBrowserDialog
            With fbd
                '表示するメッセージ
                .Description = strメッセージ
                .RootFolder = Environment.SpecialFolder.Desktop

                'デフォルトの選択(なければマイドキュメント)
                If My.Computer.FileSystem.DirectoryExists(strフォルダ) Then
                    .SelectedPath = strフォルダ
                Else
                    .SelectedPath = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If

                '新しいフォルダを作成するボタンを表示する
                .ShowNewFolderButton = True

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    strフォルダ = .SelectedPath
                    Return True
                End If
            End With
        End Using
    End Function

    'ColorMode変更時のモード画像を適切に設定する
    Protected Overrides Sub SetModeImage()
        ' Both buttons take the same background image, picked by the current color mode index.
        Dim colorModeCode As ColorModeIndex = Me.ColorMode
        '共通のボタン
        Me.cmd登録.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorModeCode)
        Me.cmd戻る.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(colorModeCode)

    End Sub

End Class
