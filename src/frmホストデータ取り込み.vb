' Lets an operator configure and run the import of a host text file (fixed-length or CSV, in one
' of several encodings) into the elector ledger database, or dry-run it without writing anything.
' On Shown the form creates the host data manager and the item-setting manager, checks whether the
' ledger already holds data, then fills the file options and the item grid from the stored
' settings. Saving validates the options and the grid and writes both back. The trial and import
' buttons run the same validations, then テキスト読み込み opens the file, shows frm取込データ参照 for per-line
' results, and hands each line to テキスト読み込み実行. A real import wraps every ledger write in one
' transaction, committed only when reading succeeds and was not aborted from the result window.
Option Strict On
Option Explicit On
Imports EturanKanri.C選挙人台帳管理.国籍区分enum
Imports EturanKanri.C選挙人台帳管理
Imports EturanKanri.Cホストデータ管理.取り込みデータ種別enum

Public Class frmホストデータ取り込み
    Inherits frmベース

    '---------------------------------------------------------------------------
    '   定数定義
    '---------------------------------------------------------------------------
    '二重登録項目があった場合、同一人を１件のみに絞る
    '項目CDのみ参照。異なる異動事由CDには異なる選挙資格が対応するため
    Private Const CANNOT_DUPLICATE_ITEM As Boolean = False

    ''' <summary>
    ''' Created in Shown and used for the stored file options, the grid's master items and the
    ''' date-format list; every later handler assumes Shown has already run.
    ''' </summary>
    Private mobjホストデータ管理 As Cホストデータ管理
    ''' <summary>
    ''' Holds the per-item layout rebuilt from the grid by 一覧項目設定値取得 during each check; テキスト読み込み
    ''' reads its item lengths and names, and テキスト読み込み実行 uses it to classify each line.
    ''' </summary>
    Private mobj項目設定管理 As Cホスト項目設定管理
    ''' <summary>
    ''' Abort flag: cleared at the start of each read loop, set by the result window's 取込中止 event,
    ''' checked once per line, and forcing a rollback of a real import.
    ''' </summary>
    Private mbln取込中止 As Boolean = False
    ''' <summary>
    ''' Exists only for the duration of one trial or import run; it is created just before テキスト読み込み
    ''' and released right after it.
    ''' </summary>
    Private mobjログ As Cホストデータ取り込みログ
    ''' <summary>
    ''' One entry per master item in grid order, filled by 取込項目設定表示 with the item code, the
    ''' movement-reason code and that code's priority, and passed to every 選挙人台帳登録 call.
    ''' </summary>
    Private mobj異動事由情報() As st異動事由情報
    ''' <summary>
    ''' Marker written into the required column; the checks treat any non-empty text in that column
    ''' as required, not this exact string.
    ''' </summary>
    Private Const mc必須項目マーク As String = "○"

    ''' <summary>
    ''' Declared WithEvents so its Disposed and 取込中止 events reach this form; it is Nothing whenever
    ''' no result window is open.
    ''' </summary>
    Private WithEvents mfrm取込データ参照 As frm取込データ参照
    ''' <summary>
    ''' Saved vertical position of this form while it is parked off-screen during a run.
    ''' </summary>
    Private mintMeTop As Integer = 0
    ''' <summary>
    ''' True when the ledger already holds data: set by the existence check in Shown and after a
    ''' successful import, and it decides whether the delete-registered-data option can be used.
    ''' </summary>
    Private mbln名簿閲覧ＤＢ内名簿データあり As Boolean

    Private mint取り込みデータ種別 As Cホストデータ管理.取り込みデータ種別enum
    Private mint国籍区分 As C選挙人台帳管理.国籍区分enum
    ''' <summary>
    ''' Default item code handed to the item-setting manager in Shown; stays empty for data kinds
    ''' that do not set one in the constructor.
    ''' </summary>
    Private mstrデフォルト設定項目 As String = ""

    'メモ
    Private Const DBNAME_DEFAULT_MEMO As String = "臨時福祉給付金_メモ"
    ''' <summary>
    ''' Nothing until メモ情報更新 first runs; from then on it holds the memo database name with ".dbo."
    ''' appended.
    ''' </summary>
    Private DBNAME_MEMO As String = Nothing

    ''' <summary>
    ''' Selects new-registration versus change handling: it controls the delete-registered-data
    ''' option, the flag passed to 選挙人台帳登録, and the wording used for lines that cannot update the
    ''' ledger.
    ''' </summary>
    Private mint新規異動区分 As 新規異動区分enum
    Private Enum 新規異動区分enum
        新規
        異動
    End Enum

    ''' <summary>
    ''' Grid column indexes from 0 to 9; 入力開始列 and 入力終了列 alias 型 (6) and 該当値 (9) so the block 型 to
    ''' 該当値 can be addressed as one range when colours are reset.
    ''' </summary>
    Private Enum col
        項目CD = 0
        異動事由CD
        項目属性
        個別属性
        [必須]
        項目名
        [型]
        [先頭]
        [幅]
        該当値
        入力開始列 = col.型
        入力終了列 = col.該当値
    End Enum

    ''' <summary>
    ''' Derives nationality and new/change mode from the data kind before the designer creates the
    ''' controls; kinds not listed leave both fields at their zero value and no default item code.
    ''' </summary>
    Friend Sub New(ByVal 取り込みデータ種別 As Cホストデータ管理.取り込みデータ種別enum)

        mint取り込みデータ種別 = 取り込みデータ種別

        '取り込み種別によって新規登録なのか、異動データなのかを判別する
        Select Case mint取り込みデータ種別
            Case Cホストデータ管理.取り込みデータ種別enum.住基データ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.日本人
                mint新規異動区分 = 新規異動区分enum.新規
            Case Cホストデータ管理.取り込みデータ種別enum.住基異動データ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.日本人
                mint新規異動区分 = 新規異動区分enum.異動
            Case Cホストデータ管理.取り込みデータ種別enum.外国人登録データ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.外国人
                mint新規異動区分 = 新規異動区分enum.新規
            Case Cホストデータ管理.取り込みデータ種別enum.外国人登録異動データ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.外国人
                mint新規異動区分 = 新規異動区分enum.異動
            Case Cホストデータ管理.取り込みデータ種別enum.子育て給付データ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.日本人
                mint新規異動区分 = 新規異動区分enum.異動
                mstrデフォルト設定項目 = "911"      '項目コード設定
            Case Cホストデータ管理.取り込みデータ種別enum.成年被後見人データ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.日本人
                mint新規異動区分 = 新規異動区分enum.異動
                mstrデフォルト設定項目 = "921"      '項目コード設定
            Case Cホストデータ管理.取り込みデータ種別enum.ＤＶデータ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.日本人
                mint新規異動区分 = 新規異動区分enum.異動
                mstrデフォルト設定項目 = "931"      '項目コード設定
            Case Cホストデータ管理.取り込みデータ種別enum.子育て給付外国人登録データ
                mint国籍区分 = C選挙人台帳管理.国籍区分enum.外国人
                mint新規異動区分 = 新規異動区分enum.異動
                mstrデフォルト設定項目 = "911"      '項目コード設定
        End Select

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Exposes the kind fixed at construction; nothing in the form changes it afterwards.
    ''' </summary>
    Friend ReadOnly Property 取り込みデータ種別() As Cホストデータ管理.取り込みデータ種別enum
        Get
            Return mint取り込みデータ種別
        End Get
    End Property

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Re-applies row selection in the settings grid through 一覧行選択 each time the grid is clicked.
    ''' </summary>
    Private Sub elt項目名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles elt設定.Click
        一覧行選択(Me.elt設定)

    End Sub

    ''' <summary>
    ''' Captures the height of grid row 0 into 一覧１行高さ before 画面初期設定 clears the grid.
    ''' </summary>
    Private Sub frmホストデータ取り込み_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        一覧１行高さ = Me.elt設定.Rows(0).Height
        Me.画面初期設定()

    End Sub

    ''' <summary>
    ''' Runs once the form is visible, so load errors appear over a shown window. Each
    ''' initialisation step can set blnRet to False, and a later failing step overwrites the message
    ''' of an earlier one; the display steps run only while blnRet is still True.
    ''' </summary>
    Private Sub frmホストデータ取り込み_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim blnRet As Boolean
        Dim strメッセージ As String

        strメッセージ = ""

        'ホストデータ管理クラスの作成及び初期設定
        Me.mobjホストデータ管理 = New Cホストデータ管理(mint取り込みデータ種別)
        ' Must come before 取込設定表示 and 取込項目設定表示, which both read from this manager.
        With Me.mobjホストデータ管理
            blnRet = .初期設定()

            If blnRet = False Then
                strメッセージ = .エラー内容

            End If
        End With

        'ホスト項目設定管理クラスの作成及び初期設定
        Me.mobj項目設定管理 = New Cホスト項目設定管理(False, False)
        With Me.mobj項目設定管理
            ' A failing 初期設定 forces blnRet to False, but success here does not clear an earlier
            ' failure.
            If .初期設定() = False Then
                blnRet = False
                strメッセージ = .エラー内容

            End If

            ' These defaults describe an extra item with value "1", name 個人番号 and attribute n10
            ' under the kind's default code; for kinds without a default code the code is empty.
            .デフォルト項目コード = mstrデフォルト設定項目
            .デフォルト項目設定値 = "1"
            .デフォルト項目名 = "個人番号"
            .デフォルト項目属性 = "n10"
            .Is異動データ処理 = (mint新規異動区分 = 新規異動区分enum.異動)
        End With

        '台帳データ存在チェック
        Dim obj選挙人台帳管理 As C選挙人台帳管理
        obj選挙人台帳管理 = New C選挙人台帳管理
        With obj選挙人台帳管理
            .国籍区分 = Me.mint国籍区分
            ' The check is given mbln名簿閲覧ＤＢ内名簿データあり, which 画面状態設定 reads below and which later
            ' controls the delete option.
            If .名簿閲覧ＤＢ台帳データ存在チェック(Me.mbln名簿閲覧ＤＢ内名簿データあり) = False Then
                blnRet = False
                strメッセージ = .エラー内容

            End If
        End With

        If blnRet = True Then
            ' 取込設定情報情報表示
            blnRet = Me.取込設定表示(strメッセージ)
        End If
        If blnRet = True Then
            ' 項目設定情報表示
            blnRet = Me.取込項目設定表示(strメッセージ)
        End If
        If blnRet Then
            ' Edit type and action buttons are applied only when both displays succeeded; without
            ' update rights the buttons are left as they are.
            Me.elt設定.EditType = CType(1, GrapeCity.Win.ElTabelle.EditType)

            If gobjユーザー.IsＤＢ更新可 Then
                Me.cmd設定更新.Enabled = True
                Me.cmd取り込み.Enabled = True

                ' Passes "no ledger data yet" as the change-allowed flag: with an empty ledger the
                ' delete option stays disabled, with existing data it becomes available.
                Me.画面状態設定(Me.mbln名簿閲覧ＤＢ内名簿データあり = False)

            End If
        Else
            メッセージ表示_エラー(strメッセージ, "")

        End If

    End Sub

    ''' <summary>
    ''' Puts every option control at its default; 取込設定表示 relies on this because it only switches the
    ''' non-default choices on. The title gets the data kind's enum name appended, and the memo
    ''' input is shown only for ＤＶデータ.
    ''' </summary>
    Private Sub 画面初期設定()

        Me.Text = Me.Text & "(" & Me.mint取り込みデータ種別.ToString & ")"
        Me.txtデータファイル.Text = ""
        Me.txt文字数.Text = ""
        Me.opt改行_あり.Checked = True
        Me.optファイル形式_固定長.Checked = True
        Me.opt文字コード_SJis.Checked = True
        Me.chk日付エラー修正.Checked = False
        Me.chk住所１分割.Checked = False

        Me.txt取り込み開始行.Text = "1"
        Me.txt取り込み行数.Text = ""

        '項目設定一覧クリア
        一覧クリア(Me.elt設定, 0, -1)
        If mint取り込みデータ種別 = Cホストデータ管理.取り込みデータ種別enum.ＤＶデータ Then
            'メモ情報入力欄表示
            lblMemo.Visible = True
            txtMemo.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' For new-registration kinds the delete-registered-data box is always unticked and is enabled
    ''' only when bln設定変更可 is False; for change kinds the box and its label are hidden and unticked,
    ''' so a hidden box can never trigger the delete in テキスト読み込み.
    ''' </summary>
    Private Sub 画面状態設定(ByVal bln設定変更可 As Boolean)

        '「取り込み設定」＞「登録済みデータ削除」
        With Me.chk登録済みデータ削除
            If Me.mint新規異動区分 = 新規異動区分enum.新規 Then
                If bln設定変更可 = True Then
                    .Checked = False
                    .Enabled = False
                Else
                    .Checked = False
                    .Enabled = True
                End If
            Else
                .Visible = False
                .Checked = False
                Me.lbl登録済みデータ削除.Visible = False

            End If
        End With
    End Sub

    ''' <summary>
    ''' Loads the stored file options and maps their codes onto controls: 改行コード有無 "0" means no
    ''' newline, ファイル形式 "1" means CSV, 文字コード "2", "3" and "4" select the Unicode, big-endian and
    ''' UTF-8 options; any other code keeps the default set by 画面初期設定. Returns False with a composed
    ''' message when the lookup fails.
    ''' </summary>
    Private Function 取込設定表示(ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = False

        Dim st取込設定 As Cホストデータ管理.st取込設定

        st取込設定 = New Cホストデータ管理.st取込設定
        With Me.mobjホストデータ管理

            If .取込設定検索(st取込設定) = False Then
                strメッセージ = "ホスト取込設定情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
                Exit Function
            End If

            blnRet = True

            Me.txtデータファイル.Text = st取込設定.ホストデータファイル
            Me.txt文字数.Text = st取込設定.レコード長

            If st取込設定.改行コード有無 = "0" Then
                Me.opt改行_なし.Checked = True

            End If

            If st取込設定.ファイル形式 = "1" Then
                Me.optファイル形式_ＣＳＶ.Checked = True

            End If

            Select Case st取込設定.文字コード
                Case "2"
                    Me.opt文字コード_Uni.Checked = True
                Case "3"
                    Me.opt文字コード_UniBE.Checked = True
                Case "4"
                    Me.opt文字コード_UTF.Checked = True
            End Select

            If st取込設定.日付エラーシステム修正 = "1" Then
                Me.chk日付エラー修正.Checked = True

            End If

            If st取込設定.住所１分割 = "1" Then
                Me.chk住所１分割.Checked = True

            End If
        End With

        取込設定表示 = blnRet

    End Function

    ''' <summary>
    ''' Fills the grid with one row per master item and records each row's codes in mobj異動事由情報.
    ''' Date-attribute rows get a drop-down of date formats in the 型 cell and hold the index from
    ''' 日付形式CDtoIndex; other rows hold the type text. An empty master still returns True, setting
    ''' only the message.
    ''' </summary>
    Private Function 取込項目設定表示(ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = False

        Dim lngCnt As Integer
        Dim objCmb As GrapeCity.Win.ElTabelle.Editors.ComboBoxEditor
        Dim i As Integer

        With Me.mobjホストデータ管理

            If .取込項目検索() = False Then
                strメッセージ = "ホスト取込項目情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)

            Else
                blnRet = True
                If .取込項目件数 = 0 Then
                    strメッセージ = "ホスト取込項目のマスタデータが登録されていません。"
                Else
                    ' With fewer than 20 items, auto-extension of the last grid row is switched
                    ' off.
                    If .取込項目件数 < 20 Then
                        Me.elt設定.AutoExtendLastRow = False

                    End If

                    '項目設定一覧クリア
                    一覧クリア(Me.elt設定, .取込項目件数, -1)

                    ' Redraw stays off while the cells are filled and is switched back on at the
                    ' end of this branch.
                    Me.elt設定.Redraw = False

                    'コンボボックス作成
                    objCmb = New GrapeCity.Win.ElTabelle.Editors.ComboBoxEditor

                    ' One editor instance is shared by every date row, so all date cells list the
                    ' formats in the order of 日付形式データ; 一覧項目設定値取得 relies on that order to turn a
                    ' selected index back into a format.
                    With objCmb
                        For i = 0 To mobjホストデータ管理.日付形式データ件数 - 1

                            'KO1-166
                            .Items.Add(mobjホストデータ管理.日付形式データ(i).日付表示用)

                        Next

                        .Editable = False
                        .DropDownWidth = 300
                    End With

                    'コンボリストに登録した日付形式データを再利用できるよう
                    '取り込み項目データを格納する
                    ReDim mobj異動事由情報(.取込項目件数 - 1)

                    ' mobj異動事由情報 was sized to the item count, so index lngCnt matches grid row
                    ' lngCnt.
                    For lngCnt = 0 To .取込項目件数 - 1
                        With mobjホストデータ管理(lngCnt)
                            mobj異動事由情報(lngCnt).取り込み項目コード = .項目CD
                            mobj異動事由情報(lngCnt).異動事由コード = .異動事由CD
                            ' The priority comes from the item-setting manager, so that manager's
                            ' 初期設定 in Shown must already have run.
                            mobj異動事由情報(lngCnt).優先順位 = mobj項目設定管理.異動事由優先順取得(.異動事由CD)

                            Me.elt設定(col.項目CD, lngCnt).Value = .項目CD
                            Me.elt設定(col.異動事由CD, lngCnt).Value = .異動事由CD
                            Me.elt設定(col.項目属性, lngCnt).Value = .項目属性
                            Me.elt設定(col.個別属性, lngCnt).Value = .個別属性

                            ' Required items get the marker; all others are left empty.
                            Me.elt設定(col.必須, lngCnt).Value = IIf(.必須区分 = "1", mc必須項目マーク, "")

                            Me.elt設定(col.項目名, lngCnt).Value = .項目名

                            Select Case .項目属性
                                Case "date"
                                    With Me.elt設定
                                        .CellPosition = New GrapeCity.Win.ElTabelle.Position(col.型, lngCnt)
                                        .CellEditor = objCmb
                                        .CellAlignHorizontal = GrapeCity.Win.ElTabelle.AlignHorizontal.Left
                                    End With

                                    'KO1-166←曖昧な条件式
                                    Me.elt設定(col.型, lngCnt).Value = mobjホストデータ管理.日付形式CDtoIndex(.型)

                                Case Else
                                    Me.elt設定(col.型, lngCnt).Value = .型

                            End Select
                            Me.elt設定(col.先頭, lngCnt).Value = .先頭位置
                            Me.elt設定(col.幅, lngCnt).Value = .桁数
                            Me.elt設定(col.該当値, lngCnt).Value = .該当値

                        End With
                    Next    '次の項目データへ

                    Me.一覧行選択(Me.elt設定)
                    Me.elt設定.Redraw = True

                End If
            End If
        End With

        取込項目設定表示 = blnRet

    End Function

    ''' <summary>
    ''' Saves only when both the option check and the grid check pass; options are written before
    ''' items, and on success the message shown is the one from 取込項目設定登録, which overwrites the one
    ''' from 取込設定登録.
    ''' </summary>
    Private Sub cmd設定更新_Click(sender As Object, e As EventArgs) Handles cmd設定更新.Click
        Dim blnRet As Boolean
        Dim strメッセージ As String = ""

        '入力チェック
        '---------------------------------------------------------------------------
        blnRet = 取込設定入力チェック(strメッセージ)

        If blnRet = True Then

            blnRet = 一覧入力チェック(strメッセージ)

        End If
        '---------------------------------------------------------------------------
        If blnRet = True Then
            ' 取込設定情報情報登録
            blnRet = 取込設定登録(strメッセージ)
        End If
        If blnRet = True Then
            ' 項目設定情報情報登録
            blnRet = 取込項目設定登録(strメッセージ)
        End If
        If blnRet = False Then
            メッセージ表示_エラー(strメッセージ, "")
        Else
            メッセージ表示_情報(strメッセージ, "")
        End If

    End Sub

    ''' <summary>
    ''' Collects every message, colours each failing box and focuses the first failing control. The
    ''' character count is demanded only for fixed length without newlines, because that reader is
    ''' given it as its line length in テキスト読み込み.
    ''' </summary>
    Private Function 取込設定入力チェック(ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = True
        Dim エラーコントロール As Control = Nothing

        'エラーメッセージクリア
        strメッセージ = ""

        With Me.txtデータファイル
            '背景色初期化
            .BackColor = Me.正常背景色

            ' A blank name and a missing file are exclusive cases; the existence check runs only
            ' for a non-blank name.
            If .Text.Trim.Length = 0 Then
                .BackColor = Me.エラー背景色
                strメッセージ = strメッセージ & "取り込むファイルを入力してください。" & vbCrLf
                If エラーコントロール Is Nothing Then
                    エラーコントロール = Me.txtデータファイル

                End If
            ElseIf My.Computer.FileSystem.FileExists(.Text) = False Then
                .BackColor = Me.エラー背景色
                strメッセージ = strメッセージ & "入力されたファイルは存在しないため処理できません。" & vbCrLf
                If エラーコントロール Is Nothing Then
                    エラーコントロール = Me.txtデータファイル

                End If
            End If
        End With

        With Me.txt文字数
            '背景色初期化
            .BackColor = Me.正常背景色

            If .Text.Trim.Length = 0 AndAlso Me.optファイル形式_固定長.Checked AndAlso Me.opt改行_なし.Checked Then
                .BackColor = Me.エラー背景色
                strメッセージ = strメッセージ & "固定長・改行無の場合は文字数を入力してください。" & vbCrLf
                If エラーコントロール Is Nothing Then
                    エラーコントロール = Me.txt文字数

                End If
            End If
        End With

        If エラーコントロール IsNot Nothing Then
            エラーコントロール.Focus()
            blnRet = False

        End If

        取込設定入力チェック = blnRet

    End Function

    Private Function データ取込入力チェック(ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = True
        Dim エラーコントロール As Control = Nothing

        If エラーコントロール IsNot Nothing Then
            エラーコントロール.Focus()
            blnRet = False

        End If

        データ取込入力チェック = blnRet

    End Function

    ''' <summary>
    ''' Runs the blank-cell check first; the content check, which also loads the grid into
    ''' mobj項目設定管理, runs only when no needed cell is blank. Trial and import depend on this load
    ''' having happened. Redraw is off during both checks and is always restored at EndProc.
    ''' </summary>
    Private Function 一覧入力チェック(ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = False

        'ちらつき防止
        Me.elt設定.Redraw = False

        If Me.一覧未入力チェック() = False Then
            strメッセージ = "未入力の欄があるため処理できません。"
            GoTo EndProc
        ElseIf Me.一覧設定内容チェック(Me.mobj項目設定管理, strメッセージ) = False Then
            GoTo EndProc
        End If

        blnRet = True

EndProc:
        Me.elt設定.Redraw = True
        一覧入力チェック = blnRet

    End Function

    ''' <summary>
    ''' Resets the 型 to 該当値 block to the normal colour, then marks blanks: a required row needs 先頭,
    ''' and under fixed length any row that is required or has 先頭 also needs 幅. For example, an
    ''' optional row with 先頭 "3" and a blank 幅 passes for CSV but fails for fixed length.
    ''' </summary>
    Private Function 一覧未入力チェック() As Boolean
        Dim blnRet As Boolean = True
        Dim lngRow As Integer = 0

        With Me.elt設定
            .CellRange = New GrapeCity.Win.ElTabelle.Range(col.入力開始列, 0, col.入力終了列, Me.elt設定.MaxRows - 1)

            '背景色初期化
            .CellBackColor = 正常背景色

        End With

        For lngRow = 0 To Me.elt設定.MaxRows - 1
            If Me.elt設定(col.必須, lngRow).Text.Length <> 0 Then
                'ＩＮ設定時は必須入力ＣＨＥＫ取りやめ
                With Me.elt設定(col.先頭, lngRow)
                    If .Text.Length = 0 Then
                        .BackColor = Me.エラー背景色
                        blnRet = False

                    End If
                End With
            End If
            If (Me.optファイル形式_固定長.Checked AndAlso _
                (((Me.elt設定(col.必須, lngRow).Text.Length <> 0) Or (Me.elt設定(col.先頭, lngRow).Text.Length <> 0)))) Then
                With Me.elt設定(col.幅, lngRow)
                    If .Text.Length = 0 Then
                        .BackColor = Me.エラー背景色
                        blnRet = False

                    End If
                End With
            End If
        Next

        一覧未入力チェック = blnRet

    End Function

    ''' <summary>
    ''' Loads the grid into the manager, asks 設定チェック for per-row error flags under the chosen file
    ''' format, repaints the input block, then colours each flagged cell and folds the flags into
    ''' stエラー so each kind of error is reported once, however many rows share it.
    ''' </summary>
    Private Function 一覧設定内容チェック(ByRef obj項目設定管理 As Cホスト項目設定管理, ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = False

        Dim blnエラーチェック As Boolean
        Dim ファイル形式 As Cホスト項目設定管理.ファイル形式enum
        Dim lngRow As Integer
        Dim stエラー As Cホスト項目設定管理.st項目設定エラー

        ' One slot per grid row, so a slot index is also the row to colour.
        Dim stエラー項目(Me.elt設定.MaxRows - 1) As Cホスト項目設定管理.st項目設定エラー

        Call 一覧項目設定値取得(obj項目設定管理)

        If Me.optファイル形式_ＣＳＶ.Checked Then
            ファイル形式 = Cホスト項目設定管理.ファイル形式enum.ＣＳＶ
        Else
            ファイル形式 = Cホスト項目設定管理.ファイル形式enum.固定長
        End If

        'エラー内容チェック
        blnエラーチェック = obj項目設定管理.設定チェック(ファイル形式, stエラー項目)
        With Me.elt設定
            .CellRange = New GrapeCity.Win.ElTabelle.Range(col.入力開始列, 0, col.入力終了列, Me.elt設定.MaxRows - 1)

            '背景色初期化
            .CellBackColor = 正常背景色

        End With

        If blnエラーチェック = False Then
            With Me.elt設定
                'エラー内容存在時
                For lngRow = 0 To stエラー項目.GetUpperBound(0)
                    With stエラー項目(lngRow)

                        If .bln先頭重複 Then
                            stエラー.bln先頭重複 = True
                            Me.elt設定(col.先頭, lngRow).BackColor = エラー背景色
                        End If

                        If .bln項目重なり Then
                            stエラー.bln項目重なり = True
                            Me.elt設定(col.先頭, lngRow).BackColor = エラー背景色
                            Me.elt設定(col.幅, lngRow).BackColor = エラー背景色
                        End If

                        If .bln幅不統一 Then
                            stエラー.bln幅不統一 = True
                            Me.elt設定(col.幅, lngRow).BackColor = エラー背景色
                        End If

                        If .bln該当値未設定_複数項目 Then
                            stエラー.bln該当値未設定_複数項目 = True
                            Me.elt設定(col.該当値, lngRow).BackColor = エラー背景色
                        End If

                        If .bln該当値未設定_フラグ項目 Then
                            stエラー.bln該当値未設定_フラグ項目 = True
                            Me.elt設定(col.該当値, lngRow).BackColor = エラー背景色
                        End If

                        If .bln該当値同一 Then
                            stエラー.bln該当値同一 = True
                            Me.elt設定(col.該当値, lngRow).BackColor = エラー背景色
                        End If

                        If .bln該当値桁数オーバー Then
                            stエラー.bln該当値桁数オーバー = True
                            Me.elt設定(col.該当値, lngRow).BackColor = エラー背景色
                        End If

                    End With
                Next

            End With

            ' Each message line is prefixed with a newline, so the composed text starts with a
            ' line break.
            strメッセージ = ""
            If stエラー.bln先頭重複 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置が設定されています。"
            If stエラー.bln項目重なり Then strメッセージ = strメッセージ & vbCrLf & "項目の位置が重なる先頭位置と幅の設定が行われています。"
            If stエラー.bln幅不統一 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「幅」に同一値を設定してください。"
            If stエラー.bln該当値未設定_複数項目 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「該当の値」も設定してください。"
            If stエラー.bln該当値未設定_フラグ項目 Then strメッセージ = strメッセージ & vbCrLf & "フラグ項目および異動事由の項目には「該当の値」も設定してください。"
            If stエラー.bln該当値同一 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「該当の値」に異なる値を設定してください。"
            If stエラー.bln該当値桁数オーバー Then strメッセージ = strメッセージ & vbCrLf & "「該当の値」には「幅」に設定した文字数以下の値を設定してください。"

        Else
            ' Only a clean check returns True; strメッセージ is left as it was in that case.
            blnRet = True

        End If
        一覧設定内容チェック = blnRet

        Exit Function

    End Function

    ''' <summary>
    ''' Rebuilds the manager's settings from scratch: only rows with both an item code and a 先頭
    ''' value are added, keyed by the 先頭 text, so a row with a blank 先頭 is not imported. Date rows
    ''' turn the combo index back into the format string; other rows pass the 型 text as typed.
    ''' </summary>
    Private Sub 一覧項目設定値取得(ByRef obj項目設定管理 As Cホスト項目設定管理)

        Dim st項目設定なし As Cホスト項目設定管理.st項目設定 = New Cホスト項目設定管理.st項目設定

        Dim lngRow As Integer
        Dim ret住所編集用_番地 As Boolean
        Dim ret住所編集用_住居表示 As Boolean

        With obj項目設定管理
            .設定クリア()
            .オプション_日付エラー修正 = Me.chk日付エラー修正.Checked
        End With

        ret住所編集用_番地 = False
        ret住所編集用_住居表示 = False

        For lngRow = 0 To Me.elt設定.MaxRows - 1

            If Me.elt設定(col.項目CD, lngRow).Text <> "" AndAlso Me.elt設定(col.先頭, lngRow).Text <> "" Then

                st項目設定なし.str項目CD = Me.elt設定(col.項目CD, lngRow).Text

                ' Tracks whether items "104" and "105" are among the added rows, for the split
                ' option decided below.
                If st項目設定なし.str項目CD = "104" Then
                    ret住所編集用_番地 = True
                End If
                If st項目設定なし.str項目CD = "105" Then
                    ret住所編集用_住居表示 = True
                End If
                st項目設定なし.str項目名 = Me.elt設定(col.項目名, lngRow).Text
                st項目設定なし.bln必須 = (Me.elt設定(col.必須, lngRow).Text.Length <> 0) 'NCMB1-216

                st項目設定なし.str属性 = Me.elt設定(col.項目属性, lngRow).Text
                st項目設定なし.str個別属性 = Me.elt設定(col.個別属性, lngRow).Text

                If (st項目設定なし.str属性 = "date") Then
                    st項目設定なし.str型 = mobjホストデータ管理.日付形式データ(CInt(Me.elt設定(col.型, lngRow).Value)).日付形式
                Else
                    st項目設定なし.str型 = Me.elt設定(col.型, lngRow).Text
                End If

                st項目設定なし.str幅 = Me.elt設定(col.幅, lngRow).Text
                st項目設定なし.str該当値 = Me.elt設定(col.該当値, lngRow).Text
                st項目設定なし.int行番号 = lngRow

                With obj項目設定管理
                    .設定追加(Me.elt設定(col.先頭, lngRow).Text, st項目設定なし)
                End With

            End If
        Next

        With obj項目設定管理

            ' The split option takes effect only when the box is ticked, "104" was added and "105"
            ' was not; every other combination turns it off.
            If Me.chk住所１分割.Checked Then
                If ret住所編集用_番地 AndAlso _
                    Not ret住所編集用_住居表示 Then
                    .オプション_住所１分割 = True
                Else
                    .オプション_住所１分割 = False
                End If
            Else
                .オプション_住所１分割 = False
            End If

        End With

    End Sub

    ''' <summary>
    ''' Encodes the controls into the stored codes, mirroring 取込設定表示: newline "1" or "0", format CSV
    ''' "1" else "2", character code "1" to "4" with UTF-8 as the fallback, and "1" or "0" for the
    ''' two checkboxes. The record length is stored as typed, even when blank.
    ''' </summary>
    Private Function 取込設定登録(ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = False
        Dim st取込設定 As Cホストデータ管理.st取込設定

        st取込設定.ホストデータファイル = Me.txtデータファイル.Text
        st取込設定.レコード長 = Me.txt文字数.Text

        If Me.opt改行_なし.Checked Then
            st取込設定.改行コード有無 = "0"
        Else
            st取込設定.改行コード有無 = "1"
        End If
        If Me.optファイル形式_ＣＳＶ.Checked Then
            st取込設定.ファイル形式 = "1"
        Else
            st取込設定.ファイル形式 = "2"
        End If
        If Me.opt文字コード_SJis.Checked Then
            st取込設定.文字コード = "1"
        ElseIf Me.opt文字コード_Uni.Checked Then
            st取込設定.文字コード = "2"
        ElseIf Me.opt文字コード_UniBE.Checked Then
            st取込設定.文字コード = "3"
        Else
            st取込設定.文字コード = "4"
        End If

        If Me.chk日付エラー修正.Checked Then
            st取込設定.日付エラーシステム修正 = "1"
        Else
            st取込設定.日付エラーシステム修正 = "0"
        End If

        If Me.chk住所１分割.Checked Then
            st取込設定.住所１分割 = "1"
        Else
            st取込設定.住所１分割 = "0"
        End If

        With Me.mobjホストデータ管理

            blnRet = .取込設定登録(st取込設定)

            If blnRet = False Then
                strメッセージ = "取込設定データのデータベースへの登録でエラーが発生しました。"
                strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
            Else
                strメッセージ = "取込設定データを登録しました。"
            End If
        End With

        取込設定登録 = blnRet

    End Function

    ''' <summary>
    ''' Collects every row that has an item code; each entry is placed at its grid row index, so the
    ''' array grows to the highest such row and a row without a code before it keeps a default
    ''' entry. Date rows store the cell Value, the combo index, as text.
    ''' </summary>
    Private Function 取込項目設定登録(ByRef strメッセージ As String) As Boolean
        Dim blnRet As Boolean = False

        Dim lngRow As Integer
        Dim stホスト取込項目() As Cホストデータ管理.st取込項目
        Dim pos As Integer
        ' Starting from an empty array means 取込項目登録 receives zero entries when no row has a code.
        ReDim stホスト取込項目(-1)
        For lngRow = 0 To Me.elt設定.MaxRows - 1
            If Me.elt設定(col.項目CD, lngRow).Text <> "" Then
                ReDim Preserve stホスト取込項目(lngRow)
                pos = lngRow

                stホスト取込項目(pos).項目CD = Me.elt設定(col.項目CD, lngRow).Text
                stホスト取込項目(pos).異動事由CD = Me.elt設定(col.異動事由CD, lngRow).Text
                stホスト取込項目(pos).項目属性 = Me.elt設定(col.項目属性, lngRow).Text

                If stホスト取込項目(pos).項目属性 = "date" Then
                    stホスト取込項目(pos).型 = (Me.elt設定(col.型, lngRow).Value).ToString
                Else
                    stホスト取込項目(pos).型 = Me.elt設定(col.型, lngRow).Text
                End If
                stホスト取込項目(pos).先頭位置 = Me.elt設定(col.先頭, lngRow).Text
                stホスト取込項目(pos).桁数 = Me.elt設定(col.幅, lngRow).Text
                stホスト取込項目(pos).該当値 = Me.elt設定(col.該当値, lngRow).Text
            End If
        Next

        With Me.mobjホストデータ管理
            blnRet = .取込項目登録(stホスト取込項目)

            If blnRet = False Then
                strメッセージ = "ホスト取込項目データの登録でエラーが発生しました。"
                strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
            Else
                blnRet = True
                strメッセージ = "ホスト取込項目データを登録しました。"
            End If
        End With

        取込項目設定登録 = blnRet

    End Function

    ''' <summary>
    ''' Starts the file dialog in the folder of the current path: for C:\data\host.txt the text
    ''' before the last backslash, C:\data, is used; with no backslash, or one at position 0, no
    ''' start folder is passed. A False result with empty error info is treated as a cancel and
    ''' shows nothing.
    ''' </summary>
    Private Sub cmd参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd参照.Click
        Dim strRet As String = ""

        Dim objFileDialog As Cファイルダイアログ = New Cファイルダイアログ
        Dim initialDirectory As String = ""

        Dim indexEn As Integer = Me.txtデータファイル.Text.LastIndexOf("\")
        If indexEn > 0 Then
            initialDirectory = Me.txtデータファイル.Text.Substring(0, indexEn)
        End If

        With objFileDialog
            If .ファイル選択(initialDirectory, strRet) Then
                Me.txtデータファイル.Text = strRet

            ElseIf .strエラー情報 <> "" Then
                メッセージ表示_エラー("ファイル選択時にエラーが発生しました" & vbCrLf & "(" & .strエラー情報 & ")", "")
            End If

        End With

    End Sub

    ''' <summary>
    ''' Shared by the three numeric boxes; any key that 数字フィールド入力チェック rejects is swallowed.
    ''' </summary>
    Private Sub txt文字数_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt文字数.KeyPress, txt取り込み開始行.KeyPress, txt取り込み行数.KeyPress
        If 数字フィールド入力チェック(e.KeyChar) = False Then e.Handled = True

    End Sub

    ''' <summary>
    ''' Blank text is allowed; non-blank text that To半角整数値 rejects keeps focus in the box by
    ''' cancelling validation.
    ''' </summary>
    Private Sub txt文字数_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt文字数.Validating, txt取り込み開始行.Validating, txt取り込み行数.Validating
        Dim txt As TextBox = CType(sender, TextBox)

        If txt.Text.Trim.Length <> 0 Then
            If To半角整数値(txt.Text) = False Then
                メッセージ表示_警告("数字を入力してください。", "")
                e.Cancel = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Dry run: the same checks as the import, which also load the grid into mobj項目設定管理, then
    ''' テキスト読み込み with DB registration off, so no ledger object or transaction is created and nothing
    ''' is written.
    ''' </summary>
    Private Sub cmd試食_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd試食.Click
        Dim blnRet As Boolean = True
        Dim strメッセージ As String = ""
        Dim strメッセージ_取り込みデータ As String = ""
        Dim strメッセージ_終了 As String = ""

        '入力チェック
        '---------------------------------------------------------------------------
        blnRet = 取込設定入力チェック(strメッセージ)
        If blnRet = True Then
            '一覧の入力チェックは 実行・試食とも行う
            blnRet = 一覧入力チェック(strメッセージ)
        End If
        '---------------------------------------------------------------------------
        If blnRet = False Then
            メッセージ表示_警告(strメッセージ, "")
            Exit Sub

        ElseIf メッセージ表示_確認("試食を開始します。よろしいですか？", "") = False Then
            Exit Sub

        End If

        ' Pending window messages are processed before the wait cursor is set and the long run
        ' starts.
        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        mobjログ = New Cホストデータ取り込みログ
        blnRet = テキスト読み込み(False, strメッセージ, strメッセージ_取り込みデータ)
        mobjログ = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.Default
        ' Result-window errors take priority: they are shown as an error, prefixed by the run
        ' message only on success. Otherwise a success shows "completed" or "aborted" plus any run
        ' message, and a failure with a message is shown by the last check below.
        If strメッセージ_取り込みデータ.Length <> 0 Then
            If blnRet = True And strメッセージ.Length > 0 Then
                メッセージ表示_エラー(strメッセージ & vbCrLf & strメッセージ_取り込みデータ, "")
            Else
                メッセージ表示_エラー(strメッセージ_取り込みデータ, "")
            End If
        Else
            If blnRet = True Then
                If mbln取込中止 = False Then
                    strメッセージ_終了 = "指定ファイルの試食を完了しました。"
                Else
                    strメッセージ_終了 = "指定ファイルの試食を中止しました。"
                End If
                If strメッセージ.Length > 0 Then
                    strメッセージ_終了 = strメッセージ_終了 & vbCrLf & vbCrLf & strメッセージ
                End If

                メッセージ表示_情報(strメッセージ_終了, "")
            End If
        End If

        If blnRet = False AndAlso strメッセージ.Length > 0 Then
            メッセージ表示_エラー(strメッセージ, "")
        End If

    End Sub

    Private Sub cmd取り込み_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd取り込み.Click
        Dim blnRet As Boolean = True
        Dim strメッセージ As String = ""
        Dim strメッセージ_取り込みデータ As String = ""
        Dim strメッセージ_終了 As String = ""

        '入力チェック
        '---------------------------------------------------------------------------
        blnRet = 取込設定入力チェック(strメッセージ)
        If blnRet = True Then
            blnRet = 一覧入力チェック(strメッセージ)
        End If
        '---------------------------------------------------------------------------
        If blnRet = False Then
            メッセージ表示_警告(strメッセージ, "")
            Exit Sub

        Else
            '色々なメッセージあり
            If Me.chk登録済みデータ削除.Checked Then
                strメッセージ = "データベースに登録済みのデータを削除した後に、新たに取り込みを行います。" & vbCrLf
                strメッセージ = strメッセージ & "取り込みを行いますか？"
                If メッセージ表示_確認(strメッセージ, "") = False Then
                    Exit Sub

                End If
            ElseIf メッセージ表示_確認("取り込みを開始します。よろしいですか？", "") = False Then
                Exit Sub

            End If
        End If

        System.Windows.Forms.Application.DoEvents()
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        mobjログ = New Cホストデータ取り込みログ
        strメッセージ = ""
        ' The message arguments are passed in the opposite order from the trial: the run's own
        ' messages come back in strメッセージ_取り込みデータ and the result window's error text in strメッセージ.
        blnRet = テキスト読み込み(True, strメッセージ_取り込みデータ, strメッセージ)

        ' After a completed import the ledger is known to hold data, so the delete option becomes
        ' available for the next run.
        If blnRet = True AndAlso mbln取込中止 = False Then
            'データが１件以上登録された
            mbln名簿閲覧ＤＢ内名簿データあり = True
            'ファイル選択欄制御
            Me.画面状態設定(Me.mbln名簿閲覧ＤＢ内名簿データあり = False)
        End If

        mobjログ = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.Default
        If blnRet = True Then
            If mbln取込中止 = False Then
                strメッセージ_終了 = "指定ファイルの取り込みを完了しました。"
                If strメッセージ_取り込みデータ.Length > 0 Then
                    strメッセージ_終了 = strメッセージ_終了 & vbCrLf & vbCrLf & strメッセージ_取り込みデータ

                End If
                If strメッセージ.Length > 0 Then
                    strメッセージ_終了 = strメッセージ_終了 & vbCrLf & vbCrLf & strメッセージ

                End If

            Else
                ' On abort the result window, if it is still open, is switched to its finished
                ' state.
                If mfrm取込データ参照 IsNot Nothing Then
                    mfrm取込データ参照.状態 = frm取込データ参照.状態enum.処理終了

                End If
                strメッセージ_終了 = "指定ファイルの取り込みを中止しました。"
                If strメッセージ.Length > 0 Then
                    strメッセージ_終了 = strメッセージ_終了 & vbCrLf & vbCrLf & strメッセージ

                End If
            End If
            メッセージ表示_情報(strメッセージ_終了, "")
        Else
            If strメッセージ_取り込みデータ.Length > 0 Then
                strメッセージ_終了 = strメッセージ_終了 & vbCrLf & vbCrLf & strメッセージ_取り込みデータ
            End If
            If strメッセージ.Length > 0 Then
                strメッセージ_終了 = strメッセージ_終了 & vbCrLf & vbCrLf & strメッセージ

            End If
            メッセージ表示_エラー(strメッセージ_終了, "")

        End If

    End Sub

    ''' <summary>
    ''' Drives one run. Start row defaults to 1 and end row to -1; with start 5 and count 10 the end
    ''' is 5 + 10 - 1 = 14, while a blank count keeps -1, which never equals a read count, so
    ''' reading goes to end of file. With blnＤＢ登録 a ledger transaction is opened first, and every
    ''' path ends at ErrProc in a commit or rollback.
    ''' </summary>
    Private Function テキスト読み込み(ByVal blnＤＢ登録 As Boolean, ByRef strメッセージ As String, ByRef strメッセージ_取り込みデータ As String) As Boolean
        Dim blnRet As Boolean = True
        Dim blnRollBack As Boolean = False

        Dim objテキスト As Cテキストベース = Nothing

        Dim obj選挙人台帳管理 As C選挙人台帳管理 = Nothing
        Dim strファイル名 As String
        Dim lng読み込み終了行番号 As Integer
        Dim lng読み込み開始行番号 As Integer

        strファイル名 = Me.txtデータファイル.Text

        lng読み込み開始行番号 = 1
        lng読み込み終了行番号 = -1
        If IsNumeric(Me.txt取り込み開始行.Text) Then lng読み込み開始行番号 = CInt(Me.txt取り込み開始行.Text)
        If IsNumeric(Me.txt取り込み行数.Text) Then lng読み込み終了行番号 = lng読み込み開始行番号 + CInt(Me.txt取り込み行数.Text) - 1


        'ログクラス設定
        With mobjログ
            .ホストデータファイル = strファイル名
            .文字エンコーディング = 文字コード指定取得()

            ' Logic-error logging follows the ini value Import_LogOutput and is on only for "1".
            .Is論理エラーログ出力 = (gobjIni情報.Import_LogOutput = "1")

        End With

        If blnＤＢ登録 = True Then
            obj選挙人台帳管理 = New C選挙人台帳管理
            With obj選挙人台帳管理
                .国籍区分 = Me.mint国籍区分

                '選挙人台帳トランザクション開始
                blnRet = .BeginTrans()
                If blnRet = False Then
                    strメッセージ = "トランザクションの開始でエラーが発生しました。" & vbCrLf & .エラー内容
                    mobjログ.ログ出力(strメッセージ, False)
                    ' Clearing the object here keeps ErrProc from rolling back a transaction that
                    ' never started.
                    obj選挙人台帳管理 = Nothing
                    GoTo ErrProc
                End If

                '全データ削除時処理
                If Me.mint新規異動区分 = 新規異動区分enum.新規 Then
                    If Me.chk登録済みデータ削除.Checked = True Then
                        ' The delete runs inside the transaction, so a later failure or an abort
                        ' rolls it back as well.
                        blnRet = .選挙人台帳削除("")
                        If blnRet = False Then
                            strメッセージ = "登録済みデータの削除でエラーが発生しました。" & vbCrLf & .エラー内容
                            GoTo ErrProc
                        End If

                    End If
                End If
            End With
        End If

        'objテキスト built
        If Me.optファイル形式_固定長.Checked = True Then
            ' Fixed length is read with or without newlines, the latter given the typed line
            ' length, and both get the item widths from the settings; the CSV reader needs
            ' neither.
            If Me.opt改行_あり.Checked = True Then
                objテキスト = New Cテキスト固定長改行あり
            Else
                objテキスト = New Cテキスト固定長改行なし
                objテキスト.一行文字数 = CInt(Me.txt文字数.Text)
            End If
            objテキスト.項目別文字数 = Me.mobj項目設定管理.項目長配列
        Else
            objテキスト = New CテキストＣＳＶ
        End If

        ' Opens the file in the chosen encoding, then opens the result window before reading so
        ' per-line results and counts appear while lines are processed; this form is moved
        ' off-screen meanwhile.
        With objテキスト
            'テキストファイルオープン
            blnRet = .Open(strファイル名, 文字コード指定取得)

            If blnRet = False Then
                strメッセージ = "ホストデータのオープンでエラーが発生しました。" & vbCrLf & .エラー内容
                mobjログ.ログ出力(strメッセージ, False)
                GoTo ErrProc
            End If

            'データ参照画面初期設定
            Me.取込データ参照画面表示(Me.mobj項目設定管理.項目名配列)

            'テキスト読み込み実行
            blnRet = テキスト読み込み実行(lng読み込み開始行番号, lng読み込み終了行番号, Me.mobj項目設定管理, objテキスト, obj選挙人台帳管理, strメッセージ)

            'テキストファイルクローズ
            .Close()

            '読み込み結果表示更新
            If Me.mfrm取込データ参照 IsNot Nothing Then
                Me.mfrm取込データ参照.状態 = frm取込データ参照.状態enum.処理終了
                strメッセージ_取り込みデータ = Me.mfrm取込データ参照.エラーメッセージ()
            End If
        End With

        '名簿閲覧ＤＢの更新
        If Not (obj選挙人台帳管理 Is Nothing) Then
            ' Post-processing runs only after a successful, unaborted real import and only for the
            ' GOVERNMENT_NAME value matched below; gSystemMode 0 or 1 picks the display-order and
            ' barcode columns, and any other mode builds no SQL.
            If blnRet = True AndAlso Me.mbln取込中止 = False Then

                '区名取得処理
                Dim strSQL_Second As String = Nothing
                Dim strUKint, strBCint As String

                Dim strGOVERNMENT_NAME As String = GOVERNMENT_NAME

                Select Case strGOVERNMENT_NAME
                    Case "ixbetra"

                        strUKint = Nothing
                        strBCint = Nothing
                        'コマンドライン引数の内容よりデータ抽出
                        Select Case gSystemMode
                            Case 0
                                strUKint = "[臨給表示順]"
                                strBCint = "[バーコード]"
                            Case 1
                                strUKint = "[子育表示順]"
                                strBCint = "[子育てバーコード]"
                        End Select

                        If Not String.IsNullOrEmpty(strUKint) Then
                            'SQL編集処理
                            strSQL_Second = "UPDATE t1 SET " & strUKint & "=t2.[表示順] "
                            strSQL_Second = strSQL_Second & ", [続柄名] = (CASE WHEN t2.[続柄コード] = '1' THEN '世帯主' ELSE [続柄名] END) "
                            strSQL_Second = strSQL_Second & "FROM " & gobjDBRelate.TableRecipient("個人情報") & " AS t1"
                            strSQL_Second = strSQL_Second & " INNER JOIN(SELECT RIGHT('00' + CONVERT(varchar(10),RANK() OVER(PARTITION BY " & strBCint & " ORDER BY (CASE WHEN [続柄コード] = '1' THEN 1 ELSE 2 END),[生年月日], [個人番号])),2) AS [表示順],[続柄コード],[個人番号]," & strBCint
                            strSQL_Second = strSQL_Second & ",[生年月日]"
                            strSQL_Second = strSQL_Second & " FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE ISNULL(" & strBCint & ",'') <> '')AS t2"
                            strSQL_Second = strSQL_Second & " ON t1.[個人番号] = t2.[個人番号];"
                        End If

                End Select

                'SQL実行処理
                If Not String.IsNullOrEmpty(strSQL_Second) Then
                    ' A failure here leaves blnRet False, so ErrProc rolls back the whole import.
                    blnRet = gobjDB.DbExecute(strSQL_Second, 60 * 60)
                    If blnRet = False Then
                        strメッセージ = "更新処理でエラーが発生しました。" & vbCrLf & gobjDB.エラー内容
                        mobjログ.ログ出力(strメッセージ, False)
                    End If
                End If

            End If
        End If

        'トランザクション終了フラグ  Try~Catch処理を多重にしないため
ErrProc:
        ' Reached normally and by every GoTo; with a ledger object, a failure or an abort rolls
        ' back and anything else commits, and a failed commit turns the result False.
        If Not (obj選挙人台帳管理 Is Nothing) Then
            With obj選挙人台帳管理
                If blnRet = False OrElse Me.mbln取込中止 = True Then
                    '名簿閲覧ＤＢロールバック
                    blnRollBack = .RollbackTrans
                Else
                    '名簿閲覧ＤＢコミット
                    blnRet = .CommitTrans
                    If blnRet = False Then
                        strメッセージ = "トランザクションの終了でエラーが発生しました。" & vbCrLf & .エラー内容
                        mobjログ.ログ出力(strメッセージ, False)
                    End If

                End If
            End With
        End If

        Return blnRet

    End Function

    ''' <summary>
    ''' Reads the file line by line until end of file, the end row, an abort, a fatal DB error or a
    ''' stop required by the Import_Compulsory setting. Every line counts toward lng読込件数, but only
    ''' lines from the start row on are classified, optionally written, counted as normal or
    ''' abnormal, and shown in the result window.
    ''' </summary>
    Private Function テキスト読み込み実行(ByVal int読み込み開始行番号 As Integer, _
                                            ByVal int読み込み終了行番号 As Integer, _
                                            ByVal obj項目設定管理 As Cホスト項目設定管理, _
                                            ByVal objテキスト As Cテキストベース, _
                                            ByVal obj選挙人台帳管理 As C選挙人台帳管理, _
                                            ByRef strメッセージ As String) As Boolean

        Dim blnRet As Boolean = True
        Dim blnテキスト登録 As Boolean = False
        Dim blnＤＢ登録 As Boolean = False
        Dim blnＤＢ登録除外 As Boolean = True
        Dim blnＤＢ登録_Try As Boolean = True
        Dim blnToEnd As Boolean = False

        Dim strファイルアイテム() As String = Nothing
        Dim stヘッダ項目() As Cホスト項目設定管理.st取込エラー = Nothing
        Dim lng読込件数 As Integer = 0
        Dim lng正常件数 As Integer = 0
        Dim lng異常件数 As Integer = 0
        Dim lng台帳未更新件数 As Integer = 0
        Dim lng台帳更新不可件数 As Integer = 0
        Dim strエラーメッセージ As String = ""
        Dim strメッセージ_ヘッダ As String = ""
        Dim strメッセージ_日付 As String = ""

        Dim bln台帳更新不可 As Boolean

        Dim strKey As String = ""

        ' strKey accumulates timestamped progress lines; it is written to the log once, after the
        ' loop.
        Call 処理時間(strKey, "読み込み開始")

        Me.mbln取込中止 = False

        Do While blnToEnd = False

            Dim strエラー As String = ""

            'ファイルからの取り込み処理
            With objテキスト
                ' A read error is logged with its line number and later counted as abnormal, but
                ' the loop carries on.
                If .Read(strファイルアイテム, blnToEnd) = False Then
                    blnテキスト登録 = False
                    strメッセージ_ヘッダ = "ホストデータの読み込みでエラーが発生しました。"
                    strメッセージ_ヘッダ = strメッセージ_ヘッダ & vbCrLf & "  読み込み行番号：" & (lng読込件数 + 1).ToString
                    strメッセージ_ヘッダ = strメッセージ_ヘッダ & vbCrLf & "  " & .エラー内容
                    mobjログ.ログ出力(strメッセージ_ヘッダ, False)
                    strメッセージ_日付 = "読み込みエラーとなったデータがあります。エラー内容をログで確認してください。"
                Else
                    blnテキスト登録 = True
                End If
            End With

            ' Read sets blnToEnd at end of file; that final call yields no line, so nothing is
            ' counted for it.
            If blnToEnd = False Then
                lng読込件数 = lng読込件数 + 1

                '件数表示更新
                If Me.mfrm取込データ参照 IsNot Nothing Then Me.mfrm取込データ参照.読み込み件数表示(lng読込件数)
                If lng読込件数 Mod 1000 = 1 Then
                    処理時間(strKey, lng読込件数.ToString & " 行目読み込み開始")
                End If

                ' Lines before the start row are read and counted but otherwise skipped.
                If lng読込件数 >= int読み込み開始行番号 Then

                    blnＤＢ登録_Try = True

                    ' A line that failed to read is excluded outright; otherwise 取込データ識別 decides
                    ' whether it is valid, and blnＤＢ登録_Try, reset to True just above, is handed to
                    ' it as well.
                    blnＤＢ登録除外 = (blnテキスト登録 = False)

                    If blnＤＢ登録除外 = True Then
                        blnＤＢ登録_Try = False
                        blnＤＢ登録 = False
                    Else
                        blnＤＢ登録 = obj項目設定管理.取込データ識別(strファイルアイテム, stヘッダ項目, blnＤＢ登録_Try)
                    End If

                    ' Writes only in a real import, and either for a valid line or, when
                    ' Import_Compulsory is "2", for any line still marked as worth trying.
                    If (Not obj選挙人台帳管理 Is Nothing) AndAlso _
                        (blnＤＢ登録 = True OrElse _
                            (blnＤＢ登録_Try = True AndAlso gobjIni情報.Import_Compulsory = "2")) Then
                        With obj選挙人台帳管理
                            bln台帳更新不可 = False
                            blnRet = .選挙人台帳登録(obj項目設定管理.ＤＢ登録データ, Me.mint新規異動区分 = 新規異動区分enum.異動, Me.mobj異動事由情報, bln台帳更新不可, GOVERNMENT_NAME)

                            If blnRet = False Then

                                ' A line the ledger cannot take (already registered on a new
                                ' import, not registered on a change import) is not fatal: it is
                                ' counted, the message is added only once, and it goes to
                                ' EndOfData as abnormal without counting as not updated. Any other
                                ' DB error ends the loop with failure.
                                If bln台帳更新不可 Then
                                    blnRet = True
                                    blnＤＢ登録 = False
                                    blnＤＢ登録_Try = False
                                    If lng台帳更新不可件数 = 0 Then
                                        If Me.mint新規異動区分 = 新規異動区分enum.新規 Then
                                            strメッセージ = strメッセージ & "既に登録済みの個人番号のデータがありました。" & vbCrLf
                                        Else
                                            strメッセージ = strメッセージ & "未登録の個人番号の異動データがありました。" & vbCrLf
                                        End If
                                    End If
                                    lng台帳更新不可件数 = lng台帳更新不可件数 + 1

                                    strエラー = .エラー内容
                                    GoTo EndOfData
                                Else
                                    strメッセージ = strメッセージ & "ホストデータのＤＢ登録でエラーが発生しました。" & vbCrLf & .エラー内容
                                    mobjログ.ログ出力(strメッセージ, False)
                                    blnRet = False
                                    Exit Do
                                End If
                            End If
                            If mint取り込みデータ種別 = Cホストデータ管理.取り込みデータ種別enum.ＤＶデータ Then
                            End If
                        End With

                    End If

EndOfData:
                    ' Valid lines count as normal and are shown only when the normal-data box is
                    ' ticked; invalid lines count as abnormal, add to 台帳未更新件数 if still marked
                    ' worth trying, and go to the window, with the abnormal-data box deciding
                    ' display, unless the read itself failed.
                    If blnＤＢ登録 = True Then
                        lng正常件数 = lng正常件数 + 1
                        If Me.chk正常データ表示.Checked Then
                            If mfrm取込データ参照 IsNot Nothing Then mfrm取込データ参照.取込データ表示(True, blnＤＢ登録_Try, lng読込件数, strエラー, strファイルアイテム, stヘッダ項目, strエラーメッセージ)
                        End If
                    Else
                        lng異常件数 = lng異常件数 + 1
                        If blnＤＢ登録_Try = True Then
                            lng台帳未更新件数 = lng台帳未更新件数 + 1
                        End If
                        If blnテキスト登録 = True Then
                            If mfrm取込データ参照 IsNot Nothing Then mfrm取込データ参照.取込データ表示(Me.chk異常データ表示.Checked, blnＤＢ登録_Try, lng読込件数, strエラー, strファイルアイテム, stヘッダ項目, strエラーメッセージ)
                        End If
                    End If

                    'エラー件数表示更新
                    If Me.mfrm取込データ参照 IsNot Nothing Then Me.mfrm取込データ参照.エラー件数表示(lng正常件数, lng異常件数, lng台帳未更新件数)

                    ' Import_Compulsory "1" or "2" lets processing go on past invalid lines; any
                    ' other value stops at the first one with failure.
                    If blnＤＢ登録 = False AndAlso gobjIni情報.Import_Compulsory <> "2" AndAlso gobjIni情報.Import_Compulsory <> "1" Then
                        blnRet = False
                        Exit Do
                    End If

                End If

                ' With end row 14 the loop stops right after the 14th line; -1 never matches.
                If int読み込み終了行番号 = lng読込件数 Then
                    '指定行数まで正常に読み込み
                    Exit Do
                End If

            End If

            If Me.mbln取込中止 = True Then
                Exit Do
            End If

            ' Within this method strエラーメッセージ is only handed to 取込データ表示; once it is non-empty the
            ' loop stops with failure.
            If strエラーメッセージ <> "" Then
                '取り込みでエラー発生した場合のみ
                blnRet = False
                Exit Do
            End If

        Loop

        '最終処理
        Call 処理時間(strKey, "読み込み処理終了")
        mobjログ.単純ログ出力(strKey, True)

        ' The read-error note comes first, followed by any registration messages collected in the
        ' loop.
        If strメッセージ.Length = 0 Then
            strメッセージ = strメッセージ_日付
        Else
            strメッセージ = strメッセージ_日付 & vbCrLf & strメッセージ
        End If

        Return blnRet

    End Function

    ''' <summary>
    ''' Appends the current time and the step name as one line ending in CRLF, so an empty key plus
    ''' "読み込み開始" becomes a single timestamped line.
    ''' </summary>
    Private Sub 処理時間(ByRef str処理時間 As String, ByVal str処理 As String)
        str処理時間 = str処理時間 & Now.ToString & " " & str処理 & vbCrLf

    End Sub

    ''' <summary>
    ''' Maps the radio buttons to the reader encoding, with Shift-JIS when none of the three Unicode
    ''' options is chosen.
    ''' </summary>
    Private Function 文字コード指定取得() As Cテキストベース.EncodingEnum

        If Me.opt文字コード_Uni.Checked Then
            Return Cテキストベース.EncodingEnum.Unicode
        ElseIf Me.opt文字コード_UniBE.Checked Then
            Return Cテキストベース.EncodingEnum.UnicodeBigEndian
        ElseIf Me.opt文字コード_UTF.Checked Then
            Return Cテキストベース.EncodingEnum.UTF8
        Else
            Return Cテキストベース.EncodingEnum.ShiftJis
        End If

    End Function

    ''' <summary>
    ''' Opens the result window owned by this form, sharing the current log and the item names, then
    ''' moves this form above the screen top (Top = -Height) so only the window is in view; the
    ''' saved Top is restored when the window is disposed.
    ''' </summary>
    Private Sub 取込データ参照画面表示(ByVal str項目名配列() As String)

        mfrm取込データ参照 = New frm取込データ参照
        With mfrm取込データ参照

            'ログクラス設定
            .mobjログ = mobjログ

            '項目名設定
            .項目名データ = str項目名配列

            '参照状態設定
            .状態 = frm取込データ参照.状態enum.取り込みデータ表示

            .Owner = Me
            .Show()

        End With

        mintMeTop = Me.Top
        Me.Top = -(Me.Height)

        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Restores this form's position and drops the reference, so later code sees no window.
    ''' </summary>
    Private Sub mfrm取込データ参照_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfrm取込データ参照.Disposed
        Me.Top = mintMeTop
        mfrm取込データ参照 = Nothing
    End Sub

    ''' <summary>
    ''' Reorders the grid rows by the 先頭 column in ascending order.
    ''' </summary>
    Private Sub lbl先頭でソート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl先頭でソート.Click
        Dim sortItem As GrapeCity.Win.ElTabelle.SortItem = New GrapeCity.Win.ElTabelle.SortItem(col.先頭, False, GrapeCity.Win.ElTabelle.SortOrder.Ascending)
        Dim sortItems(0) As GrapeCity.Win.ElTabelle.SortItem
        sortItems(0) = sortItem

        Me.elt設定.Sort(sortItems)

    End Sub

    ''' <summary>
    ''' Only sets the flag; the read loop notices it after the current line, and テキスト読み込み then rolls
    ''' back.
    ''' </summary>
    Private Sub mfrm取込データ参照_取込中止() Handles mfrm取込データ参照.取込中止
        mbln取込中止 = True

    End Sub

#Region "ＤＶ取り込み-メモ欄追加-ZDVCNE01"
    ''' <summary>
    ''' Saves the memo for one key (種別コード from gSystemMode, nationality, household code): resolves
    ''' the memo database name once, checks whether a row exists, then runs an UPDATE or INSERT
    ''' inside a transaction, rolling back and showing the error on any failure. On success the memo
    ''' goes into Tag and the form closes.
    ''' </summary>
    Private Sub メモ情報更新(pSetaiCd As Integer, pKokusekiCd As Integer)
        Dim errmsg As String = ""

        'メモ情報管理対象データベース名設定
        If DBNAME_MEMO Is Nothing Then
            DBNAME_MEMO = gobjIni情報.DB_DatabaseM
            ' Falls back to DBNAME_DEFAULT_MEMO when the ini value is missing or empty.
            If DBNAME_MEMO Is Nothing OrElse DBNAME_MEMO.Length < 1 Then DBNAME_MEMO = DBNAME_DEFAULT_MEMO
            DBNAME_MEMO &= ".dbo."
        End If

        '更新値取得
        Dim memo As String = GetInputText()

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        'メモ情報更新準備
        Dim keyFields() As String = New String() {"種別コード", "国籍区分", "世帯コード"}
        ' Key values are numbers turned into text and go into the SQL unquoted.
        Dim keyValues() As String = New String() {gSystemMode.ToString, pKokusekiCd.ToString, pSetaiCd.ToString}

        Dim updFields() As String = New String() {"メモ"}
        ' Doubling single quotes lets the memo sit inside a SQL string literal, so it's becomes
        ' 'it''s'.
        Dim updValues() As String = New String() {"'" & memo.Replace("'", "''") & "'"}

        Dim existData As Boolean = False
        Dim success As Boolean = GetMemoDataExist(keyFields, keyValues, existData)
        ' The existence check has already shown its own error, so this only re-enables the form.
        If Not success Then
            Me.Enabled = True
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        'メモ情報更新処理
        success = gobjDB.DbBeginTrans
        If Not success Then
            errmsg = "メモ情報の登録準備中にエラーが発生しました。"
            errmsg = メッセージ編集(errmsg, gobjDB.エラー内容)
        End If

        If success Then
            Dim strUpdSql As String = Nothing

            ' An existing row gets UPDATE … SET メモ=… WHERE 種別コード=… AND 国籍区分=… AND 世帯コード=…;
            ' otherwise an INSERT lists the three keys and then メモ, with the values in the same
            ' order.
            If existData Then
                '更新SQL編集
                strUpdSql = "UPDATE " & TableMemo("メモ情報") & " SET "
                For I As Integer = 0 To updFields.Length - 1
                    If I > 0 Then strUpdSql = strUpdSql & ","
                    strUpdSql = strUpdSql & updFields(I) & "=" & updValues(I)
                Next
                strUpdSql = strUpdSql & " WHERE "
                For I As Integer = 0 To keyFields.Length - 1
                    If I > 0 Then strUpdSql = strUpdSql & " AND "
                    strUpdSql = strUpdSql & keyFields(I) & "=" & keyValues(I)
                Next
                strUpdSql = strUpdSql & ";"

            Else
                '新規登録SQL編集
                strUpdSql = "INSERT INTO " & TableMemo("メモ情報") & "("
                For I As Integer = 0 To keyFields.Length - 1
                    If I > 0 Then strUpdSql = strUpdSql & ","
                    strUpdSql = strUpdSql & keyFields(I)
                Next
                For I As Integer = 0 To updFields.Length - 1
                    strUpdSql = strUpdSql & "," & updFields(I)
                Next
                strUpdSql = strUpdSql & ")VALUES("
                For I As Integer = 0 To keyValues.Length - 1
                    If I > 0 Then strUpdSql = strUpdSql & ","
                    strUpdSql = strUpdSql & keyValues(I)
                Next
                For I As Integer = 0 To updValues.Length - 1
                    strUpdSql = strUpdSql & "," & updValues(I)
                Next
                strUpdSql = strUpdSql & ");"

            End If

            '更新処理実行
            success = gobjDB.DbExecute(strUpdSql, 60)
            If Not success Then
                errmsg = "メモ情報の登録中にエラーが発生しました"
                errmsg = メッセージ編集(errmsg, gobjDB.エラー内容)
            End If
        End If

        If success Then
            success = gobjDB.DbCommitTrans()
            If Not success Then
                errmsg = "メモ情報の登録処理中にエラーが発生しました。"
                errmsg = メッセージ編集(errmsg, gobjDB.エラー内容)
            End If
        End If

        ' Any failure after DbBeginTrans ends here; rollback is called even when DbBeginTrans
        ' itself failed.
        If Not success Then
            gobjDB.DbRollbackTrans()
            メッセージ表示_エラー(errmsg, "")
        End If

        System.Windows.Forms.Application.DoEvents()

        Me.Enabled = True
        Me.Cursor = Cursors.Default

        If success Then
            'メモ情報更新成功：入力値設定
            Me.Tag = memo
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns empty when the text has no character that is neither a control nor white space, so a
    ''' memo of only blanks and line breaks is stored as empty; otherwise each CRLF becomes LF, so
    ''' "a" CRLF "b" is stored as "a" LF "b".
    ''' </summary>
    Private Function GetInputText() As String
        Dim memo As String = txtMemo.Text
        If memo Is Nothing Then Return String.Empty

        '空行・空白行対策
        Dim value As Boolean = False
        For I As Integer = 0 To memo.Length - 1
            If (Not Char.IsControl(memo, I)) AndAlso
                (Not Char.IsWhiteSpace(memo, I)) Then
                value = True
                Exit For
            End If
        Next
        If Not value Then Return String.Empty

        '改行コードの置換後値
        Return memo.Replace(vbCrLf, vbLf)

    End Function


    ''' <summary>
    ''' Counts memo rows for the key: 0 means none, 1 means one exists, and more than one is
    ''' reported as bad data and returns False. Errors are shown here, so the caller only checks the
    ''' result; after a successful select the recordset is closed in Finally on every path.
    ''' </summary>
    Private Function GetMemoDataExist(ByRef strKeyFields As String(),
                                      ByRef strKeyValues As String(),
                                      ByRef pMemoData As Boolean) As Boolean
        Dim errmsg As String = Nothing
        pMemoData = False

        'メモ情報取得SQL設定
        Dim strSql As String = "SELECT COUNT(*)AS[件数] FROM " & TableMemo("メモ情報") & " WHERE "
        For I As Integer = 0 To strKeyFields.Length - 1
            If I > 0 Then strSql = strSql & " AND "
            strSql = strSql & strKeyFields(I) & "=" & strKeyValues(I)
        Next
        strSql = strSql & ";"

        'メモ情報存在チェック
        Dim success As Boolean
        Dim Rs As ADODB.Recordset = Nothing
        success = gobjDB.RsSelect(strSql, Rs, 60)
        If Not success Then
            errmsg = "メモ情報の登録準備中にエラーが発生しました。"
            errmsg = メッセージ編集(errmsg, gobjDB.エラー内容)
            Rs = Nothing
            メッセージ表示_エラー(errmsg, "")
            Return False
        End If

        Try
            pMemoData = Not Rs.EOF
            If pMemoData Then
                Dim cnt As Integer = GetDBInteger(Rs.Fields("件数").Value)
                If cnt = 0 Then
                    pMemoData = False
                ElseIf cnt = 1 Then
                    pMemoData = True
                Else
                    errmsg = "メモ情報のデータに問題があります。" & vbCrLf & "メモ情報を登録できません。"
                    errmsg = メッセージ編集(errmsg, String.Empty)
                    success = False
                End If
            End If
        Catch ex As Exception
            errmsg = "メモ情報の登録準備中にエラーが発生しました。"
            errmsg = メッセージ編集(errmsg, ex.Message)
            success = False

        Finally
            Rs.Close()
            Rs = Nothing

        End Try

        If Not success Then
            pMemoData = False
            メッセージ表示_エラー(errmsg, "")
        End If

        Return success
    End Function
#End Region

    ''' <summary>
    ''' Applies the colour mode's button backgrounds: the browse button gets the common image, the
    ''' four action buttons the operation image.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim idx As frm受付系画面ベース.ColorModeIndex = Me.ColorMode
        Me.cmd参照.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(idx)
        '共通ボタン配色
        Me.cmd設定更新.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.cmd試食.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.cmd取り込み.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(idx)

    End Sub

End Class
