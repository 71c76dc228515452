' The print and list screens of the 帳票出力 tab: 受付状況一覧印刷 (frm受付状況印刷) counts the
' households of the chosen states per day of the period, and refuses a selection that finds none
' with its own message; 宛名ラベル印刷 (frm宛名ラベル印刷) writes the municipality's label into the print
' database and makes the label printer the default through WMI. They run on the seeded database
' (db/setup.sh) through the screens' own steps. The others are opened as the main menu opens them
' and driven through their own controls: 宛名ラベル印刷's application label, which names no household
' there, is refused with the screen's message; 支給状況印刷 and 審査済一覧印刷 fill a
' workbook, 申請勧奨通知書, 返金依頼書 and 返金受領書 fill the print database. The 返金
' notices stamp their sent date on the seeded households 1007 and 1008, which the tests put back.
Imports System.Reflection
Imports System.Windows.Forms

Public Class PrintListTests

    ' 受付状況一覧 of the households (世帯, 全庁分) from 2026-01-15 to 2026-02-03, with the states
    ' the boxes select; returns the screen after GetPrintData (and SetPrintData when it succeeded).
    Private Shared Function Select受付状況(ByVal form As frm受付状況印刷, ByVal personMode As Integer, ByVal ParamArray boxes() As System.Windows.Forms.CheckBox) As Boolean
        form.chk2_1.Checked = True
        form.chk2_2.Checked = False
        For Each box As System.Windows.Forms.CheckBox In boxes
            box.Checked = True
        Next
        SetField(form, "dDMode", personMode)
        SetField(form, "dPlace", "00")
        SetField(form, "d開始日", New Date(2026, 1, 15))
        SetField(form, "d終了日", New Date(2026, 2, 3))
        Dim found As Boolean = CBool(CallPrivate(form, "GetPrintData"))
        If found Then CallPrivate(form, "SetPrintData")
        Return found
    End Function

    ' One count of the per-day table, e.g. Day(form, 0, "Hassou").
    Private Shared Function Day(ByVal form As Object, ByVal index As Integer, ByVal name As String) As Long
        Dim row As Object = CType(Field(form, "dPrintData"), Array).GetValue(index)
        Return CLng(row.GetType().GetField(name, Flags).GetValue(row))
    End Function

    ' Shows the screen as the main menu does and runs the steps, answering each box that opens
    ' meanwhile (a message box with OK, a MessageDialog question with No); returns their texts.
    Private Shared Function Answered(Of T As Form)(ByVal screen As T, ByVal steps As Action(Of T)) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If box Is screen OrElse Not box.Modal OrElse Not box.Visible Then Continue For
                                       If TypeOf box Is MessageDialog Then
                                           texts.Add(DirectCast(box, MessageDialog).MessageText)
                                           Dim button As Button = CType(Field(box, "ButtonCancel"), Button)
                                           If Not button.Visible Then button = CType(Field(box, "ButtonOK"), Button)
                                           GetType(MessageDialog).GetMethod("actionButtonClick", Flags).Invoke(box, {button})
                                       Else
                                           texts.Add(CStr(Field(box, "msgbox_text")))
                                           box.DialogResult = DialogResult.OK
                                       End If
                                   Next
                               End Sub
        timer.Start()
        Try
            screen.Show()
            Application.DoEvents()
            steps(screen)
        Finally
            timer.Stop()
            timer.Dispose()
            screen.Close()
        End Try
        Return texts
    End Function

    ' A date as the screens' date boxes take it.
    Private Shared Function 和暦(ByVal value As Date) As String
        Return C日付.和暦変換(value, "gy年M月d日")
    End Function

    ' The program's folder, where the screens find Xls\ and PRTTEMP\.
    Private Shared Function ProgramFolder() As String
        Return New ApplicationServices.ApplicationBase().Info.DirectoryPath
    End Function

    ' The first sheet of the workbook that the screen filled (its dTempName in PRTTEMP).
    Private Shared Function Sheet(ByVal screen As Form) As NPOI.SS.UserModel.ISheet
        Using stream As New FileStream(CStr(Field(screen, "dTempName")), FileMode.Open, FileAccess.Read)
            Return New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheetAt(0)
        End Using
    End Function

    ' The 照会番号 of the rows that the screen wrote into the print database (its wMDB).
    Private Shared Function PrintDatabase(ByVal screen As Form) As List(Of String)
        Dim con As New ADODB.Connection
        con.Open(mdlACPrin.cProvMdb & CStr(Field(screen, "wMDB")) & ".mdb;")
        Dim rows As New List(Of String)
        Dim rs As ADODB.Recordset = con.Execute("SELECT 照会番号 FROM 申請書")
        Do Until rs.EOF
            rows.Add(CStr(rs.Fields(0).Value))
            rs.MoveNext()
        Loop
        con.Close()
        Return rows
    End Function

    ' Runs a 返金 notice for the one seeded household in its state (sent 2026-05-01) and returns the
    ' households printed and the sent date stamped; the stamp and its history rows are put back.
    Private Shared Function 返金通知(ByVal screen As Form, ByVal family As Long, ByVal column As String) As Tuple(Of List(Of String), Object)
        Dim printed As List(Of String) = Nothing
        Dim where As String = " WHERE [世帯コード]=" & family
        Try
            Answered(screen, Sub(s)
                                 s.Controls.Find("txt発送日", True)(0).Text = 和暦(New Date(2026, 5, 1))
                                 CType(s.Controls.Find("chk1_4", True)(0), CheckBox).Checked = True
                                 CType(s.Controls.Find("cmdPrint", True)(0), Button).PerformClick()
                                 printed = PrintDatabase(s)
                             End Sub)
            Return Tuple.Create(printed, ReadValue("SELECT [" & column & "] FROM " & gobjDBRelate.TableAccept("定額給付情報") & where))
        Finally
            Execute("DELETE FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & where & " AND [" & column & "] IS NOT NULL")
            Execute("UPDATE " & gobjDBRelate.TableAccept("定額給付情報") & " SET [" & column & "]=NULL" & where)
        End Try
    End Function

    <Fact>
    Public Sub 受付状況一覧_counts_the_sent_and_accepted_households_per_day()
        TestProgram.Start()
        Using form As New frm受付状況印刷()
            Assert.True(Select受付状況(form, 0, form.chk1_1, form.chk1_3), CStr(Field(form, "ErrorMSG")))
            ' One row per day of the period; 1001, 1002 and 1003 were sent on the first day,
            ' 1002 was accepted on 2026-02-02 and 1003 on 2026-02-03.
            Assert.Equal(20, CType(Field(form, "dPrintData"), Array).Length)
            Assert.Equal(3L, Day(form, 0, "Hassou"))
            Assert.Equal(0L, Day(form, 0, "Uketuke"))
            Assert.Equal(1L, Day(form, 18, "Uketuke"))
            Assert.Equal(1L, Day(form, 19, "Uketuke"))
            Assert.Equal(0L, Day(form, 1, "Hassou"))
        End Using
    End Sub

    <Fact>
    Public Sub 受付状況一覧_in_persons_counts_the_members_of_the_households()
        TestProgram.Start()
        Using form As New frm受付状況印刷()
            Assert.True(Select受付状況(form, 1, form.chk1_1))
            ' 2 + 1 + 2 members.
            Assert.Equal(5L, Day(form, 0, "Hassou"))
        End Using
    End Sub

    <Fact>
    Public Sub 受付状況一覧_refuses_a_state_that_no_household_is_in()
        TestProgram.Start()
        Using form As New frm受付状況印刷()
            ' No household of the seed has a refund (返金対象).
            Assert.False(Select受付状況(form, 0, form.chk1_10))
            Assert.Equal("該当する受付状況情報がありませんでした", CStr(Field(form, "ErrorMSG")))
        End Using
    End Sub

    <Fact>
    Public Sub 宛名ラベル_writes_the_municipality_label_into_the_print_database()
        TestProgram.Start()
        Using form As New frm宛名ラベル印刷()
            form.pラベル種類 = "2"
            Assert.True(CBool(CallPrivate(form, "GetPrintData")))
            Assert.True(CBool(CallPrivate(form, "SetPrintData", "1", "atena_sheet_s")))
            Dim mdb As String = CStr(Field(form, "wMDB")) & ".mdb"
            Dim con As New ADODB.Connection
            con.Open(mdlACPrin.cProvMdb & mdb & ";")
            Dim rs As ADODB.Recordset = con.Execute("SELECT 郵便番号, 住所1, 送付氏名1 FROM 申請書")
            ' 43/81 postal code, 43/82 address, 43/5 contact of the seed.
            Assert.Equal("100-0000", CStr(rs.Fields("郵便番号").Value))
            Assert.Equal("見本市本町一丁目1番地", CStr(rs.Fields("住所1").Value))
            Assert.Equal("見本市役所　福祉課　給付金担当", CStr(rs.Fields("送付氏名1").Value))
            rs.MoveNext()
            Assert.True(rs.EOF)
            con.Close()
        End Using
    End Sub

    <Fact>
    Public Sub 宛名ラベル_reports_that_the_application_label_names_no_household()
        TestProgram.Start()
        Dim shown = Answered(New frm宛名ラベル印刷(), Sub(screen)
                                                      screen.chk申請.Checked = True
                                                      screen.cmdPrint.PerformClick()
                                                  End Sub)
        Assert.Equal({"該当する給付情報が取得できませんでした"}, shown.ToArray())
    End Sub

    <Fact>
    Public Sub 宛名ラベル_after_the_municipality_label_prints_the_application_label_asked_for()
        TestProgram.Start()
        ' On one screen opened as the main menu opens it, the municipality label is printed, then
        ' its box is unchecked, the application label ticked and the screen prints again.
        Dim shown = Answered(New frm宛名ラベル印刷(), Sub(screen)
                                                      screen.chk自治体.Checked = True
                                                      screen.cmdPrint.PerformClick()
                                                      screen.chk自治体.Checked = False
                                                      screen.chk申請.Checked = True
                                                      screen.cmdPrint.PerformClick()
                                                  End Sub)
        ' The municipality label goes as far as opening the print database, which no program opens
        ' here, so its message is that failure; the second print asks for the application label,
        ' which names no household there.
        Assert.Equal(2, shown.Count)
        Assert.NotEqual("該当する給付情報が取得できませんでした", shown(0))
        Assert.Equal("該当する給付情報が取得できませんでした", shown(1))
    End Sub

    <Fact>
    Public Sub 支給状況印刷_sums_the_accounts_entered_per_bank_branch()
        TestProgram.Start()
        ' The screen takes its template from Xls\ and fills it in PRTTEMP\ under Application.StartupPath,
        ' which in this process is the test runner's folder: both are made there for the run.
        Dim runner As String = Application.StartupPath
        Directory.CreateDirectory(Path.Combine(runner, "PRTTEMP"))
        Directory.CreateDirectory(Path.Combine(runner, "Xls"))
        File.Copy(Path.Combine(ProgramFolder(), "Xls", "支給状況総括表.xls"), Path.Combine(runner, "Xls", "支給状況総括表.xls"), True)
        Dim book As NPOI.SS.UserModel.ISheet = Nothing
        Dim shown As List(Of String)
        Try
            shown = Answered(New frm支給状況印刷(), Sub(screen)
                                                     ' 総括表 of the bank transfers, accounts entered in February 2026 (1003).
                                                     screen.txt日付開始.Text = 和暦(New Date(2026, 2, 1))
                                                     screen.txt日付終了.Text = 和暦(New Date(2026, 2, 28))
                                                     screen.optType2.Checked = True
                                                     screen.chk1_1.Checked = True
                                                     screen.chk1_1_1.Checked = True
                                                     screen.chk3_2.Checked = True
                                                     screen.cmdPrint.PerformClick()
                                                     book = Sheet(screen)
                                                 End Sub)
        Finally
            Directory.Delete(Path.Combine(runner, "PRTTEMP"), True)
            Directory.Delete(Path.Combine(runner, "Xls"), True)
        End Try
        Assert.Empty(shown)
        Assert.Equal("見本銀行", book.GetRow(6).GetCell(0).StringCellValue)
        Assert.Equal("駅前支店", book.GetRow(6).GetCell(1).StringCellValue)
        Assert.Equal(1.0, book.GetRow(6).GetCell(2).NumericCellValue)
        Assert.Equal(15000.0, book.GetRow(6).GetCell(3).NumericCellValue)
    End Sub

    <Fact>
    Public Sub 審査済一覧印刷_lists_the_household_checked_OK_on_the_day()
        TestProgram.Start()
        Dim book As NPOI.SS.UserModel.ISheet = Nothing
        Dim shown = Answered(New frm審査済一覧印刷(), Sub(screen)
                                                      screen.txt日付開始.Text = 和暦(New Date(2026, 4, 7))
                                                      screen.txt日付終了.Text = 和暦(New Date(2026, 4, 7))
                                                      screen.chk1_4.Checked = True
                                                      screen.cmdPrint.PerformClick()
                                                      book = Sheet(screen)
                                                  End Sub)
        Assert.Empty(shown)
        ' Household 1006 (state 5, 審査結果 0), its representative.
        Assert.Equal("1006", book.GetRow(5).GetCell(0).StringCellValue)
        Assert.Equal("審査　済子", book.GetRow(5).GetCell(2).StringCellValue)
    End Sub

    <Fact>
    Public Sub 申請勧奨通知書_prints_the_households_sent_an_application_in_the_period()
        TestProgram.Start()
        Dim printed As List(Of String) = Nothing
        ' Access is not reached (its message), and the sent date is not updated (No).
        Dim shown = Answered(New frm申請勧奨通知書(), Sub(screen)
                                                      screen.txt発送日.Text = 和暦(New Date(2026, 5, 1))
                                                      screen.txt日付開始.Text = 和暦(New Date(2026, 1, 15))
                                                      screen.txt日付終了.Text = 和暦(New Date(2026, 1, 15))
                                                      screen.chk1_4.Checked = True
                                                      screen.cmdPrint.PerformClick()
                                                      printed = PrintDatabase(screen)
                                                  End Sub)
        Assert.Equal("勧奨通知送付日を更新しますか？", shown.Last())
        ' 1001 is the one household still waiting for its application (state 1).
        Assert.Equal({"1001"}, printed.ToArray())
    End Sub

    <Fact>
    Public Sub 返金依頼書_prints_the_household_to_repay_and_stamps_its_sent_date()
        TestProgram.Start()
        Dim result = 返金通知(New frm返金依頼書(), 1007, "返金依頼書発送日")
        Assert.Equal({"1007"}, result.Item1.ToArray())
        Assert.Equal(New Date(2026, 5, 1), CDate(result.Item2))
    End Sub

    <Fact>
    Public Sub 返金受領書_prints_the_repaid_household_and_stamps_its_sent_date()
        TestProgram.Start()
        Dim result = 返金通知(New frm返金受領書(), 1008, "返金受領書発送日")
        Assert.Equal({"1008"}, result.Item1.ToArray())
        Assert.Equal(New Date(2026, 5, 1), CDate(result.Item2))
    End Sub

    ' With 1008 and 1000 more repaid households, 返金受領書 says it prints the first 1000 and reads
    ' no more than those.
    <Fact>
    Public Sub 返金受領書_reads_only_the_first_1000_households()
        TestProgram.Start()
        Execute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") & " (種別コード, 国籍区分, 世帯コード, 支給番号, 代表者番号, バーコード, 状態フラグ)" &
                " SELECT 0, 0, n, n, n, CAST(n AS varchar), 18 FROM generate_series(2001, 3000) AS n")
        Try
            Dim shown = Answered(New frm返金受領書(), Sub(screen)
                                                    screen.chk1_4.Checked = True
                                                    screen.chk2_1.Checked = True
                                                    Assert.True(CBool(CallPrivate(screen, "GetPrintData")))
                                                    Assert.Equal(1000, CType(Field(screen, "dKyuufuData"), Array).Length)
                                                End Sub)
            Assert.Equal("印刷対象世帯数が1000件を越えました。" & vbNewLine & "該当世帯の最初の1000件分を出力します。", shown.Single())
        Finally
            Execute("DELETE FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード] BETWEEN 2001 AND 3000")
        End Try
    End Sub

    <Fact>
    Public Sub 宛名ラベル_makes_only_an_installed_printer_the_default()
        ' The printers of the print stand-in, which WMI (Win32_Printer) lists.
        Dim list As String = Path.Combine(Printer.PrintSpool.Folder, "printers.txt")
        File.WriteAllLines(list, {"PRINTOUT", "LABEL"})
        Try
            Assert.True(mdlACPrin.SetDefaultPrinter("LABEL"))
            Assert.Equal("LABEL", Printer.Printers.DefaultPrinter)
            Assert.False(mdlACPrin.SetDefaultPrinter("NOPE"))
            Assert.Equal("LABEL", Printer.Printers.DefaultPrinter)
        Finally
            File.Delete(list)
            File.Delete(Path.Combine(Printer.PrintSpool.Folder, "default-printer.txt"))
        End Try
    End Sub

End Class
