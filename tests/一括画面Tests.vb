Imports System.Windows.Forms

' The batch screens on frm受付一括系ベース (振込OK一括, one step and one refusal; オンライン給付一括,
' with a 未発送 household; the other screens of the 一括受付 tab, each through its 登録 button) and
' the selections of 受付状況詳細印刷 and 日別進捗一覧,
' against the PostgreSQL database that kyuufu.ini names. The tests add their own households
' (世帯コード 999140001 to 999140004, dates in May 2031) and remove them afterwards.
Public Class 一括画面Tests
    Implements IDisposable

    ''' <summary>
    ''' FAMILY is the first of the four 世帯コード the tests use (FAMILY to FAMILY + 3). removeHouseholds
    ''' deletes exactly that range, so a household added at a higher offset would survive the
    ''' clean-up.
    ''' </summary>
    Private Const FAMILY As Long = 999140001

    ' Reaches the Protected members that the screens' own buttons use.
    Private Class 振込OK一括 : Inherits frm振込OK一括
        Public Function Apply() As Boolean
            ' Runs the screen's protected UpdateAction over the households already listed, with an
            ' empty DataUpdateSetTemp. Its Boolean result is what the tests assert.
            Return UpdateAction(New DataUpdateSetTemp)
        End Function
    End Class

    Private Class 返戻一括 : Inherits frm返戻一括更新
        Public Function SentBack() As Integer
            Dim intCount As Integer, intSentBack As Integer
            ' GetUpdateCount fills both counts by reference from the list. Only the second is
            ' returned: with one household at the default state and one at 状態フラグ 4 listed, the
            ' test expects 1.
            GetUpdateCount(dgv一覧, intCount, intSentBack)
            Return intSentBack
        End Function
        Public Function Apply(ByVal strReason As String) As Boolean
            ' The reason code travels in 事由コードS; the test passes "1" and reads it back from 返戻理由.
            Return UpdateAction(New DataUpdateSetTemp With {.事由コードS = strReason})
        End Function
    End Class

    Private Class オンライン給付一括 : Inherits frmオンライン給付一括
        Public Function Apply() As Boolean
            Return UpdateAction(New DataUpdateSetTemp)
        End Function
    End Class

    ' A household read into a batch screen's list as the barcode box's Enter does; gives the number
    ' of households listed. The other batch screens are opened as the menu opens them and use their
    ' own 登録 button.
    Private Shared Function read(ByVal form As frm受付一括系ベース, ByVal lngFamily As Long) As Integer
        ' Find searches nested containers and the first match is taken. A screen without
        ' txtBarcode makes the (0) index throw.
        Dim box As Control = form.Controls.Find("txtBarcode", True)(0)
        box.Text = barcodeOf(lngFamily)
        ' DoSearch is private, so it is invoked by reflection with the box as its argument, as the
        ' box's Enter would call it.
        CallPrivate(form, "DoSearch", box)
        Dim list As DataGridView = DirectCast(form.Controls.Find("dgv一覧", True)(0), DataGridView)
        ' Only rows carrying a Tag count as listed households. The count is the screen's running
        ' total, not just the household read this time.
        Return list.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Tag IsNot Nothing)
    End Function

    Private Class 受付状況詳細 : Inherits frm受付状況詳細印刷
        Public Function Rows() As List(Of String)
            Assert.True(CheckInput())
            Assert.True(GetPrintData())
            Return dDetailData.Select(Function(d) d.日付.ToString("MMdd") & " " & d.状態 & " " & d.世帯コード & " " & d.氏名).ToList()
        End Function
    End Class

    Private Class 日別進捗 : Inherits frm日別進捗一覧
        Public Function Counts() As Long(,)
            ' Same order as the detail print: the input check first, then getDailyData fills
            ' dDailyData, which is returned as it stands.
            Assert.True(checkInput())
            Assert.True(getDailyData())
            Return dDailyData
        End Function
    End Class

    ' Every modal form is closed as it opens; a MessageDialog is answered OK (はい), its text kept.
    Private ReadOnly mMessages As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread through the message loop. It therefore fires
    ''' while a screen waits inside a modal dialog's own loop, which is how the dialogs get
    ''' answered.
    ''' </summary>
    Private WithEvents mCloser As New Timer() With {.Interval = 100}

    Private Sub mCloser_Tick(sender As Object, e As EventArgs) Handles mCloser.Tick
        ' The open forms are copied with ToList first, since closing one changes
        ' Application.OpenForms during the loop.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' The screen under test is opened with Show, not as a modal, so the timer leaves it
            ' open.
            If f.Modal Then
                If TypeOf f Is MessageDialog Then
                    ' The texts collect for the whole test, so Assert.Contains can check a refusal
                    ' after the screen is gone.
                    mMessages.Add(DirectCast(f, MessageDialog).MessageText)
                    ' Its OK button, as a mouse click (or F1) gives it.
                    GetType(MessageDialog).GetMethod("actionButtonClick", Flags).Invoke(f, {Field(f, "ButtonOK")})
                Else
                    ' Other modal forms are closed without an answer.
                    f.Close()
                End If
            End If
        Next
    End Sub

    Private Shared Function barcodeOf(ByVal lngFamily As Long) As String
        ' The barcode is the 世帯コード with "0" appended, e.g. 999140001 gives "9991400010".
        ' addHousehold stores the same value, so the search finds it.
        Return lngFamily.ToString() & "0"
    End Function

    Public Sub New()
        ' xUnit builds a new instance for each test, so this runs before every test. Removing the
        ' households first clears any left by a run that stopped before Dispose.
        TestProgram.Start()
        removeHouseholds()
        mCloser.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer stops before the clean-up statements run.
        mCloser.Stop()
        removeHouseholds()
    End Sub

    Private Function household(ByVal lngFamily As Long, ByVal strColumn As String) As String
        ' The row must exist: with no row readValue gives Nothing, and Trim on it throws.
        Return CStr(readValue("SELECT [" & strColumn & "] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & lngFamily & ";")).Trim()
    End Function

    Private Function histories(ByVal lngFamily As Long) As Integer
        Return CInt(readValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & " WHERE [世帯コード]=" & lngFamily & ";"))
    End Function

    Private Sub removeHouseholds()
        ' BETWEEN includes both ends: 999140001 to 999140004.
        Dim strWhere As String = " WHERE [世帯コード] BETWEEN " & FAMILY & " AND " & (FAMILY + 3) & ";"
        For Each table As String In New String() {"受付処理履歴_給付情報", "受付処理履歴_振込情報", "受付処理履歴_個人情報", "振込情報", "定額給付情報"}
            execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & strWhere)
        Next
        ' The person rows sit in the recipient database, reached through TableRecipient rather
        ' than TableAccept.
        execute("DELETE FROM " & gobjDBRelate.TableRecipient("個人情報") & strWhere)
    End Sub

    ' One household of one person; strSet overrides columns of 定額給付情報 (状態フラグ 発送済み by default).
    Private Sub addHousehold(ByVal lngFamily As Long, ByVal strName As String, ByVal strOnline As String, ByVal strSet As String)
        ' Place '1' matches the g受付場所コード that TestProgram.Start sets.
        execute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") &
                "([種別コード],[国籍区分],[世帯コード],[バーコード],[支給番号],[代表者番号],[状態フラグ],[世帯人数],[給付額計],[受付場所コード])" &
                "VALUES(0,0," & lngFamily & ",'" & barcodeOf(lngFamily) & "'," & lngFamily & "," & lngFamily & ",1,1,0,'1');")
        ' The UPDATE follows the INSERT, so strSet overrides the inserted values; an empty strSet
        ' keeps them.
        If strSet <> "" Then
            execute("UPDATE " & gobjDBRelate.TableAccept("定額給付情報") & " SET " & strSet & " WHERE [世帯コード]=" & lngFamily & ";")
        End If
        ' 個人番号 equals the 世帯コード, which lets the 不支給 test find the person. その他申請 takes strOnline,
        ' or NULL when it is Nothing.
        execute("INSERT INTO " & gobjDBRelate.TableRecipient("個人情報") &
                "([国籍区分],[世帯コード],[個人番号],[バーコード],[漢字氏名],[カナ氏名],[生年月日],[性別],[続柄コード],[住民区分],[定額給付額区分],[その他申請])" &
                "VALUES(0," & lngFamily & "," & lngFamily & ",'" & barcodeOf(lngFamily) & "','" & strName & "','ｲｯｶﾂ','19800101','1','02','0','1'," &
                If(strOnline Is Nothing, "NULL", "'" & strOnline & "'") & ");")
    End Sub

    <Fact>
    Public Sub 振込OK一括_sets_the_listed_households_transferred_with_history()
        For i As Integer = 0 To 1
            ' Both households stand at 状態フラグ 7 with 給付方法 '1' and a 振込み日, the state this screen
            ' accepts.
            addHousehold(FAMILY + i, "振込　" & i, Nothing, "[状態フラグ]=7,[給付方法]='1',[振込み日]='2031-05-10'")
        Next
        Using form As New 振込OK一括()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            ' The second read returns 2, showing that the first household stays listed.
            Assert.Equal(2, read(form, FAMILY + 1))
            Assert.True(form.Apply())
        End Using
        For i As Integer = 0 To 1
            Assert.Equal("8", household(FAMILY + i, "状態フラグ"))
            Assert.Equal("0", household(FAMILY + i, "振込み結果"))
            Assert.True(histories(FAMILY + i) > 0)
        Next
    End Sub

    <Fact>
    Public Sub 振込OK一括_refuses_a_household_not_in_データ作成()
        ' Without strSet the household keeps 状態フラグ 1, not 7, so the screen refuses it.
        addHousehold(FAMILY, "受付　前", Nothing, "")
        Using form As New 振込OK一括()
            form.Show()
            Application.DoEvents()
            ' The refusal comes as a MessageDialog that the timer answers. Nothing is listed, and
            ' the state stays 1.
            Assert.Equal(0, read(form, FAMILY))
        End Using
        Assert.Contains("進捗状況が振込データ作成ではありません。", mMessages)
        Assert.Equal("1", household(FAMILY, "状態フラグ"))
    End Sub

    <Fact>
    Public Sub 返戻一括_counts_only_a_household_past_返戻_as_sent_back()
        addHousehold(FAMILY, "返戻　発送", Nothing, "")
        ' Only this household is at 状態フラグ 4 with a 受付日; it is the one SentBack counts.
        addHousehold(FAMILY + 1, "返戻　受付", Nothing, "[状態フラグ]=4,[受付日]='2031-05-01'")
        Using form As New 返戻一括()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            Assert.Equal(2, read(form, FAMILY + 1))
            Assert.Equal(1, form.SentBack())
            Assert.True(form.Apply("1"))
        End Using
        For i As Integer = 0 To 1
            ' Both households end at 状態フラグ 2 with reason "1", whatever state they started from.
            Assert.Equal("2", household(FAMILY + i, "状態フラグ"))
            Assert.Equal("1", household(FAMILY + i, "返戻理由"))
        Next
    End Sub

    <Fact>
    Public Sub オンライン給付一括_marks_未発送_and_sent_online_households_paid_and_refuses_the_others()
        ' Traced: FAMILY (state 0, online "1") and FAMILY + 1 (default state, online "2") are
        ' listed. FAMILY + 2 has no その他申請 and gets the first refusal; FAMILY + 3 at state 4 gets
        ' the second. That leaves 2 listed.
        addHousehold(FAMILY, "電子　一", "1", "[状態フラグ]=0")
        addHousehold(FAMILY + 1, "電子　二", "2", "")
        addHousehold(FAMILY + 2, "紙　三", Nothing, "")
        addHousehold(FAMILY + 3, "電子　受付", "1", "[状態フラグ]=4")
        Using form As New オンライン給付一括()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            read(form, FAMILY + 1)
            read(form, FAMILY + 2)
            Assert.Equal(2, read(form, FAMILY + 3))
            Assert.True(form.Apply())
        End Using
        Assert.Contains("オンライン申請の対象者ではありません。", mMessages)
        Assert.Contains("オンライン申請（支給済み）を設定できない進捗状況になっています。", mMessages)
        For i As Integer = 0 To 1
            Assert.Equal("8", household(FAMILY + i, "状態フラグ"))
            Assert.Equal("3", household(FAMILY + i, "給付方法"))
            Assert.Equal("0", household(FAMILY + i, "振込み結果"))
            ' addHousehold adds no 振込情報 row, so this reads one that Apply wrote with 支給方法区分 4.
            Assert.Equal("4", CStr(readValue("SELECT [支給方法区分] FROM " & gobjDBRelate.TableAccept("振込情報") & " WHERE [世帯コード]=" & (FAMILY + i) & ";")).Trim())
        Next
        ' The refused paper household keeps its state 1.
        Assert.Equal("1", household(FAMILY + 2, "状態フラグ"))
    End Sub

    <Fact>
    Public Sub 受付一括_accepts_a_sent_household_on_the_date_entered()
        addHousehold(FAMILY, "受付　一", Nothing, "")
        Using form As New frm受付一括更新()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            ' The date is typed as text and the button clicked, so the screen's own input check
            ' and registration path both run.
            form.txtAcceptDate.Text = "2031/05/10"
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("4", household(FAMILY, "状態フラグ"))
        ' A VB date literal is month/day/year, so #5/10/2031# is 10 May 2031.
        Assert.Equal(#5/10/2031#, CDate(household(FAMILY, "受付日")))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    <Fact>
    Public Sub 審査OK一括_passes_a_sent_household_and_accepts_it_on_the_date_entered()
        addHousehold(FAMILY, "審査　一", Nothing, "")
        Using form As New frm審査OK一括更新()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            form.txtAcceptDate.Text = "2031/05/10"
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("5", household(FAMILY, "状態フラグ"))
        Assert.Equal("0", household(FAMILY, "審査結果"))
        Assert.Equal(#5/10/2031#, CDate(household(FAMILY, "受付日")))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    ' In the 子育 mode (system mode 1) the 受付, 審査OK and 未発送 batch screens, opened as the main
    ' menu opens them, show the 公務員読込 button, and a click at its centre reaches the button
    ' itself, not the count label beside it.
    <Fact>
    Public Sub 受付_審査OK_未発送一括_in_子育_mode_let_a_click_reach_the_公務員読込_button()
        ' gSystemMode is shared program state, so it is restored in Finally for the tests that
        ' follow.
        Dim intSaved As Integer = gSystemMode
        gSystemMode = cモード.c子育て
        Try
            ' The 受付 screen gets an empty IMGList and empty folders; the other two get only their
            ' FormNameText.
            Dim screens As New List(Of frm受付一括系ベース) From {
                New frm受付一括更新() With {.FormNameText = "受付", .IMGList = New String() {}, .ACCFolder = "", .ORGFolder = ""},
                New frm審査OK一括更新() With {.FormNameText = "審査OK"},
                New frm未発送一括更新() With {.FormNameText = "未発送"}}
            For Each form As frm受付一括系ベース In screens
                Using form
                    form.Show()
                    Application.DoEvents()
                    Dim button As Control = form.Controls.Find("btn公務員読込", True)(0)
                    Assert.True(button.Visible, form.Name)
                    ' Integer division gives the button's centre in its parent's coordinates.
                    ' GetChildAtPoint returns the form's topmost direct child there, so the test
                    ' also needs the button to sit directly on the form, with nothing in front of
                    ' it.
                    Dim centre As New Drawing.Point(button.Left + button.Width \ 2, button.Top + button.Height \ 2)
                    Dim reached As Control = form.GetChildAtPoint(centre)
                    Assert.True(reached Is button, form.Name & ": " & If(reached Is Nothing, "nothing", reached.Name))
                End Using
            Next
        Finally
            gSystemMode = intSaved
        End Try
    End Sub

    <Fact>
    Public Sub 審査NG一括_asks_for_a_reason_then_fails_an_accepted_household_with_it()
        addHousehold(FAMILY, "不備　一", Nothing, "[状態フラグ]=4,[受付日]='2031-05-01'")
        Using form As New frm審査NG一括更新()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            ' The first click has no reason chosen; the state staying 4 shows nothing was written.
            form.btn登録.PerformClick()
            Assert.Equal("4", household(FAMILY, "状態フラグ"))
            ' Index 2 is stored as 不備理由 "2".
            form.cmbReason.SelectedIndex = 2
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("5", household(FAMILY, "状態フラグ"))
        Assert.Equal("1", household(FAMILY, "審査結果"))
        Assert.Equal("2", household(FAMILY, "不備理由"))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    <Fact>
    Public Sub 口座情報一括_registers_the_account_of_an_accepted_household()
        addHousehold(FAMILY, "口座　一", Nothing, "[状態フラグ]=4,[受付日]='2031-05-01'")
        ' The 振込情報 row holds 支給方法区分 '1' and an account. After registration 給付方法 is "1" and the
        ' state is 6.
        execute("INSERT INTO " & gobjDBRelate.TableAccept("振込情報") & "([種別コード],[国籍区分],[世帯コード],[支給方法区分],[金融機関区分],[金融機関コード],[支店コード],[口座種類コード],[口座番号],[口座名義人カナ],[削除フラグ])" &
                "VALUES(0,0," & FAMILY & ",'1','0',1,1,'1',1234567,'ｲｯｶﾂ','0');")
        Using form As New frm口座情報一括()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("6", household(FAMILY, "状態フラグ"))
        Assert.Equal("1", household(FAMILY, "給付方法"))
        ' A NULL 口座情報登録日 would already throw inside household, so this also checks that a date was
        ' written.
        Assert.NotEqual("", household(FAMILY, "口座情報登録日"))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    <Fact>
    Public Sub 振込NG一括_marks_a_transfer_failed_with_the_reason_chosen()
        ' The household is already at 状態フラグ 8 with 振込み結果 '0'. Only the result (to "1") and the
        ' reason should change.
        addHousehold(FAMILY, "障害　一", Nothing, "[状態フラグ]=8,[給付方法]='1',[振込み結果]='0',[振込み日]='2031-05-10'")
        Using form As New frm振込NG一括()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            form.cmbReason.SelectedIndex = 2
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("8", household(FAMILY, "状態フラグ"))
        Assert.Equal("1", household(FAMILY, "振込み結果"))
        Assert.Equal("2", household(FAMILY, "振込み障害理由"))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    <Fact>
    Public Sub 未発送一括_sets_a_sent_household_back_to_未発送()
        addHousehold(FAMILY, "未発送　一", Nothing, "")
        Using form As New frm未発送一括更新()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("0", household(FAMILY, "状態フラグ"))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    <Fact>
    Public Sub 不支給一括_closes_an_accepted_household_without_payment_and_marks_its_person()
        ' 世帯人数 0 with state 4. The result is 審査結果 4, and the person gets 定額給付辞退フラグ 9.
        addHousehold(FAMILY, "不支給　一", Nothing, "[状態フラグ]=4,[世帯人数]=0,[受付日]='2031-05-01'")
        Using form As New frm不支給一括更新()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("5", household(FAMILY, "状態フラグ"))
        Assert.Equal("4", household(FAMILY, "審査結果"))
        ' The person is found by 個人番号, which addHousehold set equal to the 世帯コード.
        Assert.Equal("9", CStr(readValue("SELECT [定額給付辞退フラグ] FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [個人番号]=" & FAMILY & ";")))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    <Fact>
    Public Sub 受付日等一括修正_changes_only_the_date_entered()
        addHousehold(FAMILY, "日付　修正", Nothing, "[状態フラグ]=5,[受付日]='2031-05-01',[審査日]='2031-05-02',[審査結果]=0")
        Using form As New frm受付日等一括修正()
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            form.txtAcceptDate.Text = "2031/05/10"
            form.btn登録.PerformClick()
        End Using
        Assert.Equal(#5/10/2031#, CDate(household(FAMILY, "受付日")))
        ' 審査日 keeps its 2 May value while 受付日 moves to the 10th.
        Assert.Equal(#5/2/2031#, CDate(household(FAMILY, "審査日")))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    <Fact>
    Public Sub 申請勧奨通知不達一括_records_the_notice_as_returned()
        addHousehold(FAMILY, "不達　一", Nothing, "")
        ' The 返戻 screen opened in its 申請勧奨不達 mode records the notice without moving the state off
        ' 1.
        Using form As New frm返戻一括更新(frm返戻一括更新.返戻一括画面モード.申請勧奨不達)
            form.Show()
            Application.DoEvents()
            read(form, FAMILY)
            form.cmbReason.SelectedIndex = 1
            form.btn登録.PerformClick()
        End Using
        Assert.Equal("1", household(FAMILY, "申請勧奨不達"))
        Assert.Equal("1", household(FAMILY, "状態フラグ"))
        Assert.True(histories(FAMILY) > 0)
    End Sub

    ' 受付 on the 1st and 2nd, 審査OK on the 3rd, an NG review and a 受付 outside the period.
    Private Sub addDatedHouseholds()
        ' Traced dates: 受付 on 1, 2 and 4 May; 審査 on 3 May twice, FAMILY + 1 with 審査結果 0 and FAMILY
        ' + 2 with 1.
        addHousehold(FAMILY, "日付　一", Nothing, "[受付日]='2031-05-01'")
        addHousehold(FAMILY + 1, "日付　二", Nothing, "[受付日]='2031-05-02',[審査日]='2031-05-03',[審査結果]=0")
        addHousehold(FAMILY + 2, "日付　三", Nothing, "[受付日]='2031-05-04',[審査日]='2031-05-03',[審査結果]=1")
    End Sub

    <Fact>
    Public Sub 受付状況詳細印刷_lists_each_application_of_the_chosen_states_in_the_period()
        addDatedHouseholds()
        Using form As New 受付状況詳細()
            form.Show()
            Application.DoEvents()
            ' For 1–3 May the listed rows are FAMILY's 受付 on the 1st and FAMILY + 1's 受付 on the
            ' 2nd and 審査OK on the 3rd. FAMILY + 2's 受付 on the 4th is outside the period, and its
            ' NG review is not among the rows.
            form.txt日付開始.Text = "2031/05/01"
            form.txt日付終了.Text = "2031/05/03"
            form.chk2_1.Checked = True
            form.chk1_3.Checked = True
            form.chk1_4.Checked = True
            Assert.Equal(New String() {"0501 受付済み " & FAMILY & " 日付　一",
                                       "0502 受付済み " & (FAMILY + 1) & " 日付　二",
                                       "0503 審査OK分 " & (FAMILY + 1) & " 日付　二"},
                         form.Rows().Where(Function(r) r.Contains("日付　")).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub 日別進捗一覧_counts_受付_審査_振込_per_day_of_the_period()
        addDatedHouseholds()
        Using form As New 日別進捗()
            form.Show()
            Application.DoEvents()
            form.txt日付開始.Text = "2031/05/01"
            form.txt日付終了.Text = "2031/05/04"
            ' 1–4 May gives four days, so the first dimension runs 0 to 3.
            Dim counts As Long(,) = form.Counts()
            Assert.Equal(3, UBound(counts, 1))
            ' Column 0 counts the 受付 dates per day (1, 1, 0, 1). Column 1 counts both reviews on
            ' the 3rd as 2. Column 2 sums to 0, since no household has a 振込み日.
            Assert.Equal({1L, 1L, 0L, 1L}, Enumerable.Range(0, 4).Select(Function(d) counts(d, 0)).ToArray())
            Assert.Equal({0L, 0L, 2L, 0L}, Enumerable.Range(0, 4).Select(Function(d) counts(d, 1)).ToArray())
            Assert.Equal(0L, Enumerable.Range(0, 4).Sum(Function(d) counts(d, 2)))
        End Using
    End Sub

End Class
