' Data linking and masters, through their screens against the database that kyuufu.ini names,
' with every message box answered by its first button:
' - ホストデータ取り込み (住基データ): a small register file, written by the test in the layout the
'   shipped settings give (項目名 Y1: each item's column is its 先頭), is written into 個人情報; a
'   line the checks refuse is reported and left out; 異動データ取り込み (住基異動データ, Y2) changes a
'   registered person;
' - 多目的 (項目名登録), 詳細設定, 銀行マスタ (with 銀行検索) and 受付日一覧CSV: a change is saved and
'   read back through the program's own classes, then put back as it was.
Imports System.Windows.Forms

Public Class DataLinkTests

    ' Person numbers no earlier run or test used: base + 1, base + 2, ...
    Private Shared mLastNumbers As Long
    Friend Shared Function NewNumbers() As Long
        mLastNumbers = Math.Max(mLastNumbers + 10L, 800000000L + (Date.UtcNow.Ticks \ TimeSpan.TicksPerSecond Mod 10000000L) * 10L)
        Return mLastNumbers
    End Function

    ' One CSV line per person: each value goes to the column that the shipped setting of its item
    ' code names (属性５, 先頭); items the person does not give stay empty.
    Friend Shared Function WriteRegister(ByVal people As List(Of Dictionary(Of String, String)),
                                         Optional ByVal kind As Cホストデータ管理.取り込みデータ種別enum = Cホストデータ管理.取り込みデータ種別enum.住基データ) As String
        Dim settings As New Cホストデータ管理(kind)
        Assert.True(settings.取込項目検索(), settings.エラー内容)
        Dim columns As New Dictionary(Of String, Integer)
        For i As Integer = 0 To settings.取込項目件数 - 1
            If settings(i).先頭位置 <> "" Then columns(settings(i).項目CD) = CInt(settings(i).先頭位置)
        Next
        Dim lines As New List(Of String)
        For Each one In people
            Dim fields(columns.Values.Max() - 1) As String
            For Each code In columns.Keys
                fields(columns(code) - 1) = If(one.ContainsKey(code), one(code), "")
            Next
            lines.Add(String.Join(",", fields))
        Next
        Dim file As String = Path.Combine(Path.GetTempPath(), "host_" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, lines, Text.Encoding.UTF8)
        Return file
    End Function

    ' Person no belongs to household no \ 10, in the place no Mod 10 (臨給表示順 "01" the head).
    Friend Shared Function Person(ByVal no As Long, ByVal name As String, ByVal sex As String,
                                  ByVal birth As String, ByVal relation As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"001", no.ToString}, {"002", "0"}, {"106", (no \ 10L).ToString}, {"801", no.ToString("000000000000")},
            {"011", "取込　" & name}, {"012", "トリコミ　" & name}, {"013", sex}, {"014", birth},
            {"107", relation}, {"104", "見本市本町一丁目1番1号"}, {"201", "20000401"}, {"901", "1"},
            {"911", "0"}, {"931", "0"}, {"H01", (no Mod 10L).ToString("00")}}
    End Function

    ' The imported person, read back through the register's own search (Nothing when absent).
    Private Shared Function Row(ByVal no As Long) As C選挙人台帳管理.st選挙人台帳?
        Dim ledger As New C選挙人台帳管理 With {.国籍区分 = C選挙人台帳管理.国籍区分enum.日本人}
        Assert.True(ledger.台帳データ検索_個人番号指定(New String() {no.ToString}), ledger.エラー内容)
        Dim found As New C選挙人台帳管理.st選挙人台帳
        If ledger.台帳検索データ取得(found) Then Return Nothing
        Return found
    End Function

    ' What the reference screen showed at the end of an import.
    Friend Structure Result
        Dim 正常件数 As String
        Dim エラー件数 As String
        Dim エラーメッセージ As String
    End Structure

    ' Shows the screen (Load and Shown run), then does the steps, while a timer answers each box
    ' the screens open with its first button; a save dialog is given the file name in saveAs.
    Friend Shared Sub Use(Of T As Form)(ByVal screen As T, ByVal steps As Action(Of T), Optional ByVal saveAs As String = Nothing)
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If Not box.Modal Then Continue For
                                       Dim buttons = Controls(box).OfType(Of Button)()
                                       If saveAs IsNot Nothing AndAlso buttons.Any(Function(b) b.Text = "Save") Then
                                           Controls(box).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = saveAs
                                           buttons.First(Function(b) b.Text = "Save").PerformClick()
                                       Else
                                           box.Controls.OfType(Of Button)().First().PerformClick()
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            screen.Show()
            For i As Integer = 1 To 50
                Application.DoEvents()
            Next
            If Not screen.IsDisposed Then steps(screen)
        Finally
            timer.Stop()
            timer.Dispose()
            screen.Close()
        End Try
    End Sub

    ' Every control inside a form (Mono's file dialog keeps its name box below a panel).
    Private Shared Function Controls(ByVal parent As Control) As List(Of Control)
        Dim all As New List(Of Control)
        For Each child As Control In parent.Controls
            all.Add(child)
            all.AddRange(Controls(child))
        Next
        Return all
    End Function

    ' Opens the import screen as the main menu does (Load and Shown read the shipped settings into
    ' the grid), points it at the file and presses 取り込み.
    Friend Shared Function Import(ByVal file As String,
                                  Optional ByVal kind As Cホストデータ管理.取り込みデータ種別enum = Cホストデータ管理.取り込みデータ種別enum.住基データ) As Result
        Dim shown As New Result
        Use(New frmホストデータ取り込み(kind),
            Sub(screen)
                Assert.True(screen.cmd取り込み.Enabled, "the settings were not shown")
                screen.txtデータファイル.Text = file
                screen.optファイル形式_ＣＳＶ.Checked = True
                screen.opt文字コード_UTF.Checked = True
                screen.chk登録済みデータ削除.Checked = False
                screen.chk異常データ表示.Checked = True
                screen.cmd取り込み.PerformClick()
                Dim view = Application.OpenForms.OfType(Of frm取込データ参照)().Single()
                shown = New Result With {.正常件数 = view.lbl正常件数.Text, .エラー件数 = view.lblエラー件数.Text,
                                         .エラーメッセージ = view.エラーメッセージ()}
                view.Close()
            End Sub)
        IO.File.Delete(file)
        Return shown
    End Function

    <Fact>
    Public Sub ホストデータ取り込み_writes_the_two_people_of_a_register_file_into_個人情報()
        TestProgram.Start()
        Dim no As Long = NewNumbers()
        Dim shown = Import(WriteRegister(New List(Of Dictionary(Of String, String)) From {
            Person(no + 1, "一郎", "1", "19700401", "1"), Person(no + 2, "花子", "2", "19721115", "2")}))

        Assert.Equal("2", shown.正常件数)
        Assert.Equal("", shown.エラーメッセージ)
        Dim first = Row(no + 1)
        Dim second = Row(no + 2)
        Assert.True(first.HasValue AndAlso second.HasValue, "a person is missing from 個人情報")
        Assert.Equal("取込　一郎", first.Value.漢字氏名)
        Assert.Equal(New Date(1972, 11, 15), CDate(second.Value.生年月日))
        Assert.Equal("2", second.Value.性別)
        Assert.Equal((no \ 10L).ToString, second.Value.世帯コード)
        Assert.Equal("2", second.Value.続柄コード)
    End Sub

    <Fact>
    Public Sub ホストデータ取り込み_refuses_a_line_whose_birth_date_does_not_read_and_takes_the_rest()
        TestProgram.Start()
        Dim no As Long = NewNumbers()
        Dim shown = Import(WriteRegister(New List(Of Dictionary(Of String, String)) From {
            Person(no + 1, "三郎", "1", "19801345", "1"), Person(no + 2, "四郎", "1", "19800501", "4")}))

        Assert.Equal("1", shown.正常件数)
        Assert.Equal("1 (1)", shown.エラー件数)
        Assert.Contains("指定された日付形式と異なる日付データがあります。", shown.エラーメッセージ)
        Assert.False(Row(no + 1).HasValue, "the refused line was written")
        Assert.True(Row(no + 2).HasValue, "the good line was not written")
    End Sub

    <Fact>
    Public Sub 異動データ取り込み_changes_the_address_of_a_registered_person()
        TestProgram.Start()
        Dim no As Long = NewNumbers()
        Dim moved = Person(no + 1, "五郎", "1", "19650701", "1")
        Assert.Equal("1", Import(WriteRegister(New List(Of Dictionary(Of String, String)) From {moved})).正常件数)
        moved("104") = "見本市緑町9番9号"
        Dim shown = Import(WriteRegister(New List(Of Dictionary(Of String, String)) From {moved}, Cホストデータ管理.取り込みデータ種別enum.住基異動データ),
                           Cホストデータ管理.取り込みデータ種別enum.住基異動データ)

        Assert.Equal("1", shown.正常件数)
        Assert.Equal("", shown.エラーメッセージ)
        Dim found = Row(no + 1)
        Assert.Equal("見本市緑町9番9号", found.Value.現住所１)
        Assert.Equal(Date.Today, CDate(found.Value.修正日))
    End Sub

    <Fact>
    Public Sub 項目名登録_saves_a_code_row_added_to_a_category()
        TestProgram.Start()
        Dim codes As New C項目名管理
        Assert.True(codes.項目名検索("44"), codes.エラー内容)
        Dim before = Enumerable.Range(0, codes.項目名件数).Select(Function(i) codes(i)).ToArray()
        Try
            Use(New frm項目名登録(), Sub(screen)
                                     For i As Integer = 0 To screen.cbo種別.Items.Count - 1
                                         screen.cbo種別.SelectedIndex = i
                                         If CStr(screen.cbo種別.SelectedValue) = "44" Then Exit For
                                     Next
                                     Dim row As Integer = screen.elt項目名.MaxRows - 1
                                     screen.elt項目名(0, row).Value = "98"
                                     screen.elt項目名(1, row).Value = "試験会場"
                                     screen.cmd登録.PerformClick()
                                 End Sub)
            Assert.True(codes.項目名検索("44"), codes.エラー内容)
            Dim added = codes.項目名抽出データ検索("98")
            Assert.True(added >= 0, "the new code row was not saved")
            Assert.Equal("試験会場", codes(added).翻訳１)
            Assert.Equal(before.Length + 1, codes.項目名件数)
        Finally
            Assert.True(codes.項目名登録(before), codes.エラー内容)
        End Try
    End Sub

    <Fact>
    Public Sub 詳細設定_saves_a_changed_setting()
        TestProgram.Start()
        Dim stored As New C詳細設定管理
        Assert.True(stored.詳細設定検索(), stored.エラー内容)
        Dim before As String = stored.機能使用_受付
        Dim wanted As String = If(before = "1", "0", "1")
        Try
            Use(New frm詳細設定(), Sub(screen)
                                   screen.opt受付使用する.Checked = (wanted = "1")
                                   screen.opt受付使用しない.Checked = (wanted = "0")
                                   screen.cmd登録.PerformClick()
                               End Sub)
            Dim after As New C詳細設定管理
            Assert.True(after.詳細設定検索(), after.エラー内容)
            Assert.Equal(wanted, after.機能使用_受付)
        Finally
            stored.機能使用_受付 = before
            Assert.True(stored.詳細設定登録(), stored.エラー内容)
        End Try
    End Sub

    ' 銀行マスタ's rows, each as 銀行コード, 支店コード, 銀行名カナ, 支店名カナ, 銀行名, 支店名.
    Private Shared ReadOnly BankColumns As String() = {"銀行コード", "支店コード", "銀行名カナ", "支店名カナ", "銀行名", "支店名"}
    Private Shared Function BankRows() As List(Of String())
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect("SELECT " & String.Join(",", BankColumns) & " FROM " & gobjDBRelate.TableAccept("銀行マスタ") &
                                    " ORDER BY 銀行コード, 支店コード;", rs), gobjDB.エラー内容)
        Dim rows As New List(Of String())
        Do While Not rs.EOF
            rows.Add(BankColumns.Select(Function(name) CStr(CDB.NullToSpace(rs.Fields(name).Value))).ToArray())
            rs.MoveNext()
        Loop
        rs.Close()
        Return rows
    End Function

    ' Puts 銀行マスタ back to the rows it had (a bank file holds one name per bank, so not through the
    ' import): a connection of the test's own, as CDB opens it, values as parameters.
    Private Shared Sub PutBack(ByVal rows As List(Of String()))
        Dim table As String = gobjDBRelate.TableAccept("銀行マスタ")
        Dim cn As New ADODB.Connection
        cn.ConnectionString = "Provider=SQLOLEDB;Server=" & gobjIni情報.DB_Server & ";Database=" & gobjIni情報.DB_DatabaseU &
                              ";User ID=" & gobjIni情報.DB_User & ";Password=" & gobjIni情報.DB_Password & ";"
        cn.Open()
        cn.BeginTrans()
        cn.Execute("DELETE FROM " & table & ";")
        For Each branch In rows
            Dim insert As New ADODB.Command With {.ActiveConnection = cn,
                .CommandText = "INSERT INTO " & table & " (" & String.Join(",", BankColumns) & ") VALUES (?,?,?,?,?,?);"}
            For Each value In branch
                insert.Parameters.Append(insert.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 200, value))
            Next
            insert.Execute()
        Next
        cn.CommitTrans()
        cn.Close()
    End Sub

    <Fact>
    Public Sub 銀行マスタ_reads_a_bank_file_into_the_table_and_銀行検索_finds_the_new_bank()
        TestProgram.Start()
        Dim before = BankRows()
        ' A bank file: one 種別 1 line per bank (its first name), one 種別 2 line per branch.
        Dim lines = before.GroupBy(Function(branch) branch(0)).Select(Function(bank) String.Join(",", bank.Key, "", bank.First()(2), bank.First()(4), "1")).
                    Concat(before.Select(Function(branch) String.Join(",", branch(0), branch(1), branch(3), branch(5), "2"))).
                    Concat({"0098,,ﾃｽﾄｼﾝｷﾝ,試験信用金庫,1", "0098,001,ﾎﾝﾃﾝ,本店,2"})
        Dim file As String = Path.Combine(Path.GetTempPath(), "bank_" & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllLines(file, lines, Text.Encoding.GetEncoding("shift_jis"))
        Try
            Dim shown As Integer
            Use(New frm銀行マスタ(), Sub(screen)
                                     screen.txtReadFilePath.Text = file
                                     screen.btnReadFile.PerformClick()
                                     shown = screen.dgvShowData.Rows.Count
                                     screen.btnUpdateDB.PerformClick()
                                 End Sub)
            Assert.Equal(before.Count + 1, shown)
            Assert.Equal(before.Count + 1, BankRows().Count)
            Dim found As String() = Nothing
            Use(New frm銀行検索(), Sub(screen)
                                   screen.txtNameKana.Text = "ﾃｽﾄ"
                                   screen.btnSearch.PerformClick()
                                   screen.btnSelect.PerformClick()
                                   found = TryCast(screen.Tag, String())
                               End Sub)
            Assert.Equal({"0098", "試験信用金庫"}, found)
        Finally
            IO.File.Delete(file)
            PutBack(before)
        End Try
    End Sub

    <Fact>
    Public Sub 受付日一覧CSV_writes_one_line_per_accepted_household()
        TestProgram.Start()
        Dim file As String = Path.Combine(Path.GetTempPath(), "uketsuke_" & Guid.NewGuid().ToString("N") & ".csv")
        ' The screen closes itself once its worker has written the file.
        Use(New frm受付日一覧CSV(), Sub(screen)
                                    For i As Integer = 1 To 6000
                                        If screen.IsDisposed Then Exit For
                                        Application.DoEvents()
                                        Threading.Thread.Sleep(10)
                                    Next
                                End Sub, file)
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect("SELECT COUNT(*) AS 件数 FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE 受付日 IS NOT NULL;", rs), gobjDB.エラー内容)
        Dim accepted As Long = CLng(rs.Fields("件数").Value)
        rs.Close()
        Dim lines = IO.File.ReadAllLines(file)
        IO.File.Delete(file)
        Assert.Equal(accepted, CLng(lines.Length))
        Assert.All(lines, Sub(line) Assert.Matches("^[0-9]*,[0-9]{4}/[0-9]{2}/[0-9]{2},$", line))
    End Sub

    ' (受付日一覧CSV has its button only for one municipality's GOVERNMENT_NAME.)
    <Fact>
    Public Sub メインメニュー_opens_the_screens_of_data_linking_and_masters()
        TestProgram.Start()
        Dim seen As New List(Of String)
        Dim earlier = Application.OpenForms.Cast(Of Form)().ToList()
        Dim menu As frmメインメニュー = Nothing
        ' Each tick notes the screens the menu opened and answers or closes the newest modal form
        ' (a box's or dialog's first button is OK or Cancel).
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot menu AndAlso Not earlier.Contains(f)).ToList()
                                   For Each screen In open.OfType(Of frm受付系画面ベース)()
                                       If Not seen.Contains(screen.GetType().Name) Then seen.Add(screen.GetType().Name)
                                   Next
                                   Dim newest = open.LastOrDefault(Function(f) f.Modal)
                                   If TypeOf newest Is frm受付系画面ベース Then
                                       newest.Close()
                                   ElseIf newest IsNot Nothing Then
                                       Controls(newest).OfType(Of Button)().First().PerformClick()
                                   End If
                               End Sub
        timer.Start()
        Try
            menu = New frmメインメニュー()
            menu.Show()
            Application.DoEvents()
            For Each button In {menu.cmd項目名登録, menu.cmd住基口座データ取り込み, menu.cmdホストデータ取り込み, menu.cmd異動データ取り込み,
                                menu.cmd詳細設定, menu.cmd銀行マスタ}
                ' A button answers a click only on the menu page that is showing.
                menu.TabMenu.SelectedIndex = menu.TabMenu.TabPages.IndexOf(DirectCast(button.Parent, TabMainMenuPage))
                Assert.True(button.Visible AndAlso button.Enabled, button.Name & " cannot be pressed")
                button.PerformClick()
            Next
        Finally
            timer.Stop()
            timer.Dispose()
            If menu IsNot Nothing Then menu.Dispose()
        End Try
        Assert.Equal({"frm項目名登録", "frm口座情報取り込み", "frmホストデータ取り込み", "frm詳細設定", "frm銀行マスタ"}, seen)
    End Sub

    ' A household of mode 0 for the account imports: its barcode and 代表者番号 are its 世帯コード, one
    ' member, 15000 yen, in the given 状態フラグ with 審査結果 0.
    Private Shared Sub AddPayment(ByVal household As Long, ByVal state As Integer)
        Assert.True(gobjDB.DbExecute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") & " ([種別コード],[国籍区分],[世帯コード],[支給番号],[バーコード],[代表者番号],[状態フラグ],[審査結果],[世帯人数],[給付額計])" &
                                     " VALUES (0,0,?,?,?,?,?,0,1,15000);", 60, household, household, household.ToString, household, state), gobjDB.エラー内容)
    End Sub

    ' 口座データ取り込み (normal mode): an account file in the shipped XB/YB layout (照会番号 = the
    ' household's barcode, bank code, branch, 科目, number, ゆうちょ code, 記号, 番号, 名義人) for a
    ' household checked OK (999237011, 状態フラグ 5, 審査結果 0) and an accepted one (999237012, 4),
    ' both removed afterwards.
    <Fact>
    Public Sub 口座データ取り込み_gives_a_checked_household_its_account_and_refuses_one_in_another_state()
        TestProgram.Start()
        Dim households As Long() = {999237011, 999237012}
        Dim payments As String = gobjDBRelate.TableAccept("定額給付情報")
        AddPayment(households(0), 5)
        AddPayment(households(1), 4)
        Dim file As String = Path.Combine(Path.GetTempPath(), "kouza_" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, {"999237011,0001,001,1,1234567,,,,ﾃｽﾄ ｲﾁ", "999237012,0001,001,1,7654321,,,,ﾃｽﾄ ﾆ"}, Text.Encoding.UTF8)
        Dim message As String = Nothing
        Try
            Use(New frm口座情報取り込み(C選挙人台帳管理.国籍区分enum.日本人),
                Sub(screen)
                    screen.txtデータファイル.Text = file
                    screen.cmd取り込み.PerformClick()
                    Dim view = Application.OpenForms.OfType(Of frm取込データ参照)().Single()
                    message = view.エラーメッセージ()
                    view.Close()
                End Sub)
            Dim where As String = " WHERE [種別コード]=0 AND [世帯コード]="
            Assert.Equal(6, CInt(ReadValue("SELECT [状態フラグ] FROM " & payments & where & households(0) & ";")))
            Assert.Equal(Date.Today, CDate(ReadValue("SELECT [口座情報登録日] FROM " & payments & where & households(0) & ";")))
            Assert.Equal(1234567L, CLng(ReadValue("SELECT [口座番号] FROM " & gobjDBRelate.TableAccept("振込情報") & where & households(0) & ";")))
            Assert.Equal(4, CInt(ReadValue("SELECT [状態フラグ] FROM " & payments & where & households(1) & ";")))
            Assert.Null(ReadValue("SELECT [口座番号] FROM " & gobjDBRelate.TableAccept("振込情報") & where & households(1) & ";"))
            Assert.Contains("給付情報に未登録または審査状態以外のデータがあります。", message)
        Finally
            IO.File.Delete(file)
            For Each table In {"定額給付情報", "振込情報", "受付処理履歴_給付情報", "受付処理履歴_振込情報"}
                Execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & " WHERE [世帯コード] IN (" & String.Join(",", households) & ");")
            Next
        End Try
    End Sub

    ' 口座データ取り込み: a line that ends before its last column (the 名義人) takes no value from the
    ' line before it; both households are checked OK (状態フラグ 5) and removed afterwards.
    <Fact>
    Public Sub 口座データ取り込み_gives_a_short_line_no_holder_name_of_the_line_before()
        TestProgram.Start()
        Dim households As Long() = {999237021, 999237022}
        For Each one In households
            AddPayment(one, 5)
        Next
        Dim file As String = Path.Combine(Path.GetTempPath(), "kouza_" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, {"999237021,0001,001,1,1234567,,,,ﾃｽﾄ ｲﾁ", "999237022,0001,001,1,7654321"}, Text.Encoding.UTF8)
        Try
            Use(New frm口座情報取り込み(C選挙人台帳管理.国籍区分enum.日本人),
                Sub(screen)
                    screen.txtデータファイル.Text = file
                    screen.cmd取り込み.PerformClick()
                    Application.OpenForms.OfType(Of frm取込データ参照)().Single().Close()
                End Sub)
            Dim where As String = " FROM " & gobjDBRelate.TableAccept("振込情報") & " WHERE [種別コード]=0 AND [世帯コード]="
            Assert.Equal(7654321L, CLng(ReadValue("SELECT [口座番号]" & where & households(1) & ";")))
            Assert.Equal("", If(TryCast(ReadValue("SELECT [口座名義人カナ]" & where & households(1) & ";"), String), ""))
        Finally
            IO.File.Delete(file)
            For Each table In {"定額給付情報", "振込情報", "受付処理履歴_給付情報", "受付処理履歴_振込情報"}
                Execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & " WHERE [世帯コード] IN (" & String.Join(",", households) & ");")
            Next
        End Try
    End Sub

    ' 口座データ取り込み with 登録済みデータ削除: every stored account of the mode is deleted before the
    ' import, each with a 削除 history row (処理種別 2) under its own household (999237021 had one);
    ' the accounts and their history are put back afterwards.
    <Fact>
    Public Sub 口座データ取り込み_that_deletes_the_stored_accounts_writes_their_history_under_each_household()
        TestProgram.Start()
        Dim household As Long = 999237021
        Dim accounts As String = gobjDBRelate.TableAccept("振込情報")
        Dim history As String = gobjDBRelate.TableAccept("受付処理履歴_振込情報")
        Execute("CREATE TABLE " & gobjDBRelate.TableAccept("振込情報_保存") & " AS SELECT * FROM " & accounts & ";")
        Execute("CREATE TABLE " & gobjDBRelate.TableAccept("受付処理履歴_振込情報_保存") & " AS SELECT * FROM " & history & ";")
        AddPayment(household, 5)
        Assert.True(gobjDB.DbExecute("INSERT INTO " & accounts & " ([種別コード],[国籍区分],[世帯コード],[支給方法区分],[金融機関区分],[金融機関コード],[支店コード],[口座種類コード],[口座番号],[口座名義人カナ],[削除フラグ])" &
                                     " VALUES (0,0,?,'1','0',1,1,'1',7777777,'ﾃｽﾄ ｷｭｳ','0');", 60, household), gobjDB.エラー内容)
        Dim file As String = Path.Combine(Path.GetTempPath(), "kouza_" & Guid.NewGuid().ToString("N") & ".csv")
        IO.File.WriteAllLines(file, {household & ",0001,001,1,1234567,,,,ﾃｽﾄ ｼﾝ"}, Text.Encoding.UTF8)
        Try
            Use(New frm口座情報取り込み(C選挙人台帳管理.国籍区分enum.日本人),
                Sub(screen)
                    screen.txtデータファイル.Text = file
                    screen.chk登録済みデータ削除.Checked = True
                    screen.cmd取り込み.PerformClick()
                    Application.OpenForms.OfType(Of frm取込データ参照)().Single().Close()
                End Sub)
            Dim where As String = " WHERE [種別コード]=0 AND [世帯コード]=" & household
            Assert.Equal(1234567L, CLng(ReadValue("SELECT [口座番号] FROM " & accounts & where & ";")))
            Assert.Equal(1L, CLng(ReadValue("SELECT COUNT(*) FROM " & history & where & " AND [処理種別]=2;")))
        Finally
            IO.File.Delete(file)
            For Each table In {"振込情報", "受付処理履歴_振込情報"}
                Execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & ";")
                Execute("INSERT INTO " & gobjDBRelate.TableAccept(table) & " SELECT * FROM " & gobjDBRelate.TableAccept(table & "_保存") & ";")
                Execute("DROP TABLE " & gobjDBRelate.TableAccept(table & "_保存") & ";")
            Next
            For Each table In {"定額給付情報", "受付処理履歴_給付情報"}
                Execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & " WHERE [世帯コード]=" & household & ";")
            Next
        End Try
    End Sub

End Class
