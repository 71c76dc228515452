Option Strict On
Option Explicit On

Imports System.Text

Module mdlLib

	''' <summary>
	''' 文字列を一定桁数にする関数
	''' </summary>
	''' <param name="str入力値"></param>
	''' <param name="int桁数"></param>
	''' <param name="str付加文字"></param>
	''' <returns></returns>
	Friend Function 桁合わせ(ByVal str入力値 As String, ByVal int桁数 As Integer, Optional ByVal str付加文字 As Char = "0"c) As String

		'値を取得
		str入力値 = str入力値.Trim
		'先頭の付加文字は取り除く（数字の場合）
		str入力値 = str入力値.TrimStart(str付加文字)

		'２．文字列の切り詰めもしくは付加文字挿入
		'文字列を取得
		If str入力値.Length > 0 Then
			' Only reached when something is left after trimming, so blank input or input made
			' only of the pad character comes back empty. PadLeft never shortens, so input longer
			' than int桁数 keeps its length. With the default "0", " 0012" and 5 digits gives
			' "00012".
			str入力値 = str入力値.PadLeft(int桁数, str付加文字) '右寄せ
		End If

		'戻り値を設定
		桁合わせ = str入力値

	End Function

	''' <summary>
	''' 西暦年/月/日などを、和暦(元号)に変換します。
	''' </summary>
	''' <param name="str日付文字列"></param>
	''' <returns>和暦の文字列</returns>
	''' <remarks></remarks>
	Friend Function 日付和暦変換(ByVal str日付文字列 As String) As String

		Dim str年月日 As String = ""
		Dim dat日付 As Date '日付型の変数
		Dim strRet As String = ""
		Dim int末尾数値 As Integer

		''文字列として取得
		str年月日 = str日付文字列.Trim
		' -1 means no non-digit was found. The scan starts at index 2, so the first two characters
		' are never tested.
		int末尾数値 = -1

		'3文字目以降で数値でない位置を調べる
		For i As Integer = 2 To str年月日.Length - 1
			If IsNumeric(str年月日(i)) = False Then
				int末尾数値 = i
				Exit For
			End If
		Next

		' For all-digit input, 8 digits are split 4/2/2 and 7 digits are split 3/2/2 into
		' year/month/day, with "/" inserted.
		If int末尾数値 = -1 Then

			Select Case str年月日.Length

				Case 8
					str年月日 = str年月日.Substring(0, 4) & "/" & str年月日.Substring(4, 2) & "/" & str年月日.Substring(6, 2)
					int末尾数値 = 4 '年の頭から数えた文字数なので「4」でOK
				Case 7
					str年月日 = str年月日.Substring(0, 3) & "/" & str年月日.Substring(3, 2) & "/" & str年月日.Substring(5, 2)
					int末尾数値 = 3 '年の頭から数えた文字数なので「3」でOK
				Case Else
					' Any other all-digit length is left as it is and treated as having a
					' four-digit year, so no era letter is added.
					int末尾数値 = 4
			End Select

		ElseIf int末尾数値 = 0 Then
			'数値以外が含まれる場合や設定値が短い時は、エラー
		End If

		'=======================================
		'年月日文字列を日付として評価できるか？
		'=======================================
		If int末尾数値 <= 3 Then
			'年月日を示す数字以外（MTHS・和暦明治～平成）は、西暦年を設定
			Select Case str年月日(0)
				' Only when the first non-digit is at index 3 or earlier: the leading digit 1-4
				' becomes M, T, S or H. Any other first character is left as is.
				Case "1"c
					str年月日 = "M" & str年月日.Substring(1)
				Case "2"c
					str年月日 = "T" & str年月日.Substring(1)
				Case "3"c
					str年月日 = "S" & str年月日.Substring(1)
				Case "4"c
					str年月日 = "H" & str年月日.Substring(1)
			End Select
		End If

		' If parsing fails, the untouched input is returned, not the reformatted text.
		If C日付.TryParse(str年月日, dat日付) Then
			strRet = C日付.和暦変換(str年月日, "gy年M月d日")
		Else
			strRet = str日付文字列
		End If

		Return strRet

	End Function

	''' <summary>
	''' 半角から全角へ変換します。漢字は対象外
	''' </summary>
	''' <param name="strデータ"></param>
	''' <param name="str全角データ"></param>
	''' <returns></returns>
	Friend Function 全角データチェック(ByVal strデータ As String, ByRef str全角データ As String) As Boolean

		' True only when the input needed no conversion. The converted text is handed back through
		' the ByRef argument either way.
		str全角データ = 全角変換(strデータ)
		Return strデータ = str全角データ

	End Function

	''' <summary>
	''' 半角から全角へ変換します。漢字は対象外
	''' </summary>
	''' <param name="str文字列"></param>
	''' <returns></returns>
	Friend Function 全角変換(ByVal str文字列 As String) As String

		Dim str1文字 As String = ""
		Dim str全角文字 As String = ""

		For i As Integer = 0 To str文字列.Length - 1

			str1文字 = str文字列.Substring(i, 1)

			' The backslash is always written as the full-width yen sign.
			If str1文字 = "\" Then '念のため。。。
				str全角文字 = str全角文字 & "￥"
			ElseIf Isユニコード固有文字(str1文字) Then '丸　など
				str全角文字 = str全角文字 & str1文字
			Else
				str全角文字 = str全角文字 & StrConv(str1文字, VbStrConv.Wide)
			End If
		Next

		Return str全角文字

	End Function

	''' <summary>
	''' str全角とstr全角のcode_page=932による半角文字への変換結果とが一致する場合、
	''' str全角=全角半角変換の結果となり半角となる　例外としてShift-Jisの未定義文字を含む時には区別できない
	''' </summary>
	''' <param name="str文字列"></param>
	''' <returns></returns>
	Private Function Isユニコード固有文字(ByVal str文字列 As String) As Boolean

		' Characters that Shift_JIS can't encode come back as different text after decoding, which
		' makes the comparison True for them.
		Dim byt文字列() As Byte = Encoding.GetEncoding("shift_jis").GetBytes(str文字列)
		Dim str元文字列 As String = ""
		str元文字列 = Encoding.GetEncoding("shift_jis").GetString(byt文字列)

		Return (str文字列 <> str元文字列)

	End Function

