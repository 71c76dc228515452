' Data linking and masters, through their screens against the database that kyuufu.ini names,
' with every message box answered by its first button:
' - ホストデータ取り込み (住基データ): a small register file, written by the test in the layout the
'   shipped settings give (項目名 Y1: each item's column is its 先頭), is written into 個人情報; a
'   line the checks refuse is reported and left out;
' - 多目的 (項目名登録), 詳細設定, 銀行マスタ (with 銀行検索) and 受付日一覧CSV: a change is saved and
'   read back through the program's own classes, then put back as it was.
Imports System.Windows.Forms

Public Class DataLinkTests

    ' Person numbers no earlier run used: base + 1, base + 2, ...
    Private Shared Function NewNumbers() As Long
        Return 800000000L + (Date.UtcNow.Ticks \ TimeSpan.TicksPerSecond Mod 10000000L) * 10L
    End Function

    ' One CSV line per person: each value goes to the column that the shipped setting of its item
    ' code names (属性５, 先頭); items the person does not give stay empty.
    Private Shared Function WriteRegister(ByVal people As List(Of Dictionary(Of String, String))) As String
        Dim settings As New Cホストデータ管理(Cホストデータ管理.取り込みデータ種別enum.住基データ)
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

    Private Shared Function Person(ByVal no As Long, ByVal name As String, ByVal sex As String,
                                   ByVal birth As String, ByVal relation As String) As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {
            {"001", no.ToString}, {"002", "0"}, {"106", (no \ 10L).ToString}, {"801", no.ToString("000000000000")},
            {"011", "取込　" & name}, {"012", "トリコミ　" & name}, {"013", sex}, {"014", birth},
            {"107", relation}, {"104", "見本市本町一丁目1番1号"}, {"201", "20000401"}, {"901", "1"},
            {"911", "0"}, {"931", "0"}}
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
    Private Structure Result
        Dim 正常件数 As String
        Dim エラー件数 As String
        Dim エラーメッセージ As String
    End Structure

    ' Shows the screen (Load and Shown run), then does the steps, while a timer answers each box
    ' the screens open with its first button; a save dialog is given the file name in saveAs.
    Private Shared Sub Use(Of T As Form)(ByVal screen As T, ByVal steps As Action(Of T), Optional ByVal saveAs As String = Nothing)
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

    ' Opens the import screen (Load and Shown read the shipped settings into the grid), points it
    ' at the file and presses 取り込み.
    Private Shared Function Import(ByVal file As String) As Result
        ' The import's log goes to Log under the program's folder (the runner's, here).
        Directory.CreateDirectory(Path.Combine(New ApplicationServices.ApplicationBase().Info.DirectoryPath, "Log"))
        Dim shown As New Result
        Use(New frmホストデータ取り込み(Cホストデータ管理.取り込みデータ種別enum.住基データ),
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

    ' 銀行マスタ's rows as a bank master file: one 種別 1 line per bank, one 種別 2 line per branch.
    Private Shared Function BankLines() As List(Of String)
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect("SELECT * FROM " & gobjDBRelate.TableAccept("銀行マスタ") & ";", rs), gobjDB.エラー内容)
        Dim banks As New List(Of String), branches As New List(Of String)
        Do While Not rs.EOF
            Dim f = Function(name As String) CStr(CDB.NullToSpace(rs.Fields(name).Value))
            Dim bank = String.Join(",", f("銀行コード"), "", f("銀行名カナ"), f("銀行名"), "1")
            If Not banks.Contains(bank) Then banks.Add(bank)
            branches.Add(String.Join(",", f("銀行コード"), f("支店コード"), f("支店名カナ"), f("支店名"), "2"))
            rs.MoveNext()
        Loop
        rs.Close()
        Return banks.Concat(branches).ToList()
    End Function

    <Fact>
    Public Sub 銀行マスタ_reads_a_bank_file_into_the_table_and_銀行検索_finds_the_new_bank()
        TestProgram.Start()
        Dim before = BankLines()
        Dim file As String = Path.Combine(Path.GetTempPath(), "bank_" & Guid.NewGuid().ToString("N") & ".txt")
        Dim sjis = Text.Encoding.GetEncoding("shift_jis")
        IO.File.WriteAllLines(file, before.Concat({"0098,,ﾃｽﾄｼﾝｷﾝ,試験信用金庫,1", "0098,001,ﾎﾝﾃﾝ,本店,2"}), sjis)
        Try
            Dim shown As Integer
            Use(New frm銀行マスタ(), Sub(screen)
                                     screen.txtReadFilePath.Text = file
                                     screen.btnReadFile.PerformClick()
                                     shown = screen.dgvShowData.Rows.Count
                                     screen.btnUpdateDB.PerformClick()
                                 End Sub)
            Assert.Equal(before.Where(Function(line) line.EndsWith(",2")).Count() + 1, shown)
            Dim found As String() = Nothing
            Use(New frm銀行検索(), Sub(screen)
                                   screen.txtNameKana.Text = "ﾃｽﾄ"
                                   screen.btnSearch.PerformClick()
                                   screen.btnSelect.PerformClick()
                                   found = TryCast(screen.Tag, String())
                               End Sub)
            Assert.Equal({"0098", "試験信用金庫"}, found)
        Finally
            ' Back to the rows it had, through the same import.
            IO.File.WriteAllLines(file, before, sjis)
            Dim master As New C銀行マスタ取込(gobjDBRelate.TableAccept("銀行マスタ"))
            master.ReadTextData(file)
            master.SaveDatabase(gobjDB)
            IO.File.Delete(file)
        End Try
        Assert.Equal(before.OrderBy(Function(line) line), BankLines().OrderBy(Function(line) line))
    End Sub

    <Fact>
    Public Sub 受付日一覧CSV_writes_one_line_per_accepted_household()
        TestProgram.Start()
        Dim file As String = Path.Combine(Path.GetTempPath(), "uketsuke_" & Guid.NewGuid().ToString("N") & ".csv")
        Use(New frm受付日一覧CSV(), Sub(screen)
                                    For i As Integer = 1 To 200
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

End Class
