' Builds benefit records for target households, in either the fixed-amount mode or the
' child-rearing mode, and shows running counts while it works. On load the form settles the
' creation unit and the default ship date. On first display it looks up the head-of-household
' relationship code and enables the create button only if that code exists and the user may update
' the database. The create click validates the date, opens a Shift-JIS log through mobjログ and runs
' 給付情報作成処理実行, which extracts households, registers each new one under the next barcode and adds a
' history entry for it. A non-empty return from ログ出力 halts the walk.
Option Strict Off
Option Explicit On

Imports ADODB

Public Class frm給付情報作成
    Inherits frm受付系画面ベース


    ''' <summary>
    ''' Captured from the global mode when the form is created; every mode branch on this form reads
    ''' this copy, while getMaxBarcode and the history insert read gSystemMode directly.
    ''' </summary>
    Private mSystemMode As cモード = gSystemMode
    ''' <summary>
    ''' Filled by 世帯主続柄コード検索 in the Shown handler and passed to the extraction; empty means
    ''' processing cannot start.
    ''' </summary>
    Private mStr世帯主続柄コード As String = String.Empty
    ''' <summary>
    ''' Holds an e作成単位 value; it decides the unit label and which message is logged for a household
    ''' with no personal number.
    ''' </summary>
    Private mInt作成単位 As Integer

    ''' <summary>
    ''' Set only for the duration of one create run; ログ出力 dereferences it, so it must be assigned
    ''' before 給付情報作成処理実行 is called.
    ''' </summary>
    Private mobjログ As Cホストデータ取り込みログ

    Private Enum e作成単位
        e扶養世帯 = 1
        e世帯 = 2
        e個人 = 3
        e世帯個人 = 4
    End Enum


    Private Sub frm給付情報作成_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = MyBase.ModeTitleText & " 給付情報作成処理"
        '初期データセット
        Me.txt発送日.Text = C日付.和暦変換(DateAndTime.Today, "gy年M月d日")

        Me.lbl給付対象世帯数.Text = String.Empty
        Me.lbl新規登録世帯数.Text = String.Empty
        Me.lbl登録済み世帯数.Text = String.Empty
        Me.lbl登録エラー世帯数.Text = String.Empty


        Dim blnRet As Boolean = True
        If mSystemMode = cモード.c定額 Then

            ' Default that stays in effect when the 項目名 lookup returns no rows.
            mInt作成単位 = e作成単位.e扶養世帯

            Dim strSQL As String
            Dim rs As Recordset = Nothing

            strSQL = "SELECT [翻訳１],[翻訳２] FROM " & Me.TableAccept("項目名")
            strSQL = strSQL & " WHERE [項目種別コード] = '04' AND [キー1] = '01';"

            blnRet = gobjDB.RsSelect(strSQL, rs, 60)
            If blnRet = False Then
                Call メッセージ表示_エラー(gobjDB.エラー内容, "")
            End If
            If blnRet Then
                Try
                    ' Each row overwrites the unit, so with several matching rows the last one
                    ' read wins; a null 翻訳２ becomes 0, which matches no case below and leaves the
                    ' label unchanged.
                    While rs.EOF = False
                        mInt作成単位 = CInt(CDB.NullToZero(rs.Fields("翻訳２").Value))
                        rs.MoveNext()
                    End While

                Catch ex As Exception
                    Call メッセージ表示_エラー(ex.Message, "")
                    blnRet = False
                Finally
                    If rs Is Nothing = False Then
                        rs.Close()
                        rs = Nothing
                    End If
                End Try
            End If

            Select Case mInt作成単位
                Case e作成単位.e扶養世帯
                    Me.lbl単位.Text = "給付情報作成単位：扶養世帯"
                Case e作成単位.e世帯
                    Me.lbl単位.Text = "給付情報作成単位：世帯"
                Case e作成単位.e個人
                    Me.lbl単位.Text = "給付情報作成単位：個人"
                Case e作成単位.e世帯個人
                    Me.lbl単位.Text = "給付情報作成単位：世帯個人"
            End Select

        ElseIf mSystemMode = cモード.c子育て Then
            ' Child-rearing mode uses the household unit without consulting the table.
            mInt作成単位 = e作成単位.e世帯

            Me.lbl単位.Text = "給付情報作成単位：世帯"
        End If

    End Sub

    Private Sub frm給付情報作成_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim strREt As String = String.Empty
        Dim strエラー内容 As String = String.Empty
        Dim obj給付 As New C給付情報管理

        ' On lookup failure or an empty code the method exits before the permission check, so this
        ' handler does not enable the create button.
        If obj給付.世帯主続柄コード検索(mStr世帯主続柄コード, strエラー内容) = False Then
            strREt = "世帯主続柄コードの取得でエラーが発生しました。"
            strREt = strREt & vbCrLf & strエラー内容
            Call メッセージ表示_エラー(strREt, "")
            Exit Sub
        End If


        If mStr世帯主続柄コード = String.Empty Then
            strREt = "世帯主の続柄コードが設定されていないため処理できません。"
            strREt = strREt & vbCrLf & "マスタ登録メニューの「多目的」で世帯主の続柄コードを設定してください。"
            Call メッセージ表示_警告(strREt, "")
            Exit Sub
        Else
            'OKで続行
        End If

        If gobjユーザー.IsＤＢ更新可 Then
            Me.cmd給付情報作成.Enabled = True
        End If

    End Sub


    Private Sub cmdカレンダー_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdカレンダー.Click
        Dim frm As New frmカレンダー
        With Me.txt発送日
            Dim dt As Date = Nothing
            ' An unparsable date leaves the calendar on its own default selection.
            If C日付.TryParse(.Text, dt) Then
                frm.選択日付 = dt
            End If
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                .Text = C日付.和暦変換(frm.選択日付, "gy年M月d日")
            End If
        End With
        frm.Dispose()
    End Sub

    Private Sub cmd戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd戻る.Click
        Me.Close()
    End Sub

    Private Sub cmd給付情報作成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd給付情報作成.Click
        Dim strREt As String = String.Empty
        Dim strエラー内容 As String = String.Empty
        
        Dim blnRet As Boolean = False

        '入力チェック
        strREt = 入力チェック(strエラー内容)
        If strREt <> String.Empty Then
            Call メッセージ表示_警告(strREt, "")
            Exit Sub
        Else
            'OKで続行
        End If

        If メッセージ表示_確認("給付情報作成処理を開始します。よろしいですか？", "") = False Then Exit Sub

        '初期化
        Me.txt発送日.Enabled = False
        Me.cmdカレンダー.Enabled = False
        Me.cmd戻る.Enabled = False
        Me.cmd給付情報作成.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        mobjログ = New Cホストデータ取り込みログ
        With mobjログ
            ' The file name suffix is 臨時 for the fixed-amount mode and 子育て otherwise.
            .ログファイル名 = "給付情報作成処理_" & IIf(mSystemMode = cモード.c定額, "臨時", "子育て").ToString
            .文字エンコーディング = Cテキストベース.EncodingEnum.ShiftJis
        End With

        blnRet = 給付情報作成処理実行(strエラー内容, strREt)

        ' Released right after the run, so any later ログ出力 call would find Nothing.
        mobjログ = Nothing

        Me.txt発送日.Enabled = True
        Me.cmdカレンダー.Enabled = True
        Me.cmd戻る.Enabled = True
        Me.cmd給付情報作成.Enabled = True
        Me.Cursor = Cursors.Default

        If blnRet Then
            Call メッセージ表示_情報(strREt, "")
        Else
            Call メッセージ表示_エラー(strREt, "")
        End If

    End Sub

    ''' <summary>
    ''' Returns an empty string when the date is present and parses; otherwise returns the warning
    ''' text after moving focus to the date box.
    ''' </summary>
    Private Function 入力チェック(ByRef str発送日 As String) As String
        Dim strErrInfo As String = String.Empty

        With Me.txt発送日
            str発送日 = .Text.Trim


            If str発送日.Length = 0 Then
                strErrInfo = "発送日を入力してください。"
                .Focus()
            Else
                Dim dt As Date = Nothing
                If C日付.TryParse(str発送日, dt) = False Then
                    strErrInfo = "正しい日付を入力してください。"
                    .Focus()
                End If
            End If
        End With

        Return strErrInfo
    End Function

    ''' <summary>
    ''' Returns True only when at least one new record was registered; strメッセージ receives the user
    ''' message in every outcome except a failed barcode lookup, which returns False and leaves it
    ''' unchanged.
    ''' </summary>
    Private Function 給付情報作成処理実行(ByVal str発送日 As String, ByRef strメッセージ As String) As Boolean


        Dim blnRet As Boolean = False

        Dim obj給付Info As New C選挙人台帳管理
        Dim obj給付 As New C給付情報管理
        Dim obj給付対象世帯 As C給付情報管理.st給付対象世帯情報 = Nothing

        Dim strログ内容 As String = String.Empty
        Dim strログNext As String = String.Empty

        Dim lng処理 As Integer = 0
        Dim lng新規登録 As Integer = 0
        Dim lng登録済み件数 As Integer = 0
        Dim lng登録エラー件数 As Integer = 0

        Dim str抽出SQL As String
        Dim lngバーコード As Long

        obj給付対象世帯 = New C給付情報管理.st給付対象世帯情報

        obj給付対象世帯.発送日 = str発送日

        Select Case CType(mSystemMode, cモード)
            Case cモード.c子育て
                str抽出SQL = SQL_PAY_CHILD
            Case Else
                str抽出SQL = SQL_PAY_FIXED

        End Select

        '基本データ取得
        lngバーコード = 0 '※アップロード結果取り込み後に同じバーコードが使用される為
        Select Case GOVERNMENT_NAME
            Case "佐倉市"   '佐倉市は履歴から最大値を取得する
                lngバーコード = getMaxBarcode(5)
        End Select
        ' getMaxBarcode signals failure with Long.MinValue, so any negative value aborts the run
        ' after that function has shown its own error.
        If lngバーコード < 0 Then
            Return False
        End If
        lngバーコード = lngバーコード + 1

        With obj給付Info
            Call ログ出力("抽出開始 " & Now.ToLongTimeString, obj給付対象世帯)
            If .給付対象世帯情報抽出(mSystemMode, mStr世帯主続柄コード, GOVERNMENT_NAME, str抽出SQL) = False Then
                strメッセージ = "給付対象世帯情報の取得でエラーが発生しました。"
                strメッセージ = メッセージ編集(strメッセージ, .エラー内容)
            Else
                Call ログ出力("抽出終了 " & Now.ToLongTimeString, obj給付対象世帯)
                ' Loops until 給付対象世帯情報取得 returns True; each pass handles the household that call
                ' filled into obj給付対象世帯, using the current barcode.
                Do Until .給付対象世帯情報取得(mSystemMode, GOVERNMENT_NAME, lngバーコード, obj給付対象世帯)
                    ' Adds a progress line at records 0, 2000, 4000 and so on.
                    If lng処理 Mod 2000 = 0 Then
                        strログ内容 = strログ内容 & Now.ToString & " " & lng処理.ToString & " 行目" & vbCrLf
                    End If

                    '必須項目チェック
                    If obj給付対象世帯.個人番号 = String.Empty Then
                        lng登録エラー件数 = lng登録エラー件数 + 1

                        If obj給付対象世帯.世帯コード = String.Empty Then
                            strログNext = ログ出力("この世帯には世帯コードがありません。", obj給付対象世帯)
                        Else
                            Select Case mInt作成単位
                                Case e作成単位.e世帯
                                    strログNext = ログ出力("この世帯には世帯主がいません。", obj給付対象世帯)
                                Case e作成単位.e扶養世帯
                                    strログNext = ログ出力("この扶養世帯には扶養主がいません。", obj給付対象世帯)
                            End Select
                        End If

                        ' Non-empty means the log write itself failed, which ends the whole walk.
                        If strログNext = String.Empty Then
                            'OKで続行
                        Else
                            Exit Do
                        End If
                    Else
                        '国籍区分チェック
                        If obj給付対象世帯.登録済国籍区分 <> String.Empty Then
                            '登録済み人数
                            lng登録済み件数 = lng登録済み件数 + 1
                        ElseIf Val(obj給付対象世帯.人数) > 0 Or GOVERNMENT_NAME = "佐倉市" Then
                            If obj給付.定額給付情報登録(CType(mSystemMode, cモード), obj給付対象世帯) = False Then
                                lng登録エラー件数 = lng登録エラー件数 + 1
                                strログNext = ログ出力("給付情報登録エラー " & obj給付.エラー内容, obj給付対象世帯)
                                If strログNext = String.Empty Then
                                    'OKで続行
                                Else
                                    Exit Do
                                End If
                            Else
                                lng新規登録 = lng新規登録 + 1
                                ' The barcode advances only after a successful registration, so
                                ' failed or skipped households do not consume numbers.
                                lngバーコード = lngバーコード + 1
                                Dim blnFlwResult As Boolean = True
                                Dim FlwErrorMessage As String = Nothing
                                Try
                                    ' A history failure, including Long.Parse throwing on a
                                    ' non-numeric 世帯コード, is logged but neither counts as an error
                                    ' nor stops the walk.
                                    blnFlwResult = gobjHistory.InsertHistoryProvision(gSystemMode, Long.Parse(obj給付対象世帯.世帯コード), HistoryAction.INSERT)
                                    'エラー内容は、何があればもたせる。
                                    If blnFlwResult = False Then FlwErrorMessage = gobjHistory.ErrorMessage
                                Catch fex As Exception
                                    blnFlwResult = False
                                    FlwErrorMessage = fex.Message
                                End Try
                                If blnFlwResult = False Then
                                    Call ログ出力("給付情報登録エラー " & _
                                                 "給付情報の履歴作成中にエラーが発生しました。" & _
                                                 FlwErrorMessage, _
                                                 obj給付対象世帯)
                                End If
                            End If
                        End If
                    End If

                    lng処理 = lng処理 + 1

                    ' Formats with thousands separators, so 12345 becomes "12,345" and 0 shows as
                    ' "0".
                    Me.lbl給付対象世帯数.Text = lng処理.ToString("#,###0")
                    Me.lbl新規登録世帯数.Text = lng新規登録.ToString("#,###0")
                    Me.lbl登録済み世帯数.Text = lng登録済み件数.ToString("#,###0")
                    Me.lbl登録エラー世帯数.Text = lng登録エラー件数.ToString("#,###0")

                    Application.DoEvents()
                Loop

                strログ内容 = strログ内容 & Now.ToString & " 表示終了 " & vbCrLf

                ' A log failure takes precedence over the counts when choosing the message.
                If strログNext <> String.Empty Then
                    ' ログ出力でエラーが発生
                    strメッセージ = "ログ出力でエラーが発生しました。"
                    strメッセージ = strメッセージ & vbCrLf & strログNext
                Else
                    ' Success needs new registrations; a run in which every household was already
                    ' registered, skipped or failed reports that nothing could be created.
                    If lng処理 = 0 Then
                        ' 該当者なし
                        strメッセージ = "給付対象の世帯がありませんでした。"
                    ElseIf lng新規登録 > 0 Then
                        ' 給付情報作成成功
                        blnRet = True
                        strメッセージ = "給付情報を作成しました。"
                        If lng登録済み件数 > 0 Then
                            ' 新規で登録しようとしたが既に給付情報に登録がある世帯があります。
                        End If
                    Else
                        ' 給付情報が作成できない
                        strメッセージ = "給付情報が作成できませんでした。"
                    End If
                End If
            End If
            Call ログ出力(" 作成終了" & Now.ToLongTimeString, obj給付対象世帯)

            strログ内容 = .mstr処理時間 & strログ内容
        End With

        Return blnRet
    End Function

    '--------------------------------------------------------------------------------------------
    ' 処理名 : ログ出力
    ' 引数     ： strエラー内容
    ' 返り値   ： String
    Private Function ログ出力(ByVal strエラー内容 As String, ByRef obj給付対象世帯情報 As C給付情報管理.st給付対象世帯情報) As String
        Dim strREt As String = String.Empty
        Dim strログ内容 As String = String.Empty

        strログ内容 = strログ内容 & " 国籍区分：" & obj給付対象世帯情報.国籍区分 & vbTab
        strログ内容 = strログ内容 & " 世帯コード：" & obj給付対象世帯情報.世帯コード & vbTab

        strログ内容 = strログ内容 & " 給付対象者数：" & obj給付対象世帯情報.人数 & vbTab

        strログ内容 = strログ内容 & " 扶養主個人番号：" & obj給付対象世帯情報.個人番号 & vbTab
        strログ内容 = strログ内容 & " 扶養主バーコード：" & obj給付対象世帯情報.バーコード & vbTab
        strログ内容 = strログ内容 & " エラー内容：" & strエラー内容

        With mobjログ

            If .単純ログ出力(strログ内容, False) = False Then
                strREt = .エラー内容
            End If

        End With

        Return strREt
    End Function

    'モードによって色づけを変化します。
    Protected Overrides Sub SetModeImage()
        ' Applies button backgrounds from the image sets indexed by the current color mode.
        Dim mode As ColorModeIndex = MyBase.ColorMode

        Me.cmdカレンダー.BackgroundImage = Me.IMAGE_COMMON_BUTTON_BACK(mode)
        Me.cmd給付情報作成.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(mode)
        Me.cmd戻る.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(mode)
    End Sub

    ''' <summary>
    ''' 定額給付情報から現在のモードのバーコードの最大値を取得する
    ''' </summary>
    ''' <param name="intLength">バーコードの取り出す数</param>
    Private Function getMaxBarcode(ByRef intLength As Integer) As Long
        '最大項目のバーコードを取得する
        Dim lngResult As Long = 0L

        Dim strBarcode As String = "[バーコード]"

        'Rightの語尾を取得する場合
        If intLength > 0 Then
            ' With intLength 5 the expression becomes Right([バーコード],5), so only the trailing five
            ' characters take part in the maximum.
            strBarcode = "Right(" & strBarcode & "," & intLength.ToString & ")"
        End If


        Dim rs As Recordset
        Dim blnResult As Boolean
        Dim strSQL As String
        strSQL = "SELECT [種別コード],Max(" & strBarcode & ")AS[MaxCount] FROM " & Me.TableAccept("定額給付情報")

        strSQL = strSQL & " WHERE [種別コード]=" & gSystemMode.ToString

        ' Filtering on a single 種別コード and grouping by it yields at most one row, which is why only
        ' the first row is read.
        strSQL = strSQL & " GROUP BY [種別コード];"

        rs = Nothing

        blnResult = gobjDB.RsSelect(strSQL, rs, 60)

        If blnResult = True Then
            Try
                If rs.EOF = False Then
                    lngResult = GetDBLong(rs.Fields("MaxCount").Value)
                End If
            Catch ex As Exception
                Me.ShowErrorMessageDB("既存の給付情報の確認中にエラーが発生しました。", ex.Message)
                blnResult = False
            Finally
                If Not rs Is Nothing Then
                    rs.Close()
                    rs = Nothing
                End If
            End Try
        Else
            Me.ShowErrorMessageDB("既存の給付情報の確認中にエラーが発生しました。", gobjDB.エラー内容)
        End If

        If blnResult = False Then
            lngResult = Long.MinValue
        End If
        Return lngResult
    End Function

End Class
