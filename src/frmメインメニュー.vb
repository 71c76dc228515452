' Main menu form that, on load, titles itself from the current mode and shows the matching mode
' label. It then enables or disables the reception and review buttons from settings rows in the
' 項目名 table, inserting default rows that are missing. Load runs its steps in a fixed order: title
' and label setup, 受付関連機能設定, setButtonUsable, then autoShowWindow. A person number passed to the
' constructor makes autoShowWindow click the individual reception button once and then the exit
' button. Long.MinValue stands for "no person", and closing the form clears the clipboard.
Option Strict Off
Option Explicit On

Partial Public Class frmメインメニュー
    Inherits frmベース

#Region "コンストラクタ"
    Public Sub New()
        ' Long.MinValue is the "no person" value that autoShowWindow checks, so a menu built this
        ' way never auto-opens the individual reception screen.
        Call Me.New(Long.MinValue)
    End Sub
    ''' <summary>
    ''' The number is stored only after InitializeComponent, and it is read later during Load by
    ''' autoShowWindow.
    ''' </summary>
    Public Sub New(lngPersonNumber As Long)

        ' この呼び出しは、Windows フォーム デザイナでは必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mPersonNumber = lngPersonNumber
    End Sub

#End Region

#Region "●終了処理"
    '    ○ 機能      フォームウィンドウをクローズする前

    Private Sub Form_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Clipboard.Clear can throw, for example when another process holds the clipboard. The
        ' empty Catch keeps that from interrupting the close.
        Try
            Call System.Windows.Forms.Clipboard.Clear()
        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "フォームロード"
    '    ○ 機能      フォームロード時に共通メニューを表示する
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        With Me
            ' Always opens on the first tab, whatever tab was selected in the designer.
            TabMenu.SelectedIndex = 0
            Dim system_mode As frm受付系画面ベース.ActionModeIndex
            Dim system_title As String

            ' The same mode title feeds both the window caption and the bulk-create button text
            ' below.
            system_title = ModeTitleText
            Me.Text = system_title & " 管理メニュー"

            system_mode = ActionMode
            ' Each label is visible only when the mode equals its own enum value, so at most one
            ' of the three shows. None shows for any other mode.
            lblSystemMode0.Visible = system_mode = ActionModeIndex.臨時給付
            lblSystemMode1.Visible = system_mode = ActionModeIndex.子育給付
            lblSystemMode2.Visible = system_mode = ActionModeIndex.臨給年金

            '一括反映ボタンの文字変更
            cmd給付情報作成.Text = system_title & vbNewLine & cmd給付情報作成.Text

            ' Beyond 13 characters, each extra character takes 0.5 points off the button font. For
            ' example, a 17-character title on a 9.5-point font gives 9.5 - 4 * 0.5 = 7.5 points.
            ' The family, style and unit are kept.
            If system_title.Length > 13 Then
                '1文字1.0(9.5ポイント）として余分な文字を計算し、サイズを落とす
                Dim fontSize As Single = cmd給付情報作成.Font.Size - (system_title.Length - 13) * 0.5
                cmd給付情報作成.Font = New Font(cmd給付情報作成.Font.FontFamily, fontSize, cmd給付情報作成.Font.Style, cmd給付情報作成.Font.Unit)
            End If
        End With
        '受付系機能有無チェック
        Call 受付関連機能設定(True)
        ' Runs after the settings check, so it sees the enable states that 受付関連機能設定 left on the
        ' buttons.
        Call setButtonUsable()

        ' Must come after the enable settings: PerformClick raises Click only when the button can
        ' be selected, so a disabled 個別受付 button makes the auto-open do nothing.
        Call autoShowWindow()

    End Sub

    '    ○ 機能      ユーザーのボタン使用権限の設定
    Private Sub 受付関連機能設定(Optional pチェック As Boolean = False)

        ' One helper object and one recordset variable are reused for every query and insert in
        ' this method.
        Dim objTargetTable As New C管理ベース

        Dim objRecordset As ADODB.Recordset = Nothing

        Dim blnDatabaseFlag As Boolean
        Dim strSql As String

        blnDatabaseFlag = False
        strSql = ""
        ' Only when pチェック is True are the 詳細設定 header row and the '101' setting checked. Form_Load
        ' passes True.
        If pチェック = True Then
            strSql = ""
            strSql = strSql & "SELECT"
            strSql = strSql & " 項目種別コード,キー１,翻訳１,属性１"
            strSql = strSql & " FROM"
            strSql = strSql & " 項目名"
            strSql = strSql & " WHERE "
            strSql = strSql & " 項目種別コード = '00'"
            strSql = strSql & " AND "
            strSql = strSql & " キー１ = '41'"
            ' A failed extraction and an empty result are treated alike: both leave the flag False
            ' and lead to the default-row insert.
            blnDatabaseFlag = objTargetTable.データ抽出(strSql, objRecordset, 30)
            If blnDatabaseFlag = True Then
                With objRecordset
                    If .EOF Then
                        blnDatabaseFlag = False
                    End If
                End With
            End If
            If blnDatabaseFlag = False Then
                ' Each missing row is inserted in its own transaction: begin, execute, then commit
                ' only if begin succeeded. If begin or commit fails, the flag is False and a
                ' rollback follows.
                blnDatabaseFlag = gobjDB.DbBeginTrans
                If Not blnDatabaseFlag Then
                    ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定", MessageBoxIcon.Hand)
                End If
                strSql = ""
                strSql = strSql & "INSERT INTO 項目名 (項目種別コード,キー１,キー２,翻訳１)"
                ' Seeds the header row under 項目種別コード '00' with キー１ '41'. The per-feature rows
                ' below use 項目種別コード '41'.
                strSql = strSql & " VALUES ( '00','41','0','詳細設定')"
                objTargetTable.SQL実行(strSql, 30)
                If blnDatabaseFlag = True Then
                    blnDatabaseFlag = gobjDB.DbCommitTrans()
                    If Not blnDatabaseFlag Then
                        ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定録", MessageBoxIcon.Hand)
                    End If
                End If

                If Not blnDatabaseFlag Then
                    blnDatabaseFlag = gobjDB.DbRollbackTrans()
                End If
            End If

            ' The later lookups read the view v項目名_詳細設定 by キー１ alone, while the inserts write to
            ' 項目名 with 項目種別コード '41'.
            strSql = ""
            strSql = strSql & "SELECT"
            strSql = strSql & " キー１,翻訳１,属性１"
            strSql = strSql & " FROM"
            strSql = strSql & " v項目名_詳細設定"
            strSql = strSql & " WHERE "
            strSql = strSql & " キー１ = '101'"
            blnDatabaseFlag = objTargetTable.データ抽出(strSql, objRecordset, 30)
            If blnDatabaseFlag = True Then
                With objRecordset
                    If .EOF Then
                        blnDatabaseFlag = False
                    End If
                End With
            End If
            If blnDatabaseFlag = False Then
                blnDatabaseFlag = gobjDB.DbBeginTrans
                If Not blnDatabaseFlag Then
                    ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定", MessageBoxIcon.Hand)
                End If
                strSql = ""
                strSql = strSql & "INSERT INTO 項目名 (項目種別コード,キー１,キー２,翻訳１,属性１)"
                strSql = strSql & " VALUES ( '41','101','0','支給区分選択','0')"
                objTargetTable.SQL実行(strSql, 30)
                If blnDatabaseFlag = True Then
                    blnDatabaseFlag = gobjDB.DbCommitTrans()
                    If Not blnDatabaseFlag Then
                        ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定録", MessageBoxIcon.Hand)
                    End If
                End If

                If Not blnDatabaseFlag Then
                    blnDatabaseFlag = gobjDB.DbRollbackTrans()
                End If
                ' A freshly seeded default ('0') means the feature is off, so the buttons are
                ' disabled without reading the row back.
                cmd個別受付.Enabled = False
                cmd受付一括.Enabled = False
            Else
                With objRecordset
                    ' 属性１ '0' disables and '1' enables. Any other value, or NULL turned into a
                    ' space, leaves the buttons as they were.
                    If CDB.NullToSpace(.Fields("属性１").Value).ToString = "0" Then
                        cmd個別受付.Enabled = False
                        cmd受付一括.Enabled = False
                    ElseIf CDB.NullToSpace(.Fields("属性１").Value).ToString = "1" Then
                        cmd個別受付.Enabled = True
                        cmd受付一括.Enabled = True
                    End If
                End With
            End If

        End If

        ' The '091' check runs after '101' and sets the same two buttons, so its result overrides
        ' the '101' outcome, except when its 属性１ is neither '0' nor '1'.
        strSql = ""
        strSql = strSql & "SELECT"
        strSql = strSql & " キー１,翻訳１,属性１"
        strSql = strSql & " FROM"
        strSql = strSql & " v項目名_詳細設定"
        strSql = strSql & " WHERE "
        strSql = strSql & " キー１ = '091'"
        blnDatabaseFlag = objTargetTable.データ抽出(strSql, objRecordset, 30)
        If blnDatabaseFlag = True Then
            With objRecordset
                If .EOF Then
                    blnDatabaseFlag = False
                End If
            End With
        End If
        ' A missing '091' row is created with 属性１ '0', so reception stays disabled until the value
        ' is changed to '1'.
        If blnDatabaseFlag = False Then
            blnDatabaseFlag = gobjDB.DbBeginTrans
            If Not blnDatabaseFlag Then
                ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定", MessageBoxIcon.Hand)
            End If
            strSql = ""
            strSql = strSql & "INSERT INTO 項目名 (項目種別コード,キー１,キー２,翻訳１,属性１)"
            strSql = strSql & " VALUES ( '41','091','0','機能使用_受付','0')"
            objTargetTable.SQL実行(strSql, 30)
            If blnDatabaseFlag = True Then
                blnDatabaseFlag = gobjDB.DbCommitTrans()
                If Not blnDatabaseFlag Then
                    ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定録", MessageBoxIcon.Hand)
                End If
            End If

            If Not blnDatabaseFlag Then
                blnDatabaseFlag = gobjDB.DbRollbackTrans()
            End If
            cmd個別受付.Enabled = False
            cmd受付一括.Enabled = False
        Else
            With objRecordset
                If CDB.NullToSpace(.Fields("属性１").Value).ToString = "0" Then
                    cmd個別受付.Enabled = False
                    cmd受付一括.Enabled = False
                ElseIf CDB.NullToSpace(.Fields("属性１").Value).ToString = "1" Then
                    cmd個別受付.Enabled = True
                    cmd受付一括.Enabled = True
                End If
            End With
        End If

        ' The '092' row controls only the two review-OK buttons, using the same rules: a missing
        ' row is inserted as '0', '0' disables and '1' enables.
        strSql = ""
        strSql = strSql & "SELECT"
        strSql = strSql & " キー１,翻訳１,属性１"
        strSql = strSql & " FROM"
        strSql = strSql & " v項目名_詳細設定"
        strSql = strSql & " WHERE "
        strSql = strSql & " キー１ = '092'"
        blnDatabaseFlag = objTargetTable.データ抽出(strSql, objRecordset, 30)
        If blnDatabaseFlag = True Then
            With objRecordset
                If .EOF Then
                    blnDatabaseFlag = False
                End If
            End With
        End If
        If blnDatabaseFlag = False Then
            blnDatabaseFlag = gobjDB.DbBeginTrans
            If Not blnDatabaseFlag Then
                ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定録", MessageBoxIcon.Hand)
            End If
            strSql = ""
            strSql = strSql & "INSERT INTO 項目名 (項目種別コード,キー１,キー２,翻訳１,属性１)"
            strSql = strSql & " VALUES ( '41','092','0','機能使用_審査OK','0')"
            objTargetTable.SQL実行(strSql, 30)
            If blnDatabaseFlag = True Then
                blnDatabaseFlag = gobjDB.DbCommitTrans()
                If Not blnDatabaseFlag Then
                    ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定", MessageBoxIcon.Hand)
                End If
            End If

            If Not blnDatabaseFlag Then
                blnDatabaseFlag = gobjDB.DbRollbackTrans()
            End If
            cmd審査OK.Enabled = False
            cmd審査OK一括.Enabled = False
        Else
            With objRecordset
                If CDB.NullToSpace(.Fields("属性１").Value).ToString = "0" Then
                    cmd審査OK.Enabled = False
                    cmd審査OK一括.Enabled = False
                ElseIf CDB.NullToSpace(.Fields("属性１").Value).ToString = "1" Then
                    cmd審査OK.Enabled = True
                    cmd審査OK一括.Enabled = True
                End If
            End With
        End If

        ' The '093' row controls only the two review-NG buttons, using the same lookup, seed and
        ' enable rules.
        strSql = ""
        strSql = strSql & "SELECT"
        strSql = strSql & " キー１,翻訳１,属性１"
        strSql = strSql & " FROM"
        strSql = strSql & " v項目名_詳細設定"
        strSql = strSql & " WHERE "
        strSql = strSql & " キー１ = '093'"
        blnDatabaseFlag = objTargetTable.データ抽出(strSql, objRecordset, 30)
        If blnDatabaseFlag = True Then
            With objRecordset
                If .EOF Then
                    blnDatabaseFlag = False
                End If
            End With
        End If
        If blnDatabaseFlag = False Then
            blnDatabaseFlag = gobjDB.DbBeginTrans
            If Not blnDatabaseFlag Then
                ShowErrorMessageDB("トランザクションの開始でエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定録", MessageBoxIcon.Hand)
            End If
            strSql = ""
            strSql = strSql & "INSERT INTO 項目名 (項目種別コード,キー１,キー２,翻訳１,属性１)"
            strSql = strSql & " VALUES ( '41','093','0','機能使用_審査NG','0')"
            objTargetTable.SQL実行(strSql, 30)
            If blnDatabaseFlag = True Then
                blnDatabaseFlag = gobjDB.DbCommitTrans()
                If Not blnDatabaseFlag Then
                    ShowErrorMessageDB("登録中にエラーが発生しました。", gobjDB.エラー内容, "受付関連機能設定", MessageBoxIcon.Hand)
                End If
            End If

            If Not blnDatabaseFlag Then
                blnDatabaseFlag = gobjDB.DbRollbackTrans()
            End If
            cmd審査NG.Enabled = False
            cmd審査NG一括.Enabled = False
        Else
            With objRecordset
                If CDB.NullToSpace(.Fields("属性１").Value).ToString = "0" Then
                    cmd審査NG.Enabled = False
                    cmd審査NG一括.Enabled = False
                ElseIf CDB.NullToSpace(.Fields("属性１").Value).ToString = "1" Then
                    cmd審査NG.Enabled = True
                    cmd審査NG一括.Enabled = True
                End If
            End With
        End If

        ' The last extraction always reassigns objRecordset, so there is a recordset to close here
        ' even when pチェック is False.
        objRecordset.Close()

    End Sub

    '    ○ 機能      ウィンドウ表示
    Private Sub autoShowWindow()
        ' A person number other than the Long.MinValue value means the menu was opened to go
        ' straight to one person's reception screen.
        Dim openTargetForm As Boolean = (mPersonNumber <> Long.MinValue) '起動時に開く画面（個人情報表示 or 個人情報入力）の有無
        ' Opens individual reception through the button's own Click handler, so that handler takes
        ' the stored number.
        If openTargetForm Then Call cmd個別受付.PerformClick()
        '個別受付起動後にCLEARする
        mPersonNumber = Long.MinValue
        ' Closes the menu after the auto-opened screen. By this point the number has been reset,
        ' so a later call does not open the screen again.
        If openTargetForm Then Call cmd終了.PerformClick()
    End Sub
#End Region

End Class
