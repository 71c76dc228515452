' 名簿データ個別更新 (one person of the register saved, with its history row, or refused),
' 給付情報作成 (the payment rows made from the register) and 給付情報個別更新 (one household's
' payment row saved with its history row, or refused), run through their screens against the
' database that kyuufu.ini names, with every message box answered by its first button.
Imports System.Reflection
Imports System.Windows.Forms

Public Class MeiboKyuufuTests

    ' A household code no earlier run used; its members are code + 1, code + 2, ...
    Private Shared Function NewHousehold() As Long
        Return 900000000L + (Date.UtcNow.Ticks \ TimeSpan.TicksPerSecond Mod 10000000L) * 20L
    End Function

    ' One person of the fixed benefit (kind 1), put in the register by the import's own code;
    ' order is the person's place in the household (臨給表示順, an extra column of the import).
    ' The person's barcode is the household's 世帯コード as text, as in the seed.
    Private Shared Sub AddPerson(ByVal no As Long, ByVal household As Long, ByVal kana As String,
                                 ByVal relation As String, ByVal order As String)
        Dim p As New C選挙人台帳管理.st選挙人台帳
        p.個人番号 = no.ToString
        p.国籍区分 = "0"
        p.世帯コード = household.ToString
        p.バーコード = household.ToString
        p.漢字氏名 = "試験　" & kana
        p.カナ氏名 = kana
        p.性別 = "1"
        p.生年月日 = "19800501"
        p.続柄コード = relation
        p.定額給付額区分 = "1"
        p.独自追加項目 = New Hashtable From {{"臨給表示順", New C選挙人台帳管理.Info独自追加項目("flag", order)}}
        Dim ledger As New C選挙人台帳管理
        Assert.True(ledger.選挙人台帳補正登録(p, gobjDBRelate.GetGovernmentName()), ledger.エラー内容)
    End Sub

    ' Every row of a table, read through the program's connection; callers pick rows in VB.
    Private Shared Function Rows(ByVal table As String, ByVal columns As String) As List(Of Dictionary(Of String, Object))
        Dim list As New List(Of Dictionary(Of String, Object))
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect("SELECT " & columns & " FROM " & table & ";", rs), gobjDB.エラー内容)
        Do While Not rs.EOF
            Dim row As New Dictionary(Of String, Object)
            For i As Integer = 0 To rs.Fields.Count - 1
                row(rs.Fields(i).Name) = rs.Fields(i).Value
            Next
            list.Add(row)
            rs.MoveNext()
        Loop
        rs.Close()
        Return list
    End Function

    Private Shared Function Of個人(ByVal list As List(Of Dictionary(Of String, Object)), ByVal no As Long) As List(Of Dictionary(Of String, Object))
        Return list.Where(Function(r) CLng(r("個人番号")) = no).ToList()
    End Function

    ' Runs action while a timer clicks the first button (OK, Yes) of each box the screen opens;
    ' gives back the captions of those boxes.
    Private Shared Function Answering(ByVal screen As Form, ByVal action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If box IsNot screen AndAlso box.Modal Then
                                           captions.Add(box.Text)
                                           box.Controls.OfType(Of Button)().First().PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return captions
    End Function

    ' Shows the screen and lets Load and Shown run.
    Private Shared Sub Open(ByVal screen As Form)
        screen.Show()
        For i As Integer = 1 To 50
            Application.DoEvents()
        Next
        Assert.True(screen.Enabled, "the screen did not finish Form_Shown")
    End Sub

    Private Shared Function OpenPerson(ByVal no As Long) As frm名簿データ個別更新
        Dim screen As New frm名簿データ個別更新()
        Open(screen)
        screen.rdoNationality0.Checked = True
        screen.txtPersonNo.Text = no.ToString
        Dim captions = Answering(screen, Sub() screen.btnSearch.PerformClick())
        Assert.Empty(captions)
        Assert.True(screen.btnActionUpdate.Visible AndAlso screen.btnActionUpdate.Enabled, "person not shown for update")
        Return screen
    End Function

    <Fact>
    Public Sub 名簿データ個別更新_saves_a_changed_field_with_its_history_row()
        TestProgram.Start()
        Dim no As Long = NewHousehold() + 1
        AddPerson(no, no - 1, "ｼｹﾝ ｲﾁﾛｳ", "1", "01")
        Dim screen = OpenPerson(no)
        Try
            screen.txtNowTelNumber.Text = "03-1234-5678"
            Dim captions = Answering(screen, Sub() screen.btnActionUpdate.PerformClick())
            Assert.DoesNotContain("入力確認", captions)

            Dim person = Of個人(Rows(gobjDBRelate.TableRecipient("個人情報"), "[個人番号],[電話番号]"), no).Single()
            Assert.Equal("03-1234-5678", CStr(person("電話番号")))
            Dim history = Of個人(Rows(gobjDBRelate.TableAccept("受付処理履歴_個人情報"), "[個人番号]"), no)
            Assert.NotEmpty(history)
            ' Saved and searched again: shown for update, nothing counts as edited.
            Assert.Equal("03-1234-5678", screen.txtNowTelNumber.Text)
        Finally
            screen.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub 名簿データ個別更新_refuses_a_person_without_kana_and_saves_nothing()
        TestProgram.Start()
        Dim no As Long = NewHousehold() + 2
        AddPerson(no, no - 2, "ｼｹﾝ ｼﾞﾛｳ", "1", "01")
        Dim screen = OpenPerson(no)
        Try
            screen.txtPersonNameKana.Text = ""
            screen.txtNowTelNumber.Text = "03-9999-0000"
            Dim captions = Answering(screen, Sub() screen.btnActionUpdate.PerformClick())
            Assert.Equal({"入力確認"}, captions)

            Dim person = Of個人(Rows(gobjDBRelate.TableRecipient("個人情報"), "[個人番号],[カナ氏名],[電話番号]"), no).Single()
            Assert.Equal("ｼｹﾝ ｼﾞﾛｳ", CStr(person("カナ氏名")))
            Assert.True(IsDBNull(person("電話番号")) OrElse CStr(person("電話番号")) = "")
            Assert.Empty(Of個人(Rows(gobjDBRelate.TableAccept("受付処理履歴_個人情報"), "[個人番号]"), no))
        Finally
            screen.Dispose()
        End Try
    End Sub

    ' A household of two (head first) with its payment row, made by C給付情報管理, shown on
    ' 給付情報個別更新 through its barcode box (Enter there runs barcodeSearch).
    Private Shared Function OpenHousehold(ByVal household As Long) As frm給付情報個別修正
        AddPerson(household + 1, household, "ｼｹﾝ ｲﾁﾛｳ", "1", "01")
        AddPerson(household + 2, household, "ｼｹﾝ ﾊﾅｺ", "2", "02")
        Dim row As New C給付情報管理.st給付対象世帯情報 With {
            .個人番号 = (household + 1).ToString, .国籍区分 = "0", .世帯コード = household.ToString,
            .バーコード = household.ToString, .人数 = "2", .発送日 = Date.Today.ToString("yyyy/MM/dd")}
        Dim payment As New C給付情報管理
        Assert.True(payment.定額給付情報登録(cモード.c定額, row), payment.エラー内容)

        Dim screen As New frm給付情報個別修正()
        Open(screen)
        screen.txtBarcode.Text = household.ToString
        Dim search As MethodInfo = GetType(frm給付情報個別修正).GetMethod("barcodeSearch", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, Type.EmptyTypes, Nothing)
        Assert.Empty(Answering(screen, Sub() Assert.True(CBool(search.Invoke(screen, Nothing)))))
        Assert.Equal(2, screen.dgvFamilyInfo.RowCount)
        Return screen
    End Function

    Private Shared Function PaymentRow(ByVal household As Long) As Dictionary(Of String, Object)
        Return Rows(gobjDBRelate.TableAccept("定額給付情報"), "[種別コード],[世帯コード],[世帯人数],[代表者番号],[給付額計]").
            Single(Function(r) CLng(r("世帯コード")) = household AndAlso CInt(r("種別コード")) = 0)
    End Function

    Private Shared Function HistoryCount(ByVal household As Long) As Integer
        Return Rows(gobjDBRelate.TableAccept("受付処理履歴_給付情報"), "[世帯コード]").Where(Function(r) CLng(r("世帯コード")) = household).Count()
    End Function

    <Fact>
    Public Sub 給付情報個別更新_saves_a_new_representative_and_amount_with_its_history_row()
        TestProgram.Start()
        Dim household As Long = NewHousehold() + 10
        Dim screen = OpenHousehold(household)
        Try
            Dim before As Integer = HistoryCount(household)
            screen.dgvFamilyInfo.CurrentCell = screen.dgvFamilyInfo(1, 1)
            screen.chkHouseholder.Checked = True
            Dim captions = Answering(screen, Sub() screen.btnUpdate.PerformClick())
            Assert.Equal({"給付情報更新", "給付情報更新"}, captions)

            Dim row = PaymentRow(household)
            Assert.Equal(household + 2, CLng(row("代表者番号")))
            ' Both members are of kind 1 (15000 each in the seed's code rows).
            Assert.Equal(30000, CInt(row("給付額計")))
            Assert.Equal(before + 1, HistoryCount(household))
        Finally
            screen.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub 給付情報個別更新_refuses_a_household_without_representative()
        TestProgram.Start()
        Dim household As Long = NewHousehold() + 15
        Dim screen = OpenHousehold(household)
        Try
            Dim before As Integer = HistoryCount(household)
            screen.chkHouseholder.Checked = False
            Assert.Equal({"入力確認"}, Answering(screen, Sub() screen.btnUpdate.PerformClick()))
            Assert.Equal(household + 1, CLng(PaymentRow(household)("代表者番号")))
            Assert.Equal(before, HistoryCount(household))
        Finally
            screen.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub 給付情報作成_makes_one_payment_row_for_a_household_of_two()
        TestProgram.Start()
        ' A household of two imported from a register file in the shipped layout, whose 臨給表示順
        ' column puts the head ('01') first.
        Dim no As Long = DataLinkTests.NewNumbers()
        Dim household As Long = no \ 10L
        Assert.Equal("2", DataLinkTests.Import(DataLinkTests.WriteRegister(New List(Of Dictionary(Of String, String)) From {
            DataLinkTests.Person(no + 1, "太郎", "1", "19700401", "1"), DataLinkTests.Person(no + 2, "花子", "2", "19721115", "2")})).正常件数)

        Dim screen As New frm給付情報作成()
        Try
            Open(screen)
            Assert.True(screen.cmd給付情報作成.Enabled, "no head-of-household relation code in the code rows")
            Dim captions = Answering(screen, Sub() screen.cmd給付情報作成.PerformClick())
            ' The confirmation, then the information box of a run that made new rows.
            Assert.Equal(2, captions.Count)
            Assert.NotEqual("0", screen.lbl新規登録世帯数.Text)

            Dim made = Rows(gobjDBRelate.TableAccept("定額給付情報"), "[種別コード],[世帯コード],[世帯人数],[代表者番号],[状態フラグ]").
                Where(Function(r) CLng(r("世帯コード")) = household).ToList()
            Dim row = made.Single()
            Assert.Equal(0, CInt(row("種別コード")))
            Assert.Equal(2, CInt(row("世帯人数")))
            Assert.Equal(no + 1, CLng(row("代表者番号")))
            Assert.Equal(1, CInt(row("状態フラグ")))
            Dim history = Rows(gobjDBRelate.TableAccept("受付処理履歴_給付情報"), "[世帯コード]").
                Where(Function(r) CLng(r("世帯コード")) = household)
            Assert.NotEmpty(history)
        Finally
            screen.Dispose()
        End Try
    End Sub

    ' 給付情報一括更新, 給付情報全更新 and the grid of 給付情報個別更新 use households 999237001 to
    ' 999237004 and 99923704, removed afterwards.
    Private Shared Sub RemoveHousehold(ByVal household As Long)
        For Each table In {gobjDBRelate.TableAccept("定額給付情報"), gobjDBRelate.TableAccept("受付処理履歴_給付情報"),
                           gobjDBRelate.TableRecipient("個人情報"), gobjDBRelate.TableAccept("受付処理履歴_個人情報")}
            Assert.True(gobjDB.DbExecute("DELETE FROM " & table & " WHERE [世帯コード]=?;", 60, household), gobjDB.エラー内容)
        Next
    End Sub

    ' A household of two of kind 1 (15000 each), checked (状態フラグ 5), whose payment row still
    ' counts nobody: 給付情報一括更新 and 全更新 find its people by their barcode.
    Private Shared Sub AddUncountedHousehold(ByVal household As Long)
        AddPerson(household * 10 + 1, household, "ｼｹﾝ ｲﾁﾛｳ", "1", "01")
        AddPerson(household * 10 + 2, household, "ｼｹﾝ ﾊﾅｺ", "2", "02")
        Assert.True(gobjDB.DbExecute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") &
                                     " ([種別コード],[国籍区分],[世帯コード],[支給番号],[バーコード],[代表者番号],[状態フラグ],[世帯人数],[給付額計])" &
                                     " VALUES (0,0,?,?,?,?,5,0,0);", 60, household, household, household.ToString, household * 10 + 1), gobjDB.エラー内容)
    End Sub

    <Fact>
    Public Sub 給付情報一括更新_counts_the_people_of_a_listed_household()
        TestProgram.Start()
        Const household As Long = 999237001
        AddUncountedHousehold(household)
        Dim screen As New frm給付情報一括更新()
        Try
            Open(screen)
            screen.txtBarcode.Text = household.ToString
            ' Enter in the barcode box lists the household.
            CallPrivate(screen.txtBarcode, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
            Assert.Equal(2, Answering(screen, Sub() screen.btnUpdate.PerformClick()).Count)

            Dim row = PaymentRow(household)
            Assert.Equal(2, CInt(row("世帯人数")))
            Assert.Equal(30000, CInt(row("給付額計")))
        Finally
            screen.Dispose()
            RemoveHousehold(household)
        End Try
    End Sub

    <Fact>
    Public Sub 給付情報一括更新_counts_listed_households_whose_codes_differ_in_length()
        TestProgram.Start()
        ' As text, "99923704" sorts after "999237004": no text range from one to the other holds both.
        Dim households As Long() = {99923704L, 999237004L}
        For Each household As Long In households
            AddUncountedHousehold(household)
        Next
        Dim screen As New frm給付情報一括更新()
        Try
            Open(screen)
            For Each household As Long In households
                screen.txtBarcode.Text = household.ToString
                CallPrivate(screen.txtBarcode, "OnKeyPress", New KeyPressEventArgs(ControlChars.Cr))
            Next
            Answering(screen, Sub() screen.btnUpdate.PerformClick())

            For Each household As Long In households
                Assert.Equal(2, CInt(PaymentRow(household)("世帯人数")))
            Next
        Finally
            screen.Dispose()
            For Each household As Long In households
                RemoveHousehold(household)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub 給付情報全更新_counts_the_people_of_each_household_in_the_chosen_state()
        TestProgram.Start()
        Const household As Long = 999237002
        AddUncountedHousehold(household)
        Dim screen As New frm給付情報全更新()
        Try
            Open(screen)
            ' Checked households only: this one and the seed's 1006 (one person, counted already).
            screen.chkUseCondition.Checked = True
            screen.chkProgress審査P.Checked = True
            Assert.Equal(2, Answering(screen, Sub() screen.btnUpdate.PerformClick()).Count)

            Dim row = PaymentRow(household)
            Assert.Equal(2, CInt(row("世帯人数")))
            Assert.Equal(30000, CInt(row("給付額計")))
        Finally
            screen.Dispose()
            RemoveHousehold(household)
        End Try
    End Sub

    <Fact>
    Public Sub 給付情報個別更新_shows_each_member_s_values_under_their_columns()
        TestProgram.Start()
        Const household As Long = 999237003
        Dim screen = OpenHousehold(household)
        Try
            Dim grid = screen.dgvFamilyInfo
            Assert.Equal(grid.ColumnCount, grid.Rows(1).Cells.Count)
            Assert.Equal("ｼｹﾝ ﾊﾅｺ", grid(screen.colカナ氏名.Index, 1).Value)
            Assert.Equal("S55.5.1", grid(screen.col生年月日.Index, 1).Value)
            Assert.InRange(CInt(grid(screen.col年齢.Index, 1).Value), Date.Today.Year - 1981, Date.Today.Year - 1980)
            Assert.Equal("日本人", grid(screen.col住民区分.Index, 1).Value)
        Finally
            screen.Dispose()
            RemoveHousehold(household)
        End Try
    End Sub

End Class
