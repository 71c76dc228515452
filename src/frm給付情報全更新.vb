' Windows form that runs a bulk update of provision records through the inherited updateProvision
' call, after collecting options from two groups of checkboxes and confirming with the user. While
' the call runs, the overridden progress hook writes counts and a status message into labels.
' mIsWait links the update button handler to FormClosing so the window cannot be closed
' mid-update. The two CheckedChanged handlers keep each group's dependent checkboxes enabled only
' while that group's master checkbox is checked, and Form_Load starts both groups unchecked and
' disabled.
Partial Public Class frm給付情報全更新
    Inherits frm給付情報更新ベース

    ''' <summary>
    ''' Group-separated integer format; for example 12345 renders as "12,345" with the current
    ''' culture's separator.
    ''' </summary>
    Private Const PROGRESS_COUNT_FORMAT As String = "#,0"

    ''' <summary>
    ''' True only between locking and unlocking the UI in btnUpdate_Click; FormClosing reads it to
    ''' refuse closing.
    ''' </summary>
    Private mIsWait As Boolean = False
#Region "モード設定"
    ''' <summary>
    ''' Base-class progress hook; it only mirrors the given counts and state text into the labels
    ''' and changes none of the ByRef values.
    ''' </summary>
    Protected Overrides Sub OnUpdateProvisionActionProgress(ByRef intUpdatedCount As Long, ByRef intTargetCount As Long, ByRef strStateMessage As String)
        lblCount.Text = intUpdatedCount.ToString(PROGRESS_COUNT_FORMAT)
        lblTarget.Text = intTargetCount.ToString(PROGRESS_COUNT_FORMAT)
        lblProgress.Text = strStateMessage
    End Sub
    ''' <summary>
    ''' Exactly one logo panel is visible when ActionMode matches one of the three listed values,
    ''' and none otherwise; both buttons take their background image from the ColorMode index.
    ''' </summary>
    Protected Overrides Sub SetModeImage()
        Dim eColor As ColorModeIndex
        Dim eAction As ActionModeIndex
        eAction = ActionMode
        pnlLogo0.Visible = (eAction = ActionModeIndex.臨時給付)
        pnlLogo1.Visible = (eAction = ActionModeIndex.子育給付)
        pnlLogo2.Visible = (eAction = ActionModeIndex.臨給年金)
        eColor = ColorMode
        btnUpdate.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(eColor))
        btnClose.BackgroundImage = IMAGE_OPERATE_BUTTON_BACK(CInt(eColor))
    End Sub
