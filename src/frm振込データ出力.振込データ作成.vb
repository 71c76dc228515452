' Handles the save button of the transfer-data form. It checks the scheduled transfer date, the
' maximum output count and the period, asks for confirmation, then runs retrieval (GetFileDataNew)
' and file building (PutFileDataNew). These steps share state through form fields such as
' Furikomibi, d開始日, d終了日, dMaxDataCnt, dTempFile, ErrorMSG and mstrエラー内容. Transfer dates are
' registered, the file is archived and the Excel output is made only after the temp file is saved.
' The two properties build table prefixes by appending ".dbo." to the configured database names.
Option Explicit On

Imports System.Math
Imports ADODB

Partial Public Class frm振込データ出力
    Inherits frm受付系画面ベース

#Region " データソース名 "
    '===============================================================================
    'プロパティ　：データソース名(受給者ＤＢ)
    '===============================================================================
    Friend ReadOnly Property 受給者ＤＢ物理名() As String
        Get
            受給者ＤＢ物理名 = gobjIni情報.DB_DatabaseJ & _
                          ".dbo."
        End Get
    End Property

    '===============================================================================
    'プロパティ　：データソース名(受付ＤＢ)
    '===============================================================================
    Friend ReadOnly Property 受付ＤＢ物理名() As String
        Get
            受付ＤＢ物理名 = gobjIni情報.DB_DatabaseU & _
                          ".dbo."
        End Get
    End Property

#End Region


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If txt振込予定日.Text.Trim = "" Then
            ShowErrorMessageCommon("振込予定日が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        If txt出力件数.Text.Trim = "" Then
            ShowErrorMessageCommon("最大出力件数が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' The count must be 1 to 100000, and both bounds share one message.
        If CInt(txt出力件数.Text.Trim) <= 0 Then
            ShowErrorMessageCommon("最大出力件数は1～100000の間で設定してください", cTitle)
            Exit Sub
        End If
        If CInt(txt出力件数.Text.Trim) > 100000 Then
            ShowErrorMessageCommon("最大出力件数は1～100000の間で設定してください", cTitle)
            Exit Sub
        End If

        ' TryParse stores the date in the Furikomibi field, which the later steps read.
        If C日付.TryParse(txt振込予定日.Text.Trim, Furikomibi) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        Else
            ' Now() includes the time of day, so a date entered as today parses to midnight, is
            ' already <= Now and is rejected; tomorrow is the earliest accepted date.
            If Furikomibi <= Now() Then
                ShowErrorMessageCommon("振込予定日は今日より後の日付を指定してください", cTitle, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        If txt日付開始.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txt日付終了.Text.Trim = "" Then
            ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If
        If C日付.TryParse(txt日付開始.Text.Trim, d開始日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If
        If C日付.TryParse(txt日付終了.Text.Trim, d終了日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Equal start and end dates pass; only a start after the end is refused.
        If d開始日 > d終了日 Then
            ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The warning is given here, before any work starts, because the later step shown as
        ' registering transfer dates and updating status flags keeps targets from being processed
        ' again.
        If MsgBox("一度データ作成した対象に対しては再度データ作成はできません。振込データ作成を開始しますか？", _
                  MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "振込データ作成") = MsgBoxResult.No Then
            Exit Sub
        End If

        '最大出力件数セット
        dMaxDataCnt = CInt(txt出力件数.Text)

        'データ取得処理実行
        lblMSG.Text = "振込データ作成情報取得中"
        Me.Cursor = Cursors.WaitCursor
        ' An empty mstrエラー内容 means a check failure reported by ErrorMSG alone; otherwise the
        ' exception detail is shown with it.
        If GetFileDataNew() = False Then
            If String.IsNullOrEmpty(mstrエラー内容) = True Then
                '入力チェックでエラーが発生した場合は、パーセンテージは表示しない
                ShowErrorMessageCommon(ErrorMSG, cTitle)
            Else
                '例外発生の場合は、例外メッセージ表示
                ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle)
            End If
            ' The label and cursor are reset on each early exit because the wait cursor was set
            ' above.
            lblMSG.Text = ""
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        lblMSG.Text = "振込データファイル作成中"
        If PutFileDataNew() = False Then
            If String.IsNullOrEmpty(mstrエラー内容) = True Then
                '入力チェックでエラーが発生した場合は、パーセンテージは表示しない
                ShowErrorMessageCommon(ErrorMSG, cTitle)
            Else
                '例外発生の場合は、例外メッセージ表示
                ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle)
            End If
            lblMSG.Text = ""
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        lblMSG.Text = ""
        Me.Cursor = Cursors.Default
        ' If the temp file is not saved, the method returns before SetFurikomiDate runs, so no
        ' dates are registered.
        If SaveData(dTempFile) = False Then
            Exit Sub
        End If
        lblMSG.Text = "振込み日登録、状態フラグ更新中"
        Me.Cursor = Cursors.WaitCursor
        SetFurikomiDate()

        ' The temp file is archived under the log path, with a 14-digit yyyyMMddHHmmss timestamp
        ' placed before ファイル名2.
        FileCopy(dTempFile, dLogPath & C日付.西暦変換(Now(), "yyyyMMddHHmmss") & dJititaiData.ファイル名2)
        PutExcelData()
        ShowInformationMessage("振込み日の登録が終了しました", cTitle)
        If chk依頼書.Checked = True Then
            ' The request-form output is saved only when PutExcelData2 returns True; this SaveData
            ' call passes no file argument.
            If PutExcelData2() = True Then
                SaveData()
            End If
        End If
        lblMSG.Text = ""
        Me.Cursor = Cursors.Default

        If chk通知書.Checked = True Then
            If MsgBox("続けて今振込用データを作成した分の交付決定通知書を印刷しますか？", MsgBoxStyle.YesNo, cTitle) = _
                                                                                    MsgBoxResult.Yes Then
                Dim frm決定書 As New frm交付決定書印刷
                ' pMode is set to True before the print form is shown modally, and the form is
                ' disposed once it closes.
                frm決定書.pMode = True

                frm決定書.ShowDialog(Me)
                frm決定書.Dispose()
                frm決定書 = Nothing
            End If
        End If

    End Sub

End Class
