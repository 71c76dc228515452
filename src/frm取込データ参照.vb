' Shows rows of imported host data in a grid as they are read, colours the rows and fields that
' have errors, and writes each error to the import log. The importing code first sets 項目名データ and
' mobjログ, then shows the form, which builds the column headers on Load. It then calls 取込データ表示 once
' per record, updates the counters through 読み込み件数表示 and エラー件数表示, and moves the form through the 状態
' values. 取込中止 is raised when the user presses the stop button. mintRow counts displayed rows, and
' mobj項目別エラー is handed to every field check and read back by エラーメッセージ.
Option Explicit On 
Option Strict On

Public Class frm取込データ参照
    ''' <summary>
    ''' Next grid row to fill; it only advances when a record is actually displayed.
    ''' </summary>
    Private mintRow As Integer = 0
    ''' <summary>
    ''' Passed to Isエラー for every field checked, and its flags are the only input of エラーメッセージ.
    ''' </summary>
    Private mobj項目別エラー As Cホスト項目設定管理.st取込エラー

    ''' <summary>
    ''' Header names, one per imported field; must be set before the form loads, because Load sizes
    ''' the grid from it.
    ''' </summary>
    Friend 項目名データ() As String
    Friend mobjログ As Cホストデータ取り込みログ

#Region "イベント"
    Public Event 取込中止()
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Setting a state only toggles buttons and cursors. 取り込みデータ表示 locks the back button during
    ''' import, ＤＢ登録 disables stopping, and 処理終了 restores everything and repaints the grid.
    ''' </summary>
    Friend WriteOnly Property 状態() As 状態enum
        Set(ByVal Value As 状態enum)
            Select Case Value
                Case Is = 状態enum.取り込みデータ表示
                    cmd戻る.Enabled = False
                    Me.Cursor = Cursors.WaitCursor
                    elt取込データ.CrossCursor = Cursors.WaitCursor
                Case Is = 状態enum.ＤＢ登録
                    cmd取込中止.Enabled = False
                Case Is = 状態enum.処理終了
                    cmd取込中止.Enabled = False
                    cmd戻る.Enabled = True
                    Me.Cursor = Cursors.Default
                    elt取込データ.CrossCursor = Nothing
                    elt取込データ.Redraw = True
            End Select
        End Set
    End Property
    Friend Enum 状態enum
        取り込みデータ表示
        ＤＢ登録
        処理終了
    End Enum
