Imports System.Windows.Forms

' The 返金 tab: 返金対象 (frm返金対象登録), 返金口座入力 (frm返金口座登録) and 返金完了
' (frm返金完了), the screens on frm返金系画面ベース in src/frm返戻.vb, opened as the main menu
' opens them and driven through their own controls, against the PostgreSQL database that kyuufu.ini
' names: one paid household taken through the three, and the refusal of a 返金対象 with no person
' marked. The tests add their own household (世帯コード 999285001, paid in June 2031) and remove
' it afterwards.
Public Class 返金Tests
    Implements IDisposable

    Private Const FAMILY As Long = 999285001
    Private Const BARCODE As String = "9992850010"

    ' Every message box is closed as it opens; its text is kept.
    Private ReadOnly mMessages As New List(Of String)
    Private WithEvents mCloser As New Timer() With {.Interval = 100}

    Private Sub mCloser_Tick(sender As Object, e As EventArgs) Handles mCloser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible Then
                mMessages.Add(MessageText(f))
                f.Close()
            End If
        Next
    End Sub

    Public Sub New()
        TestProgram.Start()
        removeHousehold()
        ' Paid: 振込 (8) with 振込み結果 OK (0).
        Execute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") &
                "([種別コード],[国籍区分],[世帯コード],[バーコード],[支給番号],[代表者番号],[状態フラグ],[世帯人数],[給付額計],[受付日],[審査日],[審査結果],[給付方法],[振込み日],[振込み結果])" &
                "VALUES(0,0," & FAMILY & ",'" & BARCODE & "',1," & FAMILY & ",8,1,15000,'2031-05-01','2031-05-02',0,'1','2031-06-01',0);")
        Execute("INSERT INTO " & gobjDBRelate.TableRecipient("個人情報") &
                "([国籍区分],[世帯コード],[個人番号],[バーコード],[漢字氏名],[カナ氏名],[生年月日],[性別],[続柄コード],[住民区分],[定額給付額区分])" &
                "VALUES(0," & FAMILY & "," & FAMILY & ",'" & BARCODE & "','返金　三郎','ﾍﾝｷﾝ ｻﾌﾞﾛｳ','19600101','1','1','0','1');")
        mCloser.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mCloser.Stop()
        removeHousehold()
    End Sub

    Private Sub removeHousehold()
        For Each table As String In New String() {"受付処理履歴_給付情報", "受付処理履歴_返金口座情報", "受付処理履歴_個人情報", "返金口座情報", "検索表示履歴_個別受付", "定額給付情報"}
            Execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & " WHERE [世帯コード]=" & FAMILY & ";")
        Next
        Execute("DELETE FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [世帯コード]=" & FAMILY & ";")
    End Sub

    Private Function household(ByVal strColumn As String) As Object
        Return ReadValue("SELECT [" & strColumn & "] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")
    End Function

    ' As the main menu opens the screen (its button's caption as FormNameText), the household
    ' searched by person number.
    Private Function open(Of T As frm返金系画面ベース)(ByVal form As T, ByVal strMenuCaption As String) As T
        form.FormNameText = strMenuCaption
        form.Show()
        Application.DoEvents()
        form.txtPersonNo.Text = FAMILY.ToString()
        form.btnSearch.PerformClick()
        Assert.Equal(BARCODE, form.txtBarcode.Text)
        Return form
    End Function

    <Fact>
    Public Sub A_paid_household_is_set_to_refund_given_its_refund_account_and_repaid()
        ' 返金対象: the person is marked and a reason chosen.
        Using form As frm返金対象登録 = open(New frm返金対象登録(), "返金対象")
            form.chkRepayment.Checked = True
            form.cmbReason.SelectedIndex = 1
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal(10, CInt(household("状態フラグ")))
        Assert.NotNull(household("返金対象登録日"))
        Assert.Equal("1", CStr(household("返金理由")).Trim())
        Assert.Equal("1", CStr(ReadValue("SELECT [臨時給付返金フラグ] FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [個人番号]=" & FAMILY & ";")))

        ' 返金口座入力: the account the refund comes from (見本銀行 駅前支店); the reason stays as set.
        Using form As frm返金口座登録 = open(New frm返金口座登録(), "返金口座入力")
            form.rdoSupplyWayBank.PerformClick()
            form.txtBankNameNo.Text = "0001"
            form.txtBranchNameNo.Text = "002"
            form.txtAccountNo.Text = "7654321"
            form.txtAccountName.Text = "ﾍﾝｷﾝ ｻﾌﾞﾛｳ"
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal(16, CInt(household("状態フラグ")))
        Assert.NotNull(household("返金口座登録日"))
        Assert.Equal("1 0 1 2 7654321 ﾍﾝｷﾝ ｻﾌﾞﾛｳ", CStr(ReadValue("SELECT [支給方法区分]+' '+[金融機関区分]+' '+CAST([金融機関コード] AS varchar)+' '+CAST([支店コード] AS varchar)+' '+CAST([口座番号] AS varchar)+' '+[口座名義人カナ] FROM " &
                                                                   gobjDBRelate.TableAccept("返金口座情報") & " WHERE [世帯コード]=" & FAMILY & ";")))

        ' 返金完了: the account is shown as entered and accepted as it stands.
        Using form As frm返金完了 = open(New frm返金完了(), "返金完了")
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal(18, CInt(household("状態フラグ")))
        Assert.NotNull(household("返金日"))
        Assert.Equal(1, CInt(ReadValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("返金口座情報") & " WHERE [世帯コード]=" & FAMILY & ";")))

        ' Each step wrote its history: the household at 10, 16 and 18, and the refund account.
        Assert.Equal(3, CInt(ReadValue("SELECT COUNT(DISTINCT [状態フラグ]) FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & " WHERE [世帯コード]=" & FAMILY & " AND [状態フラグ] IN (10,16,18);")))
        Assert.True(CInt(ReadValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_返金口座情報") & " WHERE [世帯コード]=" & FAMILY & " AND [口座番号]=7654321;")) > 0)
        Assert.DoesNotContain(mMessages, Function(m) m.Contains("エラー"))
    End Sub

    <Fact>
    Public Sub Refund_target_with_no_person_marked_is_refused_and_saves_nothing()
        Using form As frm返金対象登録 = open(New frm返金対象登録(), "返金対象")
            form.cmbReason.SelectedIndex = 1
            form.btnAccept.PerformClick()
        End Using
        Assert.Contains("返金対象となる人物が含まれていません。", mMessages)
        Assert.Equal(8, CInt(household("状態フラグ")))
        Assert.Null(ReadValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & " WHERE [世帯コード]=" & FAMILY & " HAVING COUNT(*)>0;"))
    End Sub

End Class
