' Base form that hides itself while another program or modal form runs and then shows itself
' again. It also provides a routine that empties an ElTabelle sheet and resets its row count and
' row height.
Imports GrapeCity.Win.ElTabelle

Public Class frmベース
    Inherits EturanKanri.frm受付系画面ベース

#Region "プロパティの宣言"
    'エラー背景色
    Protected エラー背景色 As Color = Color.Red
    '警告背景色
    Protected 警告背景色 As Color = Color.Yellow
    '正常背景色
    Protected 正常背景色 As Color = Color.Empty
    '選択背景色
    Protected 選択背景色 As Color = Color.PaleGreen
    '一覧１行高さ　一覧行高さを取得または設定します。
    Protected 一覧１行高さ As Integer = 0
#End Region

#Region "関数"

    ''' <summary>
    ''' Shows the form again whether or not the program ran. On failure, the error text returned
    ''' through strError is wrapped with the program name before it is displayed.
    ''' </summary>
    Friend Sub EXE実行(strEXE As String, strParam As String)
        Dim strError As String = ""
        Me.Hide()
        If Not mdlLib.ＥＸＥ実行(strEXE, strParam, strError) Then
            strError = strEXE + "の実行ができませんでした。" + vbCrLf + "(" + strError + ")"
            mdlメイン.メッセージ表示_エラー(strError, "")
        End If
        Me.Show()
    End Sub
    Friend Sub ShowForm(objForm As Form)
        Me.Hide()
        objForm.ShowDialog(Me)
        ' The dialog is disposed here, so callers must not reuse objForm afterwards.
        objForm.Dispose()
        Me.Show()
    End Sub

    ''' <summary>
    ''' 一覧をクリアする
    ''' </summary>
    ''' <param name="obj一覧"></param>
    ''' <param name="int一覧行数"></param>
    ''' <param name="int１行の高さ"></param>
    ''' <remarks></remarks>
    Protected Sub 一覧クリア(ByRef obj一覧 As Sheet, Optional int一覧行数 As Integer = 0, Optional ByVal int１行の高さ As Integer = -1)

        With obj一覧
            .Redraw = False

            ' Setting the row count to zero first discards the existing rows. With the default
            ' int一覧行数 of 0, the sheet is left empty.
            .MaxRows = 0 '一覧クリア
            .MaxRows = int一覧行数
            ' An explicit height takes priority. The default of -1 falls back to 一覧１行高さ, which
            ' starts at 0.
            If int１行の高さ >= 0 Then
                .Rows.SetAllRowsHeight(int１行の高さ)
            ElseIf 一覧１行高さ >= 0 Then
                .Rows.SetAllRowsHeight(一覧１行高さ)
            End If

            .RowHeaders.Font = .Font

            '再描画
            .Redraw = True
        End With

    End Sub

    Protected Sub 一覧行選択(ByRef obj一覧 As Sheet)
    End Sub

#End Region

End Class
