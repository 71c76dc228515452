' Bulk-updates benefit records listed in dgvList, where each filled row carries a DataInfo object
' in its Tag. Rows are added by pressing Enter in the barcode box or by reading a Shift_JIS CSV
' file, and they are removed with Delete or Clear. Update counts the rows, warns when any row is
' already paid, and asks for confirmation. updateListData then gathers four fields per filled row
' and passes them, together with the householder-reset checkbox flags, to updateProvision.
Imports System.Text

Public Class frm給付情報一括更新
    Inherits frm給付情報更新ベース


    ''' <summary>
    ''' 表示モードの画像セット
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub SetModeImage()
        ' All five operation buttons share the one background image picked by the current color
        ' mode.
        Dim colorIndex As ColorModeIndex = Me.ColorMode
        btnUpdate.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(colorIndex)
        btnDelete.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(colorIndex)
        btnClear.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(colorIndex)
        btnClose.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(colorIndex)
        btnReadFile.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(colorIndex)

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ' If the user declines, the list and the barcode box are left untouched.
        If Not Me.MessageQuestion("一覧に表示されている内容はクリアされます。よろしいですか？") Then
            Return
        End If

        InitializeListData()
        Me.txtBarcode.Text = String.Empty
        Me.txtBarcode.Focus()
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Me.DeleteSelectRow(Me.dgvList)
    End Sub

    Private Sub btnReadFile_Click(sender As Object, e As EventArgs) Handles btnReadFile.Click
        Me.ReadBarcodeFileCsv(String.Empty, Encoding.GetEncoding("shift_jis"), 0)
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Dim sQuestionText As String

        Dim nCount As Integer = 0
        Dim nCount_RePay As Integer = 0
        ' Both counts are returned through the arguments; a count of zero ends the click silently,
        ' with no message.
        Call Me.GetUpdateCount(Me.dgvList, nCount, nCount_RePay)

        If nCount <= 0 Then
            Exit Sub
        End If

        '振込み済みがあれば対象とする
        Dim nData As Integer
        Dim bHasPaySum As Boolean = False
        ' This scan only changes the question's wording. Rows whose progress state IsUnlockPaySum
        ' rejects are still passed on to the update.
        For nData = 0 To Me.dgvList.RowCount - 1
            If Me.HasRowData(Me.dgvList, nData) Then
                If Not gobjDBRelate.IsUnlockPaySum(DirectCast(Me.dgvList.Rows(nData).Tag, DataInfo).進捗状況I) Then
                    bHasPaySum = True
                End If
            End If
        Next
        If bHasPaySum Then
            sQuestionText = "振込み済みの給付情報では、代表者の確認・設定だけが行われます。" & ControlChars.CrLf &
                            "給付情報の更新を行います。よろしいですか？"
        Else
            sQuestionText = "給付情報の更新を行います。よろしいですか？"
        End If

        ' The count is shown in full-width digits; for example, 12 appears as "１２件".
        sQuestionText &= ControlChars.CrLf & ControlChars.CrLf & "     更新件数： " & StrConv(nCount.ToString, VbStrConv.Wide) & "件"

        ' Button2 (No) is the default, so pressing Enter cancels the update.
        If MessageBox.Show(sQuestionText, Me.LOG_FILE_NAME_PROVISION,
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
            Exit Sub
        End If

        If Me.updateListData() Then
            Me.ShowInformationMessage("給付情報を更新しました。", Me.Text)
        Else
            Me.ShowErrorMessageCommon("給付情報の更新に失敗しました。", Me.Text, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The master checkbox enables or disables every other checkbox in the panel.
    ''' </summary>
    Private Sub chkResetAllHouseholder_CheckedChanged(sender As Object, e As EventArgs) Handles chkResetAllHouseholder.CheckedChanged
        Dim bCheck As Boolean = Me.chkResetAllHouseholder.Checked
        Dim c As Control

        For Each c In Me.pnlResetHouseholder.Controls
            If Not c.Equals(Me.chkResetAllHouseholder) AndAlso TypeOf c Is CheckBox Then
                If c.Enabled <> bCheck Then
                    'イベントが発生するように・・・
                    If c Is Me.chkHouseholderOnlyTarget Then
                        Me.chkHouseholderOnlyTarget.Checked = bCheck
                    End If
                End If
                c.Enabled = bCheck
            End If
        Next
    End Sub

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call Me.SetFontFamilyForPersonName()

        Call Me.SetFontForPersonNameList(Me.col氏名)
        Call Me.SetFontForPersonNameList(Me.col現住所)

        Me.Text = Me.ModeTitleText & " " & Me.Text

        Me.InitializeControl(Me.dgvList, Me.btnUpdate, Me.btnDelete, lblH_Barcode, Nothing, Nothing)

        Me.txtBarcode.Text = String.Empty
        Me.chkResetAllHouseholder.Checked = False
        Dim c As Control
        ' Every dependent checkbox starts unchecked and disabled, matching the unchecked master,
        ' even if setting the master to False above raised no event.
        For Each c In Me.pnlResetHouseholder.Controls
            If Not c.Equals(Me.chkResetAllHouseholder) AndAlso TypeOf c Is CheckBox Then
                DirectCast(c, CheckBox).Checked = False
                c.Enabled = False
            End If
        Next
        Me.pnlResetHouseholder.Enabled = True

        ' The file-read button appears only when IsUseReadBarcodeFile is true.
        Me.btnReadFile.Visible = Me.IsUseReadBarcodeFile
    End Sub

    Private Sub txtBarcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtBarcode.KeyPress
        Select Case e.KeyChar
            ' Only Enter starts a search; all other keys are typed into the box as usual.
            Case ControlChars.Cr
                Me.DoSearch(Me.txtBarcode)
        End Select
    End Sub


    'DBの該当レコードを書き換える
    Private Function updateListData() As Boolean
        ' These four lists are parallel: index i in each holds the same row's values, in grid
        ' order with empty rows skipped.
        Dim alCountry As New ArrayList
        Dim alHouseholderID As New ArrayList
        Dim alHouseholderIndivID As New ArrayList
        Dim alStatusProvision As New ArrayList
        Dim nData As Integer
        For nData = 0 To Me.dgvList.RowCount - 1
            '空行じゃないか？
            If Me.HasRowData(Me.dgvList, nData) Then
                With DirectCast(Me.dgvList.Rows(nData).Tag, DataInfo)
                    alCountry.Add(.国籍区分I)
                    alHouseholderID.Add(.世帯コードL)
                    alHouseholderIndivID.Add(.代表者個人番号L)
                    alStatusProvision.Add(.進捗状況I)
                End With
            End If
        Next

        Dim bResetHouseholder As Boolean = Me.chkResetAllHouseholder.Checked
        ' The "only target" option counts only when the reset-all box is checked; otherwise False
        ' is passed.
        Dim bOnlyComfirmCurrentOpen As Boolean = False


        If bResetHouseholder Then
            bOnlyComfirmCurrentOpen = Me.chkHouseholderOnlyTarget.Checked
        End If

        ' The form is disabled and shows a wait cursor while updateProvision runs, and it is
        ' restored afterwards.
        Me.Enabled = False
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor

        ' The function returns updateProvision's result, which the update click uses to choose
        ' between the success and failure messages.
        updateListData = updateProvision(alCountry, alHouseholderID, alHouseholderIndivID, alStatusProvision,
                                         bResetHouseholder, bOnlyComfirmCurrentOpen)

        Me.UseWaitCursor = False
        Me.Cursor = Cursors.Default
        Me.Enabled = True
    End Function


End Class
