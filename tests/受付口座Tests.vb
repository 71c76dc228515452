Imports System.Windows.Forms

' The 受付 tab's account and payment screens, each a subclass of frm個別受付: 口座情報入力
' (全金融機関, 銀行振込, ゆうちょ, オンライン申請), 現金支給, 振込OK, 振込NG and オンライン申請（支給済み）
' against the PostgreSQL database that kyuufu.ini names. The tests add their own
' households (世帯コード 999240001 to 999240007, 振込み日 in June 2033) and remove them afterwards.
Public Class 受付口座Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test uses its own household, from FAMILY to FAMILY + 6, so no two tests share rows.
    ''' removeHouseholds covers that range.
    ''' </summary>
    Private Const FAMILY As Long = 999240001

    ' Modal forms are answered as they open: a message box with Yes (the confirmations); its text is kept.
    Private ReadOnly mMessages As New List(Of String)
    ''' <summary>
    ''' Every visible modal form gets Yes, message boxes included; the message text is kept for the
    ''' 振込NG refusal check.
    ''' </summary>
    Private WithEvents mCloser As New Timer() With {.Interval = 100}

    Private Sub mCloser_Tick(sender As Object, e As EventArgs) Handles mCloser.Tick
        ' Copied to a list first, so forms that close during the loop don't break the enumeration.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible Then
                mMessages.Add(MessageText(f))
                f.DialogResult = DialogResult.Yes
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only clears leftovers; each test adds its own household.
    ''' </summary>
    Public Sub New()
        TestProgram.Start()
        removeHouseholds()
        mCloser.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mCloser.Stop()
        removeHouseholds()
    End Sub

    Private Sub removeHouseholds()
        ' BETWEEN is inclusive: 999240001 to 999240007, the seven test households.
        Dim strWhere As String = " WHERE [世帯コード] BETWEEN " & FAMILY & " AND " & (FAMILY + 6) & ";"
        For Each table As String In New String() {"受付処理履歴_給付情報", "受付処理履歴_振込情報", "受付処理履歴_個人情報", "振込情報", "検索表示履歴_個別受付", "定額給付情報"}
            execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & strWhere)
        Next
        execute("DELETE FROM " & gobjDBRelate.TableRecipient("個人情報") & strWhere)
    End Sub

    ' A household of one person (個人番号 = 世帯コード); strSet sets columns of 定額給付情報 (発送済み by default).
    Private Sub addHousehold(ByVal lngFamily As Long, ByVal strSet As String)
        ' The row starts at 状態フラグ 1 with バーコード, 支給番号 and 代表者番号 all equal to lngFamily. The
        ' optional UPDATE then moves it to the state a test needs.
        execute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") &
                "([種別コード],[国籍区分],[世帯コード],[バーコード],[支給番号],[代表者番号],[状態フラグ],[世帯人数],[給付額計],[受付場所コード])" &
                "VALUES(0,0," & lngFamily & ",'" & lngFamily & "'," & lngFamily & "," & lngFamily & ",1,1,0,'1');")
        ' strSet is a raw SET clause, such as "[状態フラグ]=5,[審査結果]='0'". The online tests pass "" and
        ' keep state 1.
        If strSet <> "" Then
            execute("UPDATE " & gobjDBRelate.TableAccept("定額給付情報") & " SET " & strSet & " WHERE [世帯コード]=" & lngFamily & ";")
        End If
        ' 個人番号 equals 世帯コード, which lets open search by lngFamily.
        execute("INSERT INTO " & gobjDBRelate.TableRecipient("個人情報") &
                "([国籍区分],[世帯コード],[個人番号],[バーコード],[漢字氏名],[カナ氏名],[生年月日],[性別],[続柄コード],[住民区分],[定額給付額区分])" &
                "VALUES(0," & lngFamily & "," & lngFamily & ",'" & lngFamily & "','口座　太郎','ｺｳｻﾞ ﾀﾛｳ','19800101','1','02','0','1');")
    End Sub

    ' The bank account in 振込情報 that an earlier 口座情報入力 left (見本銀行 本店).
    Private Sub addAccount(ByVal lngFamily As Long)
        ' The old account number 1111111. The 銀行振込 test expects a single 振込情報 row holding the new
        ' number afterwards.
        execute("INSERT INTO " & gobjDBRelate.TableAccept("振込情報") &
                "([種別コード],[国籍区分],[世帯コード],[支給方法区分],[金融機関区分],[金融機関コード],[支店コード],[口座種類コード],[口座番号],[口座名義人カナ],[削除フラグ])" &
                "VALUES(0,0," & lngFamily & ",'1','0',1,1,'0',1111111,'ｺｳｻﾞ ﾀﾛｳ','0');")
    End Sub

    ' The column of the household's row in 定額給付情報 (or 振込情報), Nothing where NULL.
    Private Shared Function value(ByVal strTable As String, ByVal lngFamily As Long, ByVal strColumn As String) As String
        Dim result As Object = readValue("SELECT [" & strColumn & "] FROM " & gobjDBRelate.TableAccept(strTable) & " WHERE [世帯コード]=" & lngFamily & ";")
        ' Gives Nothing for a missing row as well as for NULL, so NotNull checks that a column was
        ' set.
        Return If(result Is Nothing OrElse IsDBNull(result), Nothing, CStr(result).Trim())
    End Function

    ' The screen as the main menu opens it, the household searched by its person number.
    Private Shared Function open(Of T As {frm個別受付, New})(ByVal lngFamily As Long) As T
        ' The New constraint lets any account screen be created here as the menu creates it.
        Dim form As New T()
        form.Show()
        Application.DoEvents()
        form.txtPersonNo.Text = lngFamily.ToString()
        form.btnSearch.PerformClick()
        Return form
    End Function

    Private Shared Sub enterBankAccount(ByVal form As frm個別受付, ByVal strAccountNo As String)
        ' Bank 1 and branch 2; the 口座情報入力 test expects 支店コード "2" and the branch label 駅前支店.
        form.rdoSupplyWayBank.Checked = True
        form.txtBankNameNo.Text = "1"
        form.txtBranchNameNo.Text = "2"
        form.txtAccountNo.Text = strAccountNo
        form.txtAccountName.Text = "ｺｳｻﾞ ﾀﾛｳ"
    End Sub

    <Fact>
    Public Sub ゆうちょ_account_entered_on_its_screen_is_paid_by_振込OK()
        addHousehold(FAMILY, "[状態フラグ]=5,[受付日]='2033-06-01',[審査結果]='0'")
        Using form As frm口座情報入力ゆうちょ = open(Of frm口座情報入力ゆうちょ)(FAMILY)
            form.txtBookNo0.Text = "10180"
            form.txtBookNo1.Text = "12345671"
            form.txtBookAccountName.Text = "ｺｳｻﾞ ﾀﾛｳ"
            form.btnAccept.PerformClick()
        End Using
        ' Entering an account moves state 5 to 6. ゆうちょ is stored as 支給方法区分 2, with txtBookNo1 as
        ' the 口座番号.
        Assert.Equal("6", value("定額給付情報", FAMILY, "状態フラグ"))
        Assert.Equal("2", value("振込情報", FAMILY, "支給方法区分"))
        Assert.Equal("12345671", value("振込情報", FAMILY, "口座番号"))

        ' 振込データ出力 writes the transfer file and its day; 振込OK then marks that day's transfers paid.
        execute("UPDATE " & gobjDBRelate.TableAccept("定額給付情報") & " SET [状態フラグ]=7,[振込み日]='2033-06-10' WHERE [世帯コード]=" & FAMILY & ";")
        Using form As New frm振込OK
            form.Show()
            Application.DoEvents()
            ' Dates are typed in the Japanese-era form the screen shows. The same start and end
            ' day select only the transfers of 2033-06-10, moving state 7 to 8 with 振込み結果 0.
            form.txtPeriodStartDate.Text = C日付.和暦変換(New Date(2033, 6, 10), "gy年M月d日")
            form.txtPeriodEndDate.Text = form.txtPeriodStartDate.Text
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal("8", value("定額給付情報", FAMILY, "状態フラグ"))
        Assert.Equal("0", value("定額給付情報", FAMILY, "振込み結果"))
    End Sub

    <Fact>
    Public Sub 現金支給_pays_the_household_and_状況監視_counts_it_under_振込設定OK()
        addHousehold(FAMILY + 1, "[状態フラグ]=5,[受付日]='2033-06-01',[審査結果]='0'")
        Using monitor As New frm状況監視
            monitor.Show()
            Application.DoEvents()
            ' 件数 of the rows 振込設定OK (12) and オンライン申請 (14).
            Dim counts As Func(Of Long()) = Function() {12, 14}.Select(Function(r) CLng(monitor.dgvState.Rows(r).Cells(0).Value)).ToArray()
            ' Taken first because the counts include data other than this test's household.
            Dim before As Long() = counts()
            Using form As frm現金支給 = open(Of frm現金支給)(FAMILY + 1)
                form.btnAccept.PerformClick()
            End Using
            monitor.cmd更新.PerformClick()
            ' After 更新, 振込設定OK has grown by exactly one and オンライン申請 is unchanged.
            Assert.Equal({before(0) + 1, before(1)}, counts())
        End Using
        ' 現金支給 moves state 5 straight to 8 and stores 支給方法区分 3.
        Assert.Equal("8", value("定額給付情報", FAMILY + 1, "状態フラグ"))
        Assert.Equal("3", value("振込情報", FAMILY + 1, "支給方法区分"))
    End Sub

    <Fact>
    Public Sub 口座情報入力_records_a_bank_account()
        addHousehold(FAMILY + 2, "[状態フラグ]=5,[受付日]='2033-06-01',[審査結果]='0'")
        Using form As frm口座情報入力 = open(Of frm口座情報入力)(FAMILY + 2)
            enterBankAccount(form, "1234567")
            form.btnAccept.PerformClick()
            Assert.Equal("駅前支店", form.lblBranchName.Text)
        End Using
        Assert.Equal("6", value("定額給付情報", FAMILY + 2, "状態フラグ"))
        ' Bank-account entry stores 給付方法 1 and moves state 5 to 6.
        Assert.Equal("1", value("定額給付情報", FAMILY + 2, "給付方法"))
        Assert.Equal("2", value("振込情報", FAMILY + 2, "支店コード"))
        Assert.Equal("1234567", value("振込情報", FAMILY + 2, "口座番号"))
    End Sub

    <Fact>
    Public Sub 口座情報入力_銀行振込_replaces_the_account_of_a_failed_transfer()
        addHousehold(FAMILY + 3, "[状態フラグ]=8,[受付日]='2033-06-01',[審査結果]='0',[給付方法]='1',[振込み日]='2033-06-10',[振込み結果]='1'")
        addAccount(FAMILY + 3)
        Using form As frm口座情報入力一般 = open(Of frm口座情報入力一般)(FAMILY + 3)
            enterBankAccount(form, "7654321")
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal("6", value("定額給付情報", FAMILY + 3, "状態フラグ"))
        ' Exactly one row means the account of the failed transfer was replaced, not added beside
        ' the old one.
        Assert.Equal("1", CStr(readValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("振込情報") & " WHERE [世帯コード]=" & (FAMILY + 3) & ";")))
        Assert.Equal("7654321", value("振込情報", FAMILY + 3, "口座番号"))
    End Sub

    <Fact>
    Public Sub 口座情報入力_オンライン_accepts_an_online_application_with_its_account()
        addHousehold(FAMILY + 4, "")
        Using form As frm口座情報入力オンライン = open(Of frm口座情報入力オンライン)(FAMILY + 4)
            enterBankAccount(form, "2345678")
            form.btnAccept.PerformClick()
        End Using
        ' An online application starts at state 1 and goes straight to 6, with 給付方法 3.
        Assert.Equal("6", value("定額給付情報", FAMILY + 4, "状態フラグ"))
        Assert.Equal("3", value("定額給付情報", FAMILY + 4, "給付方法"))
        ' .Date drops any time part, so 受付日 only needs to be today's date.
        Assert.Equal(Date.Today, CDate(readValue("SELECT [受付日] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & (FAMILY + 4) & ";")).Date)
        Assert.Equal("2345678", value("振込情報", FAMILY + 4, "口座番号"))
        ' The person row gets その他申請 '1'.
        Assert.Equal("1", CStr(readValue("SELECT [その他申請] FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [世帯コード]=" & (FAMILY + 4) & ";")).Trim())
    End Sub

    <Fact>
    Public Sub 振込NG_refuses_an_empty_reason_and_then_records_the_failed_transfer()
        addHousehold(FAMILY + 5, "[状態フラグ]=7,[受付日]='2033-06-01',[審査結果]='0',[給付方法]='1',[振込み日]='2033-06-10'")
        addAccount(FAMILY + 5)
        Using form As frm振込NG = open(Of frm振込NG)(FAMILY + 5)
            form.btnAccept.PerformClick()
            ' The first Accept has no reason, so the state stays 7 and the refusal names the
            ' reason label.
            Assert.Equal("7", value("定額給付情報", FAMILY + 5, "状態フラグ"))
            Assert.Contains(form.lblH_Reason.Text & "を選択してください。", mMessages)

            ' Picks the first item with a non-empty Code, skipping the blank entry.
            form.cmbReason.SelectedIndex = form.cmbReason.Items.Cast(Of ComboItemString).ToList().FindIndex(Function(i) i.Code <> "")
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal("8", value("定額給付情報", FAMILY + 5, "状態フラグ"))
        ' The failed transfer moves state 7 to 8 with 振込み結果 1 and a stored 振込み障害理由.
        Assert.Equal("1", value("定額給付情報", FAMILY + 5, "振込み結果"))
        Assert.NotNull(value("定額給付情報", FAMILY + 5, "振込み障害理由"))
    End Sub

    <Fact>
    Public Sub オンライン申請_支給済み_records_the_household_as_paid_online()
        addHousehold(FAMILY + 6, "")
        Using form As frmオンライン給付 = open(Of frmオンライン給付)(FAMILY + 6)
            form.btnAccept.PerformClick()
        End Using
        ' Paid online moves state 1 straight to 8, with 給付方法 3, 振込み結果 0 and 支給方法区分 4.
        Assert.Equal("8", value("定額給付情報", FAMILY + 6, "状態フラグ"))
        Assert.Equal("3", value("定額給付情報", FAMILY + 6, "給付方法"))
        Assert.Equal("0", value("定額給付情報", FAMILY + 6, "振込み結果"))
        Assert.Equal("4", value("振込情報", FAMILY + 6, "支給方法区分"))
    End Sub

End Class
