Imports System.Windows.Forms

' 受付 of one household through frm個別受付 (src/frm個別受付*.vb,
' frmKobetsuUketsuke.Members.vb) and its review screens (返戻, 審査OK/NG/保留/中, 個人不支給)
' against the PostgreSQL database that kyuufu.ini names.
' The test adds its own household (世帯コード 999000001) and removes it afterwards.
Public Class 個別受付Tests
    Implements IDisposable

    ''' <summary>
    ''' Serves as the 世帯コード, 個人番号 and 代表者番号 of the one inserted person, and as the person number the
    ''' screens search by. Every insert, delete and check in the class filters on it, so
    ''' removeHousehold deletes every row that carries it.
    ''' </summary>
    Private Const FAMILY As Long = 999000001
    ''' <summary>
    ''' Stored on both the household row and the person row; the search by kana name expects it back
    ''' in txtBarcode.
    ''' </summary>
    Private Const BARCODE As String = "9990000001"

    ' Reaches the Protected members the screen's own buttons use.
    Private Class Screen
        Inherits frm個別受付

        ' As the main menu opens it for a person number: the person's household is searched on Shown.
        Public Sub New()
            ' searchHousehold relies on this: once Show and DoEvents have run, the household is
            ' already loaded and Progress can be read without clicking btnSearch.
            MyBase.New(FAMILY)
        End Sub

        ''' <summary>
        ''' Calls the handler that btnAccept's Click runs, with the button as sender, so the test
        ''' takes the screen's own acceptance path.
        ''' </summary>
        Public Sub Accept()
            ActionAccept(btnAccept, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' The tests read this before and after Accept: 発送P stays when the date is empty and
        ''' becomes 受付P once the acceptance is saved.
        ''' </summary>
        Public ReadOnly Property Progress As ProgressCode
            Get
                Return m進捗状況I
            End Get
        End Property
    End Class

    ' Every message box is closed as it opens; its caption and text are kept.
    Private ReadOnly mCaptions As New List(Of String)
    ''' <summary>
    ''' Each tick adds to mCaptions and mMessages together, so index i of both lists belongs to the
    ''' same dialog.
    ''' </summary>
    Private ReadOnly mMessages As New List(Of String)
    ''' <summary>
    ''' A Forms timer ticks on the UI thread while any message loop runs, a modal dialog's own loop
    ''' included, so it fires while ShowDialog blocks the click that opened the dialog.
    ''' </summary>
    Private WithEvents mCloser As New Timer() With {.Interval = 100}

    Private Sub mCloser_Tick(sender As Object, e As EventArgs) Handles mCloser.Tick
        ' The open forms are copied to a list before looping, so forms that close during the loop
        ' don't disturb the enumeration.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' The calendar is answered through its own 選択 button rather than a DialogResult, so
            ' the date reaches the screen as a user's pick would; the カレンダー test expects
            ' 2024-04-05.
            If TypeOf f Is frmカレンダー AndAlso f.Visible Then
                ' The day the user picks, then 選択.
                DirectCast(f, frmカレンダー).Calendar.SelectionStart = New Date(2024, 4, 5)
                DirectCast(f, frmカレンダー).cmd選択.PerformClick()
            ElseIf f.Modal AndAlso Not TypeOf f Is frm個別受付 Then
                mCaptions.Add(f.Text)
                mMessages.Add(MessageText(f))
                ' Yes to a confirmation (個人不支給's), else as OK.
                f.DialogResult = DialogResult.Yes
            End If
        Next
    End Sub

    ''' <summary>
    ''' First removes rows left by an earlier run that never reached Dispose, so the inserts don't
    ''' collide. The household starts at 状態フラグ '1', which the tests expect to read as 発送P. The timer
    ''' starts last.
    ''' </summary>
    Public Sub New()
        TestProgram.Start()

        removeHousehold()
        execute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") &
                "([種別コード],[国籍区分],[世帯コード],[バーコード],[支給番号],[代表者番号],[状態フラグ],[世帯人数],[給付額計])" &
                "VALUES(0,0," & FAMILY & ",'" & BARCODE & "',1," & FAMILY & ",'1',1,0);")
        ' Born 1980-01-01, so the age shown equals the current year minus 1980: in 2025 that is
        ' 45, as the name-search test expects.
        execute("INSERT INTO " & gobjDBRelate.TableRecipient("個人情報") &
                "([国籍区分],[世帯コード],[個人番号],[バーコード],[漢字氏名],[カナ氏名],[生年月日],[性別],[続柄コード],[住民区分],[定額給付額区分])" &
                "VALUES(0," & FAMILY & "," & FAMILY & ",'" & BARCODE & "','受付　太郎','ｳｹﾂｹ ﾀﾛｳ','19800101','1','02','0','1');")
        mCloser.Start()
    End Sub

    ''' <summary>
    ''' The timer stops before the rows are removed and the connection closes, so no tick answers a
    ''' dialog after cleanup.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mCloser.Stop()
        removeHousehold()
        gobjDB.CloseDataBase()
    End Sub

    ''' <summary>
    ''' Covers every table the screens write for the household, then the household and person rows.
    ''' A table with no matching row simply deletes nothing.
    ''' </summary>
    Private Sub removeHousehold()
        For Each table As String In New String() {"受付処理履歴_給付情報", "受付処理履歴_振込情報", "受付処理履歴_個人情報", "振込情報", "検索表示履歴_個別受付"}
            execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & " WHERE [世帯コード]=" & FAMILY & ";")
        Next
        execute("DELETE FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")
        execute("DELETE FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [世帯コード]=" & FAMILY & ";")
    End Sub

    ' A screen of the 受付 tab, opened as the menu opens it: the household is searched by its
    ' person number, edit sets what the user chooses, then the screen's own button registers it.
    Private Sub register(ByVal form As frm個別受付, Optional ByVal edit As Action(Of frm個別受付) = Nothing)
        Using form
            form.Show()
            ' Lets the Shown handler and layout run before text is typed into the screen.
            Application.DoEvents()
            form.txtPersonNo.Text = FAMILY.ToString()
            form.btnSearch.PerformClick()
            If edit IsNot Nothing Then edit(form)
            ' Any confirmation this raises is answered Yes by the timer. For 個人不支給 that confirms
            ' the household as 不支給.
            form.btnAccept.PerformClick()
        End Using
        ' Every screen passed to register must leave at least one 受付処理履歴_給付情報 row. This is checked
        ' after the form has been disposed.
        Assert.True(CInt(readValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")) > 0)
    End Sub

    Private Function household(ByVal column As String) As String
        ' Trimmed so the stored value compares as a plain code such as "4".
        Return CStr(readValue("SELECT [" & column & "] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")).Trim()
    End Function

    Private Function searchHousehold() As Screen
        Dim form As New Screen()
        form.Show()
        Application.DoEvents()
        ' Asserted first, so every later check measures a change from a known start.
        Assert.Equal(ProgressCode.発送P, form.Progress)
        Return form
    End Function

    <Fact>
    Public Sub Accept_with_a_date_saves_the_application_and_its_history()
        Using form As Screen = searchHousehold()
            form.txtAcceptDate.Text = "2024/04/01"
            form.Accept()
            Assert.Equal(ProgressCode.受付P, form.Progress)
        End Using
        Assert.Equal("4", CStr(readValue("SELECT [状態フラグ] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")).Trim())
        Assert.Equal(New Date(2024, 4, 1), CDate(readValue("SELECT [受付日] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")))
        Assert.True(CInt(readValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")) > 0)
    End Sub

    <Fact>
    Public Sub Accept_of_a_member_checked_代理人申請_saves_the_application()
        Using form As Screen = searchHousehold()
            form.chkDeputyApply.Checked = True
            form.txtAcceptDate.Text = "2024/04/01"
            form.Accept()
            Assert.Equal(ProgressCode.受付P, form.Progress)
        End Using
        Assert.Equal("4", household("状態フラグ"))
    End Sub

    <Fact>
    Public Sub Accept_without_a_date_is_refused_and_saves_nothing()
        Using form As Screen = searchHousehold()
            form.txtAcceptDate.Text = String.Empty
            form.Accept()
            ' With no date the progress stays 発送P, and the refusal appears as a 入力確認 caption
            ' caught by the timer.
            Assert.Equal(ProgressCode.発送P, form.Progress)
        End Using
        Assert.Contains("入力確認", mCaptions)
        Assert.Equal("1", CStr(readValue("SELECT [状態フラグ] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")).Trim())
        ' HAVING COUNT(*)>0 makes the query return no row when no history exists, so readValue
        ' gives Nothing. With any history row it returns the count and the assertion fails.
        Assert.Null(readValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & " WHERE [世帯コード]=" & FAMILY & " HAVING COUNT(*)>0;"))
    End Sub

    <Fact>
    Public Sub カレンダー_fills_受付日_and_受付_saves_that_day()
        Using form As Screen = searchHousehold()
            ' Opens frmカレンダー, which the timer answers with 2024-04-05. The box then shows the
            ' Japanese-era form "gy年M月d日", and 受付 must read it back as the same Date.
            form.btnAcceptDate.PerformClick()
            Assert.Equal(C日付.和暦変換(New Date(2024, 4, 5), "gy年M月d日"), form.txtAcceptDate.Text)
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal(New Date(2024, 4, 5), CDate(readValue("SELECT [受付日] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")))
    End Sub

    <Fact>
    Public Sub A_person_searched_by_name_is_shown_with_each_value_in_its_column()
        ' Opened with Long.MinValue instead of FAMILY, so the rows shown come from the kana-name
        ' search typed below.
        Using form As New frm個別受付(Long.MinValue)
            form.Show()
            Application.DoEvents()
            form.txtPersonNameKana.Text = "ｳｹﾂｹ"
            form.btnSearch.PerformClick()
            Assert.Equal(BARCODE, form.txtBarcode.Text)
            Assert.Equal("受付　太郎", form.txtPersonName.Text)
            ' Checks that each row has one cell per grid column, so that column indices 1, 4 and 9
            ' hold the name, the age and the kana.
            Assert.Equal(form.dgvFamilyInfo.ColumnCount, form.dgvFamilyInfo.Rows(0).Cells.Count)
            Assert.Equal("受付　太郎", form.dgvFamilyInfo.Item(1, 0).Value)
            Assert.Equal((Date.Today.Year - 1980).ToString(), form.dgvFamilyInfo.Item(4, 0).Value)
            Assert.Equal("ｳｹﾂｹ ﾀﾛｳ", form.dgvFamilyInfo.Item(9, 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub 申請書画像_with_no_image_folder_for_the_mode_says_the_server_folder_is_not_reached()
        ' The member has a stored application image, so F09 is offered after the search, but the
        ' mode has no image folder (項目名 64); the screen reads it as it opens.
        execute("UPDATE " & gobjDBRelate.TableRecipient("個人情報") & " SET [申請書画像パス]='\\server\images\',[申請書画像ファイル名]='" & BARCODE & ".jpg' WHERE [世帯コード]=" & FAMILY & ";")
        ' Selects the folder row for the current mode: 項目種別コード 64 and キー1 = gSystemMode + 1, so
        ' mode 0 reads キー1 '1'.
        Dim folderRow As String = " WHERE [項目種別コード]='64' AND [キー1]='" & (gSystemMode + 1).ToString() & "';"
        Dim folder As String = CStr(readValue("SELECT [翻訳1] FROM " & gobjDBRelate.TableAccept("項目名") & folderRow))
        execute("DELETE FROM " & gobjDBRelate.TableAccept("項目名") & folderRow)
        Try
            Using form As Screen = searchHousehold()
                Assert.True(form.btnF09.Enabled)
                form.btnF09.PerformClick()
            End Using
        Finally
            ' Restores the folder row with its saved 翻訳1 whatever the test's outcome, so later
            ' tests still find it.
            execute("INSERT INTO " & gobjDBRelate.TableAccept("項目名") & "([項目種別コード],[キー1],[キー2],[翻訳1]) VALUES('64','" & (gSystemMode + 1).ToString() & "','0','" & folder & "');")
        End Try
        ' The empty folder is handed to the server connection, which refuses it.
        Assert.Equal({"サーバのフォルダに接続できませんでした。"}, mMessages)
    End Sub

    ''' <summary>
    ''' The review screens store their outcome in 審査結果, each with 状態フラグ 5: OK 0, NG 1, 中 2, 保留 3,
    ''' 個人不支給 4.
    ''' </summary>
    <Fact>
    Public Sub Inspect_OK_saves_the_inspection_and_its_history()
        Using form As New frm審査OK()
            form.Show()
            Application.DoEvents()
            form.txtPersonNo.Text = FAMILY.ToString()
            form.btnSearch.PerformClick()
            form.txtAcceptDate.Text = "2024/04/01"
            form.btnAccept.PerformClick()
        End Using
        Assert.Equal("5", CStr(readValue("SELECT [状態フラグ] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")).Trim())
        Assert.Equal("0", CStr(readValue("SELECT [審査結果] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")).Trim())
        Assert.True(CInt(readValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")) > 0)
    End Sub

    <Fact>
    Public Sub 返戻_saves_the_return_with_its_reason()
        ' The first reason of 項目名 33 (宛所不明).
        register(New frm返戻(), Sub(form) form.cmbReason.SelectedIndex = 1)
        Assert.Equal("2", household("状態フラグ"))
        Assert.Equal("1", household("返戻理由"))
        ' The IS NOT NULL filter returns a row only when 返戻日 was set, so NotNull proves that a
        ' date was written.
        Assert.NotNull(readValue("SELECT [返戻日] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & " AND [返戻日] IS NOT NULL;"))
    End Sub

    <Fact>
    Public Sub 審査NG_saves_the_inspection_with_its_reason()
        ' The first reason of 項目名 35 (口座情報の不備).
        register(New frm審査NG(), Sub(form) form.cmbReason.SelectedIndex = 1)
        Assert.Equal("5", household("状態フラグ"))
        Assert.Equal("1", household("審査結果"))
        Assert.Equal("1", household("不備理由"))
    End Sub

    <Fact>
    Public Sub 審査保留_saves_the_inspection_on_hold()
        register(New frm審査保留())
        Assert.Equal("5", household("状態フラグ"))
        Assert.Equal("3", household("審査結果"))
    End Sub

    <Fact>
    Public Sub 審査中_saves_the_inspection_under_way_and_its_day()
        register(New frm審査中())
        Assert.Equal("5", household("状態フラグ"))
        Assert.Equal("2", household("審査結果"))
        ' Like 返戻日, this only proves that some 審査中設定日 was written, not which day.
        Assert.NotNull(readValue("SELECT [審査中設定日] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & " AND [審査中設定日] IS NOT NULL;"))
    End Sub

    <Fact>
    Public Sub 個人不支給_of_the_only_member_saves_the_household_as_not_paid()
        ' The member shown is the only one: confirmed, the household is 不支給.
        register(New frm個人不支給(), Sub(form) form.chkRescission.Checked = True)
        Assert.Equal("5", household("状態フラグ"))
        Assert.Equal("4", household("審査結果"))
        ' The person row gets 定額給付辞退フラグ 9, and 受付処理履歴_個人情報 records the change.
        Assert.Equal("9", CStr(readValue("SELECT [定額給付辞退フラグ] FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [世帯コード]=" & FAMILY & ";")).Trim())
        Assert.True(CInt(readValue("SELECT COUNT(*) FROM " & gobjDBRelate.TableAccept("受付処理履歴_個人情報") & " WHERE [世帯コード]=" & FAMILY & ";")) > 0)
    End Sub

End Class
