'**********************************************************************************
'　処理概要   :：ホストデータ取り込みログクラス
'**********************************************************************************
Public Class Cホストデータ取り込みログ

    ''' <summary>
    ''' Created on the first write by 初期設定 and then reused, so all output of one instance goes to a
    ''' single file.
    ''' </summary>
    Private mobjログ As Cテキスト作成
    '-----------------------------------------------------------------------
    Friend ホストデータファイル As String
    Friend 文字エンコーディング As Cテキストベース.EncodingEnum
    Friend Is論理エラーログ出力 As Boolean
    Friend ログファイル名 As String

    '-----------------------------------------------------------------------
    Dim mstrエラー内容 As String
    Public ReadOnly Property エラー内容() As String
        Get
            エラー内容 = mstrエラー内容
        End Get
    End Property

    '単純ログ出力
    Friend Function 単純ログ出力(ByVal strログデータ As String, Optional blnエラーメッセージ表示 As Boolean = True) As Boolean
        ' Writes the text as one complete line. When writing fails, the error message box is shown
        ' only if blnエラーメッセージ表示 is True.
        Dim blnRet As Boolean = True

        '初期設定
        blnRet = 初期設定()
        If blnRet = True Then
            With mobjログ
                blnRet = .テキスト１行出力(strログデータ, True)
                If blnRet = False Then
                    mstrエラー内容 = .エラー内容
                End If
            End With
        End If

        If blnRet = False Then
            If blnエラーメッセージ表示 Then
                Call mdlメイン.メッセージ表示_エラー("ログ出力でエラーが発生しました。 " & vbNewLine & mstrエラー内容, "")
            End If
        End If

        単純ログ出力 = blnRet

    End Function

    '全体エラー
    Friend Function ログ出力(ByVal strログデータ As String, Optional ByVal bln論理エラー As Boolean = False) As Boolean
        ' When logical-error logging is off, a logical error returns True at once without opening
        ' the log file.
        Dim blnRet As Boolean = True

        '論理エラーの場合の考慮
        If Is論理エラーログ出力 = False AndAlso bln論理エラー <> False Then
            '何もしない
            ログ出力 = blnRet
            Exit Function
        End If

        '初期設定
        blnRet = 初期設定()
        If blnRet = True Then
            With mobjログ
                ' Each overall error is written as a blank separator line followed by a
                ' tab-indented line holding the error text.
                blnRet = .テキスト１行出力("", True)
                blnRet = .テキスト１行出力(vbTab & "エラー内容「" & strログデータ & "」", True)
                If blnRet = False Then
                    mstrエラー内容 = .エラー内容
                End If
            End With
        End If

        If blnRet = False Then
            Call mdlメイン.メッセージ表示_エラー("ログ出力でエラーが発生しました。 " & vbNewLine & mstrエラー内容, "")
        End If

        ログ出力 = blnRet

    End Function

    '項目別のエラー
    Friend Function ログ出力(ByVal bln１行内ログ出力済 As Boolean,
                             ByVal int行番号 As Integer,
                             ByVal int列番号 As Integer,
                             ByVal str列名 As String,
                             ByRef str項目別データ() As String,
                             ByVal str項目別エラー As String,
                             Optional ByVal bln論理エラー As Boolean = False,
                             Optional ByVal bln強制登録可 As Boolean = False) As Boolean
        ' The row header, with the whole row in CSV form, is written only when bln１行内ログ出力済 is
        ' False. The caller passes True for further errors on the same row so that only the column
        ' lines are added.
        Dim blnRet As Boolean = True
        Dim strログデータ As String = ""

        '論理エラーの場合の考慮
        If Is論理エラーログ出力 = False AndAlso bln論理エラー <> False Then
            '何もしない
            ログ出力 = blnRet
            Exit Function
        End If

        '初期設定
        blnRet = 初期設定()
        If blnRet = True Then
            With mobjログ
                If bln１行内ログ出力済 = False Then
                    strログデータ = vbNewLine
                    ' IIf returns Object, hence ToString. Rows that cannot be force-registered get
                    ' the 強制登録不可 marker after the row number.
                    strログデータ = strログデータ & vbTab & "行" & CStr(int行番号) & IIf(bln強制登録可 = True, " ", " 強制登録不可").ToString()
                    strログデータ = strログデータ & vbTab & "データ「"
                    ' Only the last of the three writes passes True, so the header, the CSV fields
                    ' and the closing 」 make up one log line.
                    blnRet = .テキスト１行出力(strログデータ, False)
                    If blnRet = True Then
                        blnRet = .テキスト１行出力ＣＳＶ形式(str項目別データ, False)
                    End If
                    If blnRet = True Then
                        blnRet = .テキスト１行出力("」", True)
                    End If
                    If blnRet = False Then
                        mstrエラー内容 = .エラー内容
                    End If
                End If


                strログデータ = ""
                ' A negative column index logs only the error text. Otherwise the column is shown
                ' 1-based, so index 0 prints 列:1, and str項目別データ must contain that index.
                If int列番号 >= 0 Then
                    strログデータ = vbTab & "列:" & CStr(int列番号 + 1)
                    strログデータ = strログデータ & vbTab & str列名
                    strログデータ = strログデータ & vbTab & "データ「" & str項目別データ(int列番号) & "」"
                End If
                strログデータ = strログデータ & vbTab & "エラー内容「" & str項目別エラー & "」"
                blnRet = .テキスト１行出力(strログデータ, True)
                If blnRet = False Then
                    mstrエラー内容 = .エラー内容
                End If
            End With
        End If

        If blnRet = False Then
            Call mdlメイン.メッセージ表示_エラー("ログ出力でエラーが発生しました。 " & vbNewLine & mstrエラー内容, "")
        End If

        ログ出力 = blnRet

    End Function

    '初期設定
    Private Function 初期設定() As Boolean
        Dim blnRet As Boolean = True

        ' The file goes in the Log folder beside the executable. Its name is ログファイル名 followed by
        ' the current time in yyyyMMdd_HHmmss form and .log, and its first line is ホストデータファイル.
        If mobjログ Is Nothing Then
            mobjログ = New Cテキスト作成
            With mobjログ
                Dim strパス As String = My.Application.Info.DirectoryPath & "\Log\"
                Dim strファイル As String = ログファイル名 & C日付.西暦変換(Now, "yyyyMMdd_HHmmss") & ".log"
                blnRet = .Open(strパス & strファイル, 文字エンコーディング)
                If blnRet = True Then
                    blnRet = .テキスト１行出力(ホストデータファイル, True)
                Else
                    ' Resetting to Nothing after a failed Open makes the next log call try to open
                    ' the file again.
                    mobjログ = Nothing
                End If
                If blnRet = False Then
                    mstrエラー内容 = .エラー内容
                End If
            End With
        End If

        初期設定 = blnRet

    End Function

    '初期化
    Public Sub New()
        ' Default file-name prefix, used unless the caller sets ログファイル名 before the first write.
        mobjログ = Nothing
        ホストデータファイル = ""
        ログファイル名 = "ホストデータ取り込み"
    End Sub

End Class
