Imports System.Reflection
Imports System.Text

' 振込データ出力 (frm振込データ出力) through the steps that its データ出力 button (cmdSave)
' runs after its input checks and confirmation: GetFileDataNew, PutFileDataNew and SetFurikomiDate,
' against the PostgreSQL database that kyuufu.ini names. The tests add their own households
' (世帯コード 999130001 and 999130002, 口座情報登録日 2032-01-13) and remove them afterwards; the
' header comes from the seed's 自治体 rows (keys 11 to 20) and the bank from its 銀行マスタ.
Public Class 振込データ出力Tests
    Implements IDisposable

    Private Const FAMILY As Long = 999130001
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Private ReadOnly mForm As frm振込データ出力

    Public Sub New()
        TestProgram.Start()
        removeHouseholds()
        mForm = New frm振込データ出力()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mForm.Dispose()
        removeHouseholds()
    End Sub

    Private Sub removeHouseholds()
        Dim strWhere As String = " WHERE [世帯コード] BETWEEN " & FAMILY & " AND " & (FAMILY + 1) & ";"
        For Each table As String In New String() {"受付処理履歴_給付情報", "振込情報", "定額給付情報"}
            execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & strWhere)
        Next
    End Sub

    ' A household ready to pay (状態フラグ 6) with its account, as the account screens store it.
    Private Sub addHousehold(ByVal lngFamily As Long, ByVal intAmount As Integer, ByVal strAccount As String)
        execute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") &
                "([種別コード],[国籍区分],[世帯コード],[支給番号],[世帯人数],[代表者番号],[バーコード],[状態フラグ],[口座情報登録日],[給付方法],[給付額計])" &
                "VALUES(0,0," & lngFamily & "," & lngFamily & ",1," & lngFamily & ",'" & lngFamily & "0',6,'2032-01-13','1'," & intAmount & ");")
        execute("INSERT INTO " & gobjDBRelate.TableAccept("振込情報") &
                "([種別コード],[国籍区分],[世帯コード],[支給方法区分],[金融機関区分],[金融機関コード],[支店コード],[口座種類コード],[口座番号],[口座名義人カナ],[削除フラグ])" &
                "VALUES(0,0," & lngFamily & "," & strAccount & ",'0');")
    End Sub

    ' What cmdSave_Click takes from the screen before it calls GetFileDataNew.
    Private Sub setInputs(ByVal dtmFrom As Date, ByVal dtmTo As Date)
        mForm.optType2_2.Checked = True
        setField("Furikomibi", New Date(2032, 1, 20))
        setField("d開始日", dtmFrom)
        setField("d終了日", dtmTo)
        setField("dMaxDataCnt", 100000)
    End Sub

    Private Sub setField(ByVal name As String, ByVal value As Object)
        GetType(frm振込データ出力).GetField(name, Flags).SetValue(mForm, value)
    End Sub

    Private Function getField(ByVal name As String) As Object
        Return GetType(frm振込データ出力).GetField(name, Flags).GetValue(mForm)
    End Function

    Private Function callStep(ByVal name As String) As Object
        Return GetType(frm振込データ出力).GetMethod(name, Flags).Invoke(mForm, Nothing)
    End Function

    Private Function household(ByVal lngFamily As Long) As String
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect("SELECT [状態フラグ], [振込み日] FROM " & gobjDBRelate.TableAccept("定額給付情報") &
                                    " WHERE [種別コード] = 0 AND [世帯コード] = " & lngFamily & ";", rs), gobjDB.エラー内容)
        Try
            Return rs.Fields(0).Value & " " & CDate(rs.Fields(1).Value).ToString("yyyy/MM/dd")
        Finally
            rs.Close()
        End Try
    End Function

    ' A bank account (当座) and a Japan Post account, both registered on 2032-01-13; the two steps
    ' of cmdSave_Click that read them and write the transfer file.
    Private Sub writeFileOfTwoHouseholds()
        addHousehold(FAMILY, 15000, "'1','0',3,1,'1',12345,'ﾃｽﾄ ｲﾁ'")
        addHousehold(FAMILY + 1, 30000, "'2','1',9900,10130,NULL,87654321,'ﾃｽﾄ ﾆ'")
        setInputs(New Date(2032, 1, 13), New Date(2032, 1, 13))
        Assert.True(CBool(callStep("GetFileDataNew")), CStr(getField("ErrorMSG")))
        Assert.True(CBool(callStep("PutFileDataNew")), CStr(getField("ErrorMSG")) & getField("mstrエラー内容"))
    End Sub

    <Fact>
    Public Sub データ出力_writes_the_transfer_file_of_two_households_and_marks_them()
        writeFileOfTwoHouseholds()

        ' Header (委託者, 振込依頼人名, transfer date MMdd, the paying bank and account), the Japan Post
        ' account (pass 0) before the bank account (pass 1), trailer (count, total) and end record.
        Dim expected As String() = {
            "1" & "21" & "0" & "0000000001" & "ﾐﾎﾝｼ".PadRight(40) & "0120" & "0001" & "ﾐﾎﾝｷﾞﾝｺｳ".PadRight(15) &
                "001" & "ﾎﾝﾃﾝ".PadRight(15) & "1" & "1234567" & Space(17),
            "2" & "9900" & "ﾕｳﾁﾖｷﾞﾝｺｳ" & Space(6) & "013" & Space(20) & "8765432" & "ﾃｽﾄ ﾆ".PadRight(30) &
                "0000030000" & Space(30),
            "2" & "0003" & "ﾐﾎﾝｼﾝｷﾝ".PadRight(15) & "001" & "ﾎﾝﾃﾝ".PadRight(15) & Space(4) & "2" & "0012345" &
                "ﾃｽﾄ ｲﾁ".PadRight(30) & "0000015000" & Space(30),
            "8" & "000002" & "000000045000" & Space(101),
            "9" & Space(119)}
        Dim bytes As Byte() = File.ReadAllBytes(CStr(getField("dTempFile")))
        Dim text As String = Encoding.GetEncoding("shift_jis").GetString(bytes)
        Assert.Equal(String.Join(vbCrLf, expected) & vbCrLf, text)
        Assert.Equal(5 * 122, bytes.Length)

        callStep("SetFurikomiDate")
        Assert.Equal("7 2032/01/20", household(FAMILY))
        Assert.Equal("7 2032/01/20", household(FAMILY + 1))
    End Sub

    <Fact>
    Public Sub 振込依頼書_lists_the_transfers_of_the_file_with_their_totals()
        writeFileOfTwoHouseholds()

        Assert.True(CBool(callStep("PutExcelData2")), CStr(getField("ErrorMSG")))

        Using book As New ExcelCreator.XlsCreator
            book.OpenBook(CStr(getField("dTempName")), "")
            Dim cells As Func(Of String, String) = Function(names) String.Join("|", names.Split(" "c).Select(Function(n) book.Cell(n).Str))
            Assert.Equal("見本銀行本店　御中|1　枚中　1　枚目|1月20日|福祉課|ﾐﾎﾝｼ", cells("A2 H2 B3 B4 B5"))
            ' Row 8 the Japan Post account (no bank names in pass 0), row 10 the bank account; the
            ' names as the file holds them (30 characters).
            Assert.Equal("1|9900|10130|||貯蓄|87654321|" & "ﾃｽﾄ ﾆ".PadRight(30) & "|30000|1", cells("A8 B8 C8 D8 E8 F8 G8 H8 I8 J8"))
            Assert.Equal("2|0003|001|見本信用金庫|本店|当座|0012345|" & "ﾃｽﾄ ｲﾁ".PadRight(30) & "|15000|2", cells("A10 B10 C10 D10 E10 F10 G10 H10 I10 J10"))
            Assert.Equal("2件|45000|2件|45000", cells("H38 I38 H39 I39"))
            book.CloseBook(False)
        End Using
    End Sub

    <Fact>
    Public Sub データ出力_with_nothing_to_pay_gives_the_screens_message()
        addHousehold(FAMILY, 15000, "'1','0',3,1,'1',12345,'ﾃｽﾄ ｲﾁ'")
        setInputs(New Date(2032, 1, 12), New Date(2032, 1, 12))

        Assert.False(CBool(callStep("GetFileDataNew")))
        Assert.Equal("該当する振込情報がありませんでした", CStr(getField("ErrorMSG")))
        Assert.Equal("", CStr(getField("mstrエラー内容")))
    End Sub

End Class
