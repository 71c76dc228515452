' Produces test bank-transfer files without updating state flags or transfer dates, from two
' buttons that run the same input checks and differ in their fetch and write routines. Each
' handler validates the transfer date, the output count and the period, then asks for
' confirmation. It stores the count and the period in form fields, runs a fetch step and then a
' write step, and reads mstrエラー内容 and ErrorMSG when either fails. On success the user saves
' dTempFile, and a copy named with a timestamp prefix goes to dLogPath. The second button can also
' build an Excel request form, which the save dialog's FileOk handler copies out from dTempName.
Imports EturanKanri.mdlLib

Partial Public Class frm振込データ出力
    Inherits EturanKanri.frm受付系画面ベース

    Friend WithEvents optType2 As System.Windows.Forms.RadioButton
    Friend WithEvents txt出力件数 As System.Windows.Forms.TextBox
    Public WithEvents cmdカレンダー終了 As System.Windows.Forms.Button
    Public WithEvents cmdカレンダー開始 As System.Windows.Forms.Button
    Friend WithEvents lblMSG As System.Windows.Forms.Label
    Friend WithEvents chk依頼書 As System.Windows.Forms.CheckBox
    Friend WithEvents SaveDlg As System.Windows.Forms.SaveFileDialog

    Private Const cTitle As String = "振込データ出力"

    ''' <summary>
    ''' Set from txt出力件数 only after every check in the handler has passed, so it holds a positive
    ''' value whenever the fetch step runs.
    ''' </summary>
    Private dMaxDataCnt As Integer ' 取得最大件数

    ''' <summary>
    ''' Filled by C日付.TryParse inside the handlers; once the range check passes, d開始日 is never later
    ''' than d終了日.
    ''' </summary>
    Private d開始日 As Date
    Private d終了日 As Date


    Private Structure FURIKOMI_DATA
        Public 国籍区分 As Integer
        Public バーコード As String
        Public 世帯コード As Long
        Public 支給番号 As Long
        Public 金融機関コード As String
        Public 金融機関名 As String
        Public 総合口座記号 As String
        Public 総合口座番号 As String
        Public 支店名 As String
        Public 口座種類コード As String
        Public 氏名 As String
        Public 給付額計 As Long
        Public 氏名２ As String
        Public 生年月日 As String
        Public 続柄コード As String
        Public 続柄名 As String
        Public 郵便番号 As String
        Public 住所１ As String
        Public 住所２ As String
        Public 定額給付額区分 As Integer
        Public 辞退フラグ As Integer
        Public 振込銀行名 As String
        Public 振込支店名 As String

    End Structure

    Private Structure JITITAI_DATA
        Public 事業主番号 As String
        Public 事業主名 As String
        Public ファイル名 As String
        Public 取扱局番号 As String
        Public ヘッダ種別コード As String
        Public 委託者コード As String
        Public 振込依頼人名 As String
        Public 預金種目 As String
        Public 口座番号 As String
        Public ファイル名2 As String
        Public 指定金融機関コード As String
        Public 指定金融機関支店コード As String
        Public 指定金融機関名 As String
        Public 指定金融機関支店名 As String

        Public 担当課 As String

        Public 依頼銀行名 As String
        Public 依頼支店名 As String

        Public 種別コード As String

        Public 市区町村名 As String

    End Structure




    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' This button works only with the "other institutions" option selected; the handler stops
        ' before reading any other input otherwise.
        If optType2.Checked = False Then
            Me.ShowErrorMessageCommon("対象金融機関は「その他の金融機関」を選択してください", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If txt振込予定日.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("振込予定日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If txt出力件数.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("出力件数が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Zero and negative counts are both rejected here, so 1 is the smallest count accepted.
        If CInt(txt出力件数.Text.Trim) <= 0 Then
            Me.ShowErrorMessageCommon("出力件数は０以上を入力してください", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If C日付.TryParse(txt振込予定日.Text.Trim, Furikomibi) = False Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Compared with Now, which includes the time of day, so a date parsed at midnight today is
        ' already earlier than Now and is rejected; tomorrow's date passes.
        If Furikomibi <= Now Then
            Me.ShowErrorMessageCommon("振込予定日は今日より後の日付を指定してください", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If txt日付開始.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If txt日付終了.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If C日付.TryParse(txt日付開始.Text.Trim, d開始日) = False Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If C日付.TryParse(txt日付終了.Text.Trim, d終了日) = False Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Only a start date after the end date fails, so a one-day period with equal start and end
        ' dates is accepted.
        If d開始日 > d終了日 Then
            Me.ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        ' Cancelling here leaves dMaxDataCnt unchanged, because it is assigned only after this
        ' confirmation.
        If MsgBox("指定(振込元)銀行の口座のみを抽出してテストデータを作成します。" & vbCrLf & _
                "状態フラグ、振込み日の更新は行いません。", _
                MsgBoxStyle.OkCancel, cTitle) = MsgBoxResult.Cancel Then Exit Sub

        dMaxDataCnt = CInt(txt出力件数.Text)

        lblMSG.Text = "振込データ作成情報取得中"
        lblMSG.Update()

        ' On failure the detailed exception dialog is shown only when mstrエラー内容 holds text;
        ' otherwise just ErrorMSG is shown with the common dialog.
        If GetFileData2(True) = False Then

            If String.IsNullOrEmpty(mstrエラー内容) Then
                Me.ShowErrorMessageCommon(ErrorMSG, cTitle)
            Else
                Me.ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle)
            End If

            Exit Sub

        End If

        lblMSG.Text = "振込データファイル作成中"
        lblMSG.Update()

        If PutFileData() = False Then

            If String.IsNullOrEmpty(mstrエラー内容) Then
                Me.ShowErrorMessageCommon(ErrorMSG, cTitle)
            Else
                Me.ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle)
            End If

            Exit Sub

        End If

        lblMSG.Text = ""

        ' If this save step returns False, the handler ends without making the log copy.
        If SaveData(dTempFile) = False Then Exit Sub

        ' The log copy name is dLogPath, then a 14-digit yyyyMMddHHmmss stamp, then the file name
        ' chosen by the selected option, so two runs in the same second give the same name.
        If optType1.Checked = True Then
            FileCopy(dTempFile, dLogPath & C日付.西暦変換(Now, "yyyyMMddHHmmss") & dJititaiData.ファイル名)
        Else
            FileCopy(dTempFile, dLogPath & C日付.西暦変換(Now, "yyyyMMddHHmmss") & dJititaiData.ファイル名2)
        End If


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If txt振込予定日.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("振込予定日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If txt出力件数.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("出力件数が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If CInt(txt出力件数.Text.Trim) <= 0 Then
            Me.ShowErrorMessageCommon("出力件数は０以上を入力してください", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If C日付.TryParse(txt振込予定日.Text.Trim, Furikomibi) = False Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If Furikomibi <= Now Then
            Me.ShowErrorMessageCommon("振込予定日は今日より後の日付を指定してください", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If txt日付開始.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("期間の開始日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If txt日付終了.Text.Trim = "" Then
            Me.ShowErrorMessageCommon("期間の終了日が入力されていません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If C日付.TryParse(txt日付開始.Text.Trim, d開始日) = False Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If C日付.TryParse(txt日付終了.Text.Trim, d終了日) = False Then
            Me.ShowErrorMessageCommon("入力された日付が正しくありません", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If d開始日 > d終了日 Then
            Me.ShowErrorMessageCommon("期間の終了日に開始日以前の日付が指定されています", cTitle, MessageBoxIcon.Hand)
            Exit Sub
        End If

        If MsgBox("テストデータを作成します。状態フラグ、振込み日の更新は行いません。", _
               MsgBoxStyle.OkCancel, cTitle) = MsgBoxResult.Cancel Then Exit Sub

        dMaxDataCnt = CInt(txt出力件数.Text)

        ' The wait cursor is reset to Default on every exit path after this point, including both
        ' failure branches below.
        Me.Cursor = Cursors.WaitCursor

        lblMSG.Text = "振込データ作成情報取得中"
        lblMSG.Update()

        ' 「その他」のテストデータ用にGetFileData2を変更せず新たにGetFileData2Newを作成した
        If GetFileData2New(False) = False Then

            If String.IsNullOrEmpty(mstrエラー内容) Then
                Me.ShowErrorMessageCommon(ErrorMSG, cTitle)
            Else
                Me.ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle)
            End If

            Me.Cursor = Cursors.Default


            Exit Sub

        End If

        lblMSG.Text = "振込データファイル作成中"
        ' DoEvents lets the label repaint and other pending messages run before the long write
        ' step, whereas the first handler only repaints the label.
        Application.DoEvents()

        If PutFileDataNew() = False Then

            If String.IsNullOrEmpty(mstrエラー内容) Then
                Me.ShowErrorMessageCommon(ErrorMSG, cTitle)
            Else
                Me.ShowErrorMessageException(ErrorMSG, mstrエラー内容, cTitle)
            End If

            Me.Cursor = Cursors.Default

            Exit Sub

        End If

        lblMSG.Text = ""

        ' The cursor returns to normal while the save dialog is open and is set to wait again
        ' afterwards for the log copy and the Excel step.
        Me.Cursor = Cursors.Default

        If SaveData(dTempFile) = False Then Exit Sub

        ' 念の為再度Waitに
        Me.Cursor = Cursors.WaitCursor

        If optType1.Checked = True Then
            FileCopy(dTempFile, dLogPath & C日付.西暦変換(Now, "yyyyMMddHHmmss") & dJititaiData.ファイル名)
        Else
            FileCopy(dTempFile, dLogPath & C日付.西暦変換(Now, "yyyyMMddHHmmss") & dJititaiData.ファイル名2)
        End If

        ' The request form is built only when the box is checked and only after the data file has
        ' been saved and copied; the save dialog opens only if PutExcelData2 returns True.
        If chk依頼書.Checked = True Then

            If PutExcelData2() = True Then

                Call SaveData()

            End If

        End If

        Me.Cursor = Cursors.Default


    End Sub



    ''' <summary>
    ''' Opens the save dialog for the Excel request form. Any error in here jumps to Err_Save and
    ''' ends the method with an error message. The normal path leaves before the label.
    ''' </summary>
    Private Sub SaveData()

        On Error GoTo Err_Save

        ' The dialog offers 振込依頼書.xls as the default name, the .xls filter first, and the Excel
        ' folder from the ini settings as the starting folder; RestoreDirectory puts the working
        ' directory back after the dialog closes.
        SaveDlg.FileName = "振込依頼書.xls"
        SaveDlg.RestoreDirectory = True
        SaveDlg.Filter = "Excelファイル(*.xls)|*.xls|すべてのファイル(*.*)|*.*"
        SaveDlg.InitialDirectory = gobjIni情報.ExcelFolder

        ' The dialog result is not checked here; the copy happens in the FileOk handler, which
        ' runs only when the user confirms a file name.
        SaveDlg.ShowDialog()
        Exit Sub

Err_Save:
        Me.ShowErrorMessageException("ﾌｧｲﾙの保存に失敗しました", Err.Description, cTitle)
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Copies dTempName, the Excel form file, not dTempFile, to the path the user picked, then
    ''' reports success.
    ''' </summary>
    Private Sub SaveDlg_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveDlg.FileOk

        FileCopy(dTempName, SaveDlg.FileName)

        Me.ShowInformationMessage("ﾌｧｲﾙを保存しました", "ﾌｧｲﾙ保存")

    End Sub

    ''' <summary>
    ''' Uses the current color mode index to give the three calendar buttons the common-button
    ''' background and the save and back buttons the operate-button background.
    ''' </summary>
    Protected Overrides Sub SetModeImage() '主にカラーモードによるボタンイメージ変更
        Dim iMode As frm受付系画面ベース.ColorModeIndex = Me.ColorMode

        Me.cmdカレンダー.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(iMode)
        Me.cmdカレンダー開始.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(iMode)
        Me.cmdカレンダー終了.BackgroundImage = IMAGE_COMMON_BUTTON_BACK(iMode)
        Me.cmdSave.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iMode)
        Me.cmd戻る.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(iMode)


    End Sub

End Class
