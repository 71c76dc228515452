' Handles a batch acceptance screen: rows are gathered into the grid by barcode entry, a barcode
' CSV file, a public-servant read, or the image paths in IMGList, and are then written back as
' accepted in one database transaction. On first activation, each image file name (minus its last
' four characters) is fed through the same search as typed barcodes. Registration validates the
' accept date, asks for confirmation, updates each row through UpdateData, and moves any matching
' image from ORGFolder to ACCFolder. Any row failure stops the loop and rolls back all updates.
Imports System
Imports System.IO

Public Class frm受付一括更新
    Inherits frm受付一括系ベース


    ''' <summary>
    ''' These three fields are only used when all of them are set: IMGList must be non-empty for the
    ''' automatic search on activation, and the image move during registration also needs both
    ''' folders to be non-empty.
    ''' </summary>
    Public IMGList As String() = Nothing
    Public ORGFolder As String = Nothing
    Public ACCFolder As String = Nothing

    ''' <summary>
    ''' Set in Form_Load and cleared after the first Activated run, so images are searched only once
    ''' even though Activated fires every time the form regains focus.
    ''' </summary>
    Private LoadFlg As Boolean

    ''' <summary>
    ''' Rows are eligible only when their progress code, read as an integer, is between 0 and 4
    ''' inclusive; anything outside that range is rejected.
    ''' </summary>
    Protected Overrides Function IsTargetProgress(ByRef intProgress As ProgressCode) As Boolean
        If CInt(intProgress) < 0 OrElse CInt(intProgress) > 4 Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' The hash code of ColorMode is used as the index into the shared button image arrays, so
    ''' every operation button gets the back image for the current mode.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        With ColorMode
            Me.btnAcceptDate.BackgroundImage = Me.IMAGE_COMMON_BUTTON_BACK(.GetHashCode())
            Me.btn戻る.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)

            Me.btn登録.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
            Me.btn全件クリア.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
            Me.btn削除.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
            Me.btnバーコードファイル読込.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
            Me.btn公務員読込.BackgroundImage = Me.IMAGE_OPERATE_BUTTON_BACK(.GetHashCode)
        End With
    End Sub

    Private Sub btnCalendar_Click(sender As Object, e As EventArgs) Handles btnAcceptDate.Click
        Dim txtTarget As TextBoxDate = Nothing
        If (sender.Equals(btnAcceptDate)) Then
            txtTarget = Me.txtAcceptDate
        End If

        If (txtTarget IsNot Nothing) Then
            Dim dateView As String = txtTarget.Text.Trim
            Dim dateDefault As DateTime = DateTime.Now

            Dim frm As New frmカレンダー

            ' The calendar opens on the date already typed if it parses, otherwise on today; the
            ' chosen date is written back in Japanese era form.
            If (C日付.TryParse(dateView, dateDefault)) Then
                frm.選択日付 = dateDefault
            End If

            If (frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                txtTarget.Text = C日付.和暦変換(frm.選択日付, "gy年M月d日")
            End If
            frm.Dispose()
            frm = Nothing
        End If
    End Sub
    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn戻る.Click
        Me.Close()
    End Sub
    Private Sub btn登録_Click(sender As Object, e As EventArgs) Handles btn登録.Click
        Dim intUpdateCount As Integer = 0
        Dim intReturnCount As Integer = 0
        ' Gets both the number of rows to register and how many of them will be sent back to the
        ' acceptance state; the second count only changes the confirmation wording.
        Call Me.GetUpdateCount(Me.dgv一覧, intUpdateCount, intReturnCount)
        If (intUpdateCount <= 0) Then
            Exit Sub
        End If

        Dim infData As New DataUpdateSetTemp
        infData.受付日D = Me.getValueAcceptDate
        ' getValueAcceptDate returns Nothing (DateTime.MinValue) on every failure and has already
        ' shown its own message, so this exit needs no message.
        If (infData.受付日D = Nothing) Then
            Exit Sub
        End If

        Dim strMessage As String = "受付一括登録を行います。"
        If (intReturnCount <= 0) Then
            strMessage &= "よろしいですか？"
        End If

        ' Counts are converted to full-width digits for the dialog, e.g. 12 becomes "１２".
        strMessage &= vbNewLine & vbNewLine & "     登録件数： " & StrConv(intUpdateCount.ToString, VbStrConv.Wide) & "件"
        If (intReturnCount > 0) Then
            strMessage &= vbNewLine & vbNewLine & "状態が「受付」に差し戻されるものが" & StrConv(intReturnCount.ToString, VbStrConv.Wide) & "件含まれています。"
            strMessage &= vbNewLine & Me.btn登録.Text.Trim & "を実行しますか？"
        End If
        If (Me.MessageQuestion(strMessage, False)) Then
            Me.SetWait(False, True)

            ' If the transaction cannot start, blnResult stays False, the row loop is skipped, and
            ' the rollback below still runs.
            Dim blnResult As Boolean = gobjDB.DbBeginTrans()
            If (blnResult = False) Then
                Me.MessageError("登録準備中にエラーが発生しました。" & gobjDB.エラー内容)
            End If

            If (blnResult) Then
                With Me.dgv一覧
                    Dim intLoop As Integer
                    For intLoop = 0 To .RowCount - 1
                        ' Only rows holding data are updated, and each row's Tag must be the
                        ' DataInfo that was loaded for it.
                        If (Me.HasRowData(Me.dgv一覧, intLoop)) Then
                            blnResult = Me.UpdateData(infData, CType(.Rows(intLoop).Tag, DataInfo))
                            If (blnResult) Then
                                If (Not String.IsNullOrEmpty(ACCFolder) AndAlso Not String.IsNullOrEmpty(ORGFolder) AndAlso IMGList IsNot Nothing AndAlso IMGList.Length > 0) Then
                                    Dim strBC As String = DirectCast(.Rows(intLoop).Tag, DataInfo).バーコードS
                                    ' The number of path segments in ORGFolder gives the offset
                                    ' where the image's subfolder begins. For example, ORGFolder
                                    ' "C:\img" has 2 segments; for "C:\img\a\b\123.TIF", Join
                                    ' starts at index 2 and takes 5-2-1=2 segments, which gives
                                    ' "a\b".
                                    Dim intOrgPathCount As Integer = ORGFolder.Split(System.IO.Path.DirectorySeparatorChar).Length
                                    For intLoopF As Integer = 0 To IMGList.GetUpperBound(0)
                                        Dim strTargetBC As String = String.Empty
                                        Dim tmpFiles As String() = IMGList(intLoopF).Split(System.IO.Path.DirectorySeparatorChar)
                                        If (tmpFiles.Length > 0) Then
                                            strTargetBC = tmpFiles(tmpFiles.GetUpperBound(0))
                                            ' Drops the last four characters as the extension, so
                                            ' "123.TIF" gives "123" and ".TIF". A file name shorter than four
                                            ' characters throws here.
                                            Dim strExt As String = strTargetBC.Substring(strTargetBC.Length - 4)
                                            strTargetBC = strTargetBC.Substring(0, strTargetBC.Length - 4)
                                            If (strBC = strTargetBC) Then
                                                ' The subfolder below ORGFolder is copied to the
                                                ' same place under ACCFolder, and the destination is
                                                ' created if it is missing.
                                                Dim strDirectory As String = String.Join(IO.Path.DirectorySeparatorChar, tmpFiles, intOrgPathCount, tmpFiles.Length - intOrgPathCount - 1)
                                                Dim strFullPath As String = System.IO.Path.Combine(Me.ORGFolder, strDirectory)
                                                Dim strNewPath As String = System.IO.Path.Combine(Me.ACCFolder, strDirectory)
                                                If Not Directory.Exists(strNewPath) Then
                                                    Directory.CreateDirectory(strNewPath)
                                                End If

                                                ' When the destination name is already used, the
                                                ' existing file is renamed to _1, or an existing _1
                                                ' is renamed to _2; otherwise the image is moved
                                                ' from the original folder.
                                                If My.Computer.FileSystem.FileExists(System.IO.Path.Combine(strNewPath, strBC & strExt)) Then
                                                    If (My.Computer.FileSystem.FileExists(System.IO.Path.Combine(strNewPath, strBC & "_1" & strExt))) Then
                                                        My.Computer.FileSystem.RenameFile(System.IO.Path.Combine(strNewPath, strBC & "_1" & strExt), strBC & "_2" & strExt)
                                                    Else
                                                        My.Computer.FileSystem.RenameFile(System.IO.Path.Combine(strNewPath, strBC & strExt), strBC & "_1" & strExt)
                                                    End If
                                                Else
                                                    My.Computer.FileSystem.MoveFile(System.IO.Path.Combine(strFullPath, strBC & strExt), System.IO.Path.Combine(strNewPath, strBC & strExt))
                                                End If
                                                ' Only the first image whose name matches the
                                                ' barcode is handled per row.
                                                Exit For
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                            ' Progress is advanced after each row that holds data, whether or not
                            ' its update succeeded.
                            Me.RefreshWaitText(False, intLoop + 1, False)
                            If (Not blnResult) Then
                                Exit For
                            End If
                        End If
                    Next
                End With
            End If

            If blnResult Then
                Me.RefreshWaitText(False, Me.dgv一覧.RowCount, True)
                blnResult = gobjDB.DbCommitTrans()
                If blnResult = False Then
                    Me.MessageError("登録処理中にエラーが発生しました。" & gobjDB.エラー内容)
                End If
            End If

            ' This one rollback covers failure to begin, any row failure, and a failed commit.
            If blnResult = False Then
                gobjDB.DbRollbackTrans()
            End If
            Me.SetWait(False, False)
            If (blnResult) Then
                Me.MessageInformation("受付一括更新しました。")
            End If
        End If
    End Sub
    Private Sub btn全件クリア_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn全件クリア.Click
        If (Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") = False) Then
            Exit Sub
        End If

        Call Me.InitializeListData()
        Call Me.ShowCount(lblCount)

        Me.txtBarcode.Text = ""
        Me.txtBarcode.Focus()
    End Sub
    Private Sub btn削除_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn削除.Click
        Call Me.DeleteSelectRow(Me.dgv一覧)
        Call Me.ShowCount(lblCount)
    End Sub

    Private Sub btnバーコードファイル読込_Click(sender As Object, e As EventArgs) Handles btnバーコードファイル読込.Click
        ' The base reader is given an empty path, Shift_JIS encoding and 0.
        Me.ReadBarcodeFileCsv(String.Empty, System.Text.Encoding.GetEncoding("shift_jis"), 0)
        Call Me.ShowCount(lblCount)
    End Sub
    Private Sub btn公務員読込_Click(sender As Object, e As EventArgs) Handles btn公務員読込.Click
        If (Me.MessageQuestion("現在一覧に表示されている内容はクリアされます。よろしいですか？")) Then
            Call Me.InitializeListData()
            ' ActionLostFocus is triggered on the date box before the grid takes focus and the
            ' public-servant data is read in.
            Me.txtAcceptDate.ActionLostFocus()
            Me.dgv一覧.Select()

            Me.AutoReadPublicServant()
            Call Me.ShowCount(lblCount)
        End If
    End Sub

    ''' <summary>
    ''' Runs the image-driven search after Load has set LoadFlg, then clears the flag so later
    ''' activations do nothing.
    ''' </summary>
    Private Sub Form_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If IMGList IsNot Nothing AndAlso IMGList.Length > 0 AndAlso Me.LoadFlg Then
            AccBCFromImage()
            Me.LoadFlg = False
            Call Me.ShowCount(lblCount)
        End If
    End Sub
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call SetFontFamilyForPersonName()
        Call Me.SetFontForPersonNameList(Me.col氏名)
        Call Me.SetFontForPersonNameList(Me.col現住所)

        Me.Text = ModeTitleText & " " & Me.Text

        Me.InitializeControl(Me.dgv一覧, Me.btn登録, Me.btn削除, Me.lblH_Barcode, Me.rdoSearchWayBarcode, Me.rdoSearchWayPersonNumber)

        txtBarcode.Text = String.Empty
        txtAcceptDate.Text = C日付.和暦変換(DateTime.Now, "gy年M月d日")

        Me.btnバーコードファイル読込.Visible = IsUseReadBarcodeFile
        Me.btn公務員読込.Visible = IsUseReadPublicServant

        ' Set last so that the first Activated event after loading performs the image search.
        Me.LoadFlg = True
    End Sub
    Private Sub txtBarcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarcode.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.vbCr ' リターン
                Call Me.DoSearch(Me.txtBarcode)
                Call Me.ShowCount(lblCount)
        End Select
    End Sub
    ''' <summary>
    ''' Each file name, with its last four characters removed, is put in the barcode box and
    ''' searched exactly as if typed and Enter pressed. The box is left holding the last name
    ''' processed. Names must be at least four characters long.
    ''' </summary>
    Private Sub AccBCFromImage()
        If IMGList IsNot Nothing Then
            For index As Integer = 0 To IMGList.GetUpperBound(0)
                Dim BC As String = String.Empty
                Dim tmpFiles As String() = IMGList(index).Split(System.IO.Path.DirectorySeparatorChar)
                If (tmpFiles.Length > 0) Then
                    BC = tmpFiles(tmpFiles.GetUpperBound(0))
                    BC = BC.Substring(0, BC.Length - 4)
                    Me.txtBarcode.Text = BC
                    Call Me.DoSearch(Me.txtBarcode)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 入力された受付日を返す
    ''' </summary>
    ''' <returns>成功：入力された受付日, 失敗：DateTime.MinValue(System.DateTime.MinValueと同じ)</returns>
    ''' <remarks></remarks>
    Private Function getValueAcceptDate() As DateTime
        ' A hidden date box yields Nothing with no message, so registration stops silently.
        If (Me.txtAcceptDate.Visible = False) Then
            Return Nothing
        End If

        Dim strAcceptDate As String = Me.txtAcceptDate.Text.Trim
        If (strAcceptDate.Length < 1) Then
            Me.MessageExclamation(Me.lblH_AcceptDate.Text & "を入力してください。")
            Me.txtAcceptDate.Select()
            Return Nothing
        End If
        Dim infAcceptDate As DateTime = Nothing
        If (C日付.TryParse(strAcceptDate, infAcceptDate) = False) Then
            Me.MessageExclamation("日付として使用できない形式の" & Me.lblH_AcceptDate.Text & "が入力されています。")
            Me.txtAcceptDate.Select()
            Return Nothing
        End If
        ' Dates earlier than DATE_DATUM are refused, and the message shows that limit in Japanese
        ' era form.
        If (infAcceptDate < DATE_DATUM) Then
            Me.MessageExclamation(C日付.和暦変換(DATE_DATUM, "gy年M月d日") & "より前の" & Me.lblH_AcceptDate.Text & "は登録できません。")
            Me.txtAcceptDate.Select()
            Return Nothing
        End If
        Return infAcceptDate
    End Function

    ''' <summary>
    ''' Builds one UPDATE for the household matched by system mode, nationality category and
    ''' household code, then writes a history record. Returns False after showing an error if either
    ''' step fails; the caller then rolls back.
    ''' </summary>
    Protected Overrides Function UpdateData(ByRef infInput As DataUpdateSetTemp, ByRef infTarget As DataInfo) As Boolean
        ' 定額給付情報テーブル更新
        Dim result As Boolean
        Dim strSQL As String = Nothing

        strSQL = "UPDATE " & Me.TableAccept("定額給付情報")
        ' GetValueProgress picks one of three SET branches. None keeps the row's current progress.
        ' ResultRescission moves the household to the review state with a result of no payment.
        ' Any other code sets the new progress and stamps the accept date, place code and
        ' terminal.
        Dim eProgress As ProgressCode = GetValueProgress(ProgressCode.受付P, infTarget)
        If (eProgress = ProgressCode.None) Then
            strSQL &= " SET [状態フラグ]=" & CInt(infTarget.進捗状況I).ToString
        ElseIf (eProgress = ProgressCode.ResultRescission) Then
            strSQL &= " SET [状態フラグ]=" & CInt(ProgressCode.審査P).ToString & ",[審査結果]='" & CInt(InspectResultCode.不支給).ToString & "'"
        Else
            strSQL &= " SET [状態フラグ]=" & CInt(eProgress).ToString
            strSQL &= ",[受付日]=" & CDB.To日付型(infInput.受付日D)
            strSQL &= ",[受付場所コード]='" & g受付場所コード & "'"
            ' The terminal name is the only text value escaped here, by doubling single quotes.
            strSQL &= ",[受付端末]='" & gobjIni情報.端末名称.Replace("'", "''") & "'"
        End If
        ' The payment total and household size are rewritten only when the row carries payment
        ' amounts.
        If (infTarget.給付額I IsNot Nothing) Then
            strSQL &= ",[給付額計]=" & Me.GetValuePaySum(infTarget.世帯人数I, infTarget.給付額I, infTarget.給付辞退B, infTarget.個人不支給B)
            strSQL &= ",[世帯人数]=" & Me.GetValueTargetCount(infTarget.世帯人数I, infTarget.給付額I, infTarget.個人不支給B)
        End If
        strSQL &= " WHERE [種別コード]=" & gSystemMode.ToString
        strSQL &= " AND [国籍区分]=" & infTarget.国籍区分I.ToString
        strSQL &= " AND [世帯コード]=" & infTarget.世帯コードL.ToString
        strSQL &= ";"
        result = gobjDB.DbExecute(strSQL, 60)

        If result = False Then
            Me.MessageError("登録中にエラーが発生しました。" & gobjDB.エラー内容)
        End If
        ' History is inserted only after the UPDATE succeeds, inside the same transaction, so it
        ' is rolled back along with it.
        If (result) Then
            result = gobjHistory.InsertHistoryProvision(gSystemMode, infTarget.世帯コードL, HistoryAction.UPDATE)
            If (result = False) Then
                Me.MessageError("登録中にエラーが発生しました。" & gobjHistory.ErrorMessage)
            End If
        End If
        Return result
    End Function
    '==========================================================================================
    '   End Of File
    '==========================================================================================
End Class
