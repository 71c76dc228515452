' Lets the user set how a host text file maps onto bank-account fields, save those settings, and
' run either a trial read (試食) or a real import into the database. The file can be fixed-length or
' CSV, with a chosen encoding and line-break mode. The constructor picks the data kind, and Shown
' builds the host-data and item-setting managers and fills the option controls and the item grid
' from saved settings. Each button first validates the options and the grid, which copies the grid
' into mobj項目設定管理, and then calls テキスト読み込み, which opens the reader and, for a real import, a
' transaction before テキスト読み込み実行 loops over the records. The loop and the commit decision both read
' mbln取込中止, which the progress form's cancel event sets, and mobjログ lives only for the length of
' one run.
Partial Public Class frm口座情報取り込み
	Inherits frmベース

	''' <summary>
	''' Created in Shown for the chosen data kind. It supplies the saved file settings, the saved
	''' grid items and the date-format table that both display and save rely on.
	''' </summary>
	Dim mobjホストデータ管理 As Cホストデータ管理
	''' <summary>
	''' Holds the item layout used by the import. 一覧項目設定値取得 rebuilds it from the grid during every
	''' grid check, so a run uses what is on screen rather than what was last saved.
	''' </summary>
	Dim mobj項目設定管理 As Cホスト項目設定管理

	''' <summary>
	''' Set True by the progress form's cancel event and reset to False when each read loop starts.
	''' While it is True the loop stops after the current record and the transaction is rolled back.
	''' </summary>
	Dim mbln取込中止 As Boolean = False

	''' <summary>
	''' Created just before each trial or import run and set to Nothing right after it, so it is
	''' only valid while テキスト読み込み is running.
	''' </summary>
	Dim mobjログ As Cホストデータ取り込みログ

	''' <summary>
	''' One entry per grid row, filled in 取込項目設定表示 with the item code, the reason code and that
	''' reason's priority from the item-setting manager.
	''' </summary>
	Private mobj異動事由情報() As C振込情報管理.st異動事由情報

	''' <summary>
	''' Shown in the 必須 column when an item is required. The checks treat any non-empty text in that
	''' column as "required".
	''' </summary>
	Private Const mc必須項目マーク As String = "○"

	''' <summary>
	''' Grid column indexes. 入力開始列 and 入力終了列 reuse the values of 型 and 該当値 (6 and 9), marking the
	''' block of editable columns whose background is reset before each check.
	''' </summary>
	Private Enum col As Integer
		項目CD = 0
		異動事由CD = 1
		項目属性 = 2
		個別属性 = 3
		必須 = 4
		項目名 = 5
		型 = 6
		先頭 = 7
		幅 = 8
		該当値 = 9

		入力開始列 = 6
		入力終了列 = 9
	End Enum

	''' <summary>
	''' Chooses between new and change processing. 新規 can offer deletion of registered data, while
	''' 異動 hides that option and tells both the item-setting manager and 口座情報登録 that change data is
	''' being processed.
	''' </summary>
	Private Enum 新規異動区分enum
		新規
		異動
	End Enum

	''' <summary>
	''' Progress and result form for a run, or Nothing when none is open. WithEvents lets its
	''' Disposed and 取込中止 events reach this form.
	''' </summary>
	Private WithEvents mfrm取込データ参照 As frm取込データ参照
	''' <summary>
	''' Holds this form's Top while the form is moved off screen during a run, so the Disposed
	''' handler can put it back.
	''' </summary>
	Private mintMeTop As Integer = 0
	''' <summary>
	''' Filled by the account-data existence check in Shown and set True after an import that
	''' succeeds and is not cancelled. Its negation is passed to 画面状態設定.
	''' </summary>
	Private mbln名簿閲覧ＤＢ内名簿データあり As Boolean

	''' <summary>
	''' Captured from gSystemMode when the form is created. It selects the data kind, the manager
	''' setup and the kind code used for registration.
	''' </summary>
	Private mSystemMode As mdlメイン.cモード = gSystemMode

	Private mint取り込みデータ種別 As Cホストデータ管理.取り込みデータ種別enum
	Private mint国籍区分 As C選挙人台帳管理.国籍区分enum
	''' <summary>
	''' Handed to the item-setting manager as the default item code, together with the default value
	''' "1".
	''' </summary>
	Private mstrデフォルト設定項目 As String = ""

	Private mint新規異動区分 As 新規異動区分enum

	''' <summary>
	''' Maps nationality and system mode to the import data kind. c定額 selects the 定額 variant and any
	''' other mode selects the 子育て variant; for example, 外国人 with c定額 gives 振込み口座_定額_外国人データ. A
	''' nationality that is neither 日本人 nor 外国人 leaves the kind at its default value.
	''' </summary>
	Friend Sub New(ByVal 国籍区分 As C選挙人台帳管理.国籍区分enum)

		'国籍区分・システムモードの組み合わせで
		'読み込み処理の取込データ種別を設定
		mint国籍区分 = 国籍区分

		Select Case 国籍区分
			Case C選挙人台帳管理.国籍区分enum.日本人
				Select Case mSystemMode
					Case mdlメイン.cモード.c定額
						mint取り込みデータ種別 = Cホストデータ管理.取り込みデータ種別enum.振込み口座_定額_住基データ
					Case Else
						mint取り込みデータ種別 = Cホストデータ管理.取り込みデータ種別enum.振込み口座_子育て_住基データ
				End Select

			Case C選挙人台帳管理.国籍区分enum.外国人
				Select Case mSystemMode
					Case mdlメイン.cモード.c定額
						mint取り込みデータ種別 = Cホストデータ管理.取り込みデータ種別enum.振込み口座_定額_外国人データ
					Case Else
						mint取り込みデータ種別 = Cホストデータ管理.取り込みデータ種別enum.振込み口座_子育て_外国人データ
				End Select

		End Select

		InitializeComponent()
	End Sub

	'************************************************************************************************
	'名称 : cmd戻る_Click
	'機能 : 戻るボタンの処理。画面を閉じる
	'************************************************************************************************
	Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click

		Me.Close()
	End Sub

	'************************************************************************************************
	'名称 : elt項目名_Click
	'機能 : elt設定コントロール内の必要なセルを選択
	'パラメータ　：　なし
	'戻り値 : なし
	'************************************************************************************************
	Private Sub elt項目名_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles elt設定.Click

		' A click anywhere in the grid goes through the shared row-selection helper, so the whole
		' row is selected.
		Call 一覧行選択(elt設定)
	End Sub

	'************************************************************************************************
	'名称 : frm口座情報取り込み_Load
	'機能 : フォームロード時に画面の初期設定を行う
	'************************************************************************************************
	Private Sub frm口座情報取り込み_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		一覧１行高さ = elt設定.Rows(0).Height
		画面初期設定()

	End Sub

	'************************************************************************************************
	'名称 : frm口座情報取り込み_Shown
	'機能 : フォームのShownイベント
	'			口座情報取り込み処理に関する画面初期設定を行う
	'************************************************************************************************
	Private Sub frm口座情報取り込み_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

		' Each setup step below runs only while blnRtn is still True, and strメッセージ keeps the text
		' of the first failure. On any failure that text is shown and the step that enables the
		' update and import buttons is skipped.
		Dim blnRtn As Boolean
		Dim strメッセージ As String = ""
		Dim objDB As CDB
		Dim int既存バーコード桁数 As Integer

		'ホストデータ管理クラスのインスタンス生成
		'設定画面初期表示
		mobjホストデータ管理 = New Cホストデータ管理(mint取り込みデータ種別)
		With mobjホストデータ管理
			blnRtn = .初期設定()
			If Not blnRtn Then
				strメッセージ = .エラー内容
			End If
		End With

		'ホスト項目設定クラスのインスタンス生成
		mobj項目設定管理 = New Cホスト項目設定管理(False, False)
		' The item-setting manager is set up whether or not the host-data setup succeeded.
		With mobj項目設定管理
			.口座取り込み用初期設定(mSystemMode, mint国籍区分)

			.デフォルト項目コード = mstrデフォルト設定項目
			.デフォルト項目設定値 = "1"

			' Change-data handling is switched on only when the form is in 異動 mode.
			.Is異動データ処理 = (mint新規異動区分 = 新規異動区分enum.異動)
		End With

		'口座データ存在チェック
		Dim obj振込管理 As New C振込情報管理
		With obj振込管理
			' Before the existence check, nationality is set to 未設定 and the kind code to the
			' current mode. The check receives mbln名簿閲覧ＤＢ内名簿データあり, which later decides the state
			' of the delete checkbox.
			.国籍区分 = C選挙人台帳管理.国籍区分enum.未設定
			.種別コード = mSystemMode
			If blnRtn Then
				blnRtn = .口座データ存在チェック(mbln名簿閲覧ＤＢ内名簿データあり)

				If Not blnRtn Then
					strメッセージ = .エラー内容
				End If
			End If
		End With

		'取込設定
		If blnRtn Then
			blnRtn = 取込設定表示(strメッセージ)
		End If

		'取込項目設定
		If blnRtn Then
			blnRtn = 取込項目設定表示(strメッセージ)
		End If

		'バーコード桁数
		If blnRtn Then
			Dim strSQL As String
			Dim rsData As ADODB.Recordset = Nothing


			' Integer.MinValue is the value left in place when the query fails, returns no row, or
			' the field cannot be read. The value is then passed to the item-setting manager as
			' 既存バーコード桁数.
			int既存バーコード桁数 = -2147483648
			' Takes the length of バーコード from one row of the table that TableAccept resolves,
			' limited to the current mode's 種別コード. With TOP 1 and no ORDER BY, any one matching
			' row decides the length.
			strSQL = "SELECT TOP 1 LEN([バーコード])AS[バーコード長]" & _
					" FROM " & TableAccept("定額給付情報") & _
					" WHERE [種別コード]=" & gSystemMode.ToString & ";"

			objDB = gobjDB
			If objDB.RsSelect(strSQL, rsData, 60) Then
				Try
					If Not rsData.EOF Then
						int既存バーコード桁数 = GetDBInteger(rsData.Fields("バーコード長").Value)
					End If
				Catch ex As Exception
					int既存バーコード桁数 = -2147483648
				Finally
					' The recordset is closed in Finally, so it is released even when reading the
					' field throws.
					If rsData IsNot Nothing Then
						rsData.Close()
						rsData = Nothing
					End If
				End Try
			End If

			mobj項目設定管理.既存バーコード桁数 = int既存バーコード桁数
		End If

		If blnRtn Then

			'画面コントロール状態設定
			elt設定.EditType = GrapeCity.Win.ElTabelle.EditType.OneClick

			If gobjユーザー.IsＤＢ更新可 Then
				' Only users allowed to update the DB get the update and import buttons enabled
				' and the delete checkbox configured.
				cmd設定更新.Enabled = True
				cmd取り込み.Enabled = True

				'新規データの取り込みは可能（削除チェック明示）

				画面状態設定(Not mbln名簿閲覧ＤＢ内名簿データあり)
			End If

		Else
			メッセージ表示_エラー(strメッセージ)
			Exit Sub
		End If
	End Sub

	'************************************************************************************************
	'名称 : 画面初期設定
	'機能 : 画面項目初期設定
	'************************************************************************************************
	Private Sub 画面初期設定()

		'Form名表示
		Me.Text = Me.Text & "(" & mint国籍区分.ToString & ")"

		'取込ファイルテキストボックス
		txtデータファイル.Text = ""
		txt文字数.Text = ""

		'取込形式デフォルト設定
		opt改行_あり.Checked = True
		' These defaults are fallbacks. 取込設定表示 only changes an option when the saved code differs
		' from the default, for example a saved 改行 code other than "0" keeps "with line breaks".
		optファイル形式_固定長.Checked = True
		opt文字コード_SJis.Checked = True
		chk日付エラー修正.Checked = False
		chk住所１分割.Checked = False

		'レコード数デフォルト設定
		txt取り込み開始行.Text = "1"
		txt取り込み行数.Text = ""

		'取込設定一覧クリア
		一覧クリア(elt設定)

		' Only for the one government name tested here, the grid allows clipboard copy and lets
		' text overflow into neighbouring cells.
		Select Case GOVERNMENT_NAME
			Case "braralia"

				'セルコピーを可能に
				elt設定.HighlightEditText = False
				elt設定.AllowClipboard = True
				elt設定.AllowCellOverflow = True
				elt設定.ClipMode = GrapeCity.Win.ElTabelle.DataTransferMode.Clipboard

		End Select

		'口座登録のみチェックボックス
		chk口座登録のみ.Checked = False

	End Sub

	'************************************************************************************************
	'名称 : 画面状態設定
	'機能 : 画面項目状態設定
	'************************************************************************************************
	Private Sub 画面状態設定(ByVal bln設定変更可 As Boolean)

		' In 新規 mode the checkbox always starts unchecked, and it is enabled only when bln設定変更可 is
		' False, that is, when the caller reports that roster data already exists. In 異動 mode the
		' checkbox and its label are hidden and unchecked, so the import never asks to delete
		' data.
		With chk登録済みデータ削除
			If mint新規異動区分 = 新規異動区分enum.新規 Then

				'-------------------------
				'新規データ処理の場合
				'-------------------------
				If bln設定変更可 Then

					'名簿閲覧ＤＢに名簿データ無し
					.Checked = False
					.Enabled = False
				Else
					.Checked = False
					.Enabled = True
				End If

			Else
				.Visible = False
				.Checked = False
				lbl登録済みデータ削除.Visible = False
			End If
		End With

	End Sub

	'************************************************************************************************
	'名称 : 取込設定表示
	'機能 : ホストデータ取込設定表示を行う
	'入力 :
	'戻り : True/False（True：正常終了　False：異常終了）
	'************************************************************************************************
	Private Function 取込設定表示(ByRef strメッセージ As String) As Boolean
		' Reads the saved settings and changes a control only for non-default codes: 改行 "0"
		' selects no breaks, ファイル形式 "1" selects CSV, and 文字コード "2", "3" or "4" selects Unicode,
		' big-endian Unicode or UTF-8. These are the same codes that 取込設定登録 writes.
		Dim blnRtn As Boolean = False
		Dim stー取込設定 As Cホストデータ管理.st取込設定

		stー取込設定 = New Cホストデータ管理.st取込設定

		With mobjホストデータ管理
			If Not .取込設定検索(stー取込設定) Then

				' メッセージ編集 joins the fixed text with the manager's own error text.
				strメッセージ = "ホスト取込設定情報の取得でエラーが発生しました。"
				strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
			Else

				blnRtn = True

				'取込データ内容を取込設定情報から表示
				'取込ファイル
				txtデータファイル.Text = stー取込設定.ホストデータファイル
				'固定長ファイルの場合の文字数
				txt文字数.Text = stー取込設定.レコード長
				'改行無し
				If stー取込設定.改行コード有無 = "0" Then
					opt改行_なし.Checked = True
				End If
				'ファイルの形式
				If stー取込設定.ファイル形式 = "1" Then
					optファイル形式_ＣＳＶ.Checked = True
				End If
				'文字コード
				Select Case stー取込設定.文字コード
					Case "2"
						opt文字コード_Uni.Checked = True
					Case "3"
						opt文字コード_UniBE.Checked = True
					Case "4"
						opt文字コード_UTF.Checked = True
				End Select
				'システムで日付エラー修正
				If stー取込設定.日付エラーシステム修正 = "1" Then
					chk日付エラー修正.Checked = True
				End If
				'住所１を分割
				If stー取込設定.住所１分割 = "1" Then
					chk住所１分割.Checked = True
				End If
			End If
		End With

		取込設定表示 = blnRtn

	End Function

	'************************************************************************************************
	'名称 : 取込項目設定表示
	'機能 : ホストデータ取込項目設定一覧表示を行う
	'入力 :
	'戻り : True/False（True：正常終了　False：異常終了）
	'************************************************************************************************
	Private Function 取込項目設定表示(ByRef strメッセージ As String) As Boolean

		Dim blnRtn As Boolean = False
		Dim int行 As Integer
		With mobjホストデータ管理

			'フォーマットコントロール設定
			Dim txt日付変換 As GrapeCity.Win.ElTabelle.Editors.ComboBoxEditor

			If Not .取込項目検索() Then

				strメッセージ = "ホスト取込項目情報の取得でエラーが発生しました。"
				strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
			Else

				blnRtn = True

				' Zero registered items still returns True. Only the message is set, and the grid
				' stays as 画面初期設定 cleared it.
				If .取込項目件数 = 0 Then

					strメッセージ = "口座情報取込項目のマスタデータが登録されていません。"

				Else

					'取込項目設定一覧の設定データを表示
					'取り込み項目数に合わせて一覧行数をリサイズ
					If .取込項目件数 < 20 Then
						' With fewer than 20 items, automatic extension of the last row is turned
						' off so the grid stays at exactly the item count.
						elt設定.AutoExtendLastRow = False
					End If
					一覧クリア(elt設定, .取込項目件数)

					' Redraw stays off while the rows are filled and is turned back on only after
					' the first row is selected.
					elt設定.Redraw = False
					'日付変換フィールド用エディタの設定
					txt日付変換 = New GrapeCity.Win.ElTabelle.Editors.ComboBoxEditor
					With txt日付変換
						For int年号 As Integer = 0 To mobjホストデータ管理.日付形式データ件数 - 1
							.Items.Add(mobjホストデータ管理.日付形式データ(int年号).日付表示用)
						Next int年号
						.Editable = False
						.DropDownWidth = 300

					End With

					'異動事由別情報保存用変数を生成
					ReDim mobj異動事由情報(.取込項目件数 - 1)

					'読込済み項目数分データを表示
					For int行 = 0 To .取込項目件数 - 1
						With .取込項目(int行)
							mobj異動事由情報(int行).取り込み項目コード = .項目CD
							mobj異動事由情報(int行).異動事由コード = .異動事由CD

							'優先順位取得
							mobj異動事由情報(int行).優先順位 = _
									mobj項目設定管理.異動事由優先順取得(.異動事由CD)

							elt設定(col.項目CD, int行).Value = .項目CD
							elt設定(col.異動事由CD, int行).Value = .異動事由CD
							elt設定(col.項目属性, int行).Value = .項目属性
							elt設定(col.個別属性, int行).Value = .個別属性
							' The required mark is shown only when 必須区分 is "1"; any other value
							' leaves the cell empty.
							elt設定(col.必須, int行).Value = IIf(.必須区分 = "1", mc必須項目マーク, "")
							elt設定(col.項目名, int行).Value = .項目名

							'型
							Select Case .項目属性
								' For date rows, the cell position is set first so that the editor
								' and alignment apply to that one cell. The stored format code is
								' turned into a combo index, and every other item type keeps its 型
								' as free text.
								Case "date" ''日付型：選択リストから選択、以外：自由入力
									Me.elt設定.CellPosition = New GrapeCity.Win.ElTabelle.Position(col.型, int行)
									Me.elt設定.CellEditor = txt日付変換
									Me.elt設定.CellAlignHorizontal = GrapeCity.Win.ElTabelle.AlignHorizontal.Left

									elt設定(col.型, int行).Value = mobjホストデータ管理.日付形式CDtoIndex(.型)
								Case Else
									elt設定(col.型, int行).Value = .型
							End Select

							elt設定(col.先頭, int行).Value = .先頭位置
							elt設定(col.幅, int行).Value = .桁数
							elt設定(col.該当値, int行).Value = .該当値

						End With
					Next int行

					一覧行選択(elt設定)
					elt設定.Redraw = True
				End If
			End If
		End With

		取込項目設定表示 = blnRtn

	End Function

	'************************************************************************************************
	'名称 : cmd設定更新_Click
	'機能 : 設定更新ボタンが押された時の処理
	'************************************************************************************************
	Private Sub cmd設定更新_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd設定更新.Click

		' Runs the option check, then the grid check (which rebuilds mobj項目設定管理), then saves the
		' file settings, then the items. The items are not saved if saving the settings fails, and
		' on success the shown text is the item-save message, because 取込項目設定登録 overwrites
		' strメッセージ.
		Dim strメッセージ As String = ""
		Dim blnRtn As Boolean

		blnRtn = 取込設定入力チェック(strメッセージ)
		If blnRtn Then
			blnRtn = 一覧入力チェック(strメッセージ)
		End If

		If Not blnRtn Then
			メッセージ表示_警告(strメッセージ)
			Exit Sub
		End If

		'取り込み処理には不要だが、取込項目内容チェックの為
		'初期設定時のオブジェクトデータが必要
		If blnRtn Then
			blnRtn = 取込設定登録(strメッセージ)
		End If

		If blnRtn Then
			blnRtn = 取込項目設定登録(strメッセージ)
		End If

		If Not blnRtn Then
			メッセージ表示_エラー(strメッセージ)
			Exit Sub
		Else
			メッセージ表示_情報(strメッセージ)
		End If

	End Sub

	'************************************************************************************************
	'名称 : 取込設定入力チェック
	'機能 : 取込設定入力情報の入力チェック
	'戻り : True  : 正常
	'           False : 異常
	'************************************************************************************************
	Private Function 取込設定入力チェック(ByRef strメッセージ As String) As Boolean
		取込設定入力チェック = True

		'入力内容のチェック
		Dim Ctl As System.Windows.Forms.Control = Nothing

		' Gathers every problem into one message, colours each bad box, and moves focus to the
		' first bad control. Any bad control makes the result False. For example, an empty file
		' box together with an empty length in fixed-length, no-break mode gives two lines of text
		' and focus on the file box.
		strメッセージ = ""

		'取り込みファイル名
		With txtデータファイル
			.BackColor = 正常背景色
			If .Text.Trim.Length = 0 Then
				.BackColor = エラー背景色
				strメッセージ = strメッセージ & "取り込むファイルを入力してください。" & vbCrLf
				If Ctl Is Nothing Then
					Ctl = txtデータファイル
				End If
			ElseIf Not My.Computer.FileSystem.FileExists(.Text) Then
				.BackColor = エラー背景色
				strメッセージ = strメッセージ & "入力されたファイルは存在しないため処理できません。" & vbCrLf
				If Ctl Is Nothing Then
					Ctl = txtデータファイル
				End If
			End If
		End With

		'文字数
		With txt文字数
			.BackColor = 正常背景色
			' A length is required only for fixed-length files without line breaks, because
			' テキスト読み込み then passes it to the reader as the characters per record.
			If .Text.Trim.Length = 0 AndAlso optファイル形式_固定長.Checked _
					AndAlso opt改行_なし.Checked Then
				.BackColor = エラー背景色
				strメッセージ = strメッセージ & "固定長・改行無の場合は文字数を入力してください。" & vbCrLf
				If Ctl Is Nothing Then
					Ctl = txt文字数
				End If
			End If
		End With

		If Not Ctl Is Nothing Then
			Ctl.Focus()
			取込設定入力チェック = False
		End If

	End Function

	'************************************************************************************************
	'名称 : データ取込入力チェック
	'機能 : データ取込入力情報の入力チェック
	'戻り : True  : 正常
	'           False : 異常
	'************************************************************************************************
	Private Function データ取込入力チェック(ByRef strメッセージ As String) As Boolean

		データ取込入力チェック = True

		'入力内容のチェック
		Dim Ctl As System.Windows.Forms.Control = Nothing

		If Not Ctl Is Nothing Then
			Ctl.Focus()
			データ取込入力チェック = False
		End If

	End Function

	'************************************************************************************************
	'名称 : 一覧入力チェック
	'機能 : 取込項目内容の入力チェック
	'戻り : True/False（True：入力正常　False：入力異常）
	'************************************************************************************************
	Private Function 一覧入力チェック(ByRef strメッセージ As String) As Boolean

		' The content check runs only when the blank check passes, and it writes its own message
		' into strメッセージ.
		Dim blnRtn As Boolean = False

		elt設定.Redraw = False

		If Not 一覧未入力チェック() Then
			strメッセージ = "未入力の欄があるため処理できません。"
		Else
			If Not 一覧設定内容チェック(mobj項目設定管理, strメッセージ) Then
			Else
				blnRtn = True
			End If
		End If

		elt設定.Redraw = True

		一覧入力チェック = blnRtn

	End Function

	'************************************************************************************************
	'名称 : 一覧未入力チェック
	'機能 : 取込項目未入力を確認
	'戻り : True/False（True：正常終了　False：異常終了）
	'************************************************************************************************
	Private Function 一覧未入力チェック() As Boolean

		' First resets the colour of columns 型 through 該当値 on every row. A row marked required
		' must have 先頭, and in fixed-length mode any row that is required or has 先頭 must also have
		' 幅. For example, an optional row with 先頭 "10" and no 幅 fails in fixed-length mode but
		' passes in CSV mode. Every bad cell is coloured instead of stopping at the first one.
		Dim blnRtn As Boolean = True
		Dim int行 As Integer = 0


		With elt設定
			.CellRange = New GrapeCity.Win.ElTabelle.Range(col.入力開始列, 0, col.入力終了列, elt設定.MaxRows - 1)
			.CellBackColor = 正常背景色
		End With

		For int行 = 0 To elt設定.MaxRows - 1
			'項目表示欄両方記載の場合に先頭必須
			If elt設定(col.必須, int行).Text.Length <> 0 Then
				With elt設定(col.先頭, int行)
					If .Text.Length = 0 Then
						.BackColor = エラー背景色
						blnRtn = False
					End If
				End With
			End If

			If optファイル形式_固定長.Checked Then
				If (elt設定(col.必須, int行).Text.Length <> 0 _
						Or elt設定(col.先頭, int行).Text.Length <> 0) Then

					With elt設定(col.幅, int行)
						If .Text.Length = 0 Then
							.BackColor = エラー背景色
							blnRtn = False
						End If
					End With
				End If
			End If
		Next int行

		一覧未入力チェック = blnRtn
	End Function

	'************************************************************************************************
	'名称 : 一覧設定内容チェック
	'機能 : 取込項目内容の入力チェック
	'戻り : True/False（True：入力正常　False：入力異常）
	'************************************************************************************************
	Private Function 一覧設定内容チェック(ByRef obj項目設定管理 As Cホスト項目設定管理, _
				ByRef strメッセージ As String) As Boolean

		' Copies the grid into the manager, lets 設定チェック mark errors per row, and then colours
		' cells and builds one message. uError collects the flags across all rows, so each message
		' line appears once no matter how many rows share that error.
		Dim blnRtn As Boolean = False
		Dim int行 As Integer
		Dim ae項目設定 As Cホスト項目設定管理.ファイル形式enum
		Dim uError As Cホスト項目設定管理.st項目設定エラー
		Dim auError() As Cホスト項目設定管理.st項目設定エラー




		' One error slot per grid row, so a flag at index n colours grid row n.
		ReDim auError(elt設定.MaxRows - 1)

		'取込データの項目設定を一覧より取得
		一覧項目設定値取得(obj項目設定管理)

		'タブ分割するか否か
		If optファイル形式_ＣＳＶ.Checked Then
			ae項目設定 = Cホスト項目設定管理.ファイル形式enum.ＣＳＶ
		Else
			ae項目設定 = Cホスト項目設定管理.ファイル形式enum.固定長
		End If

		'設定内容チェック
		blnRtn = obj項目設定管理.設定チェック(ae項目設定, auError)

		'セル背景色を戻す
		With elt設定
			' Colours are reset after the check and before the new error colours are applied, so
			' cells flagged in an earlier attempt do not stay highlighted.
			.CellRange = New GrapeCity.Win.ElTabelle.Range(col.入力開始列, 0, col.入力終了列, elt設定.MaxRows - 1)
			.CellBackColor = 正常背景色
		End With

		If Not blnRtn Then

			For int行 = 0 To auError.GetUpperBound(0)

				With auError(int行)
					If .bln先頭重複 Then
						uError.bln先頭重複 = True
						elt設定(col.先頭, int行).BackColor = エラー背景色
					End If
					If .bln項目重なり Then
						uError.bln項目重なり = True
						elt設定(col.先頭, int行).BackColor = エラー背景色
						elt設定(col.幅, int行).BackColor = エラー背景色
					End If
					If .bln幅不統一 Then
						uError.bln幅不統一 = True
						elt設定(col.幅, int行).BackColor = エラー背景色
					End If
					If .bln該当値未設定_複数項目 Then
						uError.bln該当値未設定_複数項目 = True
						elt設定(col.該当値, int行).BackColor = エラー背景色
					End If
					If .bln該当値未設定_フラグ項目 Then
						uError.bln該当値未設定_フラグ項目 = True
						elt設定(col.該当値, int行).BackColor = エラー背景色
					End If
					If .bln該当値同一 Then
						uError.bln該当値同一 = True
						elt設定(col.該当値, int行).BackColor = エラー背景色
					End If
					If .bln該当値桁数オーバー Then
						uError.bln該当値桁数オーバー = True
						elt設定(col.該当値, int行).BackColor = エラー背景色
					End If
				End With
			Next int行

			' The message starts with a line break, and each flag raised on any row adds one fixed
			' sentence.
			strメッセージ = ""

			If uError.bln先頭重複 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置が設定されています。"
			If uError.bln項目重なり Then strメッセージ = strメッセージ & vbCrLf & "項目の位置が重なる先頭位置と幅の設定が行われています。"
			If uError.bln幅不統一 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「幅」に同一値を設定してください。"
			If uError.bln該当値未設定_複数項目 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「該当の値」も設定してください。"
			If uError.bln該当値未設定_フラグ項目 Then strメッセージ = strメッセージ & vbCrLf & "フラグ項目および異動事由の項目には「該当の値」も設定してください。"
			If uError.bln該当値同一 Then strメッセージ = strメッセージ & vbCrLf & "複数の項目に同一の先頭位置を設定する場合は「該当の値」に異なる値を設定してください。"
			If uError.bln該当値桁数オーバー Then strメッセージ = strメッセージ & vbCrLf & "「該当の値」には「幅」に設定した文字数以下の値を設定してください。"
		End If

		一覧設定内容チェック = blnRtn
	End Function

	'************************************************************************************************
	'名称 : 一覧項目設定値取得
	'機能 : 一覧に設定されている内容をもとに、取込項目設定管理クラスに設定内容を登録する
	'入力 : 取込項目設定管理クラス
	'************************************************************************************************
	Private Sub 一覧項目設定値取得(ByRef obj項目設定管理 As Cホスト項目設定管理)

		' Clears the manager and copies in the date-fix option, then adds one entry for each row
		' that has both an item code and a 先頭, keyed by the 先頭 text. int行番号 lets the errors from
		' 設定チェック point back to the grid row.
		Dim blnRtn, blnエラー住所１ As Boolean
		Dim int行 As Integer
		Dim uData As Cホスト項目設定管理.st項目設定

		uData = New Cホスト項目設定管理.st項目設定

		With obj項目設定管理

			.設定クリア()
			.オプション_日付エラー修正 = chk日付エラー修正.Checked

		End With

		blnRtn = True

		blnエラー住所１ = False

		For int行 = 0 To elt設定.MaxRows - 1

			'先頭が設定されているか確認
			If Not (elt設定(col.項目CD, int行).Text = "" _
					OrElse elt設定(col.先頭, int行).Text = "") Then

				uData.str項目CD = elt設定(col.項目CD, int行).Text
				uData.str項目名 = elt設定(col.項目名, int行).Text
				uData.bln必須 = Not (elt設定(col.必須, int行).Text.Length = 0)
				uData.str属性 = elt設定(col.項目属性, int行).Text
				uData.str個別属性 = elt設定(col.個別属性, int行).Text

				'型は属性が「日付型：date」の場合、選択された値は保存の際のid値。表示は、表示用データ
				If uData.str属性 = "date" Then
					' For date rows the cell value is the combo index, so the stored type is that
					' table entry's format code rather than the text shown in the cell.
					uData.str型 = mobjホストデータ管理.日付形式データ(elt設定(col.型, int行).Value).日付形式
				Else
					uData.str型 = elt設定(col.型, int行).Text
				End If
				uData.str幅 = elt設定(col.幅, int行).Text
				uData.str該当値 = elt設定(col.該当値, int行).Text

				uData.int行番号 = int行

				With obj項目設定管理
					.設定追加(elt設定(col.先頭, int行).Text, uData)
				End With

			End If
		Next int行

		' The address-split option ends up True only when its checkbox is checked.
		If chk住所１分割.Checked Then
			If blnRtn Then
				If Not blnエラー住所１ Then
					obj項目設定管理.オプション_住所１分割 = True
				Else
					'エラー
					obj項目設定管理.オプション_住所１分割 = False
				End If
			Else
				obj項目設定管理.オプション_住所１分割 = False
			End If
		Else
			obj項目設定管理.オプション_住所１分割 = False
		End If

	End Sub

	'************************************************************************************************
	'名称 : 取込設定登録
	'機能 : 取込設定データ登録を行う
	'入力 :
	'戻り : True/False（True：正常終了　False：異常終了）
	'************************************************************************************************
	Private Function 取込設定登録(ByRef strメッセージ As String) As Boolean

		' Writes the same codes that 取込設定表示 reads: 改行 "0" or "1", ファイル形式 "1" for CSV or "2" for
		' fixed-length, 文字コード "1" to "4", and "1" or "0" for the two checkboxes. UTF-8 ("4") is
		' chosen when none of the first three encodings is checked.
		Dim blnRtn As Boolean = False

		Dim stー取込設定 As Cホストデータ管理.st取込設定

		With stー取込設定

			'取込データ内容を取込設定情報から取得
			'取込ファイル
			.ホストデータファイル = txtデータファイル.Text
			'固定長ファイルの場合の文字数
			.レコード長 = txt文字数.Text
			'改行有無
			If opt改行_なし.Checked = True Then
				.改行コード有無 = "0"
			Else
				.改行コード有無 = "1"
			End If
			'ファイルの形式
			If optファイル形式_ＣＳＶ.Checked Then
				.ファイル形式 = "1"
			Else
				.ファイル形式 = "2"
			End If
			'文字コード
			If opt文字コード_SJis.Checked Then
				.文字コード = "1"
			ElseIf opt文字コード_Uni.Checked Then
				.文字コード = "2"
			ElseIf opt文字コード_UniBE.Checked Then
				.文字コード = "3"
			Else
				.文字コード = "4"
			End If
			'システムで日付エラー修正
			If chk日付エラー修正.Checked = True Then
				.日付エラーシステム修正 = "1"
			Else
				.日付エラーシステム修正 = "0"
			End If
			'住所１を分割
			If chk住所１分割.Checked = True Then
				.住所１分割 = "1"
			Else
				.住所１分割 = "0"
			End If
		End With

		With mobjホストデータ管理
			' ＤＢ登録
			blnRtn = .取込設定登録(stー取込設定)

			If Not blnRtn Then
				strメッセージ = "取込設定データのデータベースへの登録でエラーが発生しました。"
				strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
			Else
				strメッセージ = "取込設定データを登録しました。"
			End If
		End With

		取込設定登録 = blnRtn

	End Function

	'************************************************************************************************
	'名称 : 取込項目設定登録
	'機能 : 取込項目設定データ登録を行う
	'入力 :
	'戻り : True/False（True：正常終了　False：異常終了）
	'************************************************************************************************
	Private Function 取込項目設定登録(ByRef strメッセージ As String) As Boolean

		' Starts as an empty array and grows with ReDim Preserve to the row index, so the array
		' index equals the grid row. If rows 0 and 2 have codes and row 1 does not, the array has
		' three elements and element 1 keeps default values.
		Dim blnRtn As Boolean = False
		Dim int行 As Integer
		Dim st取込データ() As Cホストデータ管理.st取込項目

		ReDim st取込データ(-1)

		'取込項目設定情報構成体へデータセット
		For int行 = 0 To elt設定.MaxRows - 1

			If elt設定(col.項目CD, int行).Text <> "" Then
				ReDim Preserve st取込データ(int行)
				With st取込データ(int行)
					.項目CD = elt設定(col.項目CD, int行).Text
					.異動事由CD = elt設定(col.異動事由CD, int行).Text
					.項目属性 = elt設定(col.項目属性, int行).Text

					'型は属性が「日付型：date」の場合、選択された値は保存の際のid値。表示は、表示用データ
					If .項目属性 = "date" Then

						' For date rows the cell's Value is saved as text, which is the index set
						' from 日付形式CDtoIndex or chosen in the combo, not the shown text.
						.型 = (elt設定(col.型, int行).Value).ToString
					Else
						.型 = elt設定(col.型, int行).Text
					End If
					.先頭位置 = elt設定(col.先頭, int行).Text
					.桁数 = elt設定(col.幅, int行).Text
					.該当値 = elt設定(col.該当値, int行).Text
				End With
			End If
		Next int行

		With mobjホストデータ管理
			' ＤＢ登録
			blnRtn = .取込項目登録(st取込データ)

			If Not blnRtn Then
				strメッセージ = "ホスト取込項目データの登録でエラーが発生しました。"
				strメッセージ = strメッセージ & vbCrLf & "(" & .エラー内容 & ")"
			Else
				blnRtn = True
				strメッセージ = "ホスト取込項目データを登録しました。"
			End If
		End With

		取込項目設定登録 = blnRtn

	End Function

	'************************************************************************************************
	'名称 : cmd参照_Click
	'機能 : 取込データファイル選択画面（ファイル選択ダイアログ）を表示
	'************************************************************************************************
	Private Sub cmd参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd参照.Click

		' The dialog starts in the folder of the current path, everything before the last
		' backslash; for example, "C:\data\a.txt" gives "C:\data". A path with no backslash, or
		' one that starts with a backslash, gives no folder.
		Dim ファイルダイアログ As Cファイルダイアログ
		Dim strファイル名 As String = ""
		Dim strフォルダ As String = ""

		ファイルダイアログ = New Cファイルダイアログ

		Dim インデックス As Integer

		Dim strファイルパス As String = txtデータファイル.Text
		インデックス = strファイルパス.LastIndexOf("\")
		If インデックス > 0 Then
			strフォルダ = strファイルパス.Substring(0, インデックス)
		End If


		With ファイルダイアログ
			' An error is shown only when the selection fails and the dialog reports error text.
			' Otherwise the text box is left unchanged.
			If .ファイル選択(strフォルダ, strファイル名) Then
				txtデータファイル.Text = strファイル名
			ElseIf .strエラー情報 <> "" Then
				メッセージ表示_エラー("ファイル選択時にエラーが発生しました" & vbCrLf & _
									"(" & .strエラー情報 & ")")
			End If
		End With
	End Sub

	'************************************************************************************************
	'名称 : txt文字数_KeyPress
	'機能 : 数字入力チェック
	'************************************************************************************************
	Private Sub txt文字数_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt文字数.KeyPress, txt取り込み開始行.KeyPress, txt取り込み行数.KeyPress

		' Shared by the length, start-row and row-count boxes. Keys rejected by the numeric check
		' are marked handled and never reach the box.
		If Not 数字フィールド入力チェック(e.KeyChar) Then e.Handled = True
	End Sub

	'************************************************************************************************
	'名称 : txt文字数_Validating
	'機能 : 数字入力チェック
	'************************************************************************************************
	Private Sub txt文字数_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txt文字数.Validating, txt取り込み開始行.Validating, txt取り込み行数.Validating

		' An empty box is accepted. Non-empty text that fails To半角整数値 shows a warning and cancels
		' validation, so focus stays in the box.
		Dim strMSG As String
		Dim テキスト As TextBox

		テキスト = sender

		With テキスト
			If .Text.Trim.Length <> 0 Then
				If Not To半角整数値(テキスト.Text) Then
					strMSG = "数字を入力してください。"
					メッセージ表示_警告(strMSG)
					e.Cancel = True
				End If
			End If
		End With
	End Sub

	'************************************************************************************************
	'名称 : cmd試食_Click
	'機能 : 試食ボタン押下時処理
	'************************************************************************************************
	Private Sub cmd試食_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd試食.Click

		' Runs the same checks and the same reader as an import, but passes False for DB
		' registration and for the unmatched list. No transaction is opened and nothing is
		' written.
		Dim blnRtn As Boolean = True
		Dim strMSG As String = ""
		Dim str出力メッセージ As String = ""

		'設定内容のチェック
		blnRtn = 取込設定入力チェック(strMSG)
		If blnRtn Then blnRtn = 一覧入力チェック(strMSG)

		If Not blnRtn Then
			メッセージ表示_警告(strMSG)
			Exit Sub
		End If

		'試食開始警告メッセージ表示
		If Not メッセージ表示_確認("試食を開始します。よろしいですか？") Then
			Exit Sub
		End If

		Application.DoEvents()

		Me.Cursor = Cursors.WaitCursor


		' The log exists only for this run and is released as soon as the read returns.
		mobjログ = New Cホストデータ取り込みログ

		blnRtn = テキスト読み込み( _
				False, False, chk口座登録のみ.Checked, _
				strMSG, str出力メッセージ _
				)

		mobjログ = Nothing

		Me.Cursor = Cursors.Default

		' Any output from the progress form is shown as an error, with strMSG in front when the
		' read succeeded. Without such output, a successful run reports completion or
		' cancellation, followed by any strMSG text.
		If str出力メッセージ.Length <> 0 Then
			If blnRtn And strMSG.Length > 0 Then
				メッセージ表示_エラー(strMSG & vbCrLf & str出力メッセージ)
			Else
				メッセージ表示_エラー(str出力メッセージ)
			End If
		Else
			'完了メッセージ (ユーザー中止削除の有り)
			If blnRtn Then
				If Not mbln取込中止 Then
					str出力メッセージ = "指定ファイルの試食を完了しました。"
				Else
					str出力メッセージ = "指定ファイルの試食を中止しました。"
				End If
				If strMSG.Length > 0 Then
					str出力メッセージ = str出力メッセージ & vbCrLf & vbCrLf & strMSG
				End If
				メッセージ表示_情報(str出力メッセージ)
			End If
		End If

		' A failed read that returned text in strMSG also shows that text as an error.
		If blnRtn = False And strMSG.Length > 0 Then
			'異常時
			メッセージ表示_エラー(strMSG)
		End If
	End Sub

	'************************************************************************************************
	'名称 : cmd取り込み_Click
	'機能 : 取り込みボタン押下時処理
	'************************************************************************************************
	Private Sub cmd取り込み_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd取り込み.Click

		' Runs the same checks as the trial, then asks for confirmation, with stronger wording
		' when registered data is to be deleted first. After that it runs テキスト読み込み with DB
		' registration on.
		Dim blnRtn As Boolean = True
		Dim strMSG As String = ""
		Dim str対象名簿 As String
		Dim str出力メッセージ As String = ""
		Dim braガイドライン10項目を表示できるか As Boolean = False

		'------------------
		'内容チェック
		'------------------
		blnRtn = 取込設定入力チェック(strMSG)
		If blnRtn Then
			blnRtn = 一覧入力チェック(strMSG)
		End If

		If Not blnRtn Then
			メッセージ表示_警告(strMSG)
			Exit Sub
		End If


		' When the delete checkbox is checked, the confirmation explains that all registered
		' account data is removed before the import.
		If chk登録済みデータ削除.Checked Then
			'DB登録済みの定額給付情報データ削除が選択されている場合
			strMSG = "データベースに登録済みの全口座情報データを削除した後に、新たに取り込みを行います。" & vbNewLine
			strMSG = strMSG & "取り込みを行いますか？"
			If Not メッセージ表示_確認(strMSG) Then
				Exit Sub
			End If
		Else
			'取込開始警告メッセージ表示
			If Not メッセージ表示_確認("取り込みを開始します。よろしいですか？") Then
				Exit Sub
			End If
		End If

		'------------------
		'取込処理
		'------------------
		If GOVERNMENT_NAME = "braralia" Then
			' Only for the one government name tested here, the user decides whether the unmatched
			' list is created; Yes switches it on.
			braガイドライン10項目を表示できるか = MessageBox.Show("アンマッチリストの作成を行いますか？", String.Empty, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes
		End If

		Application.DoEvents()

		Me.Cursor = Cursors.WaitCursor

		mobjログ = New Cホストデータ取り込みログ

		strMSG = ""
		str対象名簿 = ""

		' str対象名簿 receives テキスト読み込み's main message, and str出力メッセージ receives the progress form's
		' error text.
		blnRtn = テキスト読み込み( _
				True, braガイドライン10項目を表示できるか, chk口座登録のみ.Checked, _
				str対象名簿, str出力メッセージ _
				)

		' After an import that succeeds and is not cancelled, roster data is treated as present.
		' In 新規 mode this unchecks the delete checkbox and enables it.
		If blnRtn Then
			If Not mbln取込中止 Then
				mbln名簿閲覧ＤＢ内名簿データあり = True
				画面状態設定(Not mbln名簿閲覧ＤＢ内名簿データあり)
			End If
		End If

		mobjログ = Nothing

		Me.Cursor = Cursors.Default

		If blnRtn Then
			If Not mbln取込中止 Then
				strMSG = "指定ファイルの取り込みを完了しました。"
				If str対象名簿.Length > 0 Then
					strMSG = strMSG & vbCrLf & vbCrLf & str対象名簿
				End If
				If str出力メッセージ.Length > 0 Then
					strMSG = strMSG & vbCrLf & vbCrLf & str出力メッセージ
				End If
			Else

				' When the run was cancelled, the progress form is set to 処理終了 here before the
				' cancel message is shown.
				If Not (mfrm取込データ参照 Is Nothing) Then
					mfrm取込データ参照.状態 = frm取込データ参照.状態enum.処理終了
				End If

				strMSG = "指定ファイルの取り込みを中止しました。"
				If str出力メッセージ.Length > 0 Then
					strMSG = strMSG & vbCrLf & vbCrLf & str出力メッセージ
				End If
			End If
			メッセージ表示_情報(strMSG)
		Else
			' The failure message is made from the main message and then the progress form's
			' output, each after a blank line.
			If str対象名簿.Length > 0 Then
				strMSG = strMSG & vbCrLf & vbCrLf & str対象名簿
			End If
			If str出力メッセージ.Length > 0 Then
				strMSG = strMSG & vbCrLf & vbCrLf & str出力メッセージ
			End If

			メッセージ表示_エラー(strMSG)
		End If


	End Sub

	'************************************************************************************************
	'名称 : テキスト読込
	'機能 : テキストファイルを読込み、取り込みデータに登録する
	'戻り : True  : 正常
	'           False : 異常
	'************************************************************************************************
	Private Function テキスト読み込み( _
			ByVal blnＤＢ登録 As Boolean, _
			ByVal bolアンマッチリスト作成 As Boolean, _
			ByVal bol口座登録のみ As Boolean, _
			ByRef strメッセージ As String, _
			ByRef strメッセージ_取り込みデータ As String _
			) As Boolean

		' With no start row given, reading starts at row 1. The end row is start + count - 1, so
		' start 5 with count 10 ends at 14. Without a count the end stays at -1, which the loop's
		' equality test never meets, so the whole file is read.
		Dim blnReturn As Boolean = True
		Dim blnRollbacＫ As Boolean = False

		Dim int読み込み開始行番号 As Integer
		Dim int読み込み終了行番号 As Integer

		Dim str取込データファイル名 As String
		Dim objテキスト As Cテキストベース

		Dim obj振込情報管理 As C振込情報管理


		'ホストデータファイル
		str取込データファイル名 = txtデータファイル.Text


		'指定読み込み開始行
		int読み込み開始行番号 = 1
		'読みこみ終了行
		int読み込み終了行番号 = -1

		If IsNumeric(txt取り込み開始行.Text) Then
			int読み込み開始行番号 = CInt(txt取り込み開始行.Text)
		End If
		If IsNumeric(txt取り込み行数.Text) Then
			int読み込み終了行番号 = int読み込み開始行番号 + CInt(txt取り込み行数.Text) - 1
		End If

		objテキスト = Nothing
		obj振込情報管理 = Nothing

		'ホストログクラス
		With mobjログ
			.ホストデータファイル = str取込データファイル名
			.文字エンコーディング = 文字コード指定取得()


			' Logic errors are written to the log only when the ini setting Import_LogOutput is
			' "1".
			.Is論理エラーログ出力 = (gobjIni情報.Import_LogOutput = "1")
		End With

		' A transaction is opened only for a real import. If BeginTrans fails, the manager is
		' dropped so that no commit or rollback is attempted later.
		If blnＤＢ登録 Then

			'取込データ内容のデータベース記録処理を行う
			obj振込情報管理 = New C振込情報管理
			With obj振込情報管理

				.国籍区分 = C選挙人台帳管理.国籍区分enum.未設定
				.種別コード = mSystemMode

				'-------------------
				'コネクション確立
				'-------------------
				'トランザクション開始
				blnReturn = .BeginTrans()

				If Not blnReturn Then

					strメッセージ = "トランザクションの開始でエラーが発生しました。" & vbCrLf & .エラー内容
					mobjログ.ログ出力(strメッセージ, False)

					obj振込情報管理 = Nothing
				ElseIf mint新規異動区分 = 新規異動区分enum.新規 AndAlso chk登録済みデータ削除.Checked Then
					' In 新規 mode with the delete box checked, existing data is deleted inside the
					' same transaction, so a later failure or cancel rolls the deletion back as
					' well.
					blnReturn = .選挙人台帳削除("")
					If Not blnReturn Then
						strメッセージ = "登録済みデータの削除でエラーが発生しました。" & vbCrLf & .エラー内容
					End If
				End If
			End With
		End If

		If blnReturn Then

			'取り込みデータ読み込み開始
			If optファイル形式_固定長.Checked Then
				If opt改行_あり.Checked Then
					objテキスト = New Cテキスト固定長改行あり
				Else
					objテキスト = New Cテキスト固定長改行なし
					objテキスト.一行文字数 = CInt(txt文字数.Text)
				End If
				' 項目数だけ項目長配列を渡す
				objテキスト.項目別文字数 = mobj項目設定管理.項目長配列
			Else
				objテキスト = New CテキストＣＳＶ
			End If

			With objテキスト

				' If the file cannot be opened, the failure is logged and no progress form is
				' shown.
				blnReturn = .Open(str取込データファイル名, 文字コード指定取得())

				If Not blnReturn Then

					strメッセージ = "ホストデータのオープンでエラーが発生しました。" & vbCrLf & .エラー内容
					mobjログ.ログ出力(strメッセージ, False)

				Else

					取込データ参照画面表示(mobj項目設定管理.項目名配列)

					blnReturn = テキスト読み込み実行( _
							int読み込み開始行番号, int読み込み終了行番号, _
							mobj項目設定管理, objテキスト, obj振込情報管理, bolアンマッチリスト作成, bol口座登録のみ, _
							strメッセージ _
							)

					' The reader is closed once the loop ends, whatever the loop's result.
					.Close()

					' The progress form is moved to 処理終了, and its collected error text is returned
					' through the second ByRef message.
					If Not (mfrm取込データ参照 Is Nothing) Then
						mfrm取込データ参照.状態 = frm取込データ参照.状態enum.処理終了

						strメッセージ_取り込みデータ = mfrm取込データ参照.エラーメッセージ()
					End If
				End If
			End With

		End If

		' Commits only when the run succeeded and was not cancelled; otherwise it rolls back. The
		' rollback result is not part of the return value, so a cancelled run whose reads went
		' well still returns True, and the callers use that to show the cancel message.
		If Not obj振込情報管理 Is Nothing Then
			With obj振込情報管理
				If Not blnReturn OrElse mbln取込中止 Then
					blnRollbacＫ = .RollbackTrans()
				Else
					blnReturn = .CommitTrans()

					If Not blnReturn Then
						'異常時
						strメッセージ = "トランザクションの終了でエラーが発生しました。" & vbCrLf & .エラー内容
						mobjログ.ログ出力(strメッセージ, False)
					End If
				End If
			End With
		End If

		テキスト読み込み = blnReturn

	End Function

	'************************************************************************************************
	'名称 : テキスト読込実行
	'機能 : テキストファイルを読込み、取り込みデータに登録する
	'戻り : True  : 正常
	'           False : 異常
	'************************************************************************************************
	Private Function テキスト読み込み実行( _
			ByVal int読み込み開始行番号 As Integer, _
			ByVal int読み込み終了行番号 As Integer, _
			ByVal obj項目設定管理 As Cホスト項目設定管理, _
			ByVal objテキスト As Cテキストベース, _
			ByVal obj振込情報管理 As C振込情報管理, _
			ByVal bolアンマッチリスト作成 As Boolean, _
			ByVal bol口座登録のみ As Boolean, _
			ByRef str出力メッセージ As String) As Boolean

		' Reads records one at a time until end of file, the end row, a cancel, or a fatal error.
		' Every read record is counted in int総数, but only records from the start row onward are
		' checked, written and displayed.
		Dim blnReturn As Boolean = True
		Dim blnDataRegistRtn As Boolean
		Dim blnDataValid As Boolean = True
		Dim blnError As Boolean = False
		Dim blnReadEOF As Boolean = False

		Dim int総数 As Integer
		Dim int既存同一世帯同一内容相違数 As Integer
		Dim int既存同一世帯同一内容相違ありデータ数 As Integer
		Dim int正常数 As Integer
		Dim int異常数 As Integer, int異常F数 As Integer

		Dim str正常メッセージ As String
		Dim str異常メッセージ As String
		Dim str作成メッセージ As String

		Dim strメッセージ As String
		Dim str処理時間メッセージ As String

		Dim strD() As String = Nothing
		Dim cstaエラー() As Cホスト項目設定管理.st取込エラー
		Dim obj取込データ確認 As C取り込みデータ確認

		cstaエラー = Nothing

		int総数 = 0
		int既存同一世帯同一内容相違数 = 0
		int既存同一世帯同一内容相違ありデータ数 = 0
		int正常数 = 0
		int異常数 = 0
		int異常F数 = 0

		str正常メッセージ = ""
		str異常メッセージ = ""
		str作成メッセージ = ""
		strメッセージ = ""


		str処理時間メッセージ = ""

		obj取込データ確認 = Nothing

		' The unmatched-list object and its list file are created before the first record is read.
		If bolアンマッチリスト作成 Then
			obj取込データ確認 = New C取り込みデータ確認(mobj項目設定管理, mobjログ, Me)
			obj取込データ確認.CreateListFile()
		End If


		'-----------------
		'読込処理
		'-----------------
		mbln取込中止 = False

		処理時間(str処理時間メッセージ, "読み込み開始")

		' A record that cannot be read does not stop the loop. It is logged with its record
		' number, treated as invalid, and reported afterwards with a general message.
		Do Until (blnReadEOF)

			Dim str取込ログメッセージ As String = ""

			With objテキスト

				'読込処理
				'読込レコード内の項目数が、項目数と比較し過不足があった場合の処理は
				'Cホスト項目設定管理クラスにより判定する
				If .Read(strD, blnReadEOF) = False Then

					blnDataRegistRtn = False

					strメッセージ = "ホストデータの読み込みでエラーが発生しました。"
					strメッセージ = strメッセージ & vbCrLf & "  読み込み行番号：" & (int総数 + 1).ToString
					strメッセージ = strメッセージ & vbCrLf & "  " & .エラー内容
					mobjログ.ログ出力(strメッセージ, False)

					str作成メッセージ = "読み込みエラーとなったデータがあります。エラー内容をログで確認してください。"

				Else
					'読込成功
					blnDataRegistRtn = True

				End If
			End With

			' At end of file nothing is counted. The progress form shows the running total, and a
			' timing entry is added at records 1, 1001, 2001 and so on.
			If Not blnReadEOF Then
				'読込が正しくされた場合のみ加算
				int総数 = int総数 + 1

				'進捗 データ件数と進捗バーを更新
				If Not (mfrm取込データ参照 Is Nothing) Then mfrm取込データ参照.読み込み件数表示(int総数)

				'１０００件毎に処理時間を記録
				If int総数 Mod 1000 = 1 Then
					処理時間(str処理時間メッセージ, int総数.ToString & " 行目読み込み開始")
				End If

				'開始行の指定がある場合に行数を判定
				If int総数 >= int読み込み開始行番号 Then

					' Records before the start row skip everything from here on and are only
					' counted.
					blnDataValid = True


					If bolアンマッチリスト作成 Then
						If blnDataRegistRtn Then
							' Only records that were read successfully are passed to the
							' unmatched-list check, and DoEvents keeps the screen responsive.
							obj取込データ確認.CheckData(strD)
							Application.DoEvents()
						End If

					End If

					'取り込みデータの中身が正しいかチェック
					If Not blnDataRegistRtn Then

						blnDataValid = False
						' A record that could not be read counts as not normal and is not written.
						blnError = False

					Else

						' blnError holds the result of 取込口座データ識別, where True means the record is
						' accepted. The call also fills cstaエラー and blnDataValid. A False result
						' with non-empty error text from the manager is fatal and ends the loop
						' with failure.
						blnError = obj項目設定管理.取込口座データ識別(bol口座登録のみ, strD, cstaエラー, blnDataValid)

						If Not blnError AndAlso Not obj項目設定管理.エラー内容 = "" Then

							blnReturn = False
							str異常メッセージ = "取込口座データ識別でエラーが発生しました。" & vbCrLf & obj項目設定管理.エラー内容
							mobjログ.ログ出力(str異常メッセージ, False)
							Exit Do

						End If

					End If

					'データベースの定額給付情報テーブルにデータを更新
					If Not obj振込情報管理 Is Nothing Then

						' Writes to the DB when the record was accepted, or when it is valid and
						' the ini setting Import_Compulsory is "2".
						If blnError OrElse _
								(blnDataValid AndAlso gobjIni情報.Import_Compulsory = "2") Then

							With obj振込情報管理

								Dim bln既存同一世帯同一内容相違数 As Boolean = False
								Dim bln不要データ As Boolean = False

								'既にDBに入っていた場合は更新しない
								blnDataRegistRtn = _
										.口座情報登録(obj項目設定管理.ＤＢ登録口座データ, _
										mint新規異動区分 = 新規異動区分enum.異動, bol口座登録のみ, _
										bln既存同一世帯同一内容相違数, bln不要データ _
										)

								' When registration succeeds but reports an existing household,
								' the manager's text is logged and bln不要データ decides which of the
								' two duplicate counters goes up. When registration fails with
								' that same report, the record is downgraded to not normal but
								' counted as a duplicate. Any other failure ends the loop with
								' failure.
								If blnDataRegistRtn Then
									'既存世帯重複
									If bln既存同一世帯同一内容相違数 Then
										str取込ログメッセージ = .エラー内容

										'内容チェック
										If Not bln不要データ Then
											'データは相違あり
											int既存同一世帯同一内容相違ありデータ数 = int既存同一世帯同一内容相違ありデータ数 + 1
										Else
											'データは全く同一
											int既存同一世帯同一内容相違数 = int既存同一世帯同一内容相違数 + 1
										End If
									End If
								Else
									'0件更新
									If bln既存同一世帯同一内容相違数 Then

										blnDataRegistRtn = True
										blnDataValid = False
										blnError = False

										'取り込みデータ識別不可になる場合に数えておく
										'まず確実に追加されるのでここでカウント実行
										int既存同一世帯同一内容相違数 = int既存同一世帯同一内容相違数 + 1
										str取込ログメッセージ = .エラー内容

									Else
										blnDataRegistRtn = False
										str異常メッセージ = str異常メッセージ & "口座データのＤＢ登録でエラーが発生しました。" & vbCrLf & .エラー内容
										mobjログ.ログ出力(str異常メッセージ, False)

										blnReturn = False
										Exit Do
									End If
								End If
							End With
						End If
					End If

					'書き込みが成功した場合、ステータス更新
					If blnError Then

						' Normal records appear in the progress form only when the normal-data
						' checkbox is checked.
						int正常数 = int正常数 + 1

						If chk正常データ表示.Checked Then
							'データ参照画面を格納
							'表示されている場合は、表示する
							If Not (mfrm取込データ参照 Is Nothing) Then mfrm取込データ参照.取込データ表示(True, blnDataValid, int総数, str取込ログメッセージ, strD, cstaエラー, str正常メッセージ)
						End If
					Else
						' int異常F数 counts the not-normal records that were still marked valid. Such
						' records are passed to the progress form only when the read succeeded,
						' and the abnormal-data checkbox decides whether they are shown.
						int異常数 = int異常数 + 1
						If blnDataValid Then int異常F数 = int異常F数 + 1

						'読み込みが正常終了している場合
						If blnDataRegistRtn Then

							'データ参照画面を格納
							'表示されている場合は、表示する
							If Not (mfrm取込データ参照 Is Nothing) Then mfrm取込データ参照.取込データ表示(chk異常データ表示.Checked, blnDataValid, int総数, str取込ログメッセージ, strD, cstaエラー, str正常メッセージ)
						End If
					End If

					'エラーデータ件数を更新
					'データベース更新に失敗した件数を異常として渡す
					If Not (mfrm取込データ参照 Is Nothing) Then mfrm取込データ参照.エラー件数表示(int正常数, int異常数, int異常F数)

					'取り込みステータスのチェック
					'取り込みエラーの判定
					'取込方法別項目必須欄対応
					If Not blnError Then

						' A not-normal record ends the whole run with failure unless
						' Import_Compulsory is "1" or "2".
						If gobjIni情報.Import_Compulsory <> "2" _
								AndAlso gobjIni情報.Import_Compulsory <> "1" Then
							blnReturn = False
							Exit Do
						End If
					End If

				End If 'ワンランク内側


				' The loop stops once the counted record number reaches the end row.
				If int読み込み終了行番号 = int総数 Then
					Exit Do
				End If

			End If

			'読み込み中に読込の中止
			If mbln取込中止 Then Exit Do

			' Any text that 取込データ表示 leaves in str正常メッセージ ends the loop with failure.
			If str正常メッセージ <> "" Then

				blnReturn = False
				Exit Do

			End If

		Loop


		' The unmatched-list object is released once the loop has ended.
		If bolアンマッチリスト作成 Then
			obj取込データ確認 = Nothing
		End If


		処理時間(str処理時間メッセージ, "読み込み処理終了")
		' All timing entries are written to the log as a single block.
		mobjログ.単純ログ出力(str処理時間メッセージ, True)

		' The output is made from the read-error notice, then the abnormal message, then one line
		' for each non-zero duplicate counter, each line with its count.
		str出力メッセージ = str作成メッセージ

		If str異常メッセージ.Length <> 0 Then
			str出力メッセージ = str出力メッセージ & vbCrLf & str異常メッセージ
		End If

		If int既存同一世帯同一内容相違数 > 0 Then
			str出力メッセージ = str出力メッセージ & vbCrLf & "既に登録済みの世帯コードのデータがありました。（取り込みデータと相違あり）" & int既存同一世帯同一内容相違数 & "件"
		End If
		If int既存同一世帯同一内容相違ありデータ数 > 0 Then
			str出力メッセージ = str出力メッセージ & vbCrLf & "既に登録済みの世帯コードのデータがありました。（取り込みデータと相違なし）" & int既存同一世帯同一内容相違ありデータ数 & "件"
		End If


		テキスト読み込み実行 = blnReturn

	End Function

	'************************************************************************************************
	'名称 : 処理時間
	'機能 : 処理時間をメッセージ用に設定
	'************************************************************************************************
	Private Sub 処理時間(ByRef str処理時間 As String, ByVal str処理 As String)

		' Adds one line made of the current time, a space and the step label, so a run gathers
		' lines such as "<time> 読み込み開始".
		str処理時間 = str処理時間 & Now.ToString & " " & str処理 & vbCrLf
	End Sub

	'************************************************************************************************
	'名称 : 文字コード指定取得
	'機能 : 選択された文字コードの値を返す
	'************************************************************************************************
	Private Function 文字コード指定取得() As Cテキストベース.EncodingEnum

		' The radio buttons are tested in the order Unicode, big-endian Unicode, UTF-8, and
		' Shift-JIS is the fallback.
		If Me.opt文字コード_Uni.Checked Then
			Return Cテキストベース.EncodingEnum.Unicode
		ElseIf opt文字コード_UniBE.Checked Then
			Return Cテキストベース.EncodingEnum.UnicodeBigEndian
		ElseIf opt文字コード_UTF.Checked Then
			Return Cテキストベース.EncodingEnum.UTF8
		Else
			Return Cテキストベース.EncodingEnum.ShiftJis
		End If

	End Function


	'************************************************************************************************
	'名称 : 取込データ参照画面表示
	'機能 : 取込データ参照画面データの表示を行う
	'************************************************************************************************
	Private Sub 取込データ参照画面表示(ByVal str項目名配列() As String)

		' A new progress form is created for each run, owned by this form and given the log and
		' item names. This form is then moved above the screen by its own height so that only the
		' progress form is visible. Its Top is saved first so the Disposed handler can restore it.
		mfrm取込データ参照 = New frm取込データ参照


		With mfrm取込データ参照

			.mobjログ = mobjログ
			.項目名データ = str項目名配列
			.状態 = frm取込データ参照.状態enum.取り込みデータ表示

			.Owner = Me
			.Show()

		End With

		mintMeTop = Me.Top
		Me.Top = Me.Height * (-1)

		Application.DoEvents()
	End Sub

	Private Sub mfrm取込データ参照_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfrm取込データ参照.Disposed

		' Puts this form back where it was and clears the reference, so later runs and checks see
		' that no progress form is open.
		Me.Top = mintMeTop
		mfrm取込データ参照 = Nothing
	End Sub


	Private Sub lbl先頭でソート_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl先頭でソート.Click
		' Column 7 is col.先頭, so the grid is sorted by start position.
		Call elt設定.Sort(New GrapeCity.Win.ElTabelle.SortItem() {New GrapeCity.Win.ElTabelle.SortItem(7)})
	End Sub

	'************************************************************************************************
	'名称 : mfrm取込データ参照_取込中止
	'機能 : 中止ボタンが選択された時の処理
	'パラメータ　：　なし
	'戻り値 : なし
	'************************************************************************************************
	Private Sub mfrm取込データ参照_取込中止() Handles mfrm取込データ参照.取込中止

		' The read loop checks this flag after each record, and テキスト読み込み then rolls back instead
		' of committing.
		mbln取込中止 = True
	End Sub

	''' <summary>
	''' Sets the button backgrounds for the current colour mode, using the common image for the
	''' browse button and the operation image for the other four buttons.
	''' </summary>
	Protected Overrides Sub SetModeImage()

		Dim index As ColorModeIndex = Me.ColorMode

		cmd参照.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(index)

		cmd設定更新.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(index)
		cmd試食.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(index)
		cmd取り込み.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(index)
		cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(index)

	End Sub

End Class
