' kyuufu.ini through CIni情報 (src/CIni.vb) and the customer barcode through mdlACPrin.CBar処理,
' both over the Windows DLL stand-ins of stubs/WinApi.
Imports System.Reflection

Public Class WinApiTests

    ' The file CIni情報 reads (the program's folder), in this machine's form.
    Private Shared Function IniPath() As String
        Dim f As FieldInfo = GetType(CIni情報).GetField("mstrIni", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return CStr(f.GetValue(New CIni情報())).Replace("\"c, Path.DirectorySeparatorChar)
    End Function

    ' Runs body with text as kyuufu.ini (no file for Nothing), then puts back what was there.
    Private Shared Sub WithIni(ByVal text As String, ByVal body As Action(Of String))
        Dim ini As String = IniPath()
        Dim saved As String = If(File.Exists(ini), File.ReadAllText(ini), Nothing)
        Try
            If text Is Nothing Then File.Delete(ini) Else File.WriteAllText(ini, text)
            body(ini)
        Finally
            If saved Is Nothing Then File.Delete(ini) Else File.WriteAllText(ini, saved)
        End Try
    End Sub

    <Fact>
    Public Sub 取得_reads_present_entries_and_gives_the_defaults_for_missing_ones()
        WithIni("[詳細設定]" & vbCrLf & "市情報 = 見本市 " & vbCrLf & "基盤連携=0" & vbCrLf &
                "[DB]" & vbCrLf & "Server=127.0.0.1" & vbCrLf & "DatabaseJ=jdb" & vbCrLf,
                Sub(ini)
                    Dim obj As New CIni情報()
                    Assert.True(obj.取得())
                    Assert.Equal("見本市", obj.市情報)
                    Assert.Equal("127.0.0.1", obj.DB_Server)
                    Assert.False(obj.基盤連携)
                    ' Missing entries: empty text, the numbers' own defaults, DatabaseJK from DatabaseJ.
                    Assert.Equal("", obj.端末名称)
                    Assert.Equal(Integer.MinValue, obj.給付情報全更新単位件数)
                    Assert.Equal("jdb", obj.DB_DatabaseJK)
                End Sub)
    End Sub

    <Fact>
    Public Sub 取得_fails_with_a_message_when_the_file_is_missing()
        WithIni(Nothing,
                Sub(ini)
                    Dim obj As New CIni情報()
                    Assert.False(obj.取得())
                    Assert.EndsWith("が見つかりません。", obj.エラー内容)
                End Sub)
    End Sub

    <Fact>
    Public Sub 出力_writes_the_entry_into_its_section_and_keeps_the_rest()
        WithIni("[詳細設定]" & vbCrLf & "市情報=旧市" & vbCrLf & "[DB]" & vbCrLf & "Server=127.0.0.1" & vbCrLf,
                Sub(ini)
                    Dim obj As New CIni情報()
                    Assert.True(obj.出力(CIni情報.項目enum.市情報, "新市"))
                    Assert.True(obj.出力(CIni情報.項目enum.端末名称, "窓口1"))
                    Assert.Equal("新市", obj.市情報)
                    Dim again As New CIni情報()
                    Assert.True(again.取得())
                    Assert.Equal("新市", again.市情報)
                    Assert.Equal("窓口1", again.端末名称)
                    Assert.Equal("127.0.0.1", again.DB_Server)
                End Sub)
    End Sub

    <Fact>
    Public Sub CBar処理_gives_the_postal_code_and_the_block_numbers()
        Assert.Equal("10000131-3-2-503", mdlACPrin.CBar処理("100-0013", "東京都千代田区霞が関一丁目3番2号", "　郵便プラザ503室"))
    End Sub

    <Fact>
    Public Sub CBar処理_turns_control_code_pairs_into_the_letters_of_the_address()
        Assert.Equal("62300116-7LB106", mdlACPrin.CBar処理("623-0011", "京都府綾部市青野町綾部6-7", "　LプラザB106"))
        ' A letter whose control code falls on the last place keeps only that code.
        Assert.Equal("1000013123-456-7890CC1", mdlACPrin.CBar処理("1000013", "", "123-456-7890A"))
    End Sub

End Class
