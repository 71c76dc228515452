Imports System.Windows.Forms

''' <summary>
''' Pasted text skips OnKeyPress, so OnTextChanged also strips non-digits. Text with no digits
''' leaves strWork Nothing, which empties the box.
''' </summary>
Public Class TextBoxNumber
	Inherits TextBox

	''' <summary>
	''' コンストラクタ
	''' </summary>
	Public Sub New()
		'' 入力モードは「無効」を標準とする。
		Me.ImeMode = ImeMode.Disable
	End Sub
	''' <summary>
	''' キー入力時の動作
	''' </summary>
	''' <remarks>制御文字と数字以外の入力は受け付けない。</remarks>
	Protected Overrides Sub OnKeyPress( _
			ByVal e As System.Windows.Forms.KeyPressEventArgs)
		' Control characters pass so Backspace and clipboard shortcuts work. Char.IsDigit also
		' accepts full-width and other Unicode decimal digits.
		MyBase.OnKeyPress(e)

		' 制御文字または数字の場合、キーイベントを発生させる
		If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
			' イベントをキャンセルする
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' テキスト変更時の動作
	''' </summary>
	''' <remarks>Textプロパティの値が変わった時にテキストボックスの文字列から、数値以外を取り除く。</remarks>
	Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
		'' 新たな文字列を格納する変数
		Dim strWork As String = Nothing
		'' テキストの文字を前から順に参照し、
		For indexCnt As Integer = 0 To Text.Length - 1
			'' 対象の文字が数値ならば、
			If Char.IsDigit(Text, indexCnt) Then
				If strWork Is Nothing Then
					'' 変数への文字列代入が初めてならば、CSTR関数を介して代入する。
					strWork = CStr(Me.Text(indexCnt))
				Else
					'' 2回目以降なら連結代入分で連結する。
					strWork += CStr(Me.Text(indexCnt))
				End If
			End If
		Next indexCnt
		'' テキストを置換する。Mono raises TextChanged even when the same text is set again, so only a
		'' changed text is set (an unchanged one would recurse without end).
		If Text <> strWork Then Text = strWork

		'' 規定動作を行う。
		MyBase.OnTextChanged(e)
	End Sub
End Class
