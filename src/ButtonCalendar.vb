''' <summary>
''' 入力用コントロールに日付を入力するときに使用するボタンコントロール。
''' 指定した入力用コントロールにカレンダーから選択した日付を入力します。
''' </summary>
Public Class ButtonCalendar
    Inherits Button

    '入力先のコントロール
    Private mTextBoxDate As TextBoxDate = Nothing

    ''' <summary>
    ''' 入力先の入力用コントロールを設定する
    ''' </summary>
    ''' <param name="pTextBoxDate">TextBoxDate</param>
    Public Sub SetLink(ByRef pTextBoxDate As TextBoxDate)
        ' Keeps the target for later clicks; until this is called, OnClick only raises the normal
        ' Click event and shows no calendar.
        Me.mTextBoxDate = pTextBoxDate
    End Sub

    ''' <summary>
    ''' OnClick
    ''' </summary>
    ''' <param name="e"></param>
    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        If Me.mTextBoxDate Is Nothing Then
            Exit Sub
        End If

        'カレンダー画面を表示
        Dim strDate As String = Me.mTextBoxDate.Text.Trim()
        Dim dtmDate As DateTime = System.DateTime.Now
        Dim frmCal As New frmカレンダー()

        ' Only text that C日付.TryParse accepts preselects a date; otherwise the dialog keeps its
        ' own starting value.
        If C日付.TryParse(strDate, dtmDate) Then
            frmCal.選択日付 = dtmDate
        End If

        If frmCal.ShowDialog(Me) = DialogResult.OK Then
            ' On OK the chosen date is written back in the "gy年M月d日" pattern through C日付.和暦変換;
            ' cancelling leaves the text unchanged.
            Me.mTextBoxDate.Text = C日付.和暦変換(frmCal.選択日付, "gy年M月d日")
        End If

        frmCal.Dispose()
        frmCal = Nothing
    End Sub

End Class
