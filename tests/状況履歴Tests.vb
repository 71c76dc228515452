Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms

' 状況監視, 処理履歴参照, 振込OK, 画像受付 and the small dialogs, against the PostgreSQL
' database that kyuufu.ini names. The tests add their own households (世帯コード 999190001 to
' 999190004, 振込み日 in March 2032) and remove them afterwards.
Public Class 状況履歴Tests
    Implements IDisposable

    ''' <summary>
    ''' Base 世帯コード of the seeded households. The tests use FAMILY to FAMILY + 3, exactly the range
    ''' removeHouseholds deletes, so a household coded beyond FAMILY + 3 would stay in the database
    ''' after the run. FAMILY + 9 is only searched for and never inserted.
    ''' </summary>
    Private Const FAMILY As Long = 999190001
    ' Modal forms are answered as they open: a message box with Yes (the confirmations), any
    ' other modal form is closed. The texts of the message boxes are kept.
    Private ReadOnly mMessages As New List(Of String)
    ''' <summary>
    ''' This is a Windows Forms timer, so it ticks on the UI thread whenever a message loop runs,
    ''' including the loop of a modal form opened by PerformClick. That lets it answer dialogs that
    ''' would otherwise block the test. It is started in the constructor, stopped in Dispose, and
    ''' paused by the 検索履歴表示 test.
    ''' </summary>
    Private WithEvents mCloser As New Timer() With {.Interval = 100}
    ''' <summary>
    ''' Set once 登録 has been queued for the 受付一括更新 form. After that, later ticks leave that form
    ''' alone and the queued callback closes it. xUnit builds a new instance for each Fact, so this
    ''' flag starts False in every test.
    ''' </summary>
    Private mBatchAccepted As Boolean
    ''' <summary>
    ''' The number of rows with a Tag that the batch form showed on the last tick it was inspected.
    ''' The 画像受付 test asserts that this is 1.
    ''' </summary>
    Private mBatchRows As Integer
    ''' <summary>
    ''' Counts the ticks that inspected the batch form. Zero marks the first tick, which queues the
    ''' activation, and the count caps the wait for rows at 20 ticks (about two seconds at 100 ms).
    ''' </summary>
    Private mBatchTicks As Integer

    Private Sub mCloser_Tick(sender As Object, e As EventArgs) Handles mCloser.Tick
        ' The snapshot is needed because closing a form removes it from OpenForms while the loop
        ' is still enumerating.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible Then
                ' Setting DialogResult on a modal form ends its modal loop, so the code that
                ' showed the confirmation sees Yes.
                If f.GetType().Name.StartsWith("MessageBox") Then
                    mMessages.Add(MessageText(f))
                    f.DialogResult = DialogResult.Yes
                ElseIf TypeOf f Is MessageDialog Then
                    ' The private click handler is invoked with the OK button as its sender, so
                    ' the dialog's own button logic runs rather than a bare Close.
                    mMessages.Add(DirectCast(f, MessageDialog).MessageText)
                    ' Its OK button, as a mouse click (or F1) gives it.
                    GetType(MessageDialog).GetMethod("actionButtonClick", Flags).Invoke(f, {GetType(MessageDialog).GetField("ButtonOK", Flags).GetValue(f)})
                ElseIf TypeOf f Is frmカレンダー Then
                    ' The day the user picks, then 選択.
                    DirectCast(f, frmカレンダー).Calendar.SelectionStart = New Date(2032, 3, 5)
                    ' The カレンダー test expects this same day in the date box, so the two must be
                    ' changed together.
                    DirectCast(f, frmカレンダー).cmd選択.PerformClick()
                ElseIf TypeOf f Is frm受付一括更新 AndAlso Not mBatchAccepted Then
                    ' 画像受付 lists the households of the images here (once it is activated): 受付 registers them.
                    Dim batch As frm受付一括更新 = DirectCast(f, frm受付一括更新)
                    ' Under Xvfb no window manager activates a new window, as a user's click would.
                    If CBool(Field(batch, "LoadFlg")) AndAlso mBatchTicks = 0 Then
                        ' Queued rather than called, so OnActivated runs after this tick and
                        ' raises Activated on the form's own thread. It runs at most once, and
                        ' only after LoadFlg reports the form loaded.
                        batch.BeginInvoke(New MethodInvoker(Sub() GetType(Form).GetMethod("OnActivated", Flags).Invoke(batch, {EventArgs.Empty})))
                    End If
                    ' Recounted on every tick, so mBatchRows holds the count seen just before 登録
                    ' is queued.
                    mBatchRows = batch.dgv一覧.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Tag IsNot Nothing)
                    mBatchTicks += 1
                    ' This keeps waiting while no household row has appeared. After 20 ticks it
                    ' accepts anyway, so a missing row makes the test fail on mBatchRows instead
                    ' of hanging.
                    If mBatchRows = 0 AndAlso mBatchTicks < 20 Then Continue For
                    ' Set before queuing the work, so the next tick neither re-queues 登録 nor
                    ' closes the form through the last branch.
                    mBatchAccepted = True
                    ' After this tick: Mono's timer does not tick again while its handler runs. An
                    ' error of 登録 is kept with the messages, and the screen it leaves locked let go.
                    batch.BeginInvoke(New MethodInvoker(Sub()
                                                            ' The exception is recorded so that the 画像受付
                                                            ' assertions print it in their failure text.
                                                            Try
                                                                batch.btn登録.PerformClick()
                                                            Catch ex As Exception
                                                                mMessages.Add(ex.Message)
                                                                ' The field is looked up on frm受付一括系ベース itself,
                                                                ' because a private field of a base class is not
                                                                ' returned by GetField on the derived type.
                                                                GetType(frm受付一括系ベース).GetField("mIsControlWait", Flags).SetValue(batch, False)
                                                            End Try
                                                            ' The form closes whether or not 登録 threw. This ends
                                                            ' its modal loop so that the 画像情報設定 click can
                                                            ' return.
                                                            batch.Close()
                                                        End Sub))
                ElseIf Not TypeOf f Is frm受付一括更新 Then
                    ' Closing a modal form without a result gives it Cancel. These forms' texts
                    ' are not recorded. A 受付一括更新 form that has already been accepted falls through
                    ' here untouched.
                    f.Close()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs once per Fact.
    ''' </summary>
    Public Sub New()
        TestProgram.Start()
        ' Leftovers from a run that ended before Dispose are removed first. Without this, an
        ' earlier run's rows would shift the 状況監視 counts and the history row counts.
        removeHouseholds()
        mCloser.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before cleanup so that no dialog is answered while rows are
        ' deleted.
        mCloser.Stop()
        removeHouseholds()
        gobjDB.CloseDataBase()
    End Sub

    ''' <summary>
    ''' Returns one column of the household's 定額給付情報 row as trimmed text. It returns Nothing when no
    ''' row matches or the value is NULL.
    ''' </summary>
    Private Function household(ByVal lngFamily As Long, ByVal strColumn As String) As String
        Dim rs As ADODB.Recordset = Nothing
        ' The select is asserted before the Try, so the Finally never closes a recordset that was
        ' not returned.
        Assert.True(gobjDB.RsSelect("SELECT [" & strColumn & "] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & lngFamily & ";", rs), gobjDB.エラー内容)
        Try
            ' Trim removes any padding from the stored value before the tests compare it with
            ' short literals such as "8".
            Return If(rs.EOF OrElse IsDBNull(rs.Fields(0).Value), Nothing, CStr(rs.Fields(0).Value).Trim())
        Finally
            rs.Close()
        End Try
    End Function

    ''' <summary>
    ''' Appends "01" to the code: 999190003 gives "99919000301". The same string serves as the
    ''' household's and each person's barcode, the renamed image name and the search key.
    ''' </summary>
    Private Shared Function barcodeOf(ByVal lngFamily As Long) As String
        Return lngFamily.ToString() & "01"
    End Function

    Private Sub removeHouseholds()
        ' With FAMILY = 999190001 this reads BETWEEN 999190001 AND 999190004.
        Dim strWhere As String = " WHERE [世帯コード] BETWEEN " & FAMILY & " AND " & (FAMILY + 3) & ";"
        For Each table As String In New String() {"受付処理履歴_給付情報", "受付処理履歴_振込情報", "受付処理履歴_メモ情報", "振込情報", "定額給付情報"}
            execute("DELETE FROM " & gobjDBRelate.TableAccept(table) & strWhere)
        Next
        execute("DELETE FROM " & gobjDBRelate.TableRecipient("個人情報") & strWhere)
        execute("DELETE FROM " & gobjDBRelate.TableMemo("メモ情報") & strWhere)
        ' This also removes the 検索表示履歴 row that the 検索履歴表示 test inserts.
        execute("DELETE FROM " & gobjDBRelate.TableAccept("検索表示履歴_個別受付") & strWhere)
    End Sub

    ' A household of intPersons people of the fixed benefit (15000 each); strSet sets columns of
    ' 定額給付情報 (状態フラグ 発送済み by default).
    Private Sub addHousehold(ByVal lngFamily As Long, ByVal intPersons As Integer, ByVal strSet As String)
        ' For FAMILY + 1 with one person, this inserts 支給番号 999190002, 代表者番号 9991900020, barcode
        ' "99919000201", 状態フラグ 1 and 給付額計 15000. The UPDATE below can then override any of these.
        execute("INSERT INTO " & gobjDBRelate.TableAccept("定額給付情報") &
                "([種別コード],[国籍区分],[世帯コード],[バーコード],[支給番号],[代表者番号],[状態フラグ],[世帯人数],[給付額計],[受付場所コード])" &
                "VALUES(0,0," & lngFamily & ",'" & barcodeOf(lngFamily) & "'," & lngFamily & "," & lngFamily * 10 & ",1," & intPersons & "," & 15000 * intPersons & ",'1');")
        ' An empty strSet leaves the row exactly as inserted.
        If strSet <> "" Then
            execute("UPDATE " & gobjDBRelate.TableAccept("定額給付情報") & " SET " & strSet & " WHERE [世帯コード]=" & lngFamily & ";")
        End If
        For i As Integer = 0 To intPersons - 1
            execute("INSERT INTO " & gobjDBRelate.TableRecipient("個人情報") &
                    "([国籍区分],[世帯コード],[個人番号],[バーコード],[漢字氏名],[カナ氏名],[生年月日],[性別],[続柄コード],[住民区分],[定額給付額区分],[臨時給付判定履歴])" &
                    "VALUES(0," & lngFamily & "," & (lngFamily * 10 + i) & ",'" & barcodeOf(lngFamily) & "','状況　" & i & "','ｼﾞｮｳｷｮｳ','19800101','1','02','0','1','1');")
        Next
    End Sub

    ' The counts of 状況監視 (申請件数, 対象人数 per row) as the screen computes them.
    Private Shared Function counts(ByVal form As frm状況監視) As Long(,)
        ' getAggregateData is asserted to succeed before its array is read.
        Assert.True(CBool(CallPrivate(form, "getAggregateData")))
        ' The copy keeps the before counts intact when a later call refills the form's array.
        Return CType(CType(Field(form, "dAggregateData"), Long(,)).Clone(), Long(,))
    End Function

    <Fact>
    Public Sub 状況監視_counts_a_household_with_its_account_entered_and_as_eligible_and_writes_the_workbook()
        Using form As New frm状況監視
            form.Show()
            Application.DoEvents()
            ' The baseline is taken before the household exists. The assertions compare
            ' differences, so other rows in the database do not matter.
            Dim before As Long(,) = counts(form)
            addHousehold(FAMILY, 2, "[状態フラグ]=6,[受付日]='2032-03-01',[審査結果]='0',[口座情報登録日]='2032-03-02'")
            Dim after As Long(,) = counts(form)
            ' Rows 10 口座情報入力済み and 15 支給対象: one household of two people more.
            Assert.Equal(1L, after(10, 0) - before(10, 0))
            Assert.Equal(2L, after(10, 1) - before(10, 1))
            Assert.Equal(1L, after(15, 0) - before(15, 0))
            Assert.Equal(2L, after(15, 1) - before(15, 1))
            Assert.Equal(0L, after(4, 0) - before(4, 0))

            ' The workbook: the grid's rows below **dgvState (A4), 口座情報入力済み on row 15.
            CallPrivate(form, "showAggregateeData")
            ' createExcel returns the path of the workbook it wrote. The Finally deletes that file
            ' even when an assertion fails.
            Dim book As String = CStr(CallPrivate(form, "createExcel"))
            Try
                Using stream As New FileStream(book, FileMode.Open, FileAccess.Read)
                    Dim sheet As NPOI.SS.UserModel.ISheet = New NPOI.HSSF.UserModel.HSSFWorkbook(stream).GetSheetAt(0)
                    ' Sheet rows are zero-based, so GetRow(14) is sheet row 15. The count is
                    ' compared in "#,0" form, in which 1234 appears as "1,234".
                    Assert.Equal("口座情報入力済み", sheet.GetRow(14).GetCell(0).StringCellValue)
                    Assert.Equal(after(10, 0).ToString("#,0"), sheet.GetRow(14).GetCell(1).StringCellValue)
                    ' F5 on the sheet must carry the same text as lblPayment1.
                    Assert.Equal(form.lblPayment1.Text, sheet.GetRow(4).GetCell(5).StringCellValue)
                End Using
            Finally
                File.Delete(book)
            End Try
            form.Close()
        End Using
        ' No message box may appear in this whole flow.
        Assert.Empty(mMessages)
    End Sub

    <Fact>
    Public Sub 振込OK_marks_the_household_paid_and_処理履歴参照_finds_its_history()
        ' The household is set up with a transfer day, so a 振込OK period covering that day selects
        ' it.
        addHousehold(FAMILY + 1, 1, "[状態フラグ]=7,[給付方法]='1',[振込み日]='2032-03-03'")
        Using form As New frm振込OK
            form.Show()
            Application.DoEvents()
            ' Formats the day in the Japanese era form that the date boxes take.
            Dim day As String = C日付.和暦変換(New Date(2032, 3, 3), "gy年M月d日")
            form.txtPeriodStartDate.Text = day
            form.txtPeriodEndDate.Text = day
            ' The confirmation is answered Yes by the timer. The completion notice follows, and
            ' both texts are checked in order at the end.
            form.btnAccept.PerformClick()
            form.Close()
        End Using
        Assert.Equal("8", household(FAMILY + 1, "状態フラグ"))
        Assert.Equal("0", household(FAMILY + 1, "振込み結果"))

        Using form As New frm履歴情報
            form.Show()
            Application.DoEvents()
            form.txtBarcode.Text = barcodeOf(FAMILY + 1)
            CallPrivate(form, "doSearch", True)
            Dim grid As DataGridView = form.dgvHistory
            ' Only the one change made by 振込OK is expected in the history.
            Assert.Equal(1, grid.RowCount)
            Dim state As DataGridViewColumn = grid.Columns.Cast(Of DataGridViewColumn).First(Function(c) c.HeaderText = "状態フラグ")
            ' The history row is the household as the change left it.
            Assert.Equal("8", CStr(grid.Rows(0).Cells(state.Index).Value))
            Assert.True(form.btnExcel.Enabled)
            form.Close()
        End Using

        ' 日付履歴 lists the transfer day that the history holds.
        Using dates As New frm日付履歴表示(0, 0, FAMILY + 1)
            dates.Show()
            Application.DoEvents()
            ' Choosing the date kind refills the grid that the next line reads.
            dates.cmbDateSelect.SelectedValue = "振込み日"
            Assert.Equal(C日付.和暦変換(New Date(2032, 3, 3), "gy年M月d日"), CStr(dates.dgvHistory.Rows(0).Cells(0).Value))
            dates.Close()
        End Using
        ' The exact sequence is asserted, so any extra message box fails the test.
        Assert.Equal({"支給完了を登録します。" & vbCrLf & "完了を登録すると、状態の変更や修正を行うことはできません。" & vbCrLf & vbCrLf & "処理を実行しますか？",
                      "支給完了を登録しました。"}, mMessages.ToArray())
    End Sub

    ' 画像受付's four folders (元画像, 名前変更済, 受付済, 単一ページ), made under a new temporary folder
    ' and set in kyuufu.ini's settings as the screen reads them.
    Private Shared Function imageFolders() As String()
        ' A fresh GUID folder keeps runs apart. The calling tests delete the whole root in their
        ' Finally.
        Dim root As String = Path.Combine(Path.GetTempPath(), "画像受付_" & Guid.NewGuid().ToString("N"))
        Dim folders As String() = {"元画像", "名前変更済", "受付済", "単一ページ"}.Select(Function(n) Path.Combine(root, n)).ToArray()
        For Each folder As String In folders
            Directory.CreateDirectory(folder)
        Next
        ' The four paths replace the in-memory settings. Callers use index 2 as 受付済 and index 3 as
        ' 単一ページ.
        With gobjIni情報
            .画像受付.元画像 = folders(0)
            .画像受付.名前変更済 = folders(1)
            .画像受付.受付済 = folders(2)
            .画像受付.単一ページ = folders(3)
        End With
        Return folders
    End Function

    ' A white page with the household's barcode in the area that 項目名 63 names (400 x 120 at 0,0).
    Private Shared Function barcodePage(ByVal lngFamily As Long, ByVal intWidth As Integer, ByVal intHeight As Integer) As Bitmap
        ' A 360 x 100 code drawn at (10, 10) reaches 370 x 110, inside the 400 x 120 area.
        Dim writer As New ZXing.BarcodeWriter With {.Format = ZXing.BarcodeFormat.CODE_128,
            .Options = New ZXing.Common.EncodingOptions With {.Width = 360, .Height = 100, .Margin = 10}}
        ' The TIFF test passes exactly 400 x 120, and the JPEG test passes a full 800 x 1100 page.
        Dim page As New Bitmap(intWidth, intHeight)
        Using code As Bitmap = writer.Write(barcodeOf(lngFamily)), g As Graphics = Graphics.FromImage(page)
            g.Clear(Color.White)
            g.DrawImage(code, 10, 10)
        End Using
        Return page
    End Function

    <Fact>
    Public Sub 画像受付_names_a_scanned_image_by_its_barcode_and_accepts_its_household()
        ' 状態フラグ stays at the inserted 1 here, and acceptance is expected to move it to 4.
        addHousehold(FAMILY + 2, 1, "[発送日]='2032-03-01'")
        Dim folders As String() = imageFolders()
        Dim root As String = Path.GetDirectoryName(folders(0))
        ' The subfolder name must reappear under 受付済, as asserted below.
        Directory.CreateDirectory(Path.Combine(folders(0), "第1便"))
        ' 画像情報設定 names the image of every representative: the seeded people's names are put back.
        Dim names As New Dictionary(Of Long, Object)
        Dim rs As ADODB.Recordset = Nothing
        ' Every person's file name is saved, not just the seeded ones, because the Finally writes
        ' each one back.
        Assert.True(gobjDB.RsSelect("SELECT [個人番号],[申請書画像ファイル名] FROM " & gobjDBRelate.TableRecipient("個人情報") & ";", rs), gobjDB.エラー内容)
        Do Until rs.EOF
            names(CLng(rs.Fields(0).Value)) = rs.Fields(1).Value
            rs.MoveNext()
        Loop
        rs.Close()
        Try
            ' A page scanned as JPEG into a subfolder.
            Using page As Bitmap = barcodePage(FAMILY + 2, 800, 1100)
                page.Save(Path.Combine(folders(0), "第1便", "scan0001.jpg"), ImageFormat.Jpeg)
            End Using

            Using form As New frm画像受付
                form.Show()
                Application.DoEvents()
                form.optType2.Checked = True
                form.optSyori2.Checked = True
                ' Renames the scan by its barcode. The "1/1" notice checked below comes from this
                ' step.
                form.btnStrat.PerformClick()
                ' 画像情報設定, answered はい.
                form.cmdImgSet.PerformClick()
                form.Close()
            End Using
            Assert.Contains("1/1のファイル名を変更しました", mMessages)
            Assert.True(1 = mBatchRows, String.Join(" / ", mMessages))
            ' The renamed file keeps the 第1便 subfolder and gets an upper-case .JPG extension.
            Assert.True(File.Exists(Path.Combine(folders(2), "第1便", barcodeOf(FAMILY + 2) & ".JPG")), String.Join(" / ", mMessages))
            Assert.Equal("4", household(FAMILY + 2, "状態フラグ"))
            ' The file name is stored on person (FAMILY + 2) * 10, the representative.
            Assert.True(Equals(barcodeOf(FAMILY + 2) & ".JPG", TestProgram.ReadValue("SELECT [申請書画像ファイル名] FROM " & gobjDBRelate.TableRecipient("個人情報") & " WHERE [個人番号]=" & (FAMILY + 2) * 10 & ";")), String.Join(" / ", mMessages))
        Finally
            For Each name As KeyValuePair(Of Long, Object) In names
                ' Parameters restore each saved value as it was, including NULL, with a 30-second
                ' timeout.
                Assert.True(gobjDB.DbExecute("UPDATE " & gobjDBRelate.TableRecipient("個人情報") & " SET [申請書画像ファイル名]=? WHERE [個人番号]=?;", 30, name.Value, name.Key), gobjDB.エラー内容)
            Next
            Directory.Delete(root, True)
        End Try
    End Sub

    ' A two-page TIFF as a scanner writes it (8-bit grey, uncompressed): page 1 is the picture in
    ' grey, page 2 is white.
    Private Shared Sub saveTwoPageTiff(ByVal page As Bitmap, ByVal strPath As String)
        Dim w As Integer = page.Width, h As Integer = page.Height
        ' Pixels are read row by row (x = i Mod w, y = i \ w) using the red channel. The page is
        ' drawn only in white and black, so one channel gives the grey level.
        Dim grey As Byte() = Enumerable.Range(0, w * h).Select(Function(i) page.GetPixel(i Mod w, i \ w).R).ToArray()
        Using bw As New BinaryWriter(File.Create(strPath))
            ' After these eight bytes the stream sits at position 8. The first IFD is written
            ' there, and that is the position the If below tests.
            bw.Write(New Byte() {73, 73, 42, 0, 8, 0, 0, 0})
            For Each pixels As Byte() In {grey, Enumerable.Repeat(CByte(255), w * h).ToArray()}
                Dim ifd As Long = bw.BaseStream.Position
                bw.Write(CUShort(9))
                ' Width, length, 8 bits, no compression, black is zero, strip offset, 1 sample a pixel,
                ' rows per strip, strip bytes.
                Dim tags As Long(,) = {{256, 4, w}, {257, 4, h}, {258, 3, 8}, {259, 3, 1}, {262, 3, 1}, {273, 4, ifd + 114}, {277, 3, 1}, {278, 4, h}, {279, 4, w * h}}
                For t As Integer = 0 To 8
                    ' Each entry holds its tag, its type, a count of 1 and a four-byte value.
                    ' BinaryWriter writes little-endian, so a short value sits in the first two
                    ' bytes.
                    bw.Write(CUShort(tags(t, 0))) : bw.Write(CUShort(tags(t, 1))) : bw.Write(1UI) : bw.Write(CUInt(tags(t, 2)))
                Next
                ' The first page points on to the second.
                bw.Write(If(ifd = 8, CUInt(ifd + 114 + w * h), 0UI))
                bw.Write(pixels)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub 画像受付_splitting_a_tiff_with_overwrite_keeps_the_pages_of_a_longer_barcode()
        Dim folders As String() = imageFolders()
        Dim root As String = Path.GetDirectoryName(folders(0))
        ' The single-page folder already holds the page of another barcode that starts with this one.
        Dim other As String = Path.Combine(folders(3), barcodeOf(FAMILY + 2) & "9.TIF")
        ' It is left empty because only its existence is checked.
        File.WriteAllText(other, "")
        Try
            ' A two-page TIFF with the barcode on page 1.
            Using page As Bitmap = barcodePage(FAMILY + 2, 400, 120)
                saveTwoPageTiff(page, Path.Combine(folders(0), "scan0001.tif"))
            End Using

            ' ファイル名変更 only, TIFF, 上書き ticked.
            Using form As New frm画像受付
                form.Show()
                Application.DoEvents()
                form.optType1.Checked = True
                form.optSyori1.Checked = True
                form.chkOVWrite.Checked = True
                form.btnStrat.PerformClick()
                form.Close()
            End Using
            Assert.Contains("1/1のファイル名を変更しました", mMessages)
            ' The failure text lists every file under the root, to show where the page went
            ' instead.
            Assert.True(File.Exists(Path.Combine(folders(3), barcodeOf(FAMILY + 2) & "_001.TIF")), String.Join(" / ", Directory.GetFiles(root, "*", SearchOption.AllDirectories)))
            Assert.True(File.Exists(other), String.Join(" / ", Directory.GetFiles(root, "*", SearchOption.AllDirectories)))
        Finally
            Directory.Delete(root, True)
        End Try
    End Sub

    <Fact>
    Public Sub 画像受付_ticking_the_server_box_without_a_server_folder_leaves_the_accepted_folder_empty()
        ' The server folder of mode 0 (項目名 64, キー1 1) is taken away for this case and put back after.
        Dim where As String = " WHERE [項目種別コード]='64' AND [キー1]='1';"
        ' The value is saved first and inserted back in the Finally with キー2 '0'.
        Dim server As Object = TestProgram.ReadValue("SELECT [翻訳１] FROM [項目名]" & where)
        execute("DELETE FROM [項目名]" & where)
        Try
            Using form As New frm画像受付
                form.Show()
                Application.DoEvents()
                ' サーバの保存先を指定: there is no folder to connect to, which the screen reports.
                form.chkServer.Checked = True
                ' Both the field and the label must stay empty when there is no folder to connect
                ' to.
                Assert.Equal("", CStr(Field(form, "AccFolder")))
                Assert.Equal("", form.Label3.Text)
                Assert.False(form.btnSelectAccepted.Enabled)
                form.Close()
            End Using
            ' The connection failure is the only message allowed.
            Assert.Equal({"サーバのフォルダに接続できませんでした。"}, mMessages.ToArray())
        Finally
            Assert.True(gobjDB.DbExecute("INSERT INTO [項目名]([項目種別コード],[キー1],[キー2],[翻訳１]) VALUES('64','1','0',?);", 30, server), gobjDB.エラー内容)
        End Try
    End Sub

    <Fact>
    Public Sub カレンダー_gives_the_chosen_day_to_the_date_box_of_振込OK()
        Using form As New frm振込OK
            form.Show()
            Application.DoEvents()
            ' This opens the calendar modally. The timer picks the day and presses 選択.
            form.btnC_PeriodStartDate.PerformClick()
            Assert.Equal(C日付.和暦変換(New Date(2032, 3, 5), "gy年M月d日"), form.txtPeriodStartDate.Text)
            form.Close()
        End Using
    End Sub

    <Fact>
    Public Sub メモ機能_saves_the_memo_and_処理履歴参照_lists_its_history()
        addHousehold(FAMILY + 3, 1, "")
        Using memo As New frmメモ機能(0, FAMILY + 3, "")
            memo.Show()
            Application.DoEvents()
            memo.txtMemo.Text = "電話あり"
            memo.btnUpdate.PerformClick()
            ' The memo goes back to the screen that opened the dialog.
            Assert.Equal("電話あり", CStr(memo.Tag))
        End Using
        Dim rs As ADODB.Recordset = Nothing
        Assert.True(gobjDB.RsSelect("SELECT [メモ] FROM " & gobjDBRelate.TableMemo("メモ情報") & " WHERE [世帯コード]=" & (FAMILY + 3) & ";", rs), gobjDB.エラー内容)
        Assert.Equal("電話あり", CStr(rs.Fields(0).Value))
        rs.Close()

        Using form As New frm履歴情報
            form.Show()
            Application.DoEvents()
            form.rdoKind4.Checked = True
            form.txtBarcode.Text = barcodeOf(FAMILY + 3)
            CallPrivate(form, "doSearch", True)
            Assert.Equal(1, form.dgvHistory.RowCount)
            form.Close()
        End Using
        Assert.Empty(mMessages)
    End Sub

    <Fact>
    Public Sub 処理履歴参照_clears_the_earlier_history_when_the_next_search_finds_nothing()
        addHousehold(FAMILY + 3, 1, "")
        ' Writes a history row directly, so the first search has something to find.
        Assert.True(gobjHistory.InsertHistoryProvision(0, FAMILY + 3, HistoryAction.INSERT), gobjHistory.ErrorMessage)
        Using form As New frm履歴情報
            form.Show()
            Application.DoEvents()
            form.txtBarcode.Text = barcodeOf(FAMILY + 3)
            CallPrivate(form, "doSearch", True)
            Assert.Equal(1, form.dgvHistory.RowCount)
            ' A barcode that no household has: the earlier household's rows go, and Excel出力 with them.
            form.txtBarcode.Text = barcodeOf(FAMILY + 9)
            CallPrivate(form, "doSearch", True)
            Assert.Equal(0, form.dgvHistory.RowCount)
            Assert.False(form.btnExcel.Enabled)
            form.Close()
        End Using
        ' The not-found notice is the only message allowed.
        Assert.Equal({"該当する情報がありません。"}, mMessages.ToArray())
    End Sub

    <Fact>
    Public Sub 詳細検索_finds_the_people_of_a_kana_name_and_氏名検索結果表示_returns_the_chosen_one()
        addHousehold(FAMILY, 2, "")
        Using search As New frm詳細検索(False)
            search.Show()
            Application.DoEvents()
            ' The stored name is half-width ｼﾞｮｳｷｮｳ, so the search is expected to match it from
            ' hiragana.
            search.txtPersonNameKana.Text = "じょうきょう"
            search.btnSearch.PerformClick()
            Assert.True(search.DialogResult = DialogResult.OK, String.Join(" / ", mMessages))
            Assert.Equal(2, search.ResultData.Length)
            ' Two people: the screen lets the user choose one (frm氏名検索結果表示).
            Using list As New frm氏名検索結果表示(search.ResultData)
                list.Show()
                Application.DoEvents()
                ' Row 1 is the second person.
                list.dgvSearchInfo.CurrentCell = list.dgvSearchInfo.Rows(1).Cells(1)
                Dim chosen As Object = list.dgvSearchInfo.Rows(1).Tag
                list.btnSelect.PerformClick()
                Assert.Equal(DialogResult.OK, list.DialogResult)
                ' Assert.Same checks that the dialog returns the row's own Tag object.
                Assert.Same(chosen, list.Tag)
                ' Both people share the household barcode, so either row carries it.
                Assert.Equal(barcodeOf(FAMILY), DirectCast(list.Tag, SearchListData).バーコードS)
            End Using
        End Using
        Assert.Empty(mMessages)
    End Sub

    <Fact>
    Public Sub 申請情報修正_saves_a_changed_date_and_reports_the_update()
        addHousehold(FAMILY, 1, "[発送日]='2032-03-01'")
        Using audit As New frm申請情報修正
            ' These properties tell the screen which household it is editing.
            audit.種別コードI = 0
            audit.国籍区分I = 0
            audit.世帯コードL = FAMILY
            audit.進捗状況I = 1
            audit.発送日D = New Date(2032, 3, 1)
            audit.Show()
            Application.DoEvents()
            audit.txtDateUrgePost.Text = C日付.和暦変換(New Date(2032, 3, 10), "gy年M月d日")
            audit.btnUpdate.PerformClick()
            Assert.True(audit.IsUpdated, String.Join(" / ", mMessages))
            audit.Close()
        End Using
        ' The date box feeds 勧奨通知送付日. CDate plus a fixed format keeps the comparison independent
        ' of how the column is typed.
        Assert.Equal("2032-03-10", CDate(TestProgram.ReadValue("SELECT [勧奨通知送付日] FROM " & gobjDBRelate.TableAccept("定額給付情報") & " WHERE [世帯コード]=" & FAMILY & ";")).ToString("yyyy-MM-dd"))
    End Sub

    <Fact>
    Public Sub 検索履歴表示_returns_the_household_chosen_from_todays_searches()
        ' GETDATE() makes the row one of today's searches for admin.
        execute("INSERT INTO " & gobjDBRelate.TableAccept("検索表示履歴_個別受付") &
                "([処理日時],[ユーザーID],[画面名],[種別コード],[国籍区分],[世帯コード],[代表者番号],[代表者氏名])" &
                "VALUES(GETDATE(),'admin','受付',0,0," & FAMILY & "," & FAMILY * 10 & ",'状況　0');")
        ' ShowDialog would otherwise be closed by the timer's last branch before a row could be
        ' chosen.
        mCloser.Stop()
        Using log As New frm検索履歴表示("admin")
            ' As Ctrl+F1 opens it: the user chooses the household's row, then 選択.
            AddHandler log.Shown, Sub()
                                      log.dgvSearchInfo.CurrentCell = log.dgvSearchInfo.Rows.Cast(Of DataGridViewRow).First(
                                          Function(r) CLng(DirectCast(r.DataBoundItem, DataRowView).Item("世帯コード")) = FAMILY).Cells(1)
                                      mCloser.Start()
                                      log.btnSelect.PerformClick()
                                  End Sub
            Assert.Equal(DialogResult.OK, log.ShowDialog())
            ' Tag returns the household's 世帯コード.
            Assert.Equal(FAMILY, CLng(log.Tag))
        End Using
        Assert.Empty(mMessages)
    End Sub

End Class
