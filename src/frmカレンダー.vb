' Shows a month calendar as a dialog and returns the picked date in 選択日付. A caller may set 選択日付
' before showing the form, and on load the calendar jumps to that date. Cancel closes the form
' without changing 選択日付.
Imports System.Windows.Forms.MonthCalendar

Public Class frmカレンダー
	Inherits frmベース
	'=========================================================================
	'   クラス定数定義
	'=========================================================================
	Private Const 日付未設定値 As String = "1000/01/01"

	'=========================================================================
	'   クラス変数定義
	'=========================================================================
	Friend 選択日付 As System.DateTime

	'=========================================================================
	'   初期処理
	'=========================================================================
	Friend Sub New()
		' Seeds the field with the 1000/01/01 sentinel before the designer code runs, so Load can
		' tell whether a caller supplied a date.
		C日付.TryParse(日付未設定値, 選択日付)

		' この呼び出しは、Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub

	'=========================================================================
	'   キャンセル ボタン クリック処理
	'=========================================================================
	Private Sub cmdキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdキャンセル.Click
		Close()
	End Sub

	'=========================================================================
	'   選択 ボタン クリック処理
	'=========================================================================
	Private Sub cmd選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd選択.Click
		' Only SelectionStart is kept, so if the user selects a range, its later days are dropped.
		With Calendar
			選択日付 = .SelectionStart
		End With
		Close()
	End Sub

	Private Sub DateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker.ValueChanged, DateTimePicker.TextChanged

	End Sub

	Private Sub frmカレンダー_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Compares the date, formatted as yyyy/MM/dd, with the sentinel text. Only a date that
		' differs from it moves the calendar's selection.
		If C日付.西暦変換(選択日付, "yyyy/MM/dd") <> 日付未設定値 Then Calendar.SelectionStart = 選択日付
	End Sub

	Private Sub Calendar_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Calendar.DateChanged

	End Sub

	'=========================================================================
	'   モード毎の背景イメージ設定
	'=========================================================================
	Protected Overrides Sub SetModeImage()
		' Both buttons get the same background image, chosen by the current color mode.
		Dim modeIndex As frm受付系画面ベース.ColorModeIndex = Me.ColorMode
		'   前 進 ボ タ ン
		Me.cmd選択.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
		'   終　了　ボ　タ　ン
		Me.cmdキャンセル.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(modeIndex)
	End Sub
End Class
