' Validates the print form's inputs, then either writes a CSV file or fills report data and runs
' the print jobs. Validation stops at the first failure with a message. The period, output-target
' and resident-class checks run only when pバーコード is empty; otherwise chk2_1/chk2_2 are set from
' p国籍区分. Both output paths call GetPrintData2, then MakePrintData2, then sort dPrintData, in that
' order. The form stays disabled from the end of the checks until every later exit, and depending
' on the checkbox flags SetSeqNo or SetSentDate records the run at the end.
Option Strict On
Option Explicit On

Imports ADODB
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.SearchOption
Imports GrapeCity.Win.BaseGrid

Partial Public Class frm申請書印刷

    Inherits frm受付系画面ベース

    '追加

    Private Sub Print()
        ' Besides the checkbox check, this flag is reused later to hold the result of
        ' SetPrintData.
        Dim bln選択 As Boolean = False
        ' Reused for two separate checkbox groups and reset in between.
        Dim bln支給選択 As Boolean = False
        Dim rep As String

        ' The shipping date is required in both the barcode and the period mode.
        If txt発送日.Text.Trim = "" Then
            ShowErrorMessageCommon("発送日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Return
        End If

        ' A successful parse leaves the value in d発送日, which is not declared in this method.
        If C日付.TryParse(txt発送日.Text, d発送日) = False Then
            ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Return
        End If

        ' Both of these boxes may be left blank; only a non-blank value must pass IsNumeric.
        If txtPNo1.Text.Trim <> "" Then
            If IsNumeric(txtPNo1.Text.Trim) = False Then
                ShowErrorMessageCommon("数値以外が入力されています", cTitle, MessageBoxIcon.Hand)
                Return
            End If
        End If
        If txtPNo2.Text.Trim <> "" Then
            If IsNumeric(txtPNo2.Text.Trim) = False Then
                ShowErrorMessageCommon("数値以外が入力されています", cTitle, MessageBoxIcon.Hand)
                Return
            End If
        End If

        If pバーコード = "" Then '検索パネルからの呼び出し時は、バーコードを指定して抽出する
            'チェック1 期間
            If txt日付開始.Text.Trim = "" Then
                ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Hand)
                Return
            End If
            If txt日付終了.Text.Trim = "" Then
                ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Hand)
                Return
            End If
            If C日付.TryParse(txt日付開始.Text, d開始日) = False Then
                ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
                Return
            End If
            If C日付.TryParse(txt日付終了.Text, d終了日) = False Then
                ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
                Return
            End If
            ' Equal start and end dates pass, so a one-day period is allowed.
            If d開始日 > d終了日 Then
                ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Hand)
                Return
            End If
            'チェック2　出力対象　チェックボックスがTrueであればbln選択をtrueにする
            If chkCSV.Checked = True Then bln選択 = True
            If chk1_1.Checked = True Then bln選択 = True
            If chk1_2.Checked = True Then bln選択 = True
            If chk1_3.Checked = True Then bln選択 = True
            If chk1_4.Checked = True Then bln選択 = True
            If chk1_5.Checked = True Then bln選択 = True
            ' At least one of the CSV box or the five reception-status boxes must be ticked.
            If bln選択 = False Then
                ShowErrorMessageCommon("出力対象（受付状況）が選択されていません", cTitle, MessageBoxIcon.Hand)
                Return
            End If

            If chk2_1.Checked = True Then bln支給選択 = True
            If chk2_2.Checked = True Then bln支給選択 = True
            If bln支給選択 = False Then
                ShowErrorMessageCommon("出力対象（支給内容）が選択されていません", cTitle, MessageBoxIcon.Hand)
                Return
            End If
            ' Reset so that a tick in the previous group cannot satisfy the resident-class check.
            bln支給選択 = False
            If chk3_1.Checked = True Then bln支給選択 = True
            If chk3_2.Checked = True Then bln支給選択 = True
            If bln支給選択 = False Then
                ShowErrorMessageCommon("住民区分が選択されていません", cTitle, MessageBoxIcon.Hand)
                Return
            End If
            ' This is only a warning: answering Yes continues with statuses 1_1, 1_4 or 1_5 still
            ' selected.
            If chkFubi.Checked = True Then
                If chk1_1.Checked = True Or chk1_4.Checked = True Or chk1_5.Checked = True Then
                    If MsgBox("不備通知書の対象以外の受付状況が選択されています、このまま出力しますか", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, cTitle) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            ' For this one municipality, CSV output is rejected when both payment-content boxes
            ' are ticked.
            Select Case dJititaiData.市区町村名
                Case "佐倉市"
                    If chkCSV.Checked = True Then
                        If chk2_1.Checked = True And chk2_2.Checked = True Then
                            ShowErrorMessageCommon("CSV出力時は支給対象は１つのみ選択してください", cTitle, MessageBoxIcon.Hand)
                            Exit Sub
                        End If
                    End If
            End Select
        Else
            ' "1" selects only chk2_2; any other value, including empty, selects only chk2_1.
            If p国籍区分 = "1" Then '住基上はチェック
                chk2_1.Checked = False
                chk2_2.Checked = True
            Else
                chk2_1.Checked = True
                chk2_2.Checked = False
            End If
        End If

        ' This check runs in both modes, so "no application" without a deficiency or
        ' return-transfer notice stops here.
        If chkNotSin.Checked = True Then
            If chkFubi.Checked = False And chkKumi.Checked = False Then
                MsgBox("「申請書なし」選択時は不備通知書または組み戻し通知書を選択してください", MsgBoxStyle.Exclamation, cTitle)
                Exit Sub
            End If
        End If
        'チェック処理終了
        Me.Enabled = False

        ' The checkbox is copied into the field once, before any data call below.
        bln住所市名付加 = chkCName.Checked
        If chkCSV.Checked Then '申請書CSV
            'データ取得
            If Not GetPrintData2() Then
                ' An empty mstrエラー内容 shows only ErrorMSG; otherwise the detail goes to the
                ' exception dialog.
                If String.IsNullOrEmpty(mstrエラー内容) Then
                    ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Hand)
                Else
                    ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Hand)
                End If
                Me.Enabled = True
                Exit Sub
            Else
                MakePrintData2()
                ' Array.Sort uses the elements' default comparison, so the CSV rows follow that
                ' order.
                Array.Sort(dPrintData)
                If MakeCSVFile() Then
                    ShowInformationMessage("申請書用CSVファイルを出力しました", cTitle)
                Else
                    ShowErrorMessageCommon("申請書用CSVファイルの出力時にエラーが発生しました", cTitle, MessageBoxIcon.Hand)
                    Me.Enabled = True
                    Exit Sub
                End If
                ' The sequence number is saved only when chk60, RePrint and chkSupplessHist are
                ' all off.
                If chk60.Checked = False And RePrint = False And chkSupplessHist.Checked = False Then
                    SetSeqNo()
                    ShowInformationMessage("申請書出力情報の保存が終了しました", cTitle)
                End If
                Me.Enabled = True
                Exit Sub
            End If
        Else
            ' PDF output clears MultiRepo, so the second (個人) pass below is skipped.
            If chkPDF.Checked Then MultiRepo = False
            'データセットへセット
            If GetPrintData2() = False Then
                If String.IsNullOrEmpty(mstrエラー内容) Then
                    ShowErrorMessageCommon(ErrorMSG, cTitle, MessageBoxIcon.Hand)
                Else
                    ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle, MessageBoxIcon.Hand)
                End If
                Me.Enabled = True
                Exit Sub
            Else
                MakePrintData2()
                Array.Sort(dPrintData)
                ' Mode 0 and any value other than 1 keep the default report name.
                rep = "確認書"
                Select Case gSystemMode
                    Case 0
                    Case 1
                        rep = "申請書_子育"
                End Select
                ' The non-empty check keeps Substring(0, 1) from running on an empty string.
                If dJititaiData.市区町村名 = "船橋市" And Not pバーコード = "" Then
                    If pバーコード.Substring(0, 1) = "5" Then
                        rep = "申請書_世帯_新規"
                    End If
                End If
                ' Third argument 0 marks this first pass (the second pass passes 1); a False
                ' result ends the run with the form re-enabled.
                bln選択 = SetPrintData(dPMode, rep, 0)
                If bln選択 = False Then
                    Me.Enabled = True
                    Exit Sub
                End If
            End If

            ' Creating the folder first keeps FileCopy from failing on a missing directory.
            If Not My.Computer.FileSystem.DirectoryExists(My.Application.Info.DirectoryPath & "\PrintMDB") Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\PrintMDB")
            End If
            ' The copy name is 給付金印刷 plus a 14-digit yyyyMMddHHmmss stamp, so it has one-second
            ' resolution.
            FileCopy(wMDB & ".mdb", My.Application.Info.DirectoryPath & "\PrintMDB\給付金印刷" & Now.ToString("yyyyMMddHHmmss") & ".mdb")
            '帳票表示
            Application.DoEvents()
            ' Nothing in this block runs when the previous steps left d複数世帯数 at zero or below.
            If d複数世帯数 > 0 Then
                ' Runs the report prepared by SetPrintData, unless PDF or "no application" is
                ' chosen.
                If chkPDF.Checked = False And chkNotSin.Checked = False Then
                    ExecProc(wMDB & ".mdb", cTitle)
                End If
                ' At most one notice is printed: deficiency first, then return transfer, then
                ' payment notice.
                If chkFubi.Checked Then
                    ' These two municipalities get mode-specific deficiency layouts; with a
                    ' gSystemMode other than 0 or 1, no setting is changed and ExecProc runs with
                    ' the previous one.
                    If dJititaiData.市区町村名 = "八潮市" Or dJititaiData.市区町村名 = "上尾市" Then
                        If gSystemMode = 0 Then
                            SetPrintSetting(dPMode, "不備通知書_世帯", cTitle)
                        ElseIf gSystemMode = 1 Then
                            SetPrintSetting(dPMode, "不備通知書_子育", cTitle)
                        End If
                    Else
                        SetPrintSetting(dPMode, "不備通知書", cTitle)
                    End If
                    ExecProc(wMDB & ".mdb", cTitle)
                ElseIf chkKumi.Checked Then
                    SetPrintSetting(dPMode, "組戻し通知書", cTitle)
                    ExecProc(wMDB & ".mdb", cTitle)
                ElseIf chkSin.Checked = False And chkPDF.Checked = False Then
                    SetPrintSetting(dPMode, "支給通知書", cTitle)
                    ExecProc(wMDB & ".mdb", cTitle)
                End If
                ' Address labels go only to paper output, never with PDF.
                If LblPut = True And chkPDF.Checked = False Then
                    PrintLabel(dPMode, wMDB, "atena_sheet_s", cTitle)
                End If

            End If
            ' The empty Select Case leaves the report name unchanged in every mode.
            If MultiRepo = True Then
                rep = "申請書_個人"
                Select Case gSystemMode
                    Case 0
                    Case 1
                End Select
                ' Index 1 marks the second pass; failure exits the same way as the first pass.
                bln選択 = SetPrintData(dPMode, rep, 1)
                If bln選択 = False Then
                    Me.Enabled = True
                    Exit Sub
                End If
                ' Mirrors the first pass but depends on d個人世帯数.
                If d個人世帯数 > 0 Then
                    If chkPDF.Checked = False And chkNotSin.Checked = False Then
                        ExecProc(wMDB & ".mdb", cTitle)
                    End If
                    If chkFubi.Checked Then
                        If dJititaiData.市区町村名 = "八潮市" Or dJititaiData.市区町村名 = "上尾市" Then
                            If gSystemMode = 0 Then
                                SetPrintSetting(dPMode, "不備通知書_世帯", cTitle)
                            ElseIf gSystemMode = 1 Then
                                SetPrintSetting(dPMode, "不備通知書_子育", cTitle)
                            End If
                        Else
                            SetPrintSetting(dPMode, "不備通知書", cTitle)
                        End If
                        ExecProc(wMDB & ".mdb", cTitle)
                    ElseIf chkKumi.Checked Then
                        SetPrintSetting(dPMode, "組戻し通知書", cTitle)
                        ExecProc(wMDB & ".mdb", cTitle)
                    ElseIf chkSin.Checked = False And chkPDF.Checked = False Then
                        SetPrintSetting(dPMode, "支給通知書", cTitle)
                        ExecProc(wMDB & ".mdb", cTitle)
                    End If
                    If LblPut = True And chkPDF.Checked = False Then
                        PrintLabel(dPMode, wMDB, "atena_sheet_s", cTitle)
                    End If
                End If
            End If
            ' For PDF, the sequence number uses the same three conditions as the CSV path.
            If chkPDF.Checked Then
                ShowInformationMessage("印刷データの出力が終了しました", cTitle)
                If chk60.Checked = False And RePrint = False And chkSupplessHist.Checked = False Then
                    SetSeqNo()
                    ShowInformationMessage("申請書出力情報の保存が終了しました", cTitle)
                End If
            Else
                ' For paper output, RePrint is not considered; only chk60 and chkSupplessHist
                ' block SetSentDate.
                If chk60.Checked = False And chkSupplessHist.Checked = False Then
                    SetSentDate()
                End If
            End If
        End If
        ' Reached only by the printing path; the CSV branch re-enables the form and exits earlier.
        Me.Enabled = True
    End Sub

End Class