#Region "KEY入力チェック関数"

	''' <summary>
	''' 数字フィールドへの入力をチェック
	''' 数字キーと制御キー以外を押した場合、Falseを返します
	''' </summary>
	Public Function 数字フィールド入力チェック(ByVal chrChar As Char) As Boolean

		' Only ASCII 0-9 and the codes listed in Is制御キー pass. Full-width digits give False.
		If Is制御キー(chrChar) = False AndAlso Is数字キー(chrChar) = False Then
			Return False
		Else
			Return True
		End If

	End Function

	''' <summary>
	''' 数値のデータ入力が文字列の場合に数値に変換します
	''' </summary>
	''' <param name="strVal">receive string value</param>
	''' <returns>True:数値である False:文字列である</returns>
	''' <remarks></remarks>
	Function To半角整数値(ByRef strVal As String) As Boolean

		To半角整数値 = IsNumeric(strVal)
		' CLng rounds fractional text to even, so "2.5" becomes "2" and "3.5" becomes "4".
		If To半角整数値 = True Then strVal = CLng(strVal).ToString

	End Function

	''' <summary>
	''' 引数の文字列が数字のみの時Trueを返す
	''' </summary>
	''' <param name="str文字列">チェック対象文字列</param>
	Public Function Is数字のみ(ByVal str文字列 As String) As Boolean

		' An empty string returns True because the loop never runs.
		Is数字のみ = True
		For Each chr As Char In str文字列
			If IsNumeric(chr) = False Then
				Is数字のみ = False
				Exit For
			End If
		Next

	End Function

	''' <summary>
	''' 数字キーが押されたか返す
	''' </summary>
	''' <param name="chrChar">KeyPressイベントのe.KeyChar</param>
	Private Function Is数字キー(ByVal chrChar As Char) As Boolean

		Is数字キー = False
		Select Case chrChar
			Case "0"c To "9"c
				Is数字キー = True
			Case Else
		End Select

	End Function

	''' <summary>
	''' 制御キーが押されたか返す
	''' </summary>
	''' <param name="chrChar">KeyPressイベントのe.KeyChar</param>
	Private Function Is制御キー(ByVal chrChar As Char) As Boolean

		Is制御キー = False
		Select Case chrChar
			Case ChrW(Keys.Back), ChrW(Keys.Cancel), ChrW(22), ChrW(24), ChrW(26)
				Is制御キー = True
			Case Else
		End Select

	End Function

#End Region

	''' <summary>
	''' ＥＸＥを実行する
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Function ＥＸＥ実行(ByVal strEXE As String, ByVal strParam As String, ByRef strメッセージ As String) As Boolean

		Dim bln結果 As Boolean = True
		Dim objProcess As System.Diagnostics.Process

		Try

			' Blocks the caller until the started program exits. Any exception only sets strメッセージ
			' and returns False.
			objProcess = System.Diagnostics.Process.Start(strEXE, strParam)
			objProcess.WaitForExit()
			objProcess.Close()

		Catch ex As Exception

			strメッセージ = ex.Message
			bln結果 = False

		End Try

		Return bln結果

	End Function

	''' <summary>
	''' サーバ接続
	''' </summary>
	'''
	''' <param name="pstrRemoteName">ネットワークのパス
	''' 例) \\Hoge
	''' </param>
	''' <param name="pstrUID">ユーザーID</param>
	''' <param name="pstrPWD">ユーザーパスワード</param>
	Public Function ConnectSrv(ByVal pstrRemoteName As String, ByVal pstrUID As String, ByVal pstrPWD As String) As Long

		Dim WNRes As NETRESOURCE
		Dim lngRet As Long

		WNRes.dwScope = 2 'RESOURCE_GLOBALNET
		WNRes.dwType = 1 'RESOURCETYPE_DISK
		WNRes.dwDisplayType = 0 'RESOURCEDISPLAYTYPE_GENERIC
		WNRes.dwUsage = 0
		WNRes.lpComment = vbNullString
		WNRes.lpLocalName = vbNullString
		WNRes.lpProvider = vbNullString
		WNRes.lpRemoteName = pstrRemoteName

		lngRet = WNetAddConnection2(WNRes, pstrPWD, pstrUID, 0)

		' Only 0 shows a message of success. 1219 (already connected) is passed over silently and
		' returned as 0, and any other code shows a warning and is returned.
		If lngRet = 0 Then
			メッセージ表示_情報("サーバのフォルダに接続できました。")
		ElseIf lngRet = 1219 Then
			'すでに接続している。。　おかしなユーザーID・パスワードだったらここが問題。
			lngRet = 0
		Else
			メッセージ表示_警告("サーバのフォルダに接続できませんでした。")
		End If

		ConnectSrv = lngRet

	End Function

End Module