#End Region
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Dim aryProgress As ArrayList = Nothing
        Dim blnAllHouseholder As Boolean
        Dim blnOnlyTarget As Boolean
        Dim blnResult As Boolean
        Dim strMessage As String
        Dim strCaption As String
        Dim strMessageUpdate As String

        ' The filter list is built only when conditions are enabled; otherwise aryProgress stays
        ' Nothing and updateProvision receives no filter. Codes are added in this fixed order, so
        ' checking the first and last boxes gives {4, 1}.
        If chkUseCondition.Checked Then
            aryProgress = New ArrayList
            If chkProgress受付P.Checked Then
                aryProgress.Add(4)
            End If
            If chkProgress審査P.Checked Then
                aryProgress.Add(5)
            End If
            If chkProgress口座登録P.Checked Then
                aryProgress.Add(6)
            End If
            If chkProgress未申請P.Checked Then
                aryProgress.Add(1)
            End If
            ' Enabling conditions without choosing any is rejected before any confirmation dialog
            ' appears.
            If aryProgress.Count = 0 Then
                aryProgress = Nothing
                ShowErrorMessageCommon("条件を指定してください。", Me.Text)
                Exit Sub
            End If
        End If
        blnAllHouseholder = chkResetAllHouseholder.Checked
        blnOnlyTarget = False
        ' The only-target option is passed as True only when the all-householder reset is also on.
        If blnAllHouseholder Then
            blnOnlyTarget = chkHouseholderOnlyTarget.Checked
        End If
        If chkUseCondition.Checked Then
            ' Button2 makes No the default, so pressing Enter cancels instead of starting the
            ' update.
            If MessageBox.Show("給付情報更新処理を開始します。よろしいですか？", Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        Else
            ' The warning text depends on the reset option: with it, paid records only get the
            ' representative check; without it, their amounts are left unchanged.
            strMessageUpdate = Nothing
            If blnAllHouseholder Then
                strMessageUpdate = "振込み済みの給付情報では、代表者の確認・設定だけが行われます。" & vbCrLf & _
                                   "給付情報更新処理を開始します。よろしいですか？"
            Else
                strMessageUpdate = "振込み済みの給付情報では、給付額の更新は行われません。" & vbCrLf & _
                                   "給付情報更新処理を開始します。よろしいですか？"
            End If
            If MessageBox.Show(strMessageUpdate, Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If

        ' Inputs and both buttons are locked and mIsWait is set before the update, so the options
        ' cannot change and the form cannot close while it runs.
        btnUpdate.Enabled = False
        btnClose.Enabled = False
        pnlSetting.Enabled = False
        Me.UseWaitCursor = True
        Me.Cursor = Cursors.WaitCursor
        mIsWait = True
        lblCount.Text = String.Empty
        lblProgress.Text = String.Empty
        blnResult = updateProvision(aryProgress, blnAllHouseholder, blnOnlyTarget)
        ' The filter list is discarded after the call; both result paths below first restore the
        ' cursor, the controls and mIsWait.
        If aryProgress IsNot Nothing Then
            aryProgress.Clear()
            aryProgress = Nothing
        End If
        Me.UseWaitCursor = False
        Me.Cursor = Cursors.Default
        pnlSetting.Enabled = True
        btnUpdate.Enabled = True
        btnClose.Enabled = True
        mIsWait = False

        If blnResult Then
            strMessage = "給付情報を更新しました。"
            strCaption = Me.Text
            ShowInformationMessage(strMessage, strCaption)
            Me.Text = strCaption
        Else
            strMessage = "給付情報の更新に失敗しました。"
            strCaption = Me.Text
            ShowErrorMessageCommon(strMessage, strCaption)
            Me.Text = strCaption
        End If

    End Sub

    Private Sub chkResetAllHouseholder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResetAllHouseholder.CheckedChanged
        Dim blnResetHouseHolder As Boolean
        Dim ctl As Control
        blnResetHouseHolder = chkResetAllHouseholder.Checked
        For Each ctl In pnlResetHouseholder.Controls
            If Not ctl.Equals(chkResetAllHouseholder) Then
                If TypeOf ctl Is CheckBox Then
                    ' The dependent checkbox's checked state is synced only when its enabled state
                    ' actually flips, so enabling the reset also checks it and disabling the reset
                    ' also unchecks it.
                    If Not ctl.Enabled = blnResetHouseHolder Then
                        If ctl Is chkHouseholderOnlyTarget Then
                            chkHouseholderOnlyTarget.Checked = blnResetHouseHolder
                        End If
                    End If
                    ctl.Enabled = blnResetHouseHolder
                End If
            End If
        Next
    End Sub

    Private Sub chkUseCondition_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseCondition.CheckedChanged
        Dim blnUseCondition As Boolean
        Dim ctl As Control
        blnUseCondition = chkUseCondition.Checked
        ' Master checkbox itself is skipped, and non-CheckBox controls in the panel are left
        ' untouched.
        For Each ctl In pnlCondition.Controls
            If Not ctl.Equals(chkUseCondition) Then
                If TypeOf ctl Is CheckBox Then
                    ctl.Enabled = blnUseCondition
                End If
            End If
        Next
    End Sub

    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancels every close request, including the window's close box, while an update is
        ' running.
        If mIsWait Then
            e.Cancel = True
        End If
    End Sub
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ctl As Control
        mIsWait = False
        lblCount.Text = String.Empty
        lblTarget.Text = String.Empty
        lblProgress.Text = String.Empty
        chkUseCondition.Checked = False
        ' Dependent checkboxes start unchecked and disabled to match the unchecked master boxes,
        ' because setting Checked here may not fire CheckedChanged if the value is already False.
        For Each ctl In pnlCondition.Controls
            If Not ctl.Equals(chkUseCondition) Then
                If TypeOf ctl Is CheckBox Then
                    CType(ctl, CheckBox).Checked = False
                    ctl.Enabled = False
                End If
            End If
        Next
        pnlCondition.Enabled = True
        chkResetAllHouseholder.Checked = False
        For Each ctl In pnlResetHouseholder.Controls
            If Not ctl.Equals(chkResetAllHouseholder) Then
                If TypeOf ctl Is CheckBox Then
                    CType(ctl, CheckBox).Checked = False
                    ctl.Enabled = False
                End If
            End If
        Next
        pnlResetHouseholder.Enabled = True
        btnUpdate.Enabled = True
        btnClose.Enabled = True
    End Sub
End Class
