''' <summary>
''' A dialog that records two forwarding dates for one household, given by the code passed to the
''' constructor. Both dates default to today's date. Either date can be typed or picked from a
''' calendar. Clicking register checks both dates, then SetSentDate updates the household's row and
''' its history rows in one database transaction. A blank field stores null.
''' </summary>
Public Class frm送付書転送日登録
    Inherits frm受付系画面ベース


    Private Const cTitle As String = "転送日登録"

    Private d転送日1 As Date, d転送日2 As Date

    Private mSetaiCd As String

    'コンストラクタ
    Public Sub New(ByVal strSetaiCode As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Me.Tag = Nothing

        mSetaiCd = strSetaiCode

    End Sub

    Private Sub cmd登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd登録.Click

        ' When both fields are blank the user must confirm. Answering Yes goes on and clears both
        ' dates to null; answering No stops here.
        If Me.txt日付転送日1.Text.Trim = "" And Me.txt日付転送日2.Text.Trim = "" Then
            If MsgBox("日付が入力されていません、転送日情報をクリアしますか", MsgBoxStyle.YesNo, cTitle) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If Me.txt日付転送日1.Text.Trim = "" Then
            ' Nothing is the default Date value, and SetSentDate tests for it to write null.
            d転送日1 = Nothing
        ElseIf Not C日付.TryParse(Me.txt日付転送日1.Text, d転送日1) Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Me.txt日付転送日2.Text.Trim = "" Then
            d転送日2 = Nothing
        ElseIf Not C日付.TryParse(Me.txt日付転送日2.Text, d転送日2) Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        SetSentDate()

    End Sub

    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            ' The database name plus ".dbo." is used as a prefix, so a table name can be appended
            ' directly to it.
            Return gobjIni情報.DB_DatabaseJ & ".dbo."
        End Get
    End Property

    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            Return gobjIni情報.DB_DatabaseU & ".dbo."
        End Get
    End Property

    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー終了.Click, cmdカレンダー開始.Click

        Dim SelectYMD As Date
        Dim objForm As New frmカレンダー

        Dim TargetTextBox As TextBox
        ' The handler serves both calendar buttons and tells them apart by the sender's name.
        If CType(sender, Button).Name = cmdカレンダー開始.Name Then
            TargetTextBox = Me.txt日付転送日1
        Else
            TargetTextBox = Me.txt日付転送日2
        End If

        With objForm
            ' The calendar opens on the current field date only when that text parses; otherwise
            ' it uses its own default.
            If C日付.TryParse(TargetTextBox.Text, SelectYMD) Then
                .選択日付 = SelectYMD
            End If
            If .ShowDialog() = DialogResult.OK Then
                ' The result uses the same era format as the defaults set on Load.
                TargetTextBox.Text = C日付.和暦変換(.選択日付, "gy年M月d日")
            End If
        End With
        objForm.Dispose()

    End Sub


    Private Sub SetSentDate()

        Dim ret As Boolean = False

        Dim dbStr As String = ""

        '世帯コードは数字のみ許可
        If String.IsNullOrEmpty(mSetaiCd) OrElse Not mSetaiCd.All(AddressOf Char.IsDigit) Then
            Me.ShowErrorMessageCommon("世帯コードが正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        '処理対象世帯をクリア
        gobjHistory.BatchTargetClear()

        'トランザクション開始
        ret = gobjDB.DbBeginTrans

        If Not ret Then
            '失敗メッセージを表示
            ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        'SQL文作成
        dbStr = ""
        dbStr += "UPDATE " & 受付ＤＢ物理名 & "定額給付情報"
        dbStr += " SET "
        ' A date equal to Nothing becomes the SQL literal null; otherwise the converted date
        ' literal is used.
        dbStr += " 申請書転送日 =" & CStr(IIf(d転送日1 = Nothing, "null", CDB.To日付型(d転送日1)))
        dbStr += " ,勧奨通知転送日 = " & CStr(IIf(d転送日2 = Nothing, "null", CDB.To日付型(d転送日2)))
        dbStr += " WHERE"
        dbStr += " 世帯コード = " & mSetaiCd
        dbStr += " AND 種別コード = " & CStr(gSystemMode)

        'DBアクセス
        ret = gobjDB.DbExecute(dbStr, 60)

        If Not ret Then
            '失敗メッセージを表示
            ShowErrorMessageDB("更新中にエラーが発生しました。", gobjDB.エラー内容, cTitle, MessageBoxIcon.Error)
        End If

        If ret Then
            ' The history step uses the same condition as the UPDATE, without WHERE, so it records
            ' exactly the rows just changed.
            dbStr = "世帯コード = " & mSetaiCd
            dbStr += " AND 種別コード = " & CStr(gSystemMode)
            ret = gobjHistory.BatchTargetSaveProvision(dbStr, HistoryAction.UPDATE)
            If Not ret Then
                '失敗メッセージを表示
                ShowErrorMessageDB("更新中にエラーが発生しました。", gobjHistory.ErrorMessage, cTitle, MessageBoxIcon.Error)
            End If

        End If

        If ret Then
            ret = gobjHistory.BatchInsertHistory()
            If Not ret Then
                '失敗メッセージを表示
                ShowErrorMessageDB("更新中にエラーが発生しました。", gobjHistory.ErrorMessage, cTitle, MessageBoxIcon.Error)
            End If
        End If


        If ret Then
            ret = gobjDB.DbCommitTrans
            If Not ret Then
                '失敗メッセージを表示
                ShowErrorMessageDB("更新中にエラーが発生しました。", gobjDB.エラー内容, cTitle, MessageBoxIcon.Error)
            End If
        End If

        ' The steps after the UPDATE run only while ret stays True, so any failure reaches this
        ' point False and rolls back the whole transaction.
        If Not ret Then
            'ロールバック
            ret = gobjDB.DbRollbackTrans
        Else
            '正常に登録終了メッセージを表示
            ShowInformationMessage("転送日を更新しました。", cTitle)
        End If

    End Sub


    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()

    End Sub


    Private Sub frm送付書転送日登録_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txt日付転送日1.Text = C日付.和暦変換(Now, "gy年M月d日")
        Me.txt日付転送日2.Text = C日付.和暦変換(Now, "gy年M月d日")
    End Sub

    Protected Overrides Sub SetModeImage()
        '前景色
        Dim ForeIdx As ColorModeIndex = Me.ColorMode

        ' The calendar buttons use the common button image and the action buttons use the operate
        ' image, both chosen by the current color mode.
        Me.cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(ForeIdx)
        Me.cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(ForeIdx)
        Me.cmd登録.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ForeIdx)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ForeIdx)
    End Sub

End Class
