Option Explicit On
Option Strict On

Imports System.Windows.Forms

Public Class TextBoxDate
	Inherits TextBox

	Public Sub New()
		'' 入力モード　オフを初期値とする。
		Me.ImeMode = ImeMode.Off
		'' 文字列の最大長さを２０文字とする。
		Me.MaxLength = 20
	End Sub

	''' <summary>
	''' フォーカスを失った時の動作。
	''' 日付が入力されていた場合は和暦で設定する。
	''' </summary>
	Public Sub ActionLostFocus()

		'' 読み取り専用ではなく、文字列長さが０でない場合、
		If Not Me.ReadOnly And Me.Text.Length > 0 Then
			Dim strWork As String = Me.Text.Trim		'' 対象文字列を前後のトリム。
			Dim bolWork As Boolean = False				'' 日付が解析された場合、Trueが格納される変数。

			'' 西暦→明治と総当り
			For intCol As Integer = 0 To UBound(C日付.辞書_元号, 2)
				' Row 0 of the matched column is put before the remaining digits for TryParse.
				' Rows from 1 are the prefixes matched at the start of the input.
				For intRow As Integer = 1 To UBound(C日付.辞書_元号, 1)
					'' ・対象の文字列の先頭から対象辞書の値が存在する場合は
					If strWork.IndexOf(C日付.辞書_元号(intRow, intCol)) = 0 Then
						'' 対象の文字列から対象の年号を除去し、
						strWork = strWork.Substring(C日付.辞書_元号(intRow, intCol).Length)

						Dim datWork As DateTime		'' DateTime構造体計算用の変数
						Dim intLength As Integer = strWork.Length		'' 除去後の文字数

						' The digit count sets the precision. "03" becomes "03/01/01", "0304"
						' becomes "03/04/01" and "030415" becomes "03/04/15".
						Select Case intLength

							Case 2				'' ・除去後に２文字残った場合
								'' 「yy」年度の年度初日の日付とする
								strWork &= "/01/01"

							Case 4				'' ・除去後に４文字残った場合
								'' 「yyMM」月度の月度の１日とする
								strWork = strWork.Substring(0, 2) & "/" & strWork.Substring(2, 2) & "/01"
							Case 6				'' ・除去後に６文字残った場合
								'' 「yyMMdd」日とする
								strWork = strWork.Substring(0, 2) & "/" & strWork.Substring(2, 2) & "/" & strWork.Substring(4, 2)
							Case Else
								' This and the GoTo below leave both the row and the column loop,
								' so no later column is checked against strWork as it now stands.
								GoTo lblSearchEnd
						End Select
						datWork = DateTime.MinValue

						''  西暦に変換した値を解析してみる。
						If C日付.TryParse(C日付.辞書_元号(0, intCol) & strWork, datWork) Then
							'' 解析した日付を元に和暦に変換後、
							strWork = C日付.和暦変換(datWork, "gy年M月d日")
							bolWork = True
							Select Case intLength
								Case 2
									' For 2 or 4 digits the converted text is cut after the last 年
									' or 月, so the shown precision matches what was typed.
									strWork = strWork.Substring(0, strWork.LastIndexOf("年"c) + 1)
								Case 4
									strWork = strWork.Substring(0, strWork.LastIndexOf("月"c) + 1)
							End Select
						End If

						GoTo lblSearchEnd
					End If
				Next intRow
			Next intCol
lblSearchEnd:

			'' 西暦に変換した値を解析して成功した場合、
			If bolWork Then Me.Text = strWork
		End If
		
	End Sub

	''' <summary>
	''' フォーカスを得た時の動作。
	''' 日付が入力されていた場合は和暦の短縮形式で設定する。
	''' </summary>
	Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)

		'' 読み取り専用ではなく、文字列長さが０でない場合、
		If Not Me.ReadOnly And Me.Text.Length > 0 Then
			Dim datWork As DateTime = DateTime.MinValue
			'' 日付として解析する。
			If C日付.TryParse(Me.Text, datWork) Then
				Dim strWork As String = Me.Text.Trim()
				' The last character shows which precision LostFocus wrote and picks the matching
				' short form. Text that does not parse stays as it is.
				Select Case strWork(strWork.Length - 1)
					Case "年"c
						'' 「年」で終わっていた場合、和暦で「yy」でフォーマットする。
						Me.Text = C日付.和暦変換(datWork, "gyy", 2)
					Case "月"c
						''「月」で終わっていた場合、和暦で「yyMM」でフォーマットする。
						Me.Text = C日付.和暦変換(datWork, "gyyMM", 2)
					Case Else
						''上記以外は和暦で「yyMMdd」でフォーマットする。
						Me.Text = C日付.和暦変換(datWork, "gyyMMdd", 2)
				End Select
			End If
		End If

		MyBase.OnGotFocus(e)
	End Sub
	''' <summary>
	''' フォーカスを失った時の動作。
	''' 和暦に設定する。
	''' </summary>
	Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
		'' フォーカスを失った時の処理を行う。
		ActionLostFocus()
		
		'' 規定動作を行う。
		MyBase.OnLostFocus(e)
	End Sub
End Class