#End Region

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Records the grid's row height in the shared 一覧１行高さ before building headers, then resets the
    ''' counters.
    ''' </summary>
    Private Sub frm取込データ参照_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        一覧１行高さ = elt取込データ.Rows(0).Height
        取込項目名データ表示(項目名データ)
        lbl読み込み行番号.Text = ""
        lbl正常件数.Text = "0"
        lblエラー件数.Text = "0"

        ' Only when GOVERNMENT_NAME equals this literal can the user copy from the grid and let
        ' cell text overflow.
        Select Case GOVERNMENT_NAME
            Case Is = "braralia"
                elt取込データ.AllowClipboard = True
                elt取込データ.AllowCellOverflow = True
                elt取込データ.ClipMode = GrapeCity.Win.ElTabelle.DataTransferMode.Allowed
        End Select
        elt取込データ.Redraw = True
    End Sub

    Private Sub 取込項目名データ表示(ByVal 項目名データ() As String)
        Dim I As Integer
        Const INT列数 As Integer = 0
        With elt取込データ
            .Redraw = False
            ' Column 0 holds the source line number, so 9 header names give 10 columns.
            .MaxColumns = 項目名データ.Length + 1
            .ColumnHeaders(0, INT列数).Value = "取込行番号"
            For I = 0 To 項目名データ.GetUpperBound(0)
                .ColumnHeaders(I + 1, INT列数).Value = 項目名データ(I)
            Next I
            .Redraw = True
        End With
    End Sub

    ''' <summary>
    ''' Returns True when the record has a logical error or any field error. When blnデータ表示 is False,
    ''' nothing is written to the grid and mintRow stays put, but errors are still detected and
    ''' logged. A log failure puts the log's message into strログ出力エラー and stops logging the remaining
    ''' fields.
    ''' </summary>
    Friend Function 取込データ表示(ByVal blnデータ表示 As Boolean, ByVal bln強制登録可 As Boolean, _
            ByVal int行番号 As Integer, ByVal str論理エラー内容 As String, ByVal 項目データ() As String, ByVal str項目別エラー() As Cホスト項目設定管理.st取込エラー, ByRef strログ出力エラー As String) As Boolean
        Dim I As Integer
        Dim blnエラー As Boolean = False
        Dim blnログ出力済 As Boolean
        With elt取込データ
            If blnデータ表示 = True Then
                ' Rows grow in blocks of 100: with mintRow 100 and MaxRows 100, MaxRows becomes
                ' 200.
                If .MaxRows <= mintRow Then
                    .MaxRows = mintRow + 100
                End If
                ' A record with more fields than headers widens the grid and gives the new columns
                ' blank headers. These are the columns that 無効項目非表示設定 can hide. For example, 12
                ' fields against 10 columns gives 13 columns, and headers 10 to 12 are left blank.
                If .MaxColumns < (項目データ.GetLength(0) + 1) Then
                    Dim O As Integer = .MaxColumns
                    .MaxColumns = 項目データ.GetLength(0) + 1
                    For I = O To .MaxColumns - 1
                        .ColumnHeaders(I, 0).Value = ""
                    Next I
                End If
                .Item(0, mintRow).Value = int行番号
            End If
            ' Tells ログ出力 whether this record has already been logged, so later entries for the
            ' same record can be handled differently.
            blnログ出力済 = False
            If str論理エラー内容 <> "" Then
                blnエラー = True
                With mobjログ
                    ' A logical error concerns the whole record, so it is logged with field index
                    ' -1 and an empty caption.
                    If .ログ出力(blnログ出力済, int行番号, -1, "", 項目データ, str論理エラー内容, True, bln強制登録可) = False Then
                        strログ出力エラー = .エラー内容
                    Else
                        blnログ出力済 = True
                    End If
                End With
            End If
            ' The field errors are indexed in step with 項目データ, so str項目別エラー needs at least as many
            ' entries.
            For I = 0 To 項目データ.GetUpperBound(0)
                If blnデータ表示 = True Then .Item(I + 1, mintRow).Value = 項目データ(I)
                If str項目別エラー(I).Isエラー(mobj項目別エラー) = True Then
                    blnエラー = True
                    If blnデータ表示 = True Then
                        .Item(I + 1, mintRow).BackColor = エラー背景色
                    End If
                    With mobjログ
                        If .ログ出力(blnログ出力済, int行番号, I, elt取込データ.ColumnHeaders(I + 1).Caption, 項目データ, エラー指定エラーメッセージ(str項目別エラー(I)), True, bln強制登録可) = False Then
                            strログ出力エラー = .エラー内容
                            Exit For
                        End If
                        blnログ出力済 = True
                    End With
                End If
            Next
            ' The line-number cell marks the record: warning colour if it may still be
            ' force-registered, error colour otherwise.
            If blnエラー = True Then
                If blnデータ表示 Then
                    If bln強制登録可 Then
                        .Item(0, mintRow).BackColor = 警告背景色
                    Else
                        .Item(0, mintRow).BackColor = エラー背景色
                    End If
                End If
            End If

            ' Once 25 rows are filled, repainting is turned off so later rows are added faster;
            ' the Scroll handler repaints on demand.
            If mintRow = 25 Then
                .Redraw = False
            End If
        End With
        If blnデータ表示 Then mintRow += 1
        Return blnエラー
    End Function
    Friend Sub 読み込み件数表示(ByVal int読み込み件数 As Integer)
        lbl読み込み行番号.Text = int読み込み件数.ToString
        ' Lets the label repaint and pending clicks, such as the stop button, be handled while the
        ' import loop runs.
        Application.DoEvents()
    End Sub
    Friend Sub エラー件数表示(ByVal int正常件数 As Integer, ByVal intエラー件数 As Integer, ByVal int強制登録件数 As Integer)
        With lbl正常件数
            .Text = int正常件数.ToString
        End With
        ' With 5 errors of which 2 were force-registered, the label reads "5 (2)" in the error
        ' colour; with 0 errors it keeps the "0" set on Load.
        If intエラー件数 <> 0 Then
            With lblエラー件数
                .Text = intエラー件数.ToString + " (" & _
                    int強制登録件数.ToString & ")"
                .ForeColor = エラー背景色
            End With
        End If
        Application.DoEvents()
    End Sub
    Private Sub cmd取込中止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd取込中止.Click
        RaiseEvent 取込中止()
    End Sub

    ''' <summary>
    ''' Builds a summary with one CRLF-terminated line for each error kind flagged during the
    ''' import; it returns an empty string when no flag is set.
    ''' </summary>
    Friend Function エラーメッセージ() As String
        Dim strエラーメッセージ As String = ""
        If mobj項目別エラー.blnデータ長オーバー = True Then
            strエラーメッセージ = strエラーメッセージ + "桁数が多すぎるデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln該当値以外 = True Then
            strエラーメッセージ = strエラーメッセージ + "「該当の値」に設定されていないデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln項目コード未登録 = True Then
            strエラーメッセージ = strエラーメッセージ + "項目名マスタに未登録のデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln取込項目マスタ不正 = True Then
            strエラーメッセージ = strエラーメッセージ + "取込項目のマスタデータが正しく登録されていません。" & vbCrLf
        End If
        If mobj項目別エラー.bln日付形式不一致 = True Then
            strエラーメッセージ = strエラーメッセージ + "指定された日付形式と異なる日付データがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln必須項目未設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "必須項目にデータが設定されていない項目があります。" & vbCrLf
        End If
        If mobj項目別エラー.bln異動事由なし = True Then
            strエラーメッセージ = strエラーメッセージ + "異動事由が未設定で異動日が設定されているデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln全角項目半角あり = True Then
            strエラーメッセージ = strエラーメッセージ + "全角項目に半角文字が含まれているデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln非数値データ = True Then
            strエラーメッセージ = strエラーメッセージ + "数値項目に数値以外が含まれているデータがあります。" & vbCrLf
        End If

        If mobj項目別エラー.bln金融機関両方設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "民間金融機関とゆうちょ銀行の両方が設定されているデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln金融機関両方未設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "口座情報が設定されていないデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln金融機関口座不正 = True Then
            strエラーメッセージ = strエラーメッセージ + "口座情報の設定が不正なデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln口座名義人不正 = True Then
            strエラーメッセージ = strエラーメッセージ + "口座名義人の設定が不正なデータがあります。" & vbCrLf
        End If

        If mobj項目別エラー.bln給付情報未登録 = True Then
            strエラーメッセージ = strエラーメッセージ + "給付情報に未登録または審査状態以外のデータがあります。" & vbCrLf
        End If
        If mobj項目別エラー.bln給付方法手渡し設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "給付方法に手渡しが指定されているデータがあります。" & vbCrLf
        End If

        Return strエラーメッセージ
    End Function
    ''' <summary>
    ''' Builds the message for one field's errors for the log; when several flags are set, the
    ''' sentences are joined with no separator.
    ''' </summary>
    Private Function エラー指定エラーメッセージ(ByVal obj項目別エラー As Cホスト項目設定管理.st取込エラー) As String
        Dim strエラーメッセージ As String = ""
        If obj項目別エラー.blnデータ長オーバー = True Then
            strエラーメッセージ = strエラーメッセージ + "桁数が多すぎます。"
        End If
        If obj項目別エラー.bln該当値以外 = True Then
            strエラーメッセージ = strエラーメッセージ + "「該当の値」に設定されていません。"
        End If
        If obj項目別エラー.bln項目コード未登録 = True Then
            strエラーメッセージ = strエラーメッセージ + "項目名マスタに未登録のデータです。"
        End If
        If obj項目別エラー.bln取込項目マスタ不正 = True Then
            strエラーメッセージ = strエラーメッセージ + "取込項目のマスタデータが正しく登録されていません。"
        End If
        If obj項目別エラー.bln日付形式不一致 = True Then
            strエラーメッセージ = strエラーメッセージ + "指定された日付形式と異なる日付データです。"
        End If
        If obj項目別エラー.bln必須項目未設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "必須項目にデータが設定されていません。"
        End If
        If obj項目別エラー.bln異動事由なし = True Then
            strエラーメッセージ = strエラーメッセージ + "異動事由が未設定で異動日が設定されています。"
        End If
        If obj項目別エラー.bln全角項目半角あり = True Then
            strエラーメッセージ = strエラーメッセージ + "全角項目に半角文字が含まれています。"
        End If
        If obj項目別エラー.bln非数値データ = True Then
            strエラーメッセージ = strエラーメッセージ + "数値項目に数値以外が含まれています。"
        End If

        If obj項目別エラー.bln金融機関両方設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "民間金融機関とゆうちょ銀行の両方が設定されています。"
        End If
        If obj項目別エラー.bln金融機関両方未設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "口座情報が設定されていません。"
        End If
        If obj項目別エラー.bln金融機関口座不正 = True Then
            strエラーメッセージ = strエラーメッセージ + "口座情報の設定が不正です。"
        End If
        If obj項目別エラー.bln口座名義人不正 = True Then
            strエラーメッセージ = strエラーメッセージ + "口座名義人の設定が不正です。"
        End If

        If obj項目別エラー.bln給付情報未登録 = True Then
            strエラーメッセージ = strエラーメッセージ + "給付情報に未登録または審査状態以外のデータです。"
        End If
        If obj項目別エラー.bln給付方法手渡し設定 = True Then
            strエラーメッセージ = strエラーメッセージ + "給付方法に手渡しが指定されているデータです。"
        End If

        Return strエラーメッセージ
    End Function


    Private Sub lbl無効項目非表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl無効項目非表示.Click
        無効項目非表示設定(True)
    End Sub

    Private Sub lbl無効項目表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl無効項目表示.Click
        無効項目非表示設定(False)
    End Sub
    ''' <summary>
    ''' Hides or shows only the columns whose header is blank, which are the extra columns added for
    ''' records longer than the header list.
    ''' </summary>
    Private Sub 無効項目非表示設定(ByVal bln非表示 As Boolean)
        Dim I As Integer
        With elt取込データ
            .Redraw = False
            For I = 0 To .MaxColumns - 1
                If .ColumnHeaders(I, 0).Value.ToString() = "" Then
                    .Columns(I).Hidden = bln非表示
                End If
            Next
            .Redraw = True
        End With
    End Sub
    ''' <summary>
    ''' While repainting is off, a quick on/off toggle repaints the newly scrolled area once and
    ''' leaves bulk updates unpainted.
    ''' </summary>
    Private Sub elt取込データ_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles elt取込データ.Scroll
        With elt取込データ
            If .Redraw = False Then
                .Redraw = True
                .Redraw = False
            End If
        End With
    End Sub

    ''' <summary>
    ''' Gives both operation buttons the background image for the current ColorMode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        With Me
            .cmd取込中止.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ColorMode)
            .cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(ColorMode)
        End With
    End Sub
End Class
