' Starts the program and holds state that other code reads from shared fields. Main loads the ini
' settings, refuses a second running copy unless 起動種別 is 1 or 2, and reads the command-line
' parameters. It then opens the database, runs the constant maintenance and the history table
' setup, logs in, and runs the main menu form. Login fills the user, system mode and
' reception-place fields that later code relies on. The database prefixes and SetgDateDatum only
' work after Main has loaded gobjIni情報 and created gobjDBRelate. The file also holds helpers for
' message boxes, age counting and checking bank text.
Option Strict On
Option Explicit On
Module mdlメイン

	Public gstrMyPath As String = My.Application.Info.DirectoryPath & "\"
	Public gobjDB As CDB
	Public gobjDBRelate As Cデータベース関連定義
	Public gobjHistory As C受付履歴管理
	Public gobjErrorLog As Cエラーログ出力 '=20111221
	Public gobjユーザー As Cユーザー管理.stユーザー
	Public gobjIni情報 As CIni情報
	''' <summary>
	''' Holds the Date default until SetgDateDatum runs.
	''' </summary>
	Public gDATE_DATUM As Date = Nothing
	''' <summary>
	''' Half-width characters that GetBankText keeps as they are, besides digits and letters.
	''' </summary>
	Private BANK_USEFUL_KANA As String = "ｱｲｳｴｵｶｷｸｹｺｻｼｽｾｿﾀﾁﾂﾃﾄﾅﾆﾇﾈﾉﾊﾋﾌﾍﾎﾏﾐﾑﾒﾓﾔﾕﾖﾗﾘﾙﾚﾛﾜｦﾝ ﾞﾟ\｢｣,.()-/"
	''' <summary>
	''' A pair of strings matched by position: the small kana at index k in the first string becomes
	''' the character at index k in the second, so ｧ becomes ｱ and ｯ becomes ﾂ.
	''' </summary>
	Private BANK_USEFUL_KANA_REPLACE As String() = New String() {"ｧｨｩｪｫｬｭｮｯ", "ｱｲｳｴｵﾔﾕﾖﾂ"}

	Public Enum cモード
		c定額
		c子育て
	End Enum
	Public gSystemMode As Integer '★★★
	Public g受付場所コード As String
	Public g受付場所名 As String
	Public Enum c世帯
		c複数
		c個人
	End Enum

	Public Const cSourceFolder As String = "\Xls\"
	Public Const cTempFolder As String = "\PRTTEMP\"
	Public LabelPrinterName As String

	Private Enum CommandLineIndex
		ユーザーID
		パスワード
		受付場所
		モード
		個人番号
	End Enum

	''' <summary>
	''' Database prefixes ("<name>.dbo.") for screens that name the tables of another database.
	''' </summary>
	Friend ReadOnly Property 受付ＤＢ物理名() As String
		Get
			Return gobjIni情報.DB_DatabaseU & ".dbo."
		End Get
	End Property
	Friend ReadOnly Property 受給者ＤＢ物理名() As String
		Get
			Return gobjIni情報.DB_DatabaseJ & ".dbo."
		End Get
	End Property
	Friend ReadOnly Property RQ物理名() As String
		Get
			Return gobjIni情報.DB_DatabaseRQ & ".dbo."
		End Get
	End Property

	''' <summary>
	''' Sets gDATE_DATUM, the date at which ages are counted, from the 基準日 item of the database.
	''' </summary>
	Public Sub SetgDateDatum()
		' Needs gobjDBRelate, which Main creates only after the database opens.
		gDATE_DATUM = gobjDBRelate.GetDateDatum()
	End Sub

	Public Structure s給付金区分
		Public 区分ID As Integer
		Public 区分名称 As String
		Public 区分金額 As Integer
	End Structure

	Friend Function 年齢計算(ByVal str基準日 As String, ByVal str生年月日 As String) As Integer

		Dim obj基準日 As Date
		Dim obj生年月日 As Date
		Dim int年齢 As Integer = 0

		' Stays 0 unless both strings parse and the base year is later than the birth year. It
		' subtracts a year when the birthday has not yet come in the base year. For example, a
		' base in month 3, day 1 and a birth ten years earlier in month 3, day 2 gives 10 - 1 = 9.
		If C日付.TryParse(str基準日, obj基準日) AndAlso C日付.TryParse(str生年月日, obj生年月日) AndAlso obj基準日.Year > obj生年月日.Year Then
			int年齢 = obj基準日.Year - obj生年月日.Year

			If obj基準日.Month < obj生年月日.Month Then
				int年齢 -= 1
			ElseIf obj基準日.Month = obj生年月日.Month AndAlso obj基準日.Day < obj生年月日.Day Then
				int年齢 -= 1
			End If

		End If

		Return int年齢

	End Function

	<STAThread()>
	Public Sub Main()

		Dim blnReady As Boolean
		Dim strErrorMessage As String
		Dim blnIsCommandLine As Boolean
		Dim objParam As Object()

		gobjErrorLog = New Cエラーログ出力()

		'初期情報取得
		gobjIni情報 = New CIni情報()

		blnReady = gobjIni情報.取得()
		strErrorMessage = gobjIni情報.エラー内容

		If blnReady AndAlso gobjIni情報.起動種別 <> 1 AndAlso gobjIni情報.起動種別 <> 2 Then '新デバッグ

			'二重起動チェック　CAUTION:統合デバッグでは適応させずに実行
			If Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName).GetUpperBound(0) > 0 Then
				メッセージ表示_警告("二重起動はできません。", "二重起動禁止")
				blnReady = False
				' Clears the message because the warning was already shown, so the error box at
				' the end stays hidden.
				strErrorMessage = String.Empty
			End If

		End If

		blnIsCommandLine = False
		objParam = Nothing
		If blnReady Then
			' getCommandLine always fills objParam with five entries, using defaults when
			' arguments are missing, so the indexing at the login call cannot go out of range.
			blnIsCommandLine = getCommandLine(objParam)
		End If

		If blnReady Then

			gobjDB = New CDB()
			gobjDB.ConServer = gobjIni情報.DB_Server
			gobjDB.ConDatabase = gobjIni情報.DB_DatabaseU
			gobjDB.ConUserID = gobjIni情報.DB_User
			gobjDB.ConPassword = gobjIni情報.DB_Password

			blnReady = gobjDB.OpenDataBase
			strErrorMessage = gobjDB.エラー内容

			If blnReady Then
				'データベース関連定義保守処理(定数定義)
				gobjDBRelate = New Cデータベース関連定義
				gobjDBRelate.MaintenanceDatabase()
			End If

			If blnReady Then

				gobjHistory = New C受付履歴管理
				blnReady = gobjHistory.InitializeHistoryTableInfo()
				If blnReady = False Then
					strErrorMessage = gobjHistory.ErrorMessage
					' Closes the database here because the close after the main form is skipped on
					' this path.
					gobjDB.CloseDataBase()
				End If

			Else
				'none
			End If

			If blnReady Then

				' Indexes follow CommandLineIndex: 0 is the user ID, 1 the password, 2 the
				' reception place, 3 the mode and 4 the personal number. A missing number stays
				' Long.MinValue.
				If ログイン(objParam(0).ToString, objParam(1).ToString, objParam(2).ToString, CInt(objParam(3))) Then
					System.Windows.Forms.Application.CurrentCulture = New System.Globalization.CultureInfo("ja-JP")
					Application.Run(New frmメインメニュー(CLng(objParam(4))))
				End If

				gobjDB.CloseDataBase()

			Else
				'none
			End If

			gobjDB = Nothing

		End If

		If blnReady = False AndAlso String.IsNullOrEmpty(strErrorMessage) = False Then
			メッセージ表示_エラー(strErrorMessage)
		End If

	End Sub

	Private Function ログイン() As Boolean
		' Integer.MinValue matches no cモード value, so this overload always falls through to the
		' login dialog.
		Return ログイン(Nothing, Nothing, Nothing, Integer.MinValue)
	End Function

	Private Function ログイン(ByVal strユーザーID As String, ByVal strパスワード As String,
							  ByVal str受付場所コード As String, ByVal int動作モード As Integer) As Boolean

		Dim blnIsComandLine As Boolean
		Dim blnResult As Boolean
		Dim list As Integer()
		Dim objLogin As Cログイン処理
		Dim i As Integer
		Dim frmLog As frmログイン

		' Login from the command line is tried only when the ID, password and place are all
		' non-empty and the mode equals a cモード value.
		blnIsComandLine = Not String.IsNullOrEmpty(strユーザーID)
		If blnIsComandLine Then blnIsComandLine = Not String.IsNullOrEmpty(strパスワード)
		If blnIsComandLine Then blnIsComandLine = Not String.IsNullOrEmpty(str受付場所コード)

		If blnIsComandLine Then
			list = CType([Enum].GetValues(GetType(cモード)), Integer())
			blnIsComandLine = False
			For i = 0 To list.Length - 1
				If CInt(list(i)) = int動作モード Then
					blnIsComandLine = True
					Exit For
				End If
			Next
		End If

		blnResult = False
		objLogin = New Cログイン処理()
		If blnIsComandLine Then
			Try
				' The mode goes in as a Boolean that is True only for c定額. An exception counts as
				' a failed login.
				blnResult = (CType(objLogin.Login(strユーザーID, strパスワード, str受付場所コード, int動作モード = cモード.c定額), Cログイン処理.LoginState) = Cログイン処理.LoginState.ログイン可)
			Catch ex As Exception
				blnResult = False
			End Try
		End If

		' The dialog receives the same objLogin object, so the Loggedin properties below are read
		' from it whether the login came from the command line or from the dialog.
		If Not blnIsComandLine Or Not blnResult Then
			frmLog = New frmログイン(objLogin)
			blnResult = (frmLog.ShowDialog() = DialogResult.OK)
		End If

		If blnResult Then
			gobjユーザー = New Cユーザー管理.stユーザー
			gobjユーザー.ユーザーID = objLogin.LoggedinUserID
			gobjユーザー.パスワード = objLogin.LoggedinUserPassword
			gobjユーザー.ユーザー区分 = objLogin.LoggedinUserKind
			gSystemMode = objLogin.LoggedinSystemMode '★★★
			g受付場所コード = objLogin.LoggedinAcceptPlaceCode
			g受付場所名 = objLogin.LoggedinAcceptPlaceName
		End If

		objLogin = Nothing

		Return blnResult

	End Function

	''' <summary>
	''' windows操作失敗時のエラー
	''' 「操作に失敗しました」
	''' 何が起こるかわからない。
	''' </summary>
	''' <param name="strメッセージ"></param>
	''' <param name="strタイトル"></param>
	''' <remarks></remarks>
	Public Sub メッセージ表示_エラー(ByVal strメッセージ As String, Optional ByVal strタイトル As String = "")

		' Of the message helpers, only the error one writes to the error log.
		gobjErrorLog.WriteErrorMessage(strメッセージ, strタイトル)

		MessageBox.Show(strメッセージ, strタイトル,
						MessageBoxButtons.OK, MessageBoxIcon.Error)

	End Sub

	''' <summary>
	''' 想定内のエラー
	''' 「フォルダがありませんでした。」
	''' ユーザーが正常な処理を行えば防げるエラー
	''' フォルダがない、ファイルが消されている、
	''' </summary>
	''' <param name="strメッセージ"></param>
	''' <param name="strタイトル"></param>
	''' <remarks></remarks>
	Public Sub メッセージ表示_警告(ByVal strメッセージ As String, Optional ByVal strタイトル As String = "")

		MessageBox.Show(strメッセージ, strタイトル,
						MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

	End Sub

	''' <summary>
	''' 想定内の出来事　「処理が正常に完了しました」
	''' </summary>
	''' <param name="strメッセージ"></param>
	''' <param name="strタイトル"></param>
	''' <remarks></remarks>
	Public Sub メッセージ表示_情報(ByVal strメッセージ As String, Optional ByVal strタイトル As String = "")

		MessageBox.Show(strメッセージ, strタイトル,
						MessageBoxButtons.OK, MessageBoxIcon.Information)

	End Sub

	Public Function メッセージ表示_確認(ByVal strメッセージ As String, Optional ByVal strタイトル As String = "") As Boolean

		Dim blnRes As Boolean = False

		' Returns True only when the user presses OK, and False for Cancel or closing the box.
		If MessageBox.Show(strメッセージ, strタイトル,
						   MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
			blnRes = True
		End If

		Return blnRes

	End Function

	''' <summary>
	''' メッセージの編集
	''' </summary>
	''' <param name="strメインメッセージ"></param>
	''' <param name="str補助メッセージ"></param>
	''' <remarks></remarks>
	Public Function メッセージ編集(ByVal strメインメッセージ As String, ByVal str補助メッセージ As String) As String
		Dim str As String

		str = strメインメッセージ
		' Adds the helper text on a new line in parentheses, and only when it is not blank after
		' trimming.
		If Trim(str補助メッセージ) <> "" Then
			str = str & vbCrLf & "(" & str補助メッセージ & ")"
		End If

		メッセージ編集 = str
	End Function

	''' <summary>
	''' 口座関連文字列から不適正な文字を除去する
	''' </summary>
	''' <param name="strText"></param>
	''' <param name="intReplace"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Friend Function GetBankText(ByRef strText As String, ByRef intReplace As Integer) As String

		Dim chrTextArray() As Char
		Dim blnIsUsefull As Boolean
		Dim blnIsReplace As Boolean = True

		' Turns full-width characters and hiragana into half-width katakana first, so the checks
		' below compare half-width forms.
		chrTextArray = StrConv(strText, VbStrConv.Narrow Or VbStrConv.Katakana).ToCharArray()

		For i As Integer = 0 To chrTextArray.Length - 1

			blnIsUsefull = Char.IsDigit(chrTextArray(i))
			If Not blnIsUsefull Then blnIsUsefull = Char.IsUpper(chrTextArray(i))
			If Not blnIsUsefull Then
				blnIsUsefull = Char.IsLower(chrTextArray(i))
				If blnIsUsefull Then
					blnIsReplace = False
					' intReplace sets the behaviour. A negative value only checks and returns
					' Nothing at the first character that would need changing. Zero converts the
					' text and turns unusable characters into null characters. A positive value
					' converts the text but returns Nothing at the first unusable character.
					If intReplace >= 0 Then chrTextArray(i) = Char.ToUpper(chrTextArray(i))
				End If
			End If
			If Not blnIsUsefull Then
				For k As Integer = 0 To BANK_USEFUL_KANA.Length - 1
					blnIsUsefull = BANK_USEFUL_KANA.Chars(k).Equals(chrTextArray(i))
					If blnIsUsefull Then Exit For
				Next
			End If
			If Not blnIsUsefull Then
				For k As Integer = 0 To BANK_USEFUL_KANA_REPLACE(0).Length - 1
					blnIsUsefull = BANK_USEFUL_KANA_REPLACE(0).Chars(k).Equals(chrTextArray(i))
					If blnIsUsefull Then
						blnIsReplace = False
						If intReplace >= 0 Then
							chrTextArray(i) = BANK_USEFUL_KANA_REPLACE(1).Chars(k)
						End If
						Exit For
					End If
				Next
			End If
			If Not blnIsUsefull Then
				blnIsReplace = False
				' Replaces the character instead of removing it, so the result has the same length
				' as the converted input.
				If intReplace = 0 Then chrTextArray(i) = CChar(Microsoft.VisualBasic.vbNullChar)
				If intReplace > 0 Then Return Nothing
			End If
			' Once a change is needed, blnIsReplace stays False, so in check mode the first such
			' character ends the loop.
			If blnIsReplace = False And intReplace < 0 Then Return Nothing

		Next i

		Return New String(chrTextArray)

	End Function

	Private Function getCommandLine(ByRef objParam As Object()) As Boolean

		Dim blnResult As Boolean = False
		Dim count As Integer
		Dim [paramArray] As String()
		Dim i As Integer
		Dim cnt As Integer
		Dim valueInt As Integer
		Dim valueLng As Long

		' Gives one slot per CommandLineIndex member (five) and fills each slot with its default.
		objParam = New Object(CType([Enum].GetValues(GetType(mdlメイン.CommandLineIndex)), Integer()).Length - 1) {}
		objParam.SetValue(String.Empty, CommandLineIndex.ユーザーID)
		objParam.SetValue(String.Empty, CommandLineIndex.パスワード)
		objParam.SetValue(Integer.MinValue, CommandLineIndex.モード)
		objParam.SetValue(String.Empty, CommandLineIndex.受付場所)
		objParam.SetValue(Long.MinValue, CommandLineIndex.個人番号)

		[paramArray] = Nothing

		count = My.Application.CommandLineArgs.Count
		' Four or more arguments are taken one by one. Otherwise the first argument is split on
		' commas, so "u,p,01,0" also gives four fields.
		If count >= objParam.Length - 1 Then

			'-- 個別パラメータ
			ReDim [paramArray](My.Application.CommandLineArgs.Count - 1)
			For i = 0 To My.Application.CommandLineArgs.Count - 1
				[paramArray].SetValue(My.Application.CommandLineArgs(i), i)
			Next

		ElseIf count > 0 Then

			'-- カンマ区切りパラメータ
			[paramArray] = My.Application.CommandLineArgs(0).Split(","c)

		End If

		If [paramArray] IsNot Nothing AndAlso [paramArray].Length >= objParam.Length - 1 Then
			cnt = 0
			' Empty fields are skipped, so they keep their defaults and do not count. Fields past
			' index 4 are ignored by the bound check.
			For i = 0 To [paramArray].Length - 1
				If String.IsNullOrEmpty([paramArray](i)) = False Then
					Select Case i
						Case CommandLineIndex.モード
							valueInt = Integer.MinValue
							If Integer.TryParse([paramArray](i), valueInt) Then
								objParam.SetValue(valueInt, i)
								cnt += 1
							End If
						' The personal number is stored when it parses but never adds to cnt, so
						' it is optional.
						Case CommandLineIndex.個人番号
							valueLng = Long.MinValue
							If Long.TryParse([paramArray](i), valueLng) Then
								objParam.SetValue(valueLng, i)
							End If
						Case Else
							If i < objParam.Length Then
								objParam.SetValue([paramArray](i), i)
								cnt += 1
							End If
					End Select
				End If
			Next

			' Success needs four counted fields: the ID, password and place, plus a mode that
			' parses as an integer. On failure those four are reset, but a parsed personal number
			' is kept.
			blnResult = (cnt >= objParam.Length - 1)
			If blnResult = False Then
				objParam.SetValue(String.Empty, CommandLineIndex.ユーザーID)
				objParam.SetValue(String.Empty, CommandLineIndex.パスワード)
				objParam.SetValue(Integer.MinValue, CommandLineIndex.モード)
				objParam.SetValue(String.Empty, CommandLineIndex.受付場所)
			End If

		End If

		Return blnResult

	End Function
End Module
