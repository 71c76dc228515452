' The print path of mdlACPrin: 申請書印刷 (frm申請書印刷) writes one household's rows into the print
' database, and 交付通知書印刷 (frm交付決定書印刷) selects the households of one option. Both run on
' the seeded database (db/setup.sh) through the screens' own steps.
Imports System.Reflection

Public Class PrintTests

    ' What Sub Main sets up before any screen, with the base date the expected rows are reckoned from.
    Private Shared Sub OpenProgramDatabase()
        TestProgram.Start()
        mdlメイン.gDATE_DATUM = New Date(2026, 4, 1)
    End Sub

    ' The print database in the program's folder, where CIni情報 reads kyuufu.ini and the screens
    ' copy 給付金印刷.org.
    Private Shared Function PrintDatabase() As String
        Dim ini As String = CStr(GetType(CIni情報).GetField("mstrIni", Flags).GetValue(New CIni情報()))
        Return ini.Substring(0, ini.LastIndexOf("\"c) + 1) & "給付金印刷.mdb"
    End Function

    ' The rows of a table of the print database that the last run filled.
    Private Shared Function PrintRows(ByVal sql As String) As List(Of Dictionary(Of String, String))
        Dim con As New ADODB.Connection
        con.Open(mdlACPrin.cProvMdb & PrintDatabase() & ";")
        Dim rows As New List(Of Dictionary(Of String, String))
        Dim rs As ADODB.Recordset = con.Execute(sql)
        Do Until rs.EOF
            Dim row As New Dictionary(Of String, String)
            For i As Integer = 0 To rs.Fields.Count - 1
                row(rs.Fields(i).Name) = CStr(CDB.NullToSpace(rs.Fields(i).Value))
            Next
            rows.Add(row)
            rs.MoveNext()
        Loop
        con.Close()
        Return rows
    End Function

    <Fact>
    Public Sub 申請書印刷_writes_the_rows_of_one_household_into_the_print_database()
        OpenProgramDatabase()
        Using form As New frm申請書印刷()
            ' 再発行 of household 1001: its barcode, the settings Load would read.
            form.pバーコード = "1001"
            SetField(form, "PMaxCnt", 15)
            SetField(form, "DaihyoCnt", 1)
            SetField(form, "d発送日", New Date(2026, 5, 1))
            Assert.True(CBool(CallPrivate(form, "GetPrintData2")))
            CallPrivate(form, "MakePrintData2")
            Assert.True(CBool(CallPrivate(form, "SetPrintData", "1", "確認書", 0)))
        End Using

        Dim settings = PrintRows("SELECT Set1, Set2 FROM 設定")
        Assert.Equal("確認書", settings.Single()("Set2"))
        Dim row = PrintRows("SELECT * FROM 申請書").Single()
        Assert.Equal("1001", row("照会番号"))
        Assert.Equal("100-0001", row("郵便番号"))
        Assert.Equal("10000011-1-1", row("カスタマーバーコード"))
        ' The representative first, then the other members in display order.
        Assert.Equal("給付　太郎", row("氏名1"))
        Assert.Equal("給付　花子", row("氏名2"))
        Assert.Equal("2", row("給付対象数"))
        ' The household's own total, on a one-page application as on a longer one.
        Assert.Equal("45,000円", row("給付額計"))
        Assert.Equal("給付　太郎", row("送付氏名1"))
    End Sub

    ' 申請書印刷 of household 1001 in the layout of a municipality, with intPerPage members a page,
    ' through the steps 印刷 takes; returns what SetPrintData gives.
    Private Shared Function printApplication(ByVal form As frm申請書印刷, ByVal strTown As String, ByVal intPerPage As Integer) As Boolean
        Dim town As ValueType = CType(Field(form, "dJititaiData"), ValueType)
        town.GetType().GetField("市区町村名", Flags).SetValue(town, strTown)
        SetField(form, "dJititaiData", town)
        form.pバーコード = "1001"
        SetField(form, "PMaxCnt", intPerPage)
        SetField(form, "DaihyoCnt", 1)
        SetField(form, "d発送日", New Date(2026, 5, 1))
        Assert.True(CBool(CallPrivate(form, "GetPrintData2")))
        CallPrivate(form, "MakePrintData2")
        Return CBool(CallPrivate(form, "SetPrintData", "1", "確認書", 0))
    End Function

    ' A household longer than one form, in the layout whose continuation pages have their own
    ' statement (pelmemex): a member named with an apostrophe is written on the second page.
    <Fact>
    Public Sub 申請書印刷_writes_a_continuation_page_for_a_name_with_an_apostrophe()
        OpenProgramDatabase()
        Dim people As String = gobjDBRelate.TableRecipient("個人情報")
        Execute("INSERT INTO " & people & " ([個人番号],[世帯コード],[本世帯コード],[バーコード],[漢字氏名],[カナ氏名],[性別],[生年月日],[続柄コード],[続柄名],[住民区分],[定額給付額区分],[臨給表示順])" &
                " VALUES (100011,1001,1001,'1001','オニール　D''Arcy','ｵﾆｰﾙ ﾀﾞｰｼｰ','1','1985-03-03','4','子','0','1','03');")
        Try
            ' Shown as the menu shows it, so that a failure's message box is answered.
            DataLinkTests.Use(New frm申請書印刷(), Sub(form) Assert.True(printApplication(form, "pelmemex", 1)))
        Finally
            Execute("DELETE FROM " & people & " WHERE [個人番号]=100011;")
        End Try

        Assert.Contains(PrintRows("SELECT 氏名2 FROM 申請書"), Function(row) row("氏名2") = "オニール　D'Arcy")
    End Sub

    ' A household that fits one form (1001) in the layout of ixvezo, whose single-page row ends
    ' with the account type in 記号番号 (empty here: 1001 has no account yet): the row is written.
    <Fact>
    Public Sub 申請書印刷_writes_the_single_page_row_of_an_ixvezo_household()
        OpenProgramDatabase()
        File.Delete(PrintDatabase())
        ' Shown as the menu shows it, so that a failure's message box is answered.
        DataLinkTests.Use(New frm申請書印刷(), Sub(form) printApplication(form, "ixvezo", 15))

        Assert.Contains(PrintRows("SELECT 照会番号, 記号番号 FROM 申請書"),
                        Function(row) row("照会番号") = "1001" AndAlso row("記号番号") = "")
    End Sub

    ' 印刷 with no reception state chosen is refused (出力対象（受付状況）が選択されていません) before
    ' anything is written; with 未申請者分 chosen the same screen prints the households sent an
    ' application (1001). 発行履歴を残さない keeps the households' rows as they are; every box (the
    ' refusal, Access not reached) is answered with OK.
    <Fact>
    Public Sub 申請書印刷_prints_only_once_a_reception_state_is_chosen()
        TestProgram.Start()
        File.Delete(PrintDatabase())
        DataLinkTests.Use(New frm申請書印刷(),
                          Sub(screen)
                              screen.cmdPrint.PerformClick()
                              Assert.False(File.Exists(PrintDatabase()))
                              screen.chk1_4.Checked = True
                              screen.chkSupplessHist.Checked = True
                              screen.cmdPrint.PerformClick()
                          End Sub)

        Assert.Contains(PrintRows("SELECT * FROM 申請書"), Function(row) row("照会番号") = "1001")
    End Sub

    <Fact>
    Public Sub 交付通知書印刷_selects_the_households_with_account_data_examined_in_the_period()
        OpenProgramDatabase()
        Using form As New frm交付決定書印刷()
            ' 口座情報入力済み, 審査済み日 from 2026-02-01 to 2026-02-28, 振込支給, 交付決定通知.
            form.chk1_1.Checked = True
            form.optType2_1.Checked = True
            form.optType1.Checked = True
            SetField(form, "d開始日", New Date(2026, 2, 1))
            SetField(form, "d終了日", New Date(2026, 2, 28))
            SetField(form, "d発送日", New Date(2026, 5, 1))
            SetField(form, "dレイアウト", 1)
            SetField(form, "d支給", 0)
            SetField(form, "pバーコード", "")
            Assert.True(CBool(CallPrivate(form, "GetPrintData")))
            CallPrivate(form, "MakePrintData")
            Assert.True(CBool(CallPrivate(form, "SetPrintData", "1", "交付決定通知書")))
        End Using

        ' Household 1003 (state 6, examined 2026-02-04); 1001 and 1002 have no account data.
        Dim row = PrintRows("SELECT * FROM 交付通知書").Single()
        Assert.Equal("1003", row("照会番号"))
        Assert.Equal("例示　三郎", row("送付氏名1"))
    End Sub

    ' Opened from 個別受付 for household 1005, paid to its ゆうちょ account (支給方法区分 2): テスト出力
    ' as PDF data (no dispatch date is recorded) prints its account, as 振込支給 does for a period.
    <Fact>
    Public Sub 交付通知書印刷_of_one_yucho_household_prints_its_account()
        OpenProgramDatabase()
        DataLinkTests.Use(New frm交付決定書印刷() With {.pバーコード = "1005", .p国籍区分 = "0", .p支給区分 = 2},
                          Sub(screen)
                              screen.txt発送日.Text = C日付.和暦変換(New Date(2026, 5, 1), "gy年M月d日")
                              screen.txt振込予定日.Text = C日付.和暦変換(Now.AddDays(30), "gy年M月d日")
                              screen.chkPDF.Checked = True
                              screen.cmdTest.PerformClick()
                          End Sub)

        Dim row = PrintRows("SELECT * FROM 交付通知書").Single()
        Assert.Equal("1005", row("照会番号"))
        Assert.Equal("12345671", row("口座番号"))
    End Sub

    ' Opened from 個別受付 for household 1005 with 支給区分 4, which the screen takes as 全て
    ' (optType4): the 交付決定通知 of the seeded municipality has no form for it, so 印刷 prints
    ' nothing and records no dispatch date (支給通知書発送日) for the household.
    <Fact>
    Public Sub 交付通知書印刷_of_a_benefit_option_without_a_form_records_no_dispatch_date()
        OpenProgramDatabase()
        Dim payments As String = gobjDBRelate.TableAccept("定額給付情報")
        Dim where As String = " WHERE [種別コード]=0 AND [世帯コード]=1005"
        Try
            DataLinkTests.Use(New frm交付決定書印刷() With {.pバーコード = "1005", .p国籍区分 = "0", .p支給区分 = 4},
                              Sub(screen)
                                  screen.optType1_2.Checked = True
                                  screen.txt発送日.Text = C日付.和暦変換(New Date(2026, 5, 1), "gy年M月d日")
                                  screen.txt振込予定日.Text = C日付.和暦変換(Now.AddDays(30), "gy年M月d日")
                                  screen.cmdPrint.PerformClick()
                                  Assert.True(screen.optType4.Checked)
                              End Sub)

            Assert.Equal(0, CInt(ReadValue("SELECT COUNT(*) FROM " & payments & where & " AND [支給通知書発送日] IS NOT NULL;")))
        Finally
            Execute("UPDATE " & payments & " SET [支給通知書発送日]=NULL" & where & ";")
        End Try
    End Sub

End Class
