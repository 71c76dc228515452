' Text box whose IME is set to half-width katakana when it is created and again on every focus
' gain, restoring that mode after other changes.
Imports System.Windows.Forms
Public Class TextBoxKana
	Inherits TextBox

	''' <summary>
	''' IMEモードの標準在り方。
	''' </summary>
	''' <remarks>半角カタカナを標準とする</remarks>
	Const IME_MODE As ImeMode = ImeMode.KatakanaHalf

	Public Sub New()
		'' 既定ではIME入力モードは半角カタカナとする。
		Me.ImeMode = TextBoxKana.IME_MODE
	End Sub

	Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
		MyBase.OnGotFocus(e)
		'' フォーカスをもらった場合、
		'' 半角カタカナを入力モードとする。
		Me.ImeMode = TextBoxKana.IME_MODE
	End Sub
End Class
